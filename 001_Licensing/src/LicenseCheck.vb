<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Licensing.Tests")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("LicenseServer")>

''' <summary>ライセンスチェックの入口 (アドインの起動から呼ぶ)</summary>
Public Class LicenseCheck

    ''' <summary>起動時のDll更新確認、ログインとライセンス要求、ライセンス確認画面を実行する</summary>
    ''' <param name="appId">アプリケーションID</param>
    ''' <param name="version">アプリケーションバージョン</param>
    ''' <param name="revision">アプリケーションリビジョン</param>
    ''' <param name="appName">アプリケーション名</param>
    ''' <param name="optionFlags">取得したライセンスのオプション(添字はオプションID、使用可ならTrue)</param>
    ''' <returns>LicenseManager.EndType (1:起動する、それ以外:起動しない)</returns>
    Public Shared Function Run(ByVal appId As Integer, ByVal version As Integer, ByVal revision As Integer, ByVal appName As String, ByRef optionFlags As Boolean()) As Integer
        ' Flags for option IDs 0 to 255 all start False, and only options in the retrieved list
        ' are set below.
        optionFlags = New Boolean(255) {}
        ' CUShort and CShort throw OverflowException for out-of-range arguments, for example an
        ' appId of 70000 or a version of 40000.
        AppState.wkAppCN = CUShort(appId)
        AppState.wkCompany = CShort(version)
        AppState.wkUnitCN = CShort(revision)
        AppState.wkAppName = appName
        AppState.wkLoginLicenses = New List(Of ServerIfCommon.Option)
        ' A new manager is made on each call. GetAD_Login reaches it through
        ' AppState.LicenseManager, so it must be set before StartLogin runs.
        AppState.LicenseManager = New LicenseManager()

        Dim ret As Integer = AppState.LicenseManager.RunLicenseStartup(0)
        If ret <> LicenseManager.EndType.ProgramStart Then
            Return ret
        End If

        AppState.wkLoginInfo = 1
        ret = AppState.LicenseManager.StartLogin()
        ' The return prompt appears only on CloseEnd while a license record exists for this
        ' application and version. The ?. operator keeps a missing application record from
        ' throwing.
        If ret = LicenseManager.EndType.CloseEnd AndAlso AppState.wkLogin.GetUseApplication(AppState.wkAppCN)?.GetUseApplicationComponent(AppState.wkCompany) IsNot Nothing Then
            '使用しない場合、この端末のライセンスを返却するか確認する
            Using msg As New CommonForm.LicenseReturnMsgForm()
                If msg.Show("ライセンスを返却しますか？") = DialogResult.No Then
                    ' A value of 0 makes the GetAD_Login call inside ReturnAdLicense only gather
                    ' credentials, without a license request or confirmation screen.
                    AppState.wkLoginInfo = 0
                    AppState.LicenseManager.ReturnAdLicense()
                End If
            End Using
        End If
        If ret <> LicenseManager.EndType.ProgramStart Then
            Return ret
        End If

        For Each opt As ServerIfCommon.Option In AppState.wkLoginLicenses
            optionFlags(opt.OptionID) = opt.Usable
        Next
        Return ret
    End Function

End Class
