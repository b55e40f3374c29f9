Imports System.Windows.Forms

Partial Friend Class LicenseManager

    ''' <summary>サーバー上のクライアントDllバージョンを取得</summary>
    ''' <remarks></remarks>
    Friend Function FetchClientDllVersion() As Short
        Dim request As ServerIfCommon.GetClientDllVersionRequest
        Dim response As ServerIfCommon.GetClientDllVersionResponse
        ' The result is 0 whenever no connection is made or reconnecting fails.
        Dim version As Short = 0

        cs.ServerRetryinterval = 1 'リトライしない
        changed = cs.ServerConnect(True)
        If Not changed Then
            Return version
        End If

        ' The request carries no parameters, so the same encrypted text serves every attempt.
        request = New ServerIfCommon.GetClientDllVersionRequest()
        Dim retryflg As Boolean
        Dim SendData As String = request.XmlSerialize()
        retryflg = False
        ' The request is encrypted once before the loop, so each retry resends the same ciphertext
        ' after reconnecting.
        SendData = AppState.wkTempCC.EncryptText(SendData)
        Do
            Dim recvData As String = ""
            ' Unlike SendLicenseRequest, no Try surrounds this call or the decryption, so a web
            ' service exception reaches the caller.
            recvData = cs.WebReferences.GetClientDllVersion(SendData)
            recvData = AppState.wkTempCC.DecryptText(recvData)

            response = ServerIfCommon.GetClientDllVersionResponse.XmlDeserialize(recvData)
            ' A False Status is treated as a lost session. A successful reconnect loops to resend;
            ' otherwise the default 0 is returned.
            If Not response.Status Then
                If cs.LoginReconect() Then
                    retryflg = True
                Else
                    Return version
                End If
            Else
                ' The version is read only from a successful response, and the loop then ends.
                version = response.ClientdllVersion
                retryflg = False
            End If
        Loop While retryflg

        Return version
    End Function

    ''' <summary>クライアントDllの更新有無を確認</summary>
    ''' <param name="dllVersion">現在のDllバージョン</param>
    ''' <remarks></remarks>
    Friend Function CheckDllUpdate(ByVal dllVersion As Short) As Short
        Dim request As ServerIfCommon.CheckClientDllUpdateRequest
        Dim response As ServerIfCommon.CheckClientDllUpdateResponse
        ' The result is 0 when no connection is made, and no request is sent.
        Dim ret As Short = 0
        Dim retryflg As Boolean

        cs.ServerRetryinterval = 1 'リトライしない
        changed = cs.ServerConnect(True)
        If Not changed Then
            Return ret
        End If

        ' The request is built from the caller's current version so the server can compare it with
        ' its own.
        request = New ServerIfCommon.CheckClientDllUpdateRequest(dllVersion)
        Dim SendData As String = request.XmlSerialize()
        retryflg = False
        SendData = AppState.wkTempCC.EncryptText(SendData)
        Do
            Dim recvData As String = ""
            recvData = cs.WebReferences.CheckClientDllUpdate(SendData)
            recvData = AppState.wkTempCC.DecryptText(recvData)

            response = ServerIfCommon.CheckClientDllUpdateResponse.XmlDeserialize(recvData)
            ' Ret is taken from every response, even a failed one. When reconnecting then fails,
            ' the Ret of that failed response is returned.
            ret = CShort(response.Ret)
            If Not response.Status Then
                If cs.LoginReconect() Then
                    retryflg = True
                Else
                    Return ret
                End If
            Else
                ' A successful status ends the loop with that response's Ret as the result.
                retryflg = False
            End If
        Loop While retryflg

        Return ret
    End Function

    ''' <summary>SQLライセンス登録(オプションID指定)</summary>
    ''' <param name="OptinID">オプションID</param>
    ''' <remarks></remarks>
    Friend Function RequestOptionLicense(ByVal OptinID As Integer) As Short
        Dim request As ServerIfCommon.GetOneOptionLicenseRequest
        Dim response As ServerIfCommon.GetOneOptionLicenseResponse
        Dim retErr As Short = 0
        Dim wkCompanyCode As Integer
        Dim retryflg As Boolean

        ' Read once and used as the caption of both server-message boxes below.
        Dim OptionServerMsg As String = CStr(StringTable.DecodeStringAt1002Len14())

        cs.ServerRetryinterval = 1 'リトライしない
        changed = cs.ServerConnect(True)

        If Not changed Then
            ' Without a connection, a fixed message is shown and 0 returned before any request is
            ' built.
            MessageBox.Show(CStr(StringTable.DecodeStringAt822Len32()), CStr(StringTable.DecodeStringAt466Len10()), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return retErr
        End If

        ' The license ID recorded for the current application and version tells the server which
        ' license the option belongs to.
        wkCompanyCode = AppState.wkLogin.GetUsingLicenseIDVersion(AppState.wkAppCN, AppState.wkCompany)
        request = New ServerIfCommon.GetOneOptionLicenseRequest(wkCompanyCode, OptinID)

        Dim SendData As String = request.XmlSerialize()
        retryflg = False
        SendData = AppState.wkTempCC.EncryptText(SendData)
        Do
            Dim recvData As String = ""
            ' Each attempt resends the same encrypted request. Exceptions from the call are not
            ' caught here.
            recvData = cs.WebReferences.GetOneOptionLicense(SendData)
            recvData = AppState.wkTempCC.DecryptText(recvData)

            response = ServerIfCommon.GetOneOptionLicenseResponse.XmlDeserialize(recvData)
            ' Ret 1 means the option was granted. Any other value with a True Status is shown with
            ' the server's message and returned.
            retErr = CShort(response.Ret)

            If Not response.Status Then
                If cs.LoginReconect() Then
                    retryflg = True
                Else
                    ' After a failed reconnect, the server's message is shown and that response's
                    ' Ret is returned.
                    MessageBox.Show(response.ServerMsg, OptionServerMsg, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return retErr
                End If
            Else
                If retErr = 1 Then
                    ' Only a granted option is written to the registry and the in-memory list,
                    ' through SetOptionInfo.
                    AppState.wkLogin.SetOptionInfo(AppState.wkAppCN, AppState.wkCompany, OptinID, response.OptionName)
                Else
                    MessageBox.Show(response.ServerMsg, OptionServerMsg, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
                retryflg = False
            End If
        Loop While retryflg

        Return retErr
    End Function

    ''' <summary>SQLライセンス返却(オプションID指定)</summary>
    ''' <param name="OptinID">オプションID</param>
    ''' <remarks></remarks>
    Friend Function ReturnOptionLicenseWithMessage(ByVal OptinID As Integer) As Short
        Dim retErr As Short = 0
        Dim wkCompanyCode As Integer
        Dim retryflg As Boolean

        ' Caption for the message shown when reconnecting fails.
        Dim OptionServerMsg As String = CStr(StringTable.DecodeStringAt3584Len14())
        cs.ServerRetryinterval = 1 'リトライしない
        changed = cs.ServerConnect(True)

        If Not changed Then
            ' With no connection, the same fixed message as the grant path is shown and 0
            ' returned.
            MessageBox.Show(CStr(StringTable.DecodeStringAt822Len32()), CStr(StringTable.DecodeStringAt466Len10()), MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return retErr
        End If

        '指定したオプションのライセンス解除
        wkCompanyCode = AppState.wkLogin.GetUsingLicenseIDVersion(AppState.wkAppCN, AppState.wkCompany)
        Dim SendData As String
        ' Unlike the grant request, the return request also carries the PC unique code, which ties
        ' the release to this machine.
        Dim request As New ServerIfCommon.ReturnOneOptionLicenseRequest(wkCompanyCode, OptinID, AppState.wkPCUniqueCode)
        SendData = request.XmlSerialize()
        retryflg = False
        SendData = AppState.wkTempCC.EncryptText(SendData)
        Do
            Dim response As ServerIfCommon.ReturnOneOptionLicenseResponse
            Dim recvData As String = ""
            recvData = cs.WebReferences.ReturnOneOptionLicense(SendData)
            recvData = AppState.wkTempCC.DecryptText(recvData)

            response = ServerIfCommon.ReturnOneOptionLicenseResponse.XmlDeserialize(recvData)
            retErr = CShort(response.Ret)

            If Not response.Status Then
                If cs.LoginReconect() Then
                    retryflg = True
                Else
                    MessageBox.Show(response.ServerMsg, OptionServerMsg, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    Return retErr
                End If
            Else
                ' On Ret 1, ClearOptionInfo deletes the option's registry key and list entry.
                ' Other results with a True Status are returned without a message, unlike the
                ' grant path.
                If retErr = 1 Then
                    AppState.wkLogin.ClearOptionInfo(AppState.wkAppCN, AppState.wkCompany, OptinID)
                End If

                retryflg = False
            End If
        Loop While retryflg

        Return retErr
    End Function

    ''' <summary>ADライセンス返却要求</summary>
    ''' <returns>1:返却成功、0:失敗、2:サーバー未接続</returns>
    ''' <remarks></remarks>
    Friend Function ReturnAdLicense() As Integer
        ' ret (0) is the failure result and retOk (1) the success result. The ErrEnd4 and CloseEnd
        ' exits return EndType values instead.
        Dim ret As Integer = 0
        Dim loginRet As Integer
        Dim loginRequest As ServerIfCommon.ADLoginRequest
        Dim retOk As Integer = 1

        If AppState.wkLogin Is Nothing Then   'ｷｬｯｼｭ上にデータがなければ
            AppState.wkLogin = New LicenseRegistry(AppSettings.IV, AppSettings.Key)   'ログイン用のデータを作成
        Else
            ' An existing instance is replaced by a new one. Its license state is then cleared and
            ' the applications reread from the registry.
            AppState.wkLogin = New LicenseRegistry(AppSettings.IV, AppSettings.Key)  'ログイン用のデータを作成
            'ログイン用のデータクリア
            AppState.wkLogin.ClearLicenseState()

            '初期データを読込
            AppState.wkLogin.LoadApplications()
        End If

        loginRet = AppState.wkLogin.GetAD_Login(AppState.wkAppCN, AppState.wkCompany, AppState.wkLoginInfo)
        bootcheck = False

        Dim wkADLoginResponse As LicenseRegistry.ApplicationRecord.LicenseRecord
        Dim licenceRequest As ServerIfCommon.ADLicenseReturnRequest
        Dim response As ServerIfCommon.ADLicenseReturnResponse
        Dim retryflag As Boolean
        Dim SendData As String
        Dim wkCompanyCode As Integer
        Dim recvData As String

        '認証結果
        Select Case loginRet
            Case 1
                bootcheck = True
            Case 0, -1
            Case Is <= -11
                Return EndType.ErrEnd4
        End Select

        ' Without a successful login, the running flag is cleared and 0 returned; nothing is sent.
        If Not bootcheck Then
            AppState.wkLogin.UpdateAD_User_License(AppState.wkAppCN, AppState.wkCompany, False)
            Return ret
        End If

        cs.ServerRetryinterval = 1
        changed = cs.ServerConnect(False)
        wkADLoginResponse = AppState.wkLogin.GetUseApplication(AppState.wkAppCN).GetUseApplicationComponent(AppState.wkCompany)
        If Not changed Then
            AppState.wkLogin.UpdateAD_User_License(AppState.wkAppCN, AppState.wkCompany, False)
            ' Without a connection, the running flag is still cleared before CloseEnd is returned.
            Return EndType.CloseEnd
        End If

        ' The stored user ID and password replace what GetAD_Login put in shared state, and they
        ' fill the login part of the return request.
        AppState.wkLoginUser_Ap = AppState.wkLogin.UserID
        AppState.wkLoginPassword = AppState.wkLogin.Password

        If changed Then
            wkCompanyCode = AppState.wkLogin.GetUsingLicenseIDVersion(AppState.wkAppCN, AppState.wkCompany)
            ' The application name is sent empty here, whereas RegetAdLicense sends wkAppName.
            loginRequest = New ServerIfCommon.ADLoginRequest(AppState.wkLoginUser_Ap, AppState.wkLoginPassword, "", AppState.wkAppCN, AppState.wkCompany, AppState.wkUnitCN, AppState.wkPCUniqueCode, GetDllVersion())

            licenceRequest = New ServerIfCommon.ADLicenseReturnRequest()
            licenceRequest.LoginRequest = loginRequest
            ' The license ID recorded for this application and version tells the server which
            ' license to release.
            licenceRequest.LicenseCode.UsingLicenseID = wkCompanyCode
            licenceRequest.LoginRequest.ClientDLLVersion = GetDllVersion()
            FormatUserName(licenceRequest.LoginRequest.UserID, AppState.wkUsingUserName)

            'データ圧縮、暗号化
            SendData = licenceRequest.XmlSerialize()
            retryflag = False
            SendData = AppState.wkTempCC.EncryptText(SendData)
            Do
                recvData = ""
                Try
                    recvData = cs.WebReferences.ADLicenseReturn(SendData)
                    recvData = AppState.wkTempCC.DecryptText(recvData)
                Catch ex As Exception   'Webサービスエラーの場合
                End Try

                'データ解凍、解析して応答クラスを生成
                response = ServerIfCommon.ADLicenseReturnResponse.XmlDeserialize(recvData)

                '応答データがなかったとき(接続失敗)
                If response Is Nothing Then
                    response = New ServerIfCommon.ADLicenseReturnResponse()
                    response.LoginResponse = New ServerIfCommon.ADLoginResponse()
                    response.LoginResponse.SQLServerConErr = True  'エラーフラグを立てる
                End If

                'サーバー接続失敗ならば
                If response.LoginResponse.SQLServerConErr Then
                    If cs.LoginReconect() Then
                        retryflag = True
                    Else
                        ' If reconnecting fails, 0 is returned without clearing the running flag.
                        Return ret
                    End If
                Else
                    retryflag = False
                End If
            Loop While retryflag

            ' Success needs both the login status and the return status. Only then is the license
            ' record removed and 1 returned. Every other outcome clears the running flag and
            ' returns 0.
            If response.LoginResponse.Status Then
                If response.LicenseReturnResponse.Status Then
                    AppState.wkLogin.SetLicenseReturned(AppState.wkAppCN, AppState.wkCompany, _run_error)
                    AppState.wkLogin.UpdateAD_User_License(AppState.wkAppCN, AppState.wkCompany, False)
                    Return retOk
                End If
                AppState.wkLogin.UpdateAD_User_License(AppState.wkAppCN, AppState.wkCompany, False)
                Return ret
            End If
            AppState.wkLogin.UpdateAD_User_License(AppState.wkAppCN, AppState.wkCompany, False)
            Return ret
        End If
        AppState.wkLogin.UpdateAD_User_License(AppState.wkAppCN, AppState.wkCompany, False)
        Return retOk
    End Function

    ''' <summary>ADライセンス再取得要求(常時ライセンスを最新にしておく)</summary>
    ''' <remarks></remarks>
    Friend Function RegetAdLicense() As Integer
        Dim errRet As Integer = 0
        Dim licenseRegetRequest As ServerIfCommon.ADLicenseRegetRequest
        Dim loginRequest As ServerIfCommon.ADLoginRequest
        Dim info As ServerIfCommon.ADLoginResponse
        Dim maintenanceId As Integer
        Dim okRet As Integer = 1
        Dim wkCheckProcsses As Boolean

        licenseRegetRequest = New ServerIfCommon.ADLicenseRegetRequest()
        maintenanceId = -1
        changed = False

        wkCheckProcsses = True
        ' The body runs once. It returns UserLicenseAdministerRunning when the process check
        ' counts at least one match, and otherwise leaves the While.
        While wkCheckProcsses
            Dim exeName As String = ""
            If CommonLibrary.Validation.IsProcessNameRunningEx(CStr(StringTable.DecodeStringAt0Len26()), CStr(StringTable.DecodeStringAt2478Len50()), exeName) >= 1 Then
                Return EndType.UserLicenseAdministerRunning
            End If
            wkCheckProcsses = False
            Exit While
        End While

        If AppState.wkLogin Is Nothing Then   'ｷｬｯｼｭ上にデータがなければ
            AppState.wkLogin = New LicenseRegistry(AppSettings.IV, AppSettings.Key)   'ログイン用のデータを作成
        Else
            AppState.wkLogin = New LicenseRegistry(AppSettings.IV, AppSettings.Key)  'ログイン用のデータを作成
            'ログイン用のデータクリア
            AppState.wkLogin.ClearLicenseState()

            '初期データを読込
            AppState.wkLogin.LoadApplications()
        End If

        ' Reset to "0" on each call. It becomes "1" only if the login reply's message contains the
        ' marker text checked below.
        AppState.wkUseLicenseNumber = CStr(0)

        AppState.wkUsingUserName = AppState.wkLogin.UsingUserName
        ' In VB, comparing a String with Nothing using = is also true for "", so both cases end up
        ' as "".
        If AppState.wkUsingUserName = Nothing Then
            AppState.wkUsingUserName = ""
        End If

        AppState.wkLogin.UserLicenseAdministerRunning = False
        info = Nothing

        ' This loop runs at most once, because every path either exits the Do or returns.
        Do
            'サーバー連携用データにセットするID・パスワードの制御
            AppState.wkDialogLoginUser_Ap = AppState.wkLoginUser_Ap
            ' If the entered ID matches the stored user ID, the stored long ID becomes the
            ' secondary value. If it matches the long ID, the stored user ID is sent and the
            ' entered value becomes the secondary one. Otherwise the entered ID is used for both.
            If AppState.wkDialogLoginUser_Ap = AppState.wkLogin.UserID Then
                AppState.wkDialogLoginUser_Ap = AppState.wkDialogLoginUser_Ap
                AppState.wkLoginUser_Ap = AppState.wkDialogLoginUser_Ap
                AppState.wkLoginUser_Ap_Pass = AppState.wkLogin.UserLongID
            ElseIf AppState.wkDialogLoginUser_Ap = AppState.wkLogin.UserLongID Then
                AppState.wkDialogLoginUser_Ap = AppState.wkDialogLoginUser_Ap
                AppState.wkLoginUser_Ap = AppState.wkLogin.UserID
                AppState.wkLoginUser_Ap_Pass = AppState.wkDialogLoginUser_Ap
            Else
                AppState.wkDialogLoginUser_Ap = AppState.wkDialogLoginUser_Ap
                AppState.wkLoginUser_Ap = AppState.wkDialogLoginUser_Ap
                AppState.wkLoginUser_Ap_Pass = AppState.wkDialogLoginUser_Ap
            End If

            changed = cs.ServerConnect(False)

            ' CheckLicenseStatus must return 1 to continue. Any other value is returned as the
            ' result.
            Dim ret As Integer = CheckLicenseStatus(0)

            If ret <> 1 Then
                Return ret
            End If

            If changed Then
                loginRequest = New ServerIfCommon.ADLoginRequest(AppState.wkLoginUser_Ap, AppState.wkLoginPassword, AppState.wkAppName, AppState.wkAppCN, AppState.wkCompany, AppState.wkUnitCN, AppState.wkPCUniqueCode, GetDllVersion())
                loginRequest.UsingLicenseNumberChkFlag = True

                FormatUserName(loginRequest.UserID, AppState.wkUsingUserName)

                Dim retryflag As Boolean
                Dim SendData As String = loginRequest.XmlSerialize()
                retryflag = False

                'データ圧縮、暗号化
                SendData = AppState.wkTempCC.EncryptText(SendData)

                Do
                    Dim recvData As String = ""

                    Try
                        ' Only SoapException is caught and mapped to ConnErrEnd. Other exceptions
                        ' from the call reach the caller.
                        recvData = cs.WebReferences.ADLogin(SendData)
                    Catch sex As System.Web.Services.Protocols.SoapException
                        Return EndType.ConnErrEnd
                    End Try
                    recvData = AppState.wkTempCC.DecryptText(recvData)

                    info = ServerIfCommon.ADLoginResponse.XmlDeserialize(recvData)

                    'サーバー接続失敗ならば
                    If info.SQLServerConErr Then
                        If cs.LoginReconect() Then
                            retryflag = True
                        Else
                            Return EndType.ConnErrEnd
                        End If
                    Else
                        retryflag = False
                    End If
                Loop While retryflag

                ' On success, the stored login must still verify, or ErrEnd3 is returned. The
                ' marker in ServerMsg turns on Active Directory user control, and a numeric field
                ' is parsed from the same message.
                If info.Status Then
                    If Not VerifyStoredLogin() Then
                        Return EndType.ErrEnd3
                    End If
                    If info.ServerMsg.Contains(CStr(StringTable.DecodeStringAt2146Len16())) Then
                        AppState.wkUseLicenseNumber = CStr(1)
                    End If
                    maintenanceId = ExtractNumericField(info.ServerMsg)
                    Exit Do
                End If
                ' A failed login returns the server's RetCode directly as the result.
                Return info.RetCode
            End If

            ' Without a connection, the locally stored login is checked instead. If it verifies,
            ' the method carries on with info still Nothing.
            If VerifyStoredLogin() Then
                Exit Do
            End If
            Return EndType.ErrEnd3
        Loop

        ' With user control on, an empty using user name is written back and
        ' NonRegisteredUsingUserName returned. With it off, the name is cleared.
        If CDbl(AppState.wkUseLicenseNumber) = 1 Then  'Active Directoryユーザー制御
            '未登録ユーザーならば
            If AppState.wkUsingUserName = "" Then
                AppState.wkLogin.UsingUserName = AppState.wkUsingUserName
                Return EndType.NonRegisteredUsingUserName   '未登録ユーザー名あり
            End If
        Else
            AppState.wkUsingUserName = ""
        End If

        '最新ライセンス情報に入れ替える
        AppState.wkLoginLicenses.Clear()
        If info IsNot Nothing Then
            AppState.wkLoginLicenses = info.Options
        End If

        Return okRet

    End Function

    ''' <summary>ライセンス登録(オプションID指定)</summary>
    ''' <param name="OptinID">オプションID</param>
    ''' <remarks></remarks>
    Friend Function GetOptionLicense(ByVal OptinID As Integer) As Integer
        Dim request As ServerIfCommon.GetOneOptionLicenseRequest
        Dim response As ServerIfCommon.GetOneOptionLicenseResponse
        Dim retErr As Integer = 0

        cs.ServerRetryinterval = 1 'リトライしない
        changed = cs.ServerConnect(False)

        ' Returns 3 when no connection is made. Unlike RequestOptionLicense, this variant shows no
        ' message at all.
        If Not changed Then
            Return 3
        End If

        Dim wkCompanyCode As Integer = AppState.wkLogin.GetUsingLicenseIDVersion(AppState.wkAppCN, AppState.wkCompany)
        request = New ServerIfCommon.GetOneOptionLicenseRequest(wkCompanyCode, OptinID)

        Dim retryflg As Boolean
        Dim SendData As String = request.XmlSerialize()
        retryflg = False
        SendData = AppState.wkTempCC.EncryptText(SendData)
        Do
            Dim recvData As String = ""
            recvData = cs.WebReferences.GetOneOptionLicense(SendData)
            recvData = AppState.wkTempCC.DecryptText(recvData)

            response = ServerIfCommon.GetOneOptionLicenseResponse.XmlDeserialize(recvData)
            ' Ret is kept even for a failed status, so a failed reconnect returns the server's
            ' last Ret.
            retErr = response.Ret

            If Not response.Status Then
                If cs.LoginReconect() Then
                    retryflg = True
                Else
                    Return retErr
                End If
            Else
                ' Ret 1 means granted and is recorded through SetOptionInfo. Other values are
                ' returned silently.
                If retErr = 1 Then
                    AppState.wkLogin.SetOptionInfo(AppState.wkAppCN, AppState.wkCompany, OptinID, response.OptionName)
                End If
                retryflg = False
            End If
        Loop While retryflg

        Return retErr
    End Function

    ''' <summary>ライセンス返却(オプションID指定)</summary>
    ''' <param name="OptinID">オプションID</param>
    ''' <remarks></remarks>
    Friend Function ReturnOptionLicense(ByVal OptinID As Integer) As Integer
        Dim retErr As Integer = 0

        cs.ServerRetryinterval = 1 'リトライしない
        changed = cs.ServerConnect(False)

        ' Uses the same code 3 for no connection as GetOptionLicense, and no messages are shown
        ' here.
        If Not changed Then
            Return 3
        End If

        '指定したオプションのライセンス解除
        Dim wkCompanyCode As Integer = AppState.wkLogin.GetUsingLicenseIDVersion(AppState.wkAppCN, AppState.wkCompany)
        Dim retryflg As Boolean
        Dim SendData As String
        Dim request As New ServerIfCommon.ReturnOneOptionLicenseRequest(wkCompanyCode, OptinID, AppState.wkPCUniqueCode)
        SendData = request.XmlSerialize()
        retryflg = False
        SendData = AppState.wkTempCC.EncryptText(SendData)
        Do
            Dim response As ServerIfCommon.ReturnOneOptionLicenseResponse
            Dim recvData As String = ""
            recvData = cs.WebReferences.ReturnOneOptionLicense(SendData)
            recvData = AppState.wkTempCC.DecryptText(recvData)

            response = ServerIfCommon.ReturnOneOptionLicenseResponse.XmlDeserialize(recvData)
            retErr = response.Ret

            If Not response.Status Then
                If cs.LoginReconect() Then
                    retryflg = True
                Else
                    Return retErr
                End If
            Else
                ' Ret 1 removes the option's registry key and in-memory entry through
                ' ClearOptionInfo.
                If retErr = 1 Then
                    AppState.wkLogin.ClearOptionInfo(AppState.wkAppCN, AppState.wkCompany, OptinID)
                End If

                retryflg = False
            End If
        Loop While retryflg

        Return retErr
    End Function

End Class
