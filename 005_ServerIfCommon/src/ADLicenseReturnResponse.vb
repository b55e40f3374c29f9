' ADLicenseReturnResponse pairs a login response with a LicenseReturnResponse and is exchanged as
' XML through XmlSerialize and the shared XmlDeserialize. LoginResponse starts as Nothing and is
' left out of the XML until assigned, while LicenseReturnResponse always exists from construction.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' ライセンスリターンレスポンスデータ 
''' </summary>
''' <remarks></remarks>
Public Class ADLicenseReturnResponse
    ''' <summary>
    ''' ログインレスポンス 
    ''' </summary>
    ''' <remarks></remarks>
    Public LoginResponse As ADLoginResponse

    ''' <summary>
    ''' ライセンスリターンレスポンス 
    ''' </summary>
    ''' <remarks></remarks>
    Public LicenseReturnResponse As New LicenseReturnResponse

    ''' <summary>
    ''' シリアライズを行う 
    ''' </summary>
    ''' <returns>XML文字列</returns>
    ''' <remarks></remarks>
    Public Function XmlSerialize() As String
        ' Serializes both public fields into utf-16-declared XML text. Errors from the serializer
        ' propagate.
        Dim serializer As New XmlSerializer(GetType(ADLicenseReturnResponse))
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
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLicenseReturnResponse
        ' Decodes the text as UTF-16 bytes and returns Nothing on any exception, including a
        ' Nothing argument.
        Dim result As ADLicenseReturnResponse = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLicenseReturnResponse))
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLicenseReturnResponse)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
