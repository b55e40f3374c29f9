' Defines the request and response messages for returning one option license, each able to turn
' itself into XML text and back. The request carries a license ID, an option ID and MAC address
' bytes, and the response carries a result code, a status flag and a server message.
Imports System.IO
Imports System.Text
Imports System.Xml.Serialization

<Serializable()> Public Class ReturnOneOptionLicenseRequest
    Public UsingLicenseID As Integer
    Public OptionID As Integer
    ''' <summary>
    ''' XmlSerializer writes this byte array as base64 text.
    ''' </summary>
    Public MacAddress As Byte()

    Public Sub New(ByVal pUsingLicenseID As Integer, ByVal pOptionID As Integer, ByVal pMacAddress As Byte())
        UsingLicenseID = pUsingLicenseID
        OptionID = pOptionID
        MacAddress = pMacAddress
    End Sub

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor to create instances when deserializing.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Function XmlSerialize() As String
        Dim xmlSer As New XmlSerializer(GetType(ReturnOneOptionLicenseRequest))
        Dim strbld As StringBuilder = New StringBuilder()
        ' Writing through a StringWriter makes the XML declaration name utf-16 as the encoding.
        Dim swr As New StringWriter(strbld)
        xmlSer.Serialize(swr, Me)
        swr.Close()
        XmlSerialize = strbld.ToString()
    End Function

    Public Shared Function XmlDeserialize(pXmlStr As String) As ReturnOneOptionLicenseRequest
        ' Any failure, such as malformed XML or a different root element, leaves the result
        ' Nothing, so callers must check for it.
        XmlDeserialize = Nothing
        Try
            Dim xmlSer As New XmlSerializer(GetType(ReturnOneOptionLicenseRequest))
            ' The text is encoded as UTF-16 so the bytes match the utf-16 declaration that
            ' XmlSerialize writes.
            Dim buf As [Byte]() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim strm As New MemoryStream(buf)
            XmlDeserialize = CType(xmlSer.Deserialize(strm), ReturnOneOptionLicenseRequest)
            strm.Close()
        Catch ex As Exception
        End Try
    End Function
End Class

<Serializable()> Public Class ReturnOneOptionLicenseResponse
    ''' <summary>
    ''' Fields missing from parsed XML keep these defaults.
    ''' </summary>
    Public Ret As Integer = 0
    Public Status As Boolean = True
    Public ServerMsg As String = ""

    Public Sub New()
    End Sub

    Public Function XmlSerialize() As String
        Dim xmlSer As New XmlSerializer(GetType(ReturnOneOptionLicenseResponse))
        Dim strbld As StringBuilder = New StringBuilder()
        Dim swr As New StringWriter(strbld)
        xmlSer.Serialize(swr, Me)
        swr.Close()
        XmlSerialize = strbld.ToString()
    End Function

    Public Shared Function XmlDeserialize(pXmlStr As String) As ReturnOneOptionLicenseResponse
        ' Uses the same UTF-16 handling as the request, and any failure also returns Nothing.
        XmlDeserialize = Nothing
        Try
            Dim xmlSer As New XmlSerializer(GetType(ReturnOneOptionLicenseResponse))
            Dim buf As [Byte]() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim strm As New MemoryStream(buf)
            XmlDeserialize = CType(xmlSer.Deserialize(strm), ReturnOneOptionLicenseResponse)
            strm.Close()
        Catch ex As Exception
        End Try
    End Function
End Class
