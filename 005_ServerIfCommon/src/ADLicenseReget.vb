' Two message types for the license reget exchange are defined here. ADLicenseRegetRequest carries
' a login request and a license code. ADLicenseRegetResponse returns a login response, a license
' code, a status flag, a server message and information lines. Each type turns itself into XML
' text with XmlSerialize and is rebuilt from such text by its shared XmlDeserialize, so a string
' written by one class is read back by that same class. The request's two fields start as Nothing,
' and they appear in the XML only once assigned.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' ライセンスリゲットリクエストデータクラス 
''' </summary>
''' <remarks></remarks>
Public Class ADLicenseRegetRequest
    ''' <summary>
    ''' ログインリクエスト 
    ''' </summary>
    ''' <remarks></remarks>
    Public LoginRequest As ADLoginRequest

    ''' <summary>
    ''' リゲットキー 
    ''' </summary>
    ''' <remarks></remarks>
    Public LicenseCode As LicenseCode

    ''' <summary>
    ''' シリアライズを行う 
    ''' </summary>
    ''' <returns>XML文字列</returns>
    ''' <remarks></remarks>
    Public Function XmlSerialize() As String
        ' XmlSerializer writes every public field and leaves out any reference field that is
        ' Nothing. StringWriter reports UTF-16, so the XML declaration written here names utf-16,
        ' which matches the byte encoding XmlDeserialize uses. Exceptions from Serialize are not
        ' caught and reach the caller.
        Dim serializer As New XmlSerializer(GetType(ADLicenseRegetRequest))
        Dim sb As New StringBuilder()
        Dim writer As New StringWriter(sb)
        serializer.Serialize(writer, Me)
        writer.Close()
        Dim xmlStr As String = sb.ToString()
        Return xmlStr
    End Function

    ''' <summary>
    ''' デシリアライズを行う 
    ''' </summary>
    ''' <param name="pXmlStr">XML文字列</param>
    ''' <returns>デシリアライズデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLicenseRegetRequest
        ' The text is turned into UTF-16 bytes so the reader's decoding agrees with the utf-16
        ' declaration written by XmlSerialize. Malformed XML, a root element of another type or a
        ' Nothing argument all throw here, but every exception is swallowed. The method then
        ' returns Nothing, so callers must test the result before use.
        Dim result As ADLicenseRegetRequest = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLicenseRegetRequest))
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLicenseRegetRequest)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class

''' <summary>
''' ライセンスリゲットレスポンスデータクラス 
''' </summary>
''' <remarks></remarks>
Public Class ADLicenseRegetResponse
    ''' <summary>
    ''' ログインレスポンス 
    ''' </summary>
    ''' <remarks></remarks>
    Public LoginResponse As ADLoginResponse

    ''' <summary>
    ''' ライセンスコード 
    ''' </summary>
    ''' <remarks></remarks>
    Public LicenseCode As New LicenseCode

    ''' <summary>
    ''' サーバー側のメッセージ
    ''' </summary>
    ''' <remarks></remarks>
    Public ServerMsg As String

    ''' <summary>
    ''' 成功失敗のステータス 
    ''' </summary>
    ''' <remarks></remarks>
    Public Status As Boolean

    ''' <summary>
    ''' インフォメーション 
    ''' </summary>
    ''' <remarks></remarks>
    Public Information As New List(Of String)

    ''' <summary>
    ''' シリアライズを行う 
    ''' </summary>
    ''' <returns>XML文字列</returns>
    ''' <remarks></remarks>
    Public Function XmlSerialize() As String
        ' Same steps as the request's XmlSerialize. LicenseCode and Information are created by
        ' their initializers, so they are written even when never filled, while LoginResponse and
        ' ServerMsg are omitted while Nothing.
        Dim serializer As New XmlSerializer(GetType(ADLicenseRegetResponse))
        Dim sb As New StringBuilder()
        Dim writer As New StringWriter(sb)
        serializer.Serialize(writer, Me)
        writer.Close()
        Dim xmlStr As String = sb.ToString()
        Return xmlStr
    End Function

    ''' <summary>
    ''' デシリアライズを行う 
    ''' </summary>
    ''' <param name="pXmlStr">XML文字列</param>
    ''' <returns>デシリアライズデータ</returns>
    ''' <remarks></remarks>
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLicenseRegetResponse
        ' Returns Nothing on any parse, encoding or type error, exactly like the request's
        ' XmlDeserialize.
        Dim result As ADLicenseRegetResponse = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLicenseRegetResponse))
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLicenseRegetResponse)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
