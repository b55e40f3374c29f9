' ADLicenseRequest bundles a login request, a maintenance id and an option list into one object
' that travels as XML. The parameterized constructor fills the embedded login request. The empty
' constructor is required because XmlSerializer needs a public parameterless constructor once
' another constructor is declared. Without it, XmlSerialize would throw when creating the
' serializer and XmlDeserialize would always return Nothing.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' ライセンスリクエストデータ
''' </summary>
''' <remarks></remarks>
Public Class ADLicenseRequest

    ''' <summary>
    ''' ログインリクエスト 
    ''' </summary>
    ''' <remarks></remarks>
    Public LoginRequest As New ADLoginRequest

    ''' <summary>
    ''' メンテドCD
    ''' </summary>
    ''' <remarks></remarks>
    Public MaintenanceId As Integer

    ''' <summary>
    ''' オプション情報リスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Options As New List(Of [Option])

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pUserID"></param>
    ''' <param name="pPassword"></param>
    ''' <param name="pApplicationID"></param>
    ''' <param name="pApplicationVersion"></param>
    ''' <param name="pApplicationRevision"></param>
    ''' <param name="pMacAddress"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pUserID As String, ByVal pPassword As String, ByVal pApplicationID As UInt16, ByVal pApplicationVersion As Int16, ByVal pApplicationRevision As Int16, ByVal pMacAddress As Byte())

        ' The field initializer has already created LoginRequest before this body runs, so these
        ' assignments never meet a Nothing reference. MaintenanceId stays 0 and Options stays an
        ' empty list unless the caller sets them afterwards.
        LoginRequest.UserID = pUserID
        LoginRequest.Password = pPassword
        LoginRequest.ApplicationID = pApplicationID
        LoginRequest.ApplicationVersion = pApplicationVersion
        LoginRequest.ApplicationRevision = pApplicationRevision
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
        ' Serializes this instance, including the Options list, to XML text whose declaration
        ' names utf-16. Serializer errors propagate to the caller.
        Dim serializer As New XmlSerializer(GetType(ADLicenseRequest))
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
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLicenseRequest
        ' Encodes the text as UTF-16 to match that declaration. Any exception, including one from
        ' a Nothing or empty argument, yields Nothing instead.
        Dim result As ADLicenseRequest = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLicenseRequest))
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLicenseRequest)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
