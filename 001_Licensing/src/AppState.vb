''' <summary>ライセンス処理の共有状態</summary>
Friend Class AppState
    ''' <summary>アプリケーションID・バージョン・リビジョン・名称</summary>
    Friend Shared wkAppCN As UShort
    ''' <summary>
    ''' Holds the version number passed to Run, not a company. It is the Version key used to find
    ''' and store license records.
    ''' </summary>
    Friend Shared wkCompany As Short
    ''' <summary>
    ''' Holds the revision passed to Run. It is stored as LicenseRecord.Revision and sent in each
    ''' login request.
    ''' </summary>
    Friend Shared wkUnitCN As Short
    Friend Shared wkAppName As String = ""
    ''' <summary>ログイン情報(レジストリ)</summary>
    Friend Shared wkLogin As LicenseRegistry
    ''' <summary>通信データ暗号化</summary>
    Friend Shared wkTempCC As RegistryCipher
    Friend Shared wkPCUniqueCode As Byte()
    Friend Shared wkDllVersion_ As UShort
    Friend Shared wkEndCode As Integer
    Friend Shared wkUsingApp As Integer
    ''' <summary>GetAD_Login: 0 = 認証情報のみ, 1 = ライセンス要求と確認画面</summary>
    Friend Shared wkLoginInfo As Integer = 1
    Friend Shared wkDialogLoginUser_Ap As String = ""
    Friend Shared wkLoginUser_Ap As String = ""
    Friend Shared wkLoginUser_Ap_Pass As String = ""
    Friend Shared wkLoginPassword As String = ""
    ''' <summary>
    ''' Kept as the text "0" or "1". RegetAdLicense resets it to "0", sets "1" from the server
    ''' message, and then tests it with CDbl.
    ''' </summary>
    Friend Shared wkUseLicenseNumber As String = "0"
    Friend Shared wkUsingUserName As String = ""
    ''' <summary>取得したライセンスのオプション</summary>
    Friend Shared wkLoginLicenses As New List(Of ServerIfCommon.Option)
    Friend Shared wkStartupFlag As Boolean
    Friend Shared LicenseManager As LicenseManager
    ''' <summary>ライセンスコードウィザードの照合元・表示・作業ファイル名</summary>
    Friend Shared kd As String = ""
    Friend Shared kl As Boolean = False
    Friend Shared kg As String = ""
End Class
