Imports System.Windows.Forms

''' <summary>ライセンス管理クラス</summary>
''' <remarks></remarks>
Partial Friend Class LicenseManager

    ''' <summary>ライセンスフォーム</summary>
    ''' <remarks></remarks>
    Private LoginProc As LicenseForm

    ''' <summary>Clientサーバ間通信オブジェクト</summary>
    ''' <remarks></remarks>
    Private cs As CommonLibrary.ClientServerConnect

    ''' <summary>ログイン認証成功フラグ</summary>
    ''' <remarks></remarks>
    Private bootcheck As Boolean

    ''' <summary>サーバー接続成功フラグ</summary>
    ''' <remarks></remarks>
    Private changed As Boolean = False

    Private _run_error As Boolean = False

    Private Const CHECK_TIME As Integer = 20000

    Private Const PROSSES_NAME As String = "SIRCAD"

    ''' <summary>
    ''' Startup-registration helper shared by RunLicenseStartup, which uses it to find the startup
    ''' path that the updater source and the note text are built from, to check whether the program
    ''' is registered, and to save the startup entry before launching the updater.
    ''' </summary>
    Private _regFrameworkA7_3 As StartupRegistry = New StartupRegistry()   'スタートアップ登録処理用オブジェクト
    Private _regReturn As StartupRegistry.ActAppInformation = Nothing   'レジストリ情報リターン

    ''' <summary>再起動が必要か</summary>
    ''' <remarks></remarks>
    Friend RestartRequired As Boolean = False

    ''' <summary>ライセンス管理クラスのコンストラクタ</summary>
    ''' <remarks></remarks>
    Friend Sub New()

        ' The connection object gets the office URL as its first server and the other URL as its
        ' second, with a retry interval of 10, before any login or license call is made.
        cs = New CommonLibrary.ClientServerConnect() 'Clientサーバ間の通信オブジェクトを生成

        cs.ServerUrl1 = AppSettings.URL_OFFICE
        cs.ServerUrl2 = AppSettings.URL_OTHER
        cs.ServerRetryinterval = 10

        ' The MAC-address code collected here is sent in every license request built by
        ' BuildLicensePayload, and it fills the stored login's PC code whenever that is still
        ' missing.
        AppState.wkPCUniqueCode = CommonLibrary.hardware.GetMacAddresses()
        Dim asm As System.Reflection.Assembly =
            System.Reflection.Assembly.GetExecutingAssembly()
        Dim GridSiteVer As System.Version = asm.GetName().Version
        ' The version text, with a decoded fragment removed, must convert to a Short and then to a
        ' UShort, so the remainder has to be a whole number from 0 to 32767; anything else makes
        ' the constructor throw.
        AppState.wkDllVersion_ = CUShort(CShort(GridSiteVer.ToString().Replace(CStr(StringTable.DecodeStringAt168Len2()), "")))

        'テンポラリデータ暗号化キーをインスタンス生成時に設定
        AppState.wkTempCC = New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
        ' Key and IV are set at construction, so the TripleDES cipher for temporary data is ready
        ' before StartLogin or any later call runs.
        AppState.wkTempCC.IV = AppSettings.IV
        AppState.wkTempCC.Key = AppSettings.Key

        changed = False

    End Sub

    ''' <summary>
    ''' 開始位置（ログイン情報読込）
    ''' </summary>
    ''' <returns>ログイン認証の戻り値</returns>
    ''' <remarks></remarks>
    Friend Function StartLogin() As Integer
        ' Holds the result of GetAD_Login, which is returned to the caller unchanged.
        Dim ret As Integer = 0

        ' Both branches build a fresh LicenseRegistry from the shared IV and key, but only when an
        ' earlier one was cached is the new instance cleared and then reloaded from the stored
        ' application data; on the first call it is used as constructed.
        If AppState.wkLogin Is Nothing Then   'ｷｬｯｼｭ上にデータがなければ
            AppState.wkLogin = New LicenseRegistry(AppSettings.IV, AppSettings.Key)   'ログイン用のデータを作成
        Else
            AppState.wkLogin = New LicenseRegistry(AppSettings.IV, AppSettings.Key)  'ログイン用のデータを作成
            'ログイン用のデータクリア
            AppState.wkLogin.ClearLicenseState()

            '初期データを読込
            AppState.wkLogin.LoadApplications()
        End If

        ' The end code and login type from the shared state are carried in the registry's reserved
        ' fields.
        AppState.wkLogin._reserved1 = AppState.wkEndCode   'ログイン情報に終了コードを設定
        AppState.wkLogin._reserved2 = AppState.wkUsingApp  'ログイン情報にログイン区分を設定

        ' Marks the user application as running and the license administrator as not running
        ' before the stored user data is read.
        AppState.wkLogin.UserLicenseAdministerRunning = False
        AppState.wkLogin.UserAppRunning = True

        '使用者情報に設定
        Dim WorkDllUser As LicenseRegistry.ApplicationRecord = AppState.wkLogin.GetUseApplication(AppState.wkAppCN)
        ' When no record exists for the current application code, the login keeps whatever user
        ' fields it already has.
        If Not WorkDllUser Is Nothing Then
            ' The user name is copied only when the record has an application code, while the ID,
            ' long ID, password and PC code are copied only when it has an application user.
            If Not WorkDllUser.AppCN Is Nothing Then
                AppState.wkLogin.UserName = WorkDllUser.UserName
            End If
            If Not WorkDllUser.AppUser Is Nothing Then
                AppState.wkLogin.UserID = WorkDllUser.UserID
                AppState.wkLogin.UserLongID = WorkDllUser.UserLongID
                AppState.wkLogin.Password = WorkDllUser.Password
                AppState.wkLogin.PcUniqueCode = WorkDllUser.PcUniqueCode
            End If
            ' -1 means no default ID display setting is stored, so the login's own value is kept.
            If WorkDllUser.AppUserIDDefDisp <> -1 Then
                AppState.wkLogin.UserIDDefDisp = WorkDllUser.AppUserIDDefDisp
            End If
        End If

        ret = AppState.wkLogin.GetAD_Login(AppState.wkAppCN, AppState.wkCompany, AppState.wkLoginInfo)

        Return ret
    End Function

    ''' <summary>保存済みの認証情報を確認</summary>
    ''' <returns>続行可能ならTrue</returns>
    ''' <remarks></remarks>
    Private Function VerifyStoredLogin() As Boolean
        Dim msg As String = ""
        ' No stored credentials means there is nothing to check, so the caller may continue.
        If Not AppState.wkLogin.HasStoredCredentials() Then
            Return True
        End If
        Dim locked As Boolean = False
        ' LoadPasword fills the password and the lock flag; a locked account shows an error box
        ' and stops the caller, while a False return skips the copy below and still allows it to
        ' continue.
        If AppState.wkLogin.LoadPasword(AppState.wkDialogLoginUser_Ap, AppState.wkLoginPassword, locked) Then
            If locked Then
                msg = CStr(StringTable.DecodeStringAt6506Len56())
                MessageBox.Show(msg, CStr(StringTable.DecodeStringAt2174Len8()), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return False
            End If
            AppState.wkLogin.UserID = AppState.wkLoginUser_Ap
            AppState.wkLogin.Password = AppState.wkLoginPassword
        End If
        Return True
    End Function

    ''' <summary>ライセンス形態がネットワークか</summary>
    ''' <remarks></remarks>
    Private Function IsNetworkLicense() As Boolean
        ' Requires that a record exists for the current application code, because the result of
        ' GetUseApplication is used directly.
        Dim lic As LicenseRegistry.ApplicationRecord.LicenseRecord = AppState.wkLogin.GetUseApplication(AppState.wkAppCN).GetUseApplicationComponent(AppState.wkCompany)
        If lic Is Nothing Then
            Return False
        End If
        ' Only the Network license form gives True; any other form, or no license for the company,
        ' gives False.
        If lic.LicenseForm = ServerIfCommon.Enums.LicenseFormEnum.Network Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>ライセンス要求データを作成</summary>
    ''' <param name="optionIds">オプションID</param>
    ''' <remarks></remarks>
    Friend Function BuildLicensePayload(ByVal optionIds As Byte()) As String
        ' The builder shares the IV and key used by the login registry.
        Dim builder As New RequestBuilder(AppSettings.IV, AppSettings.Key)
        Dim resetBuilder As RequestBuilder
        Dim payload As String
        Dim i As Integer

        With builder
            ' The user ID is passed through FilterByMask with the constant 170 before it is sent.
            .UserId = TextHelpers.FilterByMask(AppState.wkLoginUser_Ap, CByte(170))
            .Password = AppState.wkLoginPassword
            .AppCN = AppState.wkAppCN
            .Company = AppState.wkCompany
            .UnitCN = AppState.wkUnitCN
            .PcUniqueCode = New Byte(AppState.wkPCUniqueCode.Length - 1) {}
            .PcUniqueCode = AppState.wkPCUniqueCode
            ' One Option is added per byte, in the given order; an empty array gives a request
            ' with no options.
            For i = 0 To optionIds.Length - 1
                .Options.Add(New ServerIfCommon.Option(optionIds(i)))
            Next
        End With

        ' Build turns the filled builder into the string payload that is returned.
        payload = builder.Build()
        resetBuilder = New RequestBuilder(AppSettings.IV, AppSettings.Key)
        Return payload
    End Function

    ''' <summary>ユーザー認証情報を保存</summary>
    ''' <remarks></remarks>
    Friend Sub SaveUserCredentials(ByVal userId As String, ByVal userLongId As String, ByVal password As String, ByVal userName As String, Optional ByVal saveMode As Integer = -1)
        ' Each field is overwritten only when the new value is non-empty and differs from the
        ' stored one; in VB a Nothing argument compares equal to "", so it also keeps the stored
        ' value.
        Dim isChanged As Boolean = False
        If userId <> "" AndAlso (AppState.wkLogin.UserID = String.Empty Or Not (AppState.wkLogin.UserID = userId)) Then
            AppState.wkLogin.UserID = userId
            isChanged = True
        End If
        If userLongId <> "" AndAlso (AppState.wkLogin.UserLongID = String.Empty Or Not (AppState.wkLogin.UserLongID = userLongId)) Then
            AppState.wkLogin.UserLongID = userLongId
            isChanged = True
        End If
        If password <> "" AndAlso (AppState.wkLogin.Password = String.Empty Or Not (AppState.wkLogin.Password = password)) Then
            AppState.wkLogin.Password = password
            isChanged = True
        End If
        If userName <> "" AndAlso (AppState.wkLogin.UserName = String.Empty Or Not (AppState.wkLogin.UserName = userName)) Then
            AppState.wkLogin.UserName = userName
            isChanged = True
        End If
        ' The machine's PC code is filled in only when none is stored, so an existing code is
        ' never replaced here.
        If AppState.wkLogin.PcUniqueCode Is Nothing Then
            AppState.wkLogin.PcUniqueCode = AppState.wkPCUniqueCode
            isChanged = True
        End If
        ' The save always runs, whether or not any field changed, and the optional mode (-1 by
        ' default) is passed through unchanged.
        AppState.wkLogin.SaveUserCredentials(saveMode)
    End Sub

    ''' <summary>起動チェック(Dll更新確認版)</summary>
    ''' <param name="IntArg2">起動区分</param>
    ''' <remarks></remarks>
    Friend Function RunLicenseStartup(Optional ByVal IntArg2 As Integer = 0) As Integer
        ' Cleared on every call and set only when the updater is launched, so the caller can read
        ' it after this returns.
        RestartRequired = False
        Dim updaterPath As String
        Dim currentVer As Short
        Dim msg As String
        Dim sourcePath As String = _regFrameworkA7_3.GetStartupPath() & CStr(StringTable.DecodeStringAt130Len46())
        updaterPath = AppSettings.UpdateDir & CStr(StringTable.DecodeStringAt9490Len48())
        ' Any updater copy left in the update folder is deleted first, so each run copies a fresh
        ' one from the startup path.
        If System.IO.File.Exists(updaterPath) Then
            System.IO.File.Delete(updaterPath)
        End If

        ' Versions are compared as major*1000+minor (see the format below), so adding 1000 to a
        ' hypothetical decoded 23 gives 1023, read as version 1.23.
        currentVer = CShort(CInt(CStr(StringTable.DecodeStringAt9008Len4())) + 1000)
        Dim updateState As Short = CheckDllUpdate(currentVer)
        Dim flagFound As Boolean = False
        Dim title As String, tail As String
        ' Marker files in the update folder override the computed state: the first marker gives 1,
        ' the second gives -1 only when the first is absent, and the third forces 0 over both. Any
        ' marker also sets flagFound, and a failing file check is ignored, leaving the earlier
        ' state.
        Try
            If System.IO.File.Exists(AppSettings.UpdateDir & CStr(StringTable.DecodeStringAt8966Len42())) Then
                updateState = 1
                flagFound = True
            ElseIf System.IO.File.Exists(AppSettings.UpdateDir & CStr(StringTable.DecodeStringAt8328Len42())) Then
                updateState = -1
                flagFound = True
            End If
            If System.IO.File.Exists(AppSettings.UpdateDir & CStr(StringTable.DecodeStringAt8020Len44())) Then
                updateState = 0
                flagFound = True
            End If
        Catch ex As Exception
        End Try

        msg = ""
        title = ""
        tail = ""
        ' Only state 1 or a negative state goes on to the update check; state 0 and states above 1
        ' start the program at once.
        If updateState <> 0 AndAlso (updateState = 1 Or updateState < 0) Then
            ' States of -4 and below return 0, the same value as ConnErrEnd, without asking the
            ' server.
            If updateState <= -4 Then
                Return 0
            End If
            Dim verText As String
            Dim serverVer As Short = FetchClientDllVersion()
            ' A local version newer than the server's starts the program without prompting; equal
            ' versions still prompt.
            If currentVer > serverVer Then
                Return EndType.ProgramStart
            End If
            ' The server version is shown as major and minor, so 2005 formats with 2 and 5.
            verText = String.Format(CStr(StringTable.DecodeStringAt7628Len22()), Fix(serverVer / 1000), serverVer Mod 1000)
            Dim infoText As String = CStr(StringTable.DecodeStringAt7300Len110()).Replace(CStr(StringTable.DecodeStringAt6038Len54()), "")
            ' The update dialogs are used only when a marker file was found or the updater source
            ' exists, and the info text is non-empty; otherwise the plain message boxes in the
            ' later branches are used.
            If (flagFound Or System.IO.File.Exists(sourcePath)) And Not (infoText = "") Then
                Dim detail As String, head As String
                Dim result As DialogResult
                Dim fullMsg As String, noteText As String
                Dim doUpdate As Boolean = False
                result = DialogResult.Cancel
                fullMsg = ""
                noteText = ""
                detail = ""
                head = CStr(StringTable.DecodeStringAt2290Len44()) & verText & CStr(StringTable.DecodeStringAt1262Len26())
                ' When the program is not registered for startup and a startup path is known, a
                ' note containing that path is added to the dialog text.
                If Not _regFrameworkA7_3.IsStartupRegistered() Then
                    Dim startupPath As String = _regFrameworkA7_3.GetStartupPath()
                    If startupPath <> "" Then
                        noteText = noteText & CStr(StringTable.DecodeStringAt344Len8())
                        noteText = noteText & CStr(StringTable.DecodeStringAt5544Len58()) & startupPath & CStr(StringTable.DecodeStringAt2952Len60())
                    End If
                End If
                ' State 1 shows the update form with InfoType 2: Yes asks for an update, Cancel
                ' closes, and No or any other result falls through to a normal start.
                If updateState = 1 Then
                    fullMsg = head & noteText
                    Using infoForm As New CommonForm.LiveUpdateInfoForm()
                        infoForm.FormType = IntArg2
                        infoForm.InfoType = 2
                        result = CType(infoForm.Show(fullMsg), DialogResult)
                    End Using
                    Select Case result
                        Case DialogResult.Yes
                            doUpdate = True
                        Case DialogResult.No
                        Case DialogResult.Cancel
                            Return EndType.CloseEnd
                    End Select
                ElseIf updateState < 0 Then
                    detail = detail & CStr(StringTable.DecodeStringAt344Len8())
                    detail = detail & CStr(StringTable.DecodeStringAt3226Len64())
                    fullMsg = head & detail & noteText
                    Using infoForm As New CommonForm.LiveUpdateInfoForm()
                        infoForm.FormType = IntArg2
                        infoForm.InfoType = 1
                        result = CType(infoForm.Show(fullMsg), DialogResult)
                    End Using
                    If result = DialogResult.OK Or result = DialogResult.Yes Then
                        doUpdate = True
                    Else
                        ' Only start modes 0 and 1 set a title and tail; any other mode leaves
                        ' both empty in the message.
                        If IntArg2 = 0 Then
                            title = CStr(StringTable.DecodeStringAt2528Len16())
                            tail = CStr(StringTable.DecodeStringAt2360Len32())
                        ElseIf IntArg2 = 1 Then
                            title = CStr(StringTable.DecodeStringAt2004Len16())
                            tail = ""
                        End If
                        msg = title & CStr(StringTable.DecodeStringAt1678Len114()) & verText & CStr(StringTable.DecodeStringAt604Len46()) & tail
                        MessageBox.Show(msg, CStr(StringTable.DecodeStringAt0Len40()), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Return EndType.CloseEnd
                    End If
                End If
                ' The startup entry is saved with this executable's path before the updater
                ' starts. The folder is created if needed so the copy can succeed, and the copy
                ' must finish before the process is started. ErrEnd2 together with RestartRequired
                ' tells the caller to end.
                If doUpdate Then
                    '更新プログラムを起動
                    _regFrameworkA7_3.RegistryKey = AppSettings.RegistryKeyName
                    _regFrameworkA7_3.SaveStartupEntry(True, Application.ExecutablePath, AppState.wkStartupFlag)
                    If Not System.IO.Directory.Exists(AppSettings.UpdateDir) Then
                        System.IO.Directory.CreateDirectory(AppSettings.UpdateDir)
                    End If
                    System.IO.File.Copy(sourcePath, updaterPath, True)
                    System.Diagnostics.Process.Start(updaterPath)
                    RestartRequired = True
                    Return EndType.ErrEnd2
                End If
            ElseIf updateState = 1 Then
                msg = CStr(StringTable.DecodeStringAt9400Len90()) & verText & CStr(StringTable.DecodeStringAt8370Len74())
                title = CStr(StringTable.DecodeStringAt7796Len8())
                ' Start mode 1 swaps part of the wording and uses a different title.
                If IntArg2 = 1 Then
                    msg = msg.Replace(CStr(StringTable.DecodeStringAt6640Len20()), CStr(StringTable.DecodeStringAt2334Len26()))
                    title = CStr(StringTable.DecodeStringAt7118Len18())
                End If
                If MessageBox.Show(msg, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Return EndType.CloseEnd
                End If
            ElseIf updateState < 0 Then
                ' A negative state without the dialog path shows an error and returns ErrEnd2 with
                ' RestartRequired left False.
                msg = CStr(StringTable.DecodeStringAt6766Len94()) & verText & CStr(StringTable.DecodeStringAt604Len46())
                If IntArg2 = 1 Then
                    msg = msg.Replace(CStr(StringTable.DecodeStringAt1482Len16()), CStr(StringTable.DecodeStringAt5658Len28()))
                End If
                MessageBox.Show(msg, CStr(StringTable.DecodeStringAt5314Len16()), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return EndType.ErrEnd2
            End If
        End If

        Return EndType.ProgramStart

    End Function

    ''' <summary>ユーザー名を送信用に整形</summary>
    ''' <remarks></remarks>
    Friend Sub FormatUserName(ByRef userName As String, ByVal suffix As String)
        ' Names longer than 20 characters are cut, so a 25-character name keeps its first 20
        ' characters before formatting and the suffix are applied; a Nothing name throws.
        If userName.Length > 20 Then
            userName = userName.Substring(0, 20)
        End If
        userName = String.Format(CStr(StringTable.DecodeStringAt5144Len16()), userName)
        userName = userName & suffix
    End Sub

    ''' <summary>ログを書き込み</summary>
    ''' <remarks></remarks>
    Friend Sub WriteLogEntry(ByVal eventCode As Integer, ByVal resultCode As Integer, ByVal message As String, ByVal processName As String, ByVal systemName As String)
        Dim runCount As Integer
        Dim exeName As String, logPath As String
        Try
            ' The log file lives in the update folder and gets a header line only when it is first
            ' created; each call then adds one formatted line.
            logPath = AppSettings.UpdateDir & CStr(StringTable.DecodeStringAt4960Len42())
            If Not System.IO.File.Exists(logPath) Then
                CommonForm.CommonClass.SaveTxtFile(logPath, CStr(StringTable.DecodeStringAt4208Len102()), True)
            End If
            exeName = ""
            ' Counts the running processes that match the given process and system names; exeName
            ' receives an output value that is not written to the log.
            runCount = CommonLibrary.Validation.IsProcessNameRunningEx(processName, systemName, exeName)
            CommonForm.CommonClass.SaveTxtFile(logPath, String.Format(CStr(StringTable.DecodeStringAt3290Len54()), Now, runCount, eventCode, resultCode, message, processName, systemName), True)
        Catch ex As Exception
            ' Any failure while logging is shown in a message box instead of being thrown to the
            ' caller.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>メッセージから数値項目を取り出す</summary>
    ''' <remarks></remarks>
    Friend Function ExtractNumericField(ByVal text As String) As Integer
        ' -1 is returned whenever the markers are not found in order or the text between them is
        ' not an integer, because conversion errors are caught.
        Dim result As Integer = -1
        Try
            Dim endPos As Integer
            ' startPos is the index of the start marker's last character; for a 3-character marker
            ' at index 5 it is 7, and an end marker at 10 makes the substring start at 8 with
            ' length 2.
            Dim startPos As Integer = text.IndexOf(CStr(StringTable.DecodeStringAt2760Len16())) + CStr(StringTable.DecodeStringAt2760Len16()).Length - 1
            ' The end marker is the first occurrence in the whole text, so it must come after the
            ' start marker, or the startPos < endPos check returns -1.
            endPos = text.IndexOf(CStr(StringTable.DecodeStringAt106Len2()))
            If startPos > 0 And endPos > 0 And startPos < endPos Then
                result = CInt(text.Substring(startPos + 1, endPos - startPos - 1))
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>Dllバージョンの状態チェック</summary>
    ''' <param name="IntArg2">起動区分</param>
    ''' <remarks></remarks>
    Friend Function CheckLicenseStatus(Optional ByVal IntArg2 As Integer = 0) As Integer
        ' Uses the same version value and CheckDllUpdate call as RunLicenseStartup, but shows no
        ' dialogs: a negative state gives ErrEnd2, and every other state gives ProgramStart.
        Dim currentVer As Short = CShort(CInt(CStr(StringTable.DecodeStringAt9008Len4())) + 1000)
        Dim updateState As Short = CheckDllUpdate(currentVer)
        If updateState < 0 Then
            Return EndType.ErrEnd2
        End If
        Return EndType.ProgramStart
    End Function

    ''' <summary>
    ''' Negative values are error endings, 0 is a connection error, and positive values are normal
    ''' outcomes; RunLicenseStartup returns ProgramStart, CloseEnd, ErrEnd2 or 0.
    ''' </summary>
    Friend Enum EndType As Integer
        ErrEnd1 = -51
        ErrEnd2 = -52
        ErrEnd3 = -53
        ErrEnd4 = -54
        ErrEnd5 = -55
        ErrEndEtc1 = -101
        ErrEndEtc2 = -102
        ErrEndEtc3 = -103
        ErrEndEtc4 = -104
        ConnErrEnd = 0
        ProgramStart = 1
        CloseEnd = 2
        UserLicenseAdministerRunning = 3
        NonRegisteredUsingUserName = 4
    End Enum

End Class
