''' <summary>
''' Holds a login result as public fields and converts itself to and from XML text with
''' XmlSerializer, so the same object can travel between client and server as a string. XmlSerialize
''' writes through a StringWriter, and XmlDeserialize reads that text back from UTF-16 bytes; any
''' failure while reading yields Nothing rather than an exception.
''' </summary>
Public Class BDLoginResponse

    ' ''ユーザーID
    ' ''長さ；9
    ' ''1bytes目：顧客ietfに振り分ける数値0～9　　
    ' ''1～7bytes目：基本現在数値
    ' ''9bytes目：チェック文字　　

    Public UserID As String

    ''全半角８文字まで
    Public UserLongID As String

    'UserIDをキーに取得
    Public UserName As String

    Public Status As Boolean
    Public ServerMsg As String
    ''' <summary>
    ''' Stays False after deserialization when the XML has no such element, because the serializer
    ''' only sets the fields it finds.
    ''' </summary>
    Public SQLServerConErr As Boolean = False

    Public Sub New(pStatus As Boolean)
        Me.Status = pStatus
    End Sub

    Public Sub New()
    End Sub

#Region " XmlSerialize "

    Function XmlSerialize() As String
        Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(BDLoginResponse))
        Dim oStringBuilder As New System.Text.StringBuilder
        Dim oStringWriter As New System.IO.StringWriter(oStringBuilder)
        oXmlSerializer.Serialize(oStringWriter, Me)
        oStringWriter.Close()
        Return oStringBuilder.ToString()
    End Function

#End Region

#Region " XmlDeserialize "

    Shared Function XmlDeserialize(ByVal pXmlStr As String) As BDLoginResponse

        Dim oCustomerInfomationTransfer As BDLoginResponse = Nothing
        Try
            Dim oXmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(BDLoginResponse))
            Dim oXmlBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(pXmlStr)
            Dim oMemorySte As IO.MemoryStream = New IO.MemoryStream(oXmlBytes)
            oCustomerInfomationTransfer = CType(oXmlSerializer.Deserialize(oMemorySte), BDLoginResponse)
            oMemorySte.Close()
        Catch ex As Exception
        End Try

        Return oCustomerInfomationTransfer

    End Function

#End Region

End Class
