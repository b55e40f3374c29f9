' ADLicenseReturnRequest carries the login data and the license code being handed back. It
' converts to and from XML with the same StringWriter and UTF-16 MemoryStream steps as the other
' message classes. Both fields are created by their initializers, so a new instance can be filled
' field by field without Nothing checks. The empty constructor lets XmlSerializer build instances.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' ライセンスリターンリクエストデータ 
''' </summary>
''' <remarks></remarks>
Public Class ADLicenseReturnRequest
    ''' <summary>
    ''' ログインリクエスト 
    ''' </summary>
    ''' <remarks></remarks>
    Public LoginRequest As New ADLoginRequest

    ''' <summary>
    ''' ライセンスキー（リターンキー） 
    ''' </summary>
    ''' <remarks></remarks>
    Public LicenseCode As New LicenseCode

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pUserID">ユーザーID</param>
    ''' <param name="pPassword">パスワード</param>
    ''' <param name="pApplicationID">アプリケーションID</param>
    ''' <param name="pApplicationVersion">アプリケーションバージョン</param>
    ''' <param name="pMacAddress">MACアドレス</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pUserID As String, ByVal pPassword As String, ByVal pApplicationID As UInt16, ByVal pApplicationVersion As Int16, ByVal pMacAddress As Byte())
        ' Unlike the ADLicenseRequest constructor, this one takes no revision argument and does
        ' not assign LoginRequest.ApplicationRevision. LicenseCode is left as freshly constructed
        ' for the caller to fill.
        LoginRequest.UserID = pUserID
        LoginRequest.Password = pPassword
        LoginRequest.ApplicationID = pApplicationID
        LoginRequest.ApplicationVersion = pApplicationVersion
        LoginRequest.MacAddress = pMacAddress
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' シリアライズを行う 
    ''' </summary>
    ''' <returns>XML文字列</returns>
    ''' <remarks></remarks>
    Public Function XmlSerialize() As String
        ' Produces XML whose declaration names utf-16, matching the byte encoding XmlDeserialize
        ' expects. Exceptions are not caught.
        Dim serializer As New XmlSerializer(GetType(ADLicenseReturnRequest))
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
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLicenseReturnRequest
        ' Any failure is caught and surfaces only as a Nothing result, which callers must check.
        Dim result As ADLicenseReturnRequest = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLicenseReturnRequest))
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLicenseReturnRequest)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
