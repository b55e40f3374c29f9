Imports ServerIfCommon

Partial Friend Class LicenseRegistry

#Region "ログイン・ライセンス要求"

    ''' <summary>ログインしてライセンスを要求し、結果をライセンス確認画面に表示する</summary>
    ''' <param name="AppCN">アプリケーションID</param>
    ''' <param name="Company">アプリケーションバージョン</param>
    ''' <param name="LoginInfo">0:認証情報(保存済みまたはログイン画面)の取得のみ　1:ライセンス要求と確認画面</param>
    ''' <returns>1:認証OK・起動　0:ログイン中止・サーバー未接続　2:起動しない(閉じる)</returns>
    Friend Function GetAD_Login(ByVal AppCN As UShort, ByVal Company As Short, ByVal LoginInfo As Integer) As Integer
        ' Saved credentials are used as they are. The dialog appears only when the active user ID
        ' or the stored password is empty, and it is prefilled with the user ID.
        Dim userId As String = Me.GetActiveUserId()
        Dim password As String = Me.Password
        If userId = "" OrElse password = "" Then
            Using dlg As New CommonForm.LoginForm()
                dlg.AppName = AppState.wkAppName
                dlg.UserId = userId
                dlg.PassWordChangeChkDispFlag = False
                dlg.ShowDialog()
                If Not dlg.Login Then
                    ' Cancelling returns 0, the same value as a failed connection below.
                    Return 0
                End If
                userId = dlg.UserId
                password = dlg.PassWord
            End Using
        End If
        ' Both IDs and the password are set before any server call, so later requests and
        ' ReturnAdLicense use these credentials.
        AppState.wkDialogLoginUser_Ap = userId
        AppState.wkLoginUser_Ap = userId
        AppState.wkLoginPassword = password
        ' LoginInfo 0 stops here with 1 once credentials exist, and nothing is sent to the server.
        If LoginInfo = 0 Then
            Return 1
        End If

        ' Each pass builds and sends a new request. The loop repeats only after the wizard ends
        ' with code 1, or the confirmation screen ends with 2 after a successful re-fetch.
        Do
            Dim builder As New RequestBuilder(Me.InitVector, Me.EncryptionKey)
            builder.UserId = userId
            builder.Password = password
            builder.AppCN = AppCN
            builder.Company = Company
            builder.UnitCN = AppState.wkUnitCN
            builder.PcUniqueCode = AppState.wkPCUniqueCode
            Dim response As ADLicenseResponse = AppState.LicenseManager.SendLicenseRequest(builder.Build())
            ' Nothing means no connection, or no reply after a failed reconnect. The user is told
            ' and 0 returned.
            If response Is Nothing Then
                MessageBox.Show(CStr(StringTable.DecodeStringAt822Len32()), CStr(StringTable.DecodeStringAt466Len10()), MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return 0
            End If

            ' A license needs a True overall Status and, when a login response is present, a True
            ' login status as well. For example, Status True with LoginResponse Nothing counts as
            ' licensed.
            Dim licensed As Boolean = response.Status AndAlso (response.LoginResponse Is Nothing OrElse response.LoginResponse.Status)
            If licensed Then
                ' On success, the credentials are saved, and the license and its usable options
                ' are stored. The shared option list becomes the server's list, and the running
                ' flag is set.
                AppState.LicenseManager.SaveUserCredentials(userId, "", password, "", AppCN)
                Me.StoreLicense(AppCN, Company, response.LicenseCode)
                AppState.wkLoginLicenses = response.LicenseCode.OptionList
                Me.UpdateAD_User_License(AppCN, Company, True)
            ElseIf response.LoginResponse IsNot Nothing AndAlso response.LoginResponse.Status Then
                'ログインできたが空きライセンスがない場合、追加ライセンスウィザード
                Using wizard As New LicenseForm2()
                    wizard.AppName = AppState.wkAppName
                    wizard.ShowDialog()
                    ' EndCode 1 skips the confirmation screen and sends the request again. Any
                    ' other end code falls through to the screen with no license.
                    If wizard.EndCode = 1 Then
                        Continue Do
                    End If
                End Using
            End If

            Using form As New LicenseForm()
                form.AppNameTextBox.Text = AppState.wkAppName
                form.UserNameTextBox.Text = userId
                form.TxtUsingUserName.Text = AppState.wkUsingUserName
                ' Dates are filled only when licensed, because LicenseCode is read only in that
                ' case.
                If licensed Then
                    form.ExpirationDateTextBox.Text = response.LicenseCode.LicenseExpire.ToShortDateString()
                    form.MaintenanceEndDateTextBox.Text = response.LicenseCode.MaintenanceEndDate.ToShortDateString()
                End If
                form.InfoTextBox.Text = response.ServerMsg
                'ライセンスがなければ起動できない
                form.AppStartButton.Enabled = licensed
                form.ShowDialog()
                ' Starting needs both a license and EndCode 1. EndCode 1 without a license falls
                ' to the check below and returns 2.
                If licensed AndAlso form.EndCode = 1 Then
                    Return 1
                End If
                '再取得できた場合はもう一度要求する
                If Not (form.EndCode = 2 AndAlso AppState.LicenseManager.GetLicenseSuccessFlag) Then
                    ' Every other ending returns 2. EndCode 2 after a successful OnlyYouFlag
                    ' re-fetch loops instead, and SendLicenseRequest clears the flag on the next
                    ' pass.
                    Return 2
                End If
            End Using
        Loop
    End Function

    ''' <summary>取得したライセンスを記録する</summary>
    Private Sub StoreLicense(ByVal AppCN As UShort, ByVal Company As Short, ByVal code As LicenseCode)
        ' Missing application and license records are created and added to the in-memory lists, so
        ' later lookups find them.
        Dim app As ApplicationRecord = Me.GetUseApplication(AppCN)
        If app Is Nothing Then
            app = New ApplicationRecord(Me.RegistryKey, CStr(AppCN), Me.InitVector, Me.EncryptionKey)
            app.ApplicationID = AppCN
            Me._applications.Add(app)
        End If
        Dim lic As ApplicationRecord.LicenseRecord = app.GetUseApplicationComponent(Company)
        If lic Is Nothing Then
            lic = New ApplicationRecord.LicenseRecord(app.RegistryKey, CStr(Company), Me.InitVector, Me.EncryptionKey)
            app._licenses.Add(lic)
        End If
        ' Version, revision, name and install folder come from shared state and settings. The
        ' other fields come from the server's LicenseCode.
        lic.Version = Company
        lic.Revision = AppState.wkUnitCN
        lic.ApplicationName = AppState.wkAppName
        lic.InstallationDir = AppSettings.b
        lic.AvailableFlag = True
        lic.UsingLicenseId = code.UsingLicenseID
        lic.LicenseExpirationDate = code.LicenseExpire
        lic.MaintenanceEndDate = code.MaintenanceEndDate
        lic.LicenseForm = code.LicenseForm
        lic.TransmitFlag = code.TransmitFlag
        lic.LicenseRegistrationDate = Now
        ' The record is written first. Options follow, each under this license record's registry
        ' key through SetOptionInfo.
        lic.SaveLicense()
        For Each opt As [Option] In code.OptionList
            ' Only usable options are recorded. Unusable ones leave any earlier option entries as
            ' they were.
            If opt.Usable Then
                Me.SetOptionInfo(AppCN, Company, opt.OptionID, opt.OptionName)
            End If
        Next
    End Sub

#End Region

#Region "アプリケーション・ライセンス情報"

    ''' <summary>アプリケーション情報を返す</summary>
    Friend Function GetUseApplication(ByVal ApplicationID As UShort) As ApplicationRecord
        ' A linear search that returns the first record with the ID, or Nothing.
        For Each app As ApplicationRecord In Me._applications
            If app.ApplicationID = ApplicationID Then
                Return app
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>読み込み後の状態を未変更とする</summary>
    Friend Sub ReadAfterRegistry()
        Me._IsChanged = 0
    End Sub

    ''' <summary>ユーザー情報をアプリケーションのキーに保存する</summary>
    ''' <param name="ApplicationID">アプリケーションID</param>
    Friend Sub SaveApplication(ByVal ApplicationID As Integer)
        Dim En As New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
        En.IV = Me.InitVector
        En.Key = Me.EncryptionKey
        Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.BuildSubKeyPath(CStr(ApplicationID)), RegPlaceEnum.CurrentUser)
        Try
            ' The encrypted settings block is written only for an 8-character user ID; otherwise
            ' the value is blanked.
            If UserID.Length = 8 Then
                reg.SetValue(CStr(StringTable.DecodeStringAt4928Len14()), En.EncryptBytes(Me.BuildSettingsBlock()), Microsoft.Win32.RegistryValueKind.String)
            Else
                reg.SetValue(CStr(StringTable.DecodeStringAt4928Len14()), "", Microsoft.Win32.RegistryValueKind.String)
            End If
            reg.SetValue(CStr(StringTable.DecodeStringAt5100Len10()), En.EncryptText(UserName), Microsoft.Win32.RegistryValueKind.String)
            ' _UserIDDefDisp is stored as a DWORD, unlike the encrypted string values.
            reg.SetValue(CStr(StringTable.DecodeStringAt4928Len32()), Me._UserIDDefDisp, Microsoft.Win32.RegistryValueKind.DWord)
        Finally
            If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
        End Try
    End Sub

    ''' <summary>オプションライセンスを記録する</summary>
    Friend Sub SetOptionInfo(ByVal ApplicationID As UShort, ByVal Version As Short, ByVal OptionID As Integer, ByVal OptionName As String)
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        ' Nothing happens when the application or version has no record, so an option can only be
        ' added after StoreLicense has created its license.
        If usapc Is Nothing Then Exit Sub
        Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
        If app Is Nothing Then Exit Sub
        Dim op As New ApplicationRecord.OptionRecord(app.RegistryKey, CStr(OptionID), Me.InitVector, Me.EncryptionKey)
        ' CByte throws OverflowException for IDs outside 0 to 255.
        op.OptionId = CByte(OptionID)
        op.OptionName = OptionName
        op.Status = True
        op.SaveOption()
        ' Any earlier entry with the same ID is removed, so granting an option again replaces its
        ' entry instead of duplicating it.
        app._options.RemoveAll(Function(o) o.OptionId = OptionID)
        app._options.Add(op)
    End Sub

    ''' <summary>オプションライセンスの記録を消す</summary>
    Friend Sub ClearOptionInfo(ByVal ApplicationID As UShort, ByVal Version As Short, ByVal OptionID As Integer)
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        If usapc Is Nothing Then Exit Sub
        Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
        If app Is Nothing Then Exit Sub
        ' The option's registry subkey is deleted first, then its in-memory entry is dropped.
        app.DeleteLicenseKey(CStr(OptionID))
        app._options.RemoveAll(Function(o) o.OptionId = OptionID)
    End Sub

    ''' <summary>このユーザーがライセンスを使用中かを記録する</summary>
    Friend Sub UpdateAD_User_License(ByVal ApplicationID As UShort, ByVal Version As Short, ByVal IsRunning As Boolean)
        Me.SetRunning(ApplicationID, Version, IsRunning)
    End Sub

    ''' <summary>返却したライセンスの記録を消す</summary>
    Friend Sub SetLicenseReturned(ByVal ApplicationID As UShort, ByVal Version As Short, ByVal IsRunError As Boolean)
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        ' The version's license is removed only when both the application and version records
        ' exist; otherwise nothing happens.
        If usapc IsNot Nothing AndAlso usapc.GetUseApplicationComponent(Version) IsNot Nothing Then
            usapc.RemoveLicense(Version)
        End If
    End Sub

#End Region

    Partial Friend Class ApplicationRecord

        ''' <summary>バージョンのライセンス情報を返す</summary>
        Friend Function GetUseApplicationComponent(ByVal Version As Short) As LicenseRecord
            ' Returns the first license record with the version, or Nothing.
            For Each lic As LicenseRecord In Me._licenses
                If lic.Version = Version Then
                    Return lic
                End If
            Next
            Return Nothing
        End Function

        Partial Friend Class LicenseRecord

            ''' <summary>ライセンス情報のバイト列: Version, Revision, AvailableFlag, UsingLicenseId,
            ''' LicenseExpirationDate, RendExpirationDate, LicenseForm, OriginalFlag, TransmitFlag, LicenseRegistrationDate</summary>
            Private Function ToBytes() As Byte()
                ' FromBytes reads these values back at fixed offsets: Int16s at 0 and 2, the flag
                ' at 4, an Int32 at 5, dates at 9 and 17, single bytes at 25 to 27, and a date at
                ' 28. The order and sizes here must stay matched to those offsets.
                Dim data As New List(Of Byte)
                data.AddRange(BitConverter.GetBytes(_version))
                data.AddRange(BitConverter.GetBytes(_revision))
                data.Add(CByte(If(_availableFlag, 1, 0)))
                data.AddRange(BitConverter.GetBytes(_usingLicenseId))
                ' ToBinary keeps the DateTime Kind, and FromBinary restores it.
                data.AddRange(BitConverter.GetBytes(_licenseExpirationDate.ToBinary()))
                data.AddRange(BitConverter.GetBytes(_rendExpirationDate.ToBinary()))
                data.Add(CByte(_licenseForm))
                data.Add(CByte(If(_originalFlag, 1, 0)))
                data.Add(CByte(_transmitFlag))
                data.AddRange(BitConverter.GetBytes(_licenseRegistrationDate.ToBinary()))
                Return data.ToArray()
            End Function

            ''' <summary>
            ''' Any exception, such as from a too-short array, returns False. Fields read before the
            ''' failure keep their new values.
            ''' </summary>
            Private Function FromBytes(ByVal data As Byte()) As Boolean
                Try
                    _version = BitConverter.ToInt16(data, 0)
                    _revision = BitConverter.ToInt16(data, 2)
                    _availableFlag = data(4) <> 0
                    _usingLicenseId = BitConverter.ToInt32(data, 5)
                    _licenseExpirationDate = Date.FromBinary(BitConverter.ToInt64(data, 9))
                    _rendExpirationDate = Date.FromBinary(BitConverter.ToInt64(data, 17))
                    _licenseForm = CType(data(25), Enums.LicenseFormEnum)
                    _originalFlag = data(26) <> 0
                    _transmitFlag = CType(data(27), Enums.TransferEnum)
                    _licenseRegistrationDate = Date.FromBinary(BitConverter.ToInt64(data, 28))
                Catch ex As Exception
                    Return False
                End Try
                Return True
            End Function

            ''' <summary>ライセンス詳細の保存</summary>
            Friend Sub SaveLicense()
                Dim En As New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
                En.IV = _iv
                En.Key = _key
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                Try
                    ' Three encrypted string values are written: the byte block, the name and
                    ' install folder joined by a comma, and the maintenance end date in round-trip
                    ' "o" format.
                    reg.SetValue(CStr(StringTable.DecodeStringAt3346Len6()), En.EncryptBytes(ToBytes()), Microsoft.Win32.RegistryValueKind.String)
                    reg.SetValue(CStr(StringTable.DecodeStringAt1084Len8()), En.EncryptText(_applicationName & "," & _installationDir), Microsoft.Win32.RegistryValueKind.String)
                    reg.SetValue(CStr(StringTable.DecodeStringAt2940Len12()), En.EncryptText(_maintenanceEndDate.ToString("o")), Microsoft.Win32.RegistryValueKind.String)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
                ' Reset only after all three writes succeed. A write that throws leaves the record
                ' marked as changed.
                _IsChanged = 0
            End Sub

        End Class

    End Class

End Class
