''' <summary>
''' Sends a client DLL version number as an Int16 and converts it to and from XML text through
''' XmlSerializer. XmlSerialize writes into a StringBuilder via a StringWriter. XmlDeserialize reads
''' the UTF-16 bytes of the string back into a new instance and gives Nothing if anything on that
''' path throws.
''' </summary>
<Serializable()> _
Public Class GetClientDllVersionRequest
    ''' <summary>クライアントDLLバージョン</summary>
    Public ClientdllVersion As Int16

    ''' <summary> 
    ''' <para>コンストラクタ(引数あり)</para>
    ''' </summary>
    ''' <param name="pClientdllVersion">クライアントDLLバージョン</param>
    Public Sub New(pClientdllVersion As Int16)
        Me.ClientdllVersion = pClientdllVersion
    End Sub

    ''' <summary> 
    ''' <para>コンストラクタ(引数なし)</para>
    ''' </summary>
    Public Sub New()
    End Sub

#Region " XmlSerialize "

    Function XmlSerialize() As String
        Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetClientDllVersionRequest))
        Dim oStringBuilder As New System.Text.StringBuilder
        Dim oStringWriter As New System.IO.StringWriter(oStringBuilder)
        ' Serialize writes an XML declaration naming utf-16, because a StringWriter reports UTF-16
        ' encoding, and XmlDeserialize matches this by feeding it Encoding.Unicode bytes.
        oXmlSerializer.Serialize(oStringWriter, Me)
        oStringWriter.Close()
        Return oStringBuilder.ToString()
    End Function

#End Region

#Region " XmlDeserialize "

    Shared Function XmlDeserialize(ByVal pXmlStr As String) As GetClientDllVersionRequest

        Dim oCustomerInfomationTransfer As GetClientDllVersionRequest = Nothing
        Try
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(GetClientDllVersionRequest))
            Dim oXmlBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(pXmlStr)
            Dim oMemorySte As IO.MemoryStream = New IO.MemoryStream(oXmlBytes)
            oCustomerInfomationTransfer = CType(oXmlSerializer.Deserialize(oMemorySte), GetClientDllVersionRequest)
            oMemorySte.Close()
        Catch ex As Exception
        End Try

        Return oCustomerInfomationTransfer

    End Function

#End Region

End Class
