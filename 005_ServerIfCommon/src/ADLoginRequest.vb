Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' ログインリクエストデータ
''' </summary>
''' <remarks>ADLicenseRequest, ADLicenseRegetRequest and ADLicenseReturnRequest carry it as LoginRequest.</remarks>
<Serializable()>
Public Class ADLoginRequest
    ''' <summary>ユーザーID</summary>
    Public UserID As String
    ''' <summary>パスワード</summary>
    Public Password As String
    ''' <summary>アプリケーション名</summary>
    Public ApplicationName As String
    ''' <summary>アプリケーションID</summary>
    Public ApplicationID As UInt16
    ''' <summary>アプリケーションバージョン</summary>
    Public ApplicationVersion As Int16
    ''' <summary>アプリケーションリビジョン</summary>
    Public ApplicationRevision As Int16
    ''' <summary>MACアドレス</summary>
    Public MacAddress As Byte()
    ''' <summary>クライアントDLLバージョン</summary>
    Public ClientDLLVersion As Int16
    ''' <summary>使用ライセンス数チェックフラグ</summary>
    Public UsingLicenseNumberChkFlag As Boolean = False

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal pUserID As String, ByVal pPassword As String, ByVal pApplicationName As String, ByVal pApplicationID As UInt16, ByVal pApplicationVersion As Int16, ByVal pApplicationRevision As Int16, ByVal pMacAddress As Byte(), ByVal pClientDLLVersion As Int16)
        ' This constructor leaves UsingLicenseNumberChkFlag at its False default, so callers that
        ' need it set it afterwards.
        UserID = pUserID
        Password = pPassword
        ApplicationName = pApplicationName
        ApplicationID = pApplicationID
        ApplicationVersion = pApplicationVersion
        ApplicationRevision = pApplicationRevision
        MacAddress = pMacAddress
        ClientDLLVersion = pClientDLLVersion
    End Sub

    ''' <summary>
    ''' コンストラクタ (XmlSerializer)
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' シリアライズを行う
    ''' </summary>
    Public Function XmlSerialize() As String
        ' XmlSerializer writes every public field. A StringWriter reports UTF-16, so the
        ' declaration it writes says utf-16.
        Dim serializer As New XmlSerializer(GetType(ADLoginRequest))
        Dim sb As New StringBuilder()
        Dim writer As New StringWriter(sb)
        serializer.Serialize(writer, Me)
        writer.Close()
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' デシリアライズを行う (Nothing on any failure)
    ''' </summary>
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLoginRequest
        ' The result stays Nothing if anything below throws, including a null pXmlStr, malformed
        ' XML or a different root element. Callers must check for Nothing.
        Dim result As ADLoginRequest = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLoginRequest))
            ' The UTF-16 bytes from Encoding.Unicode match the utf-16 declaration that
            ' XmlSerialize writes, so its output deserializes again.
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLoginRequest)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
