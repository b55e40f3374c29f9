''' <summary>
''' Describes one license: its owner, application identity, options, form, expiry, maintenance end
''' and transfer mode, plus the status and message of the operation that produced it. The argument
''' constructor fills the identity and term fields from plain values. SetEXPIRATION_DATE_Transfer
''' recomputes the expiry, and DebugDump renders the main fields as multi-line text. OptionList is
''' created by its field initializer, which runs in both constructors, so the list is non-Nothing
''' and empty right after either one.
''' </summary>
Public Class LicenseCode
    ''' <summary>ユーザID</summary>
    Public UserID As String
    ''' <summary>ライセンスID</summary>
    Public LicenseID As Int32

    ''' <summary>アプリケーションID</summary>
    Public ApplicationID As UInt16
    ''' <summary>アプリケーションバージョン</summary>
    Public ApplicationVersion As Int16
    ''' <summary>アプリケーションリビジョン</summary>
    Public ApplicationRevision As Int16


    ''' <summary>オプションリスト</summary>
    Public OptionList As New List(Of [Option])

    ''' <summary>ライセンス書式</summary>
    Public LicenseForm As Enums.LicenseFormEnum

    ''' <summary>ライセンス期限</summary>
    Public LicenseExpire As Date

    ''' <summary>保守終了日</summary>
    Public MaintenanceEndDate As Date

    ''' <summary>転送可能フラグ</summary>
    Public TransmitFlag As Enums.TransferEnum

    ''' <summary>使用中ライセンスID(0は新規とする)</summary>
    Public UsingLicenseID As Int32

    ''' <summary>実行結果ステータス</summary>
    Public Status As Boolean

    ''' 再取得
    Public ReGet As Boolean = False

    ''' <summary>メッセージコード</summary>
    Public ServerMsg As String

    ''' <summary>無保守こだわり：この値以上の保守日なら無保守</summary>
    Public Shared ReadOnly NoMaintenanceDate As Date = #12/31/2130#

    ''' <summary>コンストラクタ(引数付き)</summary>
    ''' <param name="pUserID">顧客企業ID</param>
    ''' <param name="pApplicationID">アプリケーションID</param>
    ''' <param name="pApplicationVersion">アプリケーションバージョン</param>
    ''' <param name="pApplicationRevision">アプリケーションリビジョン</param>
    ''' <param name="pLicenseForm">ライセンス書式</param>
    ''' <param name="pLicenseExpire">ライセンス期限</param>
    ''' <param name="pTransmitFlag">転送可能フラグ</param>
    ''' <param name="pUsingLicenseID">使用中ライセンスID（オプションライセンス取得時使用）</param>
    Public Sub New(pUserID As String, pApplicationID As UInt16,
                   pApplicationVersion As Int16, pApplicationRevision As Int16, pLicenseForm As Byte,
                   pLicenseExpire As Date, pTransmitFlag As Byte, pUsingLicenseID As Int32)
        Me.UserID = pUserID
        Me.ApplicationID = pApplicationID
        Me.ApplicationVersion = pApplicationVersion
        Me.ApplicationRevision = pApplicationRevision
        ' pLicenseForm and pTransmitFlag arrive as Byte and go into the enum fields without any
        ' range check, so undefined values are kept as they are.
        Me.LicenseForm = pLicenseForm

        Me.LicenseExpire = pLicenseExpire
        Me.TransmitFlag = pTransmitFlag
        Me.UsingLicenseID = pUsingLicenseID
    End Sub

    ''' <summary>延長期限延長</summary>
    Public Sub SetEXPIRATION_DATE_Transfer(pEndDate As Date, pAdditionalDate As Integer)
        ' Sets the expiry to the last second of the day that falls pAdditionalDate days after
        ' pEndDate. For example, a midnight end date plus 30 gives day 30 at 23:59:59. Any time
        ' already in pEndDate is added on top, so noon plus 0 days lands at 11:59:59 on the next
        ' day.
        Me.LicenseExpire = pEndDate.AddDays(pAdditionalDate).AddHours(23).AddMinutes(59).AddSeconds(59)
    End Sub

    Public Function DebugDump() As String
        Dim pDbgStr As String
        ' Reads only the first option, so OptionList must hold at least one entry or the indexing
        ' throws ArgumentOutOfRangeException.
        pDbgStr = "ApplicationID=" & Me.ApplicationID & vbCrLf _
                & "ApplicationVersion=" & Me.ApplicationVersion & vbCrLf _
                & "ApplicationRev=" & Me.ApplicationRevision & vbCrLf _
                & "OptionID=" & Me.OptionList(0).OptionID & vbCrLf _
                & "OptionName=" & Me.OptionList(0).OptionName & vbCrLf _
                & "LicenseID=" & Me.LicenseID & vbCrLf _
                & "UserID=" & Me.UserID & vbCrLf _
                & "UsingLicenseID=" & Me.UsingLicenseID & vbCrLf _
                & "LicenseMode=" & Me.LicenseForm & vbCrLf
        Return pDbgStr
    End Function


    ''' <summary>コンストラクタ(引数なし)</summary>
    Public Sub New()
    End Sub

End Class
