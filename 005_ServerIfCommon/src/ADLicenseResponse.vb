' ADLicenseResponse is the reply to a license request: a login response, a success flag, a license
' code, information lines and a server message, carried as XML through XmlSerialize and
' XmlDeserialize. The five-argument constructor fills only the license code, leaving LoginResponse
' Nothing and Status False. XmlSerializer uses the empty constructor to build instances while
' reading.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' The Serializable attribute concerns runtime binary serialization. XmlSerializer does not read
''' it, so the XML methods below behave the same with or without it.
''' </summary>
<Serializable()>
Public Class ADLicenseResponse
    ''' <summary>
    ''' ログインレスポンス 
    ''' </summary>
    ''' <remarks></remarks>
    Public LoginResponse As ADLoginResponse

    ''' <summary>
    ''' 成功失敗のステータス
    ''' </summary>
    ''' <remarks></remarks>
    Public Status As Boolean

    ''' <summary>
    ''' ライセンスコードクラス 
    ''' </summary>
    ''' <remarks></remarks>
    Public LicenseCode As New LicenseCode

    ''' <summary>
    ''' インフォメーション
    ''' </summary>
    ''' <remarks></remarks>
    Public Information As New List(Of String)

    ''' <summary>
    ''' Serverｻｲﾄﾞのメッセージ
    ''' </summary>
    ''' <remarks></remarks>
    Public ServerMsg As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pApplicationID"></param>
    ''' <param name="pLicenseForm"></param>
    ''' <param name="pLicenseExpire"></param>
    ''' <param name="pTransmitFlag"></param>
    ''' <param name="pUsingLicenseID"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pApplicationID As UInt16, ByVal pLicenseForm As Byte, ByVal pLicenseExpire As Date, ByVal pTransmitFlag As Byte, ByVal pUsingLicenseID As Integer)
        ' Writes into the LicenseCode object created by the field initializer, which runs before
        ' this constructor body. No other field is touched.
        LicenseCode.ApplicationID = pApplicationID
        LicenseCode.LicenseForm = pLicenseForm
        LicenseCode.LicenseExpire = pLicenseExpire
        LicenseCode.TransmitFlag = pTransmitFlag
        LicenseCode.UsingLicenseID = pUsingLicenseID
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
        ' LoginResponse and ServerMsg are omitted from the XML while they are Nothing. Status,
        ' LicenseCode and the Information list are always written, because Status is a value type
        ' and the other two are initialized.
        Dim serializer As New XmlSerializer(GetType(ADLicenseResponse))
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
    Public Shared Function XmlDeserialize(ByVal pXmlStr As String) As ADLicenseResponse
        ' Returns Nothing rather than throwing when the text is empty, malformed, Nothing or
        ' rooted in another type's element.
        Dim result As ADLicenseResponse = Nothing
        Try
            Dim serializer As New XmlSerializer(GetType(ADLicenseResponse))
            Dim bytes As Byte() = Encoding.Unicode.GetBytes(pXmlStr)
            Dim stream As New MemoryStream(bytes)
            result = CType(serializer.Deserialize(stream), ADLicenseResponse)
            stream.Close()
        Catch ex As Exception
        End Try
        Return result
    End Function

End Class
