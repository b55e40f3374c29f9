''' <summary>
''' Asks for one option license by pairing the license in use with an option ID, both Int32, and
''' carries that pair to and from XML text with XmlSerializer. A deserialization failure comes back
''' as Nothing.
''' </summary>
<Serializable()> _
Public Class GetOneOptionLicenseRequest

    ''' <summary>使用中ライセンスID</summary>
    Public UsingLicenseID As Int32

    ''' <summary>オプションID</summary>
    Public OptionID As Int32

    ''' <summary>
    ''' OptionID is Int32 here but Byte in Option, so values above 255 fit in the request but not in
    ''' an Option.
    ''' </summary>
    Public Sub New(pUsingLicenseID As Int32, pOptionID As Int32)
        Me.UsingLicenseID = pUsingLicenseID
        Me.OptionID = pOptionID
    End Sub

    ''' <summary>
    ''' Left empty so XmlSerializer can create the instance, and both IDs stay 0 until the XML sets
    ''' them.
    ''' </summary>
    Public Sub New()
    End Sub


#Region " XmlSerialize "

    Function XmlSerialize() As String
        Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetOneOptionLicenseRequest))
        Dim oStringBuilder As New System.Text.StringBuilder
        Dim oStringWriter As New System.IO.StringWriter(oStringBuilder)
        oXmlSerializer.Serialize(oStringWriter, Me)
        oStringWriter.Close()
        Return oStringBuilder.ToString()
    End Function

#End Region

#Region " XmlDeserialize "

    Shared Function XmlDeserialize(ByVal pXmlStr As String) As GetOneOptionLicenseRequest

        Dim oCustomerInfomationTransfer As GetOneOptionLicenseRequest = Nothing
        Try
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetOneOptionLicenseRequest))
            Dim oXmlBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(pXmlStr)
            Dim oMemorySte As IO.MemoryStream = New IO.MemoryStream(oXmlBytes)
            oCustomerInfomationTransfer = CType(oXmlSerializer.Deserialize(oMemorySte), GetOneOptionLicenseRequest)
            oMemorySte.Close()
        Catch ex As Exception
        End Try

        Return oCustomerInfomationTransfer

    End Function

#End Region

End Class
