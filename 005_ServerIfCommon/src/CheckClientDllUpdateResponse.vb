''' <summary>
''' Returns an Int32 result code for a client DLL update check, together with a success flag and a
''' message, and serializes to and from XML text the same way as the request. Both constructors
''' start Status as True and ServerMsg as an empty string, so a reply counts as successful unless a
''' caller changes it.
''' </summary>
<Serializable()> _
Public Class CheckClientDllUpdateResponse

    ''' <summary>クライアントDLLバージョン</summary>
    Public Ret As Int32

    Public Sub New(pRet As Int32)
        Me.Ret = pRet
        Me.Status = True
        Me.ServerMsg = ""
    End Sub

    ''' <summary>
    ''' The deserializer runs this constructor first, so these defaults remain for any element
    ''' missing from the XML.
    ''' </summary>
    Public Sub New()
        Me.Ret = 0
        Me.Status = True
        Me.ServerMsg = ""
    End Sub

    Public Status As Boolean
    Public ServerMsg As String

#Region " XmlSerialize "

    Function XmlSerialize() As String
        Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(CheckClientDllUpdateResponse))
        Dim oStringBuilder As New System.Text.StringBuilder
        Dim oStringWriter As New System.IO.StringWriter(oStringBuilder)
        oXmlSerializer.Serialize(oStringWriter, Me)
        oStringWriter.Close()
        Return oStringBuilder.ToString()
    End Function

#End Region

#Region " XmlDeserialize "

    Shared Function XmlDeserialize(ByVal pXmlStr As String) As CheckClientDllUpdateResponse

        Dim oCustomerInfomationTransfer As CheckClientDllUpdateResponse = Nothing
        Try
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(CheckClientDllUpdateResponse))
            Dim oXmlBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(pXmlStr)
            Dim oMemorySte As IO.MemoryStream = New IO.MemoryStream(oXmlBytes)
            oCustomerInfomationTransfer = CType(oXmlSerializer.Deserialize(oMemorySte), CheckClientDllUpdateResponse)
            oMemorySte.Close()
        Catch ex As Exception
        End Try

        Return oCustomerInfomationTransfer

    End Function

#End Region

End Class
