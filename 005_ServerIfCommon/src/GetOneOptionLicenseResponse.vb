''' <summary>
''' Returns an option's name, an integer result code, a status flag and a message for a single
''' option license query, and converts itself to and from XML text through XmlSerializer.
''' </summary>
<Serializable()> _
Public Class GetOneOptionLicenseResponse
    ''' <summary>オプション名称</summary>
    Public OptionName As String
    Public Ret As Integer

    Public Status As Boolean

    Public ServerMsg As String

    ''' <summary>
    ''' This is the only constructor, so it serves both callers and the deserializer. It builds a
    ''' successful, empty reply that the XML elements then overwrite field by field.
    ''' </summary>
    Public Sub New()
        Me.OptionName = ""
        Me.Ret = 0
        Me.Status = True
        Me.ServerMsg = ""
    End Sub

#Region " XmlSerialize "

    Function XmlSerialize() As String
        Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetOneOptionLicenseResponse))
        Dim oStringBuilder As New System.Text.StringBuilder
        Dim oStringWriter As New System.IO.StringWriter(oStringBuilder)
        oXmlSerializer.Serialize(oStringWriter, Me)
        oStringWriter.Close()
        Return oStringBuilder.ToString()
    End Function

#End Region

#Region " XmlDeserialize "

    Shared Function XmlDeserialize(ByVal pXmlStr As String) As GetOneOptionLicenseResponse

        Dim oCustomerInfomationTransfer As GetOneOptionLicenseResponse = Nothing
        Try
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetOneOptionLicenseResponse))
            Dim oXmlBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(pXmlStr)
            Dim oMemorySte As IO.MemoryStream = New IO.MemoryStream(oXmlBytes)
            ' A document whose root element does not match this type throws inside the Try, so the
            ' caller gets Nothing.
            oCustomerInfomationTransfer = CType(oXmlSerializer.Deserialize(oMemorySte), GetOneOptionLicenseResponse)
            oMemorySte.Close()
        Catch ex As Exception
        End Try

        Return oCustomerInfomationTransfer

    End Function

#End Region

End Class
