''' <summary>
''' Wraps a client DLL version number for an update check and moves it through XML text.
''' XmlSerialize produces the string, and the shared XmlDeserialize rebuilds an instance from it,
''' returning Nothing when parsing fails.
''' </summary>
<Serializable()> _
Public Class CheckClientDllUpdateRequest

    ''' <summary>クライアントDLLバージョン</summary>
    Public LocalVersion As Int16

    Public Sub New(pLocalVersion As Int16)
        Me.LocalVersion = pLocalVersion
    End Sub


    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor to create the instance it fills
    ''' during deserialization.
    ''' </summary>
    Public Sub New()
    End Sub


#Region " XmlSerialize "

    Function XmlSerialize() As String
        Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(CheckClientDllUpdateRequest))
        Dim oStringBuilder As New System.Text.StringBuilder
        Dim oStringWriter As New System.IO.StringWriter(oStringBuilder)
        oXmlSerializer.Serialize(oStringWriter, Me)
        oStringWriter.Close()
        Return oStringBuilder.ToString()
    End Function

#End Region

#Region " XmlDeserialize "

    Shared Function XmlDeserialize(ByVal pXmlStr As String) As CheckClientDllUpdateRequest

        Dim oCustomerInfomationTransfer As CheckClientDllUpdateRequest = Nothing
        Try
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(CheckClientDllUpdateRequest))
            ' Null input makes GetBytes throw, and the empty Catch turns that into a Nothing
            ' result.
            Dim oXmlBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(pXmlStr)
            Dim oMemorySte As IO.MemoryStream = New IO.MemoryStream(oXmlBytes)
            oCustomerInfomationTransfer = CType(oXmlSerializer.Deserialize(oMemorySte), CheckClientDllUpdateRequest)
            oMemorySte.Close()
        Catch ex As Exception
        End Try

        Return oCustomerInfomationTransfer

    End Function

#End Region

End Class
