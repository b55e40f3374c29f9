Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' ログインレスポンスデータ
''' </summary>
''' <remarks>Status False with RetCode and ServerMsg is a refusal; SQLServerConErr True asks the client to reconnect.</remarks>
<Serializable()>
Public Class ADLoginResponse
    ''' <summary>成功失敗のステータス</summary>
    Public Status As Boolean
    ''' <summary>サーバー側のメッセージ</summary>
    Public ServerMsg As String = ""
    ''' <summary>サーバー側のDB接続エラー</summary>
    Public SQLServerConErr As Boolean = False
    ''' <summary>戻り値コード</summary>
    Public RetCode As Integer
    ''' <summary>オプション情報リスト</summary>
    Public Options As New List(Of [Option])

    ''' <summary>
    ''' Used by XmlSerializer. Status stays False, so a reply missing Status reads as failure.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' シリアライズを行う
    ''' </summary>
    Public Function XmlSerialize() As String
        Dim serializer As New XmlSerializer(GetType(ADLoginResponse))
        Dim sb As New StringBuilder()
        Dim writer As New StringWriter(sb)
        serializer.Serialize(writer, Me)
        writer.Close()
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' デシリアライズを行う (Nothing on any failure)
    ''' </summary>
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLoginResponse
        Dim result As ADLoginResponse = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLoginResponse))
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLoginResponse)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
