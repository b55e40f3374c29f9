''' <summary>
''' Returns the server's client DLL version with a status flag and a message, and round-trips
''' through XML text like the matching request type. Both constructors set Status to True and
''' ServerMsg to empty, and the parameterless one also sets the version to zero.
''' </summary>
<Serializable()> _
Public Class GetClientDllVersionResponse

    ''' <summary>クライアントDLLバージョン</summary>
    Public ClientdllVersion As Int16

    Public Sub New(pClientdllVersion As Int16)
        Me.ClientdllVersion = pClientdllVersion
        Me.Status = True
        Me.ServerMsg = ""
    End Sub

    ''' <summary>
    ''' XmlSerializer also calls this constructor during deserialization, so a reply without a
    ''' version element reads back as version 0 with Status True.
    ''' </summary>
    Public Sub New()
        Me.ClientdllVersion = 0
        Me.Status = True
        Me.ServerMsg = ""
    End Sub

    Public Status As Boolean
    Public ServerMsg As String

#Region " XmlSerialize "

    Function XmlSerialize() As String
        Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetClientDllVersionResponse))
        Dim oStringBuilder As New System.Text.StringBuilder
        Dim oStringWriter As New System.IO.StringWriter(oStringBuilder)
        oXmlSerializer.Serialize(oStringWriter, Me)
        oStringWriter.Close()
        Return oStringBuilder.ToString()
    End Function

#End Region

#Region " XmlDeserialize "

    Shared Function XmlDeserialize(ByVal pXmlStr As String) As GetClientDllVersionResponse

        Dim oCustomerInfomationTransfer As GetClientDllVersionResponse = Nothing
        Try
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetClientDllVersionResponse))
            ' An empty string gives zero bytes, which makes the deserializer throw because there
            ' is no root element, so the method returns Nothing.
            Dim oXmlBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(pXmlStr)
            Dim oMemorySte As IO.MemoryStream = New IO.MemoryStream(oXmlBytes)
            oCustomerInfomationTransfer = CType(oXmlSerializer.Deserialize(oMemorySte), GetClientDllVersionResponse)
            oMemorySte.Close()
        Catch ex As Exception
        End Try

        Return oCustomerInfomationTransfer

    End Function

#End Region

End Class
