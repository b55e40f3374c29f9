Imports ServerIfCommon

Partial Friend Class LicenseRegistry

#Region "ライセンス認証を受けたアプリケーション情報"
    ''' <summary>アプリケーション情報</summary>
    Partial Friend Class ApplicationRecord

        ''' <summary>
        ''' Base path of this application's key under the current user hierarchy; the license and
        ''' option records built by LoadLicenses derive their own key paths from it by appending
        ''' separators and subkey names.
        ''' </summary>
        Private _registryKey As String
        ''' <summary>
        ''' Filled by LoadApplicationSettings from the last segment of the key path, and changed
        ''' through the ApplicationID property, which also flags it for SaveChanges.
        ''' </summary>
        Private _applicationID As UShort
        Private _UserID As String = ""
        Private _UserLongID As String = ""
        Private _Password As String = ""
        Private _PcUniqueCode As Byte()
        ''' <summary>
        ''' LoadApplicationSettings uses -1 to mean the value was not found or could not be read;
        ''' the initial 0 only lasts until that method runs.
        ''' </summary>
        Private _UserIDDefDisp As Integer = 0
        Private _UserName As String
        ''' <summary>
        ''' Bit mask with one bit per ChangeEnum member; in this class only the ApplicationID setter
        ''' sets a bit, and SaveChanges clears the mask after writing.
        ''' </summary>
        Private _IsChanged As Integer = 0
        ''' <summary>
        ''' The IV and key strings are given to every TripleDES RegistryCipher this record creates,
        ''' and are handed on unchanged to each LicenseRecord and OptionRecord that LoadLicenses
        ''' builds.
        ''' </summary>
        Private _iv As String = ""
        Private _key As String = ""
        ''' <summary>
        ''' Filled only by LoadLicenses, which appends without clearing, so a second call adds
        ''' duplicates; RemoveLicense takes entries out again.
        ''' </summary>
        Friend _licenses As New List(Of LicenseRecord)

#Region "プロパティ"
        ''' <summary>レジストリキー</summary>
        Friend Property RegistryKey() As String
            Get
                Return _registryKey
            End Get
            Set(ByVal value As String)
                _registryKey = value
            End Set
        End Property

        ''' <summary>取得: RegistryKey,区切り文字,値</summary>
        Friend Function BuildProductKeyPath(ByVal Value As String) As String
            ' Uses the same separator string as the LicenseRecord constructor that takes a name,
            ' so the result equals the key that LicenseRecord would get for that Value.
            Return Me.RegistryKey & CStr(StringTable.DecodeStringAt5228Len18()) & Value
        End Function

        '設定変更を記録する
        Private Sub SetChanged(ByVal Item As ChangeEnum)
            ' Each enum value selects one bit, for example ApplicationID = 0 gives 1 << 0 = 1, so
            ' repeated sets of the same item leave the mask unchanged.
            _IsChanged = _IsChanged Or (1 << Item)
        End Sub

        ''' <summary>アプリケーションID</summary>
        Friend Property ApplicationID() As UShort
            Get
                Return _applicationID
            End Get
            Set(ByVal value As UShort)
                _applicationID = value
                SetChanged(ChangeEnum.ApplicationID)
            End Set
        End Property
        ''' <summary>ユーザーID</summary>
        Friend Property UserID() As String
            Get
                Return _UserID
            End Get
            Set(ByVal value As String)
                _UserID = value
            End Set
        End Property
        ''' <summary>ユーザー長いID</summary>
        Friend Property UserLongID() As String
            Get
                Return _UserLongID
            End Get
            Set(ByVal value As String)
                _UserLongID = value
            End Set
        End Property
        ''' <summary>パスワード</summary>
        Friend Property Password() As String
            Get
                Return _Password
            End Get
            Set(ByVal value As String)
                _Password = value
            End Set
        End Property
        ''' <summary>PCの固有コード</summary>
        Friend Property PcUniqueCode() As Byte()
            Get
                Return _PcUniqueCode
            End Get
            Set(ByVal value As Byte())
                _PcUniqueCode = value
            End Set
        End Property
        ''' <summary>ユーザー名</summary>
        Friend Property UserName() As String
            Get
                Return _UserName
            End Get
            Set(ByVal value As String)
                _UserName = value
            End Set
        End Property
        ''' <summary>ユーザーIDの読み込み表示フラグ</summary>
        Friend Property UserIDDefDisp() As Integer
            Get
                Return _UserIDDefDisp
            End Get
            Set(ByVal value As Integer)
                _UserIDDefDisp = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the registry on every access, with no caching; the getter turns any
        ''' failure, including a key that cannot be opened and so gives Nothing, into a Nothing
        ''' result.
        ''' </summary>
        Friend Property AppCN() As String
            Get
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(RegistryKey, RegPlaceEnum.CurrentUser)
                Try
                    ' The value name is the one LoadApplicationSettings stores the encrypted user
                    ' name under, so this returns the ciphertext, not the decrypted UserName.
                    Return CStr(reg.GetValue(CStr(StringTable.DecodeStringAt5100Len10())))
                Catch ex As Exception
                    Return Nothing
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End Get
            Set(ByVal value As String)
                ' The setter has no Catch, so open or write failures reach the caller, and the
                ' value is stored as given, so it must already be in the encrypted form
                ' LoadApplicationSettings decrypts.
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(RegistryKey, RegPlaceEnum.CurrentUser)
                Try
                    reg.SetValue(CStr(StringTable.DecodeStringAt5100Len10()), value, Microsoft.Win32.RegistryValueKind.String)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End Set
        End Property

        Friend Property AppUser() As String
            Get
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(RegistryKey, RegPlaceEnum.CurrentUser)
                Try
                    ' Same value name as the encrypted payload that LoadApplicationSettings passes
                    ' to ParsePayload to fill UserID, UserLongID, Password and PcUniqueCode.
                    Return CStr(reg.GetValue(CStr(StringTable.DecodeStringAt4928Len14())))
                Catch ex As Exception
                    Return Nothing
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End Get
            Set(ByVal value As String)
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(RegistryKey, RegPlaceEnum.CurrentUser)
                Try
                    reg.SetValue(CStr(StringTable.DecodeStringAt4928Len14()), value, Microsoft.Win32.RegistryValueKind.String)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End Set
        End Property

        ''' <summary>
        ''' Returns -1 only when an exception occurs; a value that is simply absent gives
        ''' CInt(Nothing), which is 0.
        ''' </summary>
        Friend Property AppUserIDDefDisp() As Integer
            Get
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(RegistryKey, RegPlaceEnum.CurrentUser)
                Try
                    Return CInt(reg.GetValue(CStr(StringTable.DecodeStringAt4928Len32())))
                Catch ex As Exception
                    Return -1
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End Get
            Set(ByVal value As Integer)
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(RegistryKey, RegPlaceEnum.CurrentUser)
                Try
                    ' Stored as a DWord, matching how LoadApplicationSettings writes and reads the
                    ' same value name.
                    reg.SetValue(CStr(StringTable.DecodeStringAt4928Len32()), value, Microsoft.Win32.RegistryValueKind.DWord)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End Set
        End Property
#End Region 'プロパティ

#Region "初期化・読み込み"
        ''' <summary>
        ''' Stores the path and cipher settings only; nothing is read until LoadLicenses or
        ''' LoadApplicationSettings is called.
        ''' </summary>
        Friend Sub New(ByVal RegistryKey As String, ByVal IV As String, ByVal Key As String)
            Me.RegistryKey = RegistryKey
            _iv = IV
            _key = Key
        End Sub

        Friend Sub New(ByVal RegistryKey As String, ByVal Name As String, ByVal IV As String, ByVal Key As String)
            ' Joins the parent path and Name with a separator from the string table, so Name
            ' becomes a child key of RegistryKey.
            Me.RegistryKey = RegistryKey & CStr(StringTable.DecodeStringAt1146Len2()) & Name
            _iv = IV
            _key = Key
        End Sub

        ''' <summary>ライセンス情報の読み込み</summary>
        Friend Function LoadLicenses() As Boolean
            Dim res As Boolean
            ' Its Boolean result is not checked, so license loading goes ahead even when the
            ' application settings could not be read.
            Me.LoadApplicationSettings()
            Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, False, RegPlaceEnum.CurrentUser)
            Try
                ' A missing application key ends the load with _licenses unchanged; the Finally
                ' still runs, with nothing to dispose.
                If reg Is Nothing Then Return res
                Dim names() As String = reg.GetSubKeyNames
                For Each name As String In names
                    Dim lreg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey & CStr(StringTable.DecodeStringAt5228Len16()), False, RegPlaceEnum.CurrentUser)
                    Try
                        Dim versions() As String = lreg.GetSubKeyNames
                        For Each ver As String In versions
                            ' The record's key is _registryKey plus a separator plus the version
                            ' name, and the constructor reads the registry at that point.
                            Dim lic As New LicenseRecord(_registryKey, ver, _iv, _key)
                            lic.LoadLicenseDetails()
                            _licenses.Add(lic)
                            ' The options container sits under the license key with the same
                            ' suffix DeleteLicenseKey uses, so deleting there removes what this
                            ' loop reads.
                            Dim oreg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(lic.RegistryKey & CStr(StringTable.DecodeStringAt1418Len14()), False, RegPlaceEnum.CurrentUser)
                            Try
                                ' A license with no options container is kept with an empty
                                ' _options list instead of failing the load.
                                If oreg IsNot Nothing Then
                                    Dim options() As String = oreg.GetSubKeyNames
                                    For Each opt As String In options
                                        ' The option's key is lic.RegistryKey plus another
                                        ' separator plus opt, the same path
                                        ' lic.BuildLicenseKeyPath(opt) would give.
                                        Dim op As New OptionRecord(lic.RegistryKey, opt, _iv, _key)
                                        op.LoadOption()
                                        lic._options.Add(op)
                                    Next
                                End If
                            Finally
                                If oreg IsNot Nothing Then CType(oreg, IDisposable).Dispose()
                            End Try
                        Next
                    Finally
                        If lreg IsNot Nothing Then CType(lreg, IDisposable).Dispose()
                    End Try
                Next
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
            Return res
        End Function

        ''' <summary>アプリケーション情報の読み込み</summary>
        Friend Function LoadApplicationSettings() As Boolean
            Dim res As Boolean
            ' Reads three values in turn: the encrypted user name, the user ID display flag and
            ' the encrypted payload. For each value missing from the application key, it falls
            ' back to AppSettings.RegistryKey and copies the result into the application key.
            Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, False, RegPlaceEnum.CurrentUser)
            Try
                If reg Is Nothing Then Return res
                Dim keyPath As String = _registryKey
                Dim En As RegistryCipher
                Dim En64 As String
                ' The application ID is taken from the path's last backslash-separated segment,
                ' and only when CommonLibrary.Validation.IsNumeric accepts it; for example a last
                ' segment "42" gives 42.
                Dim parts() As String = keyPath.Split("\"c)
                If CommonLibrary.Validation.IsNumeric(parts(parts.Length - 1)) Then
                    Dim lastPart As String = parts(parts.Length - 1)
                    ' Only the text before the first dot is kept; CUShort throws on values outside
                    ' 0 to 65535, and since this is outside the inner Try blocks, that exception
                    ' reaches the caller.
                    Dim ids() As String = lastPart.Split("."c)
                    _applicationID = CUShort(ids(0))
                End If
                ' One cipher instance is shared by the user name decryption and the payload
                ' parsing below, so both must use the same IV and key.
                En = New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
                En.IV = _iv
                En.Key = _key
                Try
                    Dim EnUserName As String = ""
                    ' When the application key lacks the value, it is read from the shared key; a
                    ' shared key that cannot be opened gives a NullReferenceException, which the
                    ' Catch below turns into an empty user name.
                    If reg.GetValue(CStr(StringTable.DecodeStringAt5100Len10())) Is Nothing Then
                        Dim rgmc As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(AppSettings.RegistryKey, False, RegPlaceEnum.CurrentUser)
                        Try
                            EnUserName = CStr(rgmc.GetValue(CStr(StringTable.DecodeStringAt2810Len4())))
                        Finally
                            If rgmc IsNot Nothing Then rgmc.Dispose()
                        End Try
                        ' CStr of a missing value is Nothing, which VB treats as equal to "", so
                        ' only a real non-empty value is copied into the application key.
                        If EnUserName <> "" Then
                            Dim rg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                            Try
                                rg.SetValue(CStr(StringTable.DecodeStringAt5100Len10()), EnUserName, Microsoft.Win32.RegistryValueKind.String)
                            Finally
                                If rg IsNot Nothing Then rg.Dispose()
                            End Try
                        End If
                    Else
                        EnUserName = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt5100Len10())))
                    End If
                    If EnUserName <> "" Then
                        ' Decryption failure lands in the Catch, so a bad ciphertext leaves
                        ' UserName empty instead of stopping the load.
                        _UserName = En.DecryptText(EnUserName)
                    End If
                Catch ex As Exception
                    _UserName = ""
                End Try
                '
                Try
                    ' Preset to -1 so any path that does not find a value leaves the -1 sentinel
                    ' in place.
                    _UserIDDefDisp = -1
                    If reg.GetValue(CStr(StringTable.DecodeStringAt4928Len32())) Is Nothing Then
                        Dim rgmc As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(AppSettings.RegistryKey, False, RegPlaceEnum.CurrentUser)
                        Try
                            ' A missing value in the shared key gives CInt(Nothing) = 0, not -1,
                            ' so it is copied into the application key as 0.
                            _UserIDDefDisp = CInt(rgmc.GetValue(CStr(StringTable.DecodeStringAt1624Len26())))
                        Finally
                            If rgmc IsNot Nothing Then rgmc.Dispose()
                        End Try
                        If _UserIDDefDisp = -1 Then
                            ' Exit Try leaves this Try block, so a -1 from the shared key is never
                            ' written into the application key.
                            Exit Try
                        End If
                        Dim rg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                        Try
                            rg.SetValue(CStr(StringTable.DecodeStringAt4928Len32()), _UserIDDefDisp, Microsoft.Win32.RegistryValueKind.DWord)
                        Finally
                            If rg IsNot Nothing Then rg.Dispose()
                        End Try
                    Else
                        _UserIDDefDisp = CInt(reg.GetValue(CStr(StringTable.DecodeStringAt4928Len32())))
                    End If
                Catch ex As Exception
                    _UserIDDefDisp = -1
                End Try
                '
                En64 = ""
                ' Unlike the two blocks above, failure here ends the method with False and skips
                ' ParsePayload, leaving the user ID, long ID, password and PC code fields
                ' untouched.
                Try
                    If reg.GetValue(CStr(StringTable.DecodeStringAt4928Len14())) Is Nothing Then
                        Dim rgmc As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(AppSettings.RegistryKey, False, RegPlaceEnum.CurrentUser)
                        Try
                            En64 = CStr(rgmc.GetValue(CStr(StringTable.DecodeStringAt1398Len8())))
                        Finally
                            If rgmc IsNot Nothing Then rgmc.Dispose()
                        End Try
                        ' Only a non-empty payload is copied from the shared key into the
                        ' application key, as with the user name above.
                        If En64 <> "" Then
                            Dim rgs As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                            Try
                                rgs.SetValue(CStr(StringTable.DecodeStringAt4928Len14()), En64, Microsoft.Win32.RegistryValueKind.String)
                            Finally
                                If rgs IsNot Nothing Then rgs.Dispose()
                            End Try
                        End If
                    Else
                        En64 = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt4928Len14())))
                    End If
                    ' A payload that is absent comes back from CStr as Nothing, so .Length throws,
                    ' and the Catch returns False; an empty string returns False directly. In both
                    ' cases the Finally disposes reg.
                    If En64.Length = 0 Then
                        Return False
                    End If
                Catch ex As Exception
                    Return False
                End Try

                ' ParsePayload runs outside any Catch, so a malformed payload throws to the caller
                ' after the Finally has disposed reg.
                En.ParsePayload(En64, _UserID, _UserLongID, _Password, _PcUniqueCode)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
            Return res
        End Function

        '変更されたアプリケーションIDを保存する
        Private Sub SaveChanges()
            ' Writes only when the ApplicationID setter has flagged a change since construction or
            ' the last save.
            If _IsChanged = 0 Then Exit Sub
            Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
            Try
                ' The UShort ID is stored as a DWord; the mask is cleared only after this write
                ' succeeds, so a failed write leaves the change pending for another call.
                reg.SetValue(CStr(StringTable.DecodeStringAt3346Len26()), _applicationID, Microsoft.Win32.RegistryValueKind.DWord)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
            _IsChanged = 0
        End Sub

        ''' <summary>バージョンのライセンス情報を削除する</summary>
        Friend Sub RemoveLicense(ByVal Version As Short)
            ' GetUseApplicationComponent picks the record for the version. The registry key is
            ' deleted before the list entry is removed, so if deletion throws, the record stays in
            ' _licenses.
            Dim lic As LicenseRecord = GetUseApplicationComponent(Version)
            LicenseRegistry.DeleteRegistry(lic.RegistryKey, RegPlaceEnum.CurrentUser)
            _licenses.Remove(lic)
        End Sub
#End Region

#Region "バージョンのライセンス情報"
        ''' <summary>バージョンのライセンス情報</summary>
        Partial Friend Class LicenseRecord

            Private _registryKey As String
            Private _version As Short
            Private _revision As Short
            Private _availableFlag As Boolean
            Private _usingLicenseId As Integer
            Private _licenseExpirationDate As Date
            Private _rendExpirationDate As Date
            Private _licenseForm As Enums.LicenseFormEnum
            Private _originalFlag As Boolean
            Private _transmitFlag As Enums.TransferEnum
            Private _installationDir As String = ""
            Private _applicationName As String = ""
            Private _licenseRegistrationDate As Date
            Private _maintenanceEndDate As Date
            Private _appProductName As String = ""
            Private _appOriFileName As String = ""
            ''' <summary>
            ''' -1 is the starting value until something assigns MaxRevision; nothing in
            ''' LoadLicenseDetails sets it.
            ''' </summary>
            Private _maxRevision As Integer = -1
            Friend _options As New List(Of OptionRecord)
            Private _reservedByte As Byte
            Private _reservedShort As Short
            ''' <summary>
            ''' Same bit-mask scheme as the outer class, with one bit per member of this class's own
            ''' ChangeEnum, set by the tracked property setters.
            ''' </summary>
            Private _IsChanged As Integer = 0
            Private _iv As String = ""
            Private _key As String = ""

            ''' <summary>レジストリキー</summary>
            Friend Property RegistryKey() As String
                Get
                    Return _registryKey
                End Get
                Set(ByVal value As String)
                    _registryKey = value
                End Set
            End Property

            Friend Function BuildLicenseKeyPath(ByVal Value As String) As String
                ' Uses the same separator as OptionRecord's name-taking constructor, so the result
                ' is the key of the option named Value under this license.
                Return RegistryKey & CStr(StringTable.DecodeStringAt1418Len16()) & Value
            End Function

            '設定変更を記録する
            Private Sub SetChanged(ByVal Item As ChangeEnum)
                _IsChanged = _IsChanged Or (1 << Item)
            End Sub

            Friend Property Version() As Short
                Get
                    Return _version
                End Get
                Set(ByVal value As Short)
                    _version = value
                    SetChanged(ChangeEnum.Version)
                End Set
            End Property
            Friend Property Revision() As Short
                Get
                    Return _revision
                End Get
                Set(ByVal value As Short)
                    _revision = value
                    SetChanged(ChangeEnum.Revision)
                End Set
            End Property
            Friend Property ApplicationName() As String
                Get
                    Return _applicationName
                End Get
                Set(ByVal value As String)
                    _applicationName = value
                    SetChanged(ChangeEnum.ApplicationName)
                End Set
            End Property
            Friend Property AvailableFlag() As Boolean
                Get
                    Return _availableFlag
                End Get
                Set(ByVal value As Boolean)
                    _availableFlag = value
                    SetChanged(ChangeEnum.AvailableFlag)
                End Set
            End Property
            Friend Property InstallationDir() As String
                Get
                    Return _installationDir
                End Get
                Set(ByVal value As String)
                    _installationDir = value
                    SetChanged(ChangeEnum.InstallationDir)
                End Set
            End Property
            Friend Property UsingLicenseId() As Integer
                Get
                    Return _usingLicenseId
                End Get
                Set(ByVal value As Integer)
                    _usingLicenseId = value
                    SetChanged(ChangeEnum.UsingLicenseId)
                End Set
            End Property
            Friend Property LicenseExpirationDate() As Date
                Get
                    Return _licenseExpirationDate
                End Get
                Set(ByVal value As Date)
                    _licenseExpirationDate = value
                    SetChanged(ChangeEnum.LicenseExpirationDate)
                End Set
            End Property
            Friend Property RendExpirationDate() As Date
                Get
                    Return _rendExpirationDate
                End Get
                Set(ByVal value As Date)
                    _rendExpirationDate = value
                    ' This setter flags the LendExpirationDate bit (6), the only bit this record's
                    ' ChangeEnum defines for this date.
                    SetChanged(ChangeEnum.LendExpirationDate)
                End Set
            End Property
            Friend Property LicenseForm() As Enums.LicenseFormEnum
                Get
                    Return _licenseForm
                End Get
                Set(ByVal value As Enums.LicenseFormEnum)
                    _licenseForm = value
                    SetChanged(ChangeEnum.LicenseForm)
                End Set
            End Property
            Friend Property OriginalFlag() As Boolean
                Get
                    Return _originalFlag
                End Get
                Set(ByVal value As Boolean)
                    _originalFlag = value
                    SetChanged(ChangeEnum.OriginalFlag)
                End Set
            End Property
            Friend Property TransmitFlag() As Enums.TransferEnum
                Get
                    Return _transmitFlag
                End Get
                Set(ByVal value As Enums.TransferEnum)
                    _transmitFlag = value
                    SetChanged(ChangeEnum.TransmitFlag)
                End Set
            End Property
            ''' <summary>
            ''' This and the following three properties set their fields without calling SetChanged,
            ''' so changes to them leave the change mask unaffected.
            ''' </summary>
            Friend Property LicenseRegistrationDate() As Date
                Get
                    Return _licenseRegistrationDate
                End Get
                Set(ByVal value As Date)
                    _licenseRegistrationDate = value
                End Set
            End Property
            Friend Property MaintenanceEndDate() As Date
                Get
                    Return _maintenanceEndDate
                End Get
                Set(ByVal value As Date)
                    _maintenanceEndDate = value
                End Set
            End Property
            Friend Property AppProductName() As String
                Get
                    Return _appProductName
                End Get
                Set(ByVal value As String)
                    _appProductName = value
                End Set
            End Property
            Friend Property AppOriFileName() As String
                Get
                    Return _appOriFileName
                End Get
                Set(ByVal value As String)
                    _appOriFileName = value
                End Set
            End Property
            Friend Property MaxRevision() As Integer
                Get
                    Return _maxRevision
                End Get
                Set(ByVal value As Integer)
                    _maxRevision = value
                End Set
            End Property

            ''' <summary>
            ''' Loads the details right away, so the IV and key must be assigned before the call;
            ''' their order here matters.
            ''' </summary>
            Friend Sub New(ByVal RegistryKey As String, ByVal IV As String, ByVal Key As String)
                Me.RegistryKey = RegistryKey
                _iv = IV
                _key = Key
                LoadLicenseDetails()
            End Sub

            Friend Sub New(ByVal RegistryKey As String, ByVal Name As String, ByVal IV As String, ByVal Key As String)
                ' Path is the parent key plus the same separator BuildProductKeyPath uses, then
                ' the version name.
                Me.RegistryKey = RegistryKey & CStr(StringTable.DecodeStringAt5228Len18()) & Name
                _iv = IV
                _key = Key
                LoadLicenseDetails()
            End Sub

            ''' <summary>ライセンス詳細の読み込み</summary>
            Friend Function LoadLicenseDetails() As Boolean
                Dim res As Boolean
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, False, RegPlaceEnum.CurrentUser)
                Try
                    If reg Is Nothing Then Return res
                    Dim data As Byte()
                    Dim En As New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
                    En.IV = _iv
                    En.Key = _key
                    Dim items() As String
                    Dim nameAndDir As String
                    Dim encData As String
                    Try
                        ' A missing value gives Nothing to DecryptBytes, and any failure there
                        ' returns False before any field of this record has changed.
                        encData = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt3346Len6())))
                        data = En.DecryptBytes(encData)
                    Catch ex As Exception
                        Return False
                    End Try
                    ' The decrypted bytes are applied to this record's fields; the Boolean result
                    ' of FromBytes is ignored, so a short buffer does not stop the load.
                    FromBytes(data)
                    Dim encName As String
                    Try
                        encName = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt1084Len8())))
                        ' A missing name value also counts as "" here, so such a record returns
                        ' False but keeps the binary fields already applied.
                        If encName = "" Then
                            Return False
                        End If
                        nameAndDir = En.DecryptText(encName)
                    Catch ex As Exception
                        Return False
                    End Try
                    Dim endDate As String
                    Dim encFileName, encProductName As String
                    ' Only the first two comma parts are used, for example "App,C:\Tools" gives
                    ' name "App" and directory "C:\Tools". Text without a comma makes items(1)
                    ' throw outside any Catch, so the exception reaches the caller.
                    items = nameAndDir.Split(","c)
                    _applicationName = items(0)
                    _installationDir = items(1)
                    Try
                        endDate = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt2940Len12())))
                        If endDate <> "" Then
                            endDate = En.DecryptText(endDate)
                            ' DateTime.Parse uses the current culture, so the decrypted text must
                            ' be in a form that culture accepts; a parse failure falls to the
                            ' Catch.
                            MaintenanceEndDate = DateTime.Parse(endDate)
                        Else
                            ' Nothing for a Date is its default value, which callers see as "no
                            ' maintenance end date".
                            MaintenanceEndDate = Nothing
                        End If
                    Catch ex As Exception
                        MaintenanceEndDate = Nothing
                        ' Returns True without reading the product and file names, which keep
                        ' whatever values they had before, initially "".
                        Return True
                    End Try
                    Try
                        encProductName = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt2816Len22())))
                        encFileName = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt2456Len22())))
                        ' An absent value comes back as Nothing, which VB compares equal to "", so
                        ' absent and empty values both give an empty name without decryption.
                        If encProductName <> "" Then
                            _appProductName = En.DecryptText(encProductName)
                        Else
                            _appProductName = ""
                        End If
                        If encFileName <> "" Then
                            _appOriFileName = En.DecryptText(encFileName)
                        Else
                            _appOriFileName = ""
                        End If
                    Catch ex As Exception
                        _appProductName = ""
                        _appOriFileName = ""
                        ' Any decryption failure clears both names and still reports True.
                        Return True
                    End Try
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
                Return res
            End Function

            ''' <summary>起動中</summary>
            Friend Property Running() As Boolean
                Get
                    Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                    Try
                        ' Stored as a DWord; a missing value gives CBool(Nothing) = False, and any
                        ' exception, such as an unopenable key, also gives False.
                        Return CBool(reg.GetValue(CStr(StringTable.DecodeStringAt4962Len6())))
                    Catch ex As Exception
                        Return False
                    Finally
                        If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                    End Try
                End Get
                Set(ByVal value As Boolean)
                    Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                    Try
                        ' CInt(True) in VB is -1, so True is written as the DWord -1 and False as
                        ' 0; the getter treats any nonzero value as True.
                        reg.SetValue(CStr(StringTable.DecodeStringAt4962Len6()), CInt(value), Microsoft.Win32.RegistryValueKind.DWord)
                    Finally
                        If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                    End Try
                End Set
            End Property

            ''' <summary>起動日</summary>
            Friend Property RunDate() As String
                Get
                    Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                    Try
                        ' Kept as plain text with no encryption or parsing; a missing value or
                        ' unopenable key gives Nothing.
                        Return CStr(reg.GetValue(CStr(StringTable.DecodeStringAt8272Len14())))
                    Catch ex As Exception
                        Return Nothing
                    Finally
                        If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                    End Try
                End Get
                Set(ByVal value As String)
                    Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                    Try
                        reg.SetValue(CStr(StringTable.DecodeStringAt8272Len14()), value, Microsoft.Win32.RegistryValueKind.String)
                    Finally
                        If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                    End Try
                End Set
            End Property

            ''' <summary>オプションのレジストリキーを削除する</summary>
            Friend Sub DeleteLicenseKey(Optional ByVal Name As String = "")
                ' Without a Name this targets the options container itself, the same path
                ' LoadLicenses enumerates; with a Name it appends a separator and that child name.
                Dim path As String = RegistryKey & CStr(StringTable.DecodeStringAt1418Len14())
                If Name <> "" Then
                    path = path & CStr(StringTable.DecodeStringAt1146Len2()) & Name
                End If
                ' Any failure, including a missing key, is swallowed, so callers cannot tell
                ' whether anything was deleted.
                Try
                    LicenseRegistry.DeleteRegistry(path, RegPlaceEnum.CurrentUser)
                Catch ex As Exception
                End Try
            End Sub

            ''' <summary>
            ''' Each value is a bit position for SetChanged, for example Revision = 10 sets bit 1
            ''' &lt;&lt; 10 = 1024.
            ''' </summary>
            Private Enum ChangeEnum As Integer
                Version = 0
                ApplicationName = 1
                AvailableFlag = 2
                InstallationDir = 3
                UsingLicenseId = 4
                LicenseExpirationDate = 5
                LendExpirationDate = 6
                LicenseForm = 7
                OriginalFlag = 8
                TransmitFlag = 9
                Revision = 10
            End Enum
        End Class
#End Region

#Region "オプション情報"
        ''' <summary>オプション情報</summary>
        Friend Class OptionRecord

            Private _registryKey As String
            ''' <summary>
            ''' Packed with _status into the two-byte buffer that ToBytes produces and FromBytes
            ''' reads back.
            ''' </summary>
            Private _optionId As Byte
            Private _optionName As String
            Private _status As Boolean
            ''' <summary>
            ''' Set through the OptionId, OptionName and Status setters; LoadOption assigns
            ''' OptionName through its property, so a loaded option already has a nonzero mask.
            ''' </summary>
            Private _IsChanged As Integer = 0
            Private _iv As String = ""
            Private _key As String = ""

            ''' <summary>レジストリキー</summary>
            Friend Property RegistryKey() As String
                Get
                    Return _registryKey
                End Get
                Set(ByVal value As String)
                    _registryKey = value
                End Set
            End Property

            ''' <summary>
            ''' Byte 0 is the ID and byte 1 the status; CByte(True) in VB is 255, so ID 3 active
            ''' gives {3, 255}.
            ''' </summary>
            Private Function ToBytes() As Byte()
                Dim data(1) As Byte
                data(0) = _optionId
                data(1) = CByte(_status)
                Return data
            End Function

            ''' <summary>
            ''' Any nonzero status byte reads back as True. A null or one-byte buffer is caught and
            ''' returns False, but with one byte, _optionId has already been replaced.
            ''' </summary>
            Private Function FromBytes(ByVal data As Byte()) As Boolean
                Try
                    _optionId = data(0)
                    _status = CBool(data(1))
                Catch ex As Exception
                    Return False
                End Try
                Return True
            End Function

            '設定変更を記録する
            Private Sub SetChanged(ByVal Item As ChangeEnum)
                _IsChanged = _IsChanged Or (1 << Item)
            End Sub

            Friend Property OptionId() As Byte
                Get
                    Return _optionId
                End Get
                Set(ByVal value As Byte)
                    _optionId = value
                    SetChanged(ChangeEnum.OptionId)
                End Set
            End Property
            Friend Property OptionName() As String
                Get
                    Return _optionName
                End Get
                Set(ByVal value As String)
                    _optionName = value
                    SetChanged(ChangeEnum.OptionName)
                End Set
            End Property
            Friend Property Status() As Boolean
                Get
                    Return _status
                End Get
                Set(ByVal value As Boolean)
                    _status = value
                    SetChanged(ChangeEnum.Status)
                End Set
            End Property

            ''' <summary>
            ''' IV and key are set before the registry key and load, because LoadOption builds its
            ''' cipher from them.
            ''' </summary>
            Friend Sub New(ByVal RegistryKey As String, ByVal IV As String, ByVal Key As String)
                _iv = IV
                _key = Key
                Me.RegistryKey = RegistryKey
                Me.LoadOption()
            End Sub

            Friend Sub New(ByVal RegistryKey As String, ByVal Name As String, ByVal IV As String, ByVal Key As String)
                _iv = IV
                _key = Key
                ' Same separator as LicenseRecord.BuildLicenseKeyPath, so this key is that
                ' method's result for Name.
                Me.RegistryKey = RegistryKey & CStr(StringTable.DecodeStringAt1418Len16()) & Name
                Me.LoadOption()
            End Sub

            ''' <summary>オプション情報の読み込み</summary>
            Friend Function LoadOption() As Boolean
                Dim res As Boolean
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, False, RegPlaceEnum.CurrentUser)
                Try
                    If reg Is Nothing Then Return res
                    Dim data As Byte()
                    Dim En As New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
                    En.IV = _iv
                    En.Key = _key
                    Try
                        Dim encData As String = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt3346Len6())))
                        data = En.DecryptBytes(encData)
                    Catch ex As Exception
                        Return False
                    End Try
                    ' The FromBytes result is ignored, so a malformed buffer still lets the name
                    ' be read.
                    FromBytes(data)
                    Try
                        Dim encName As String = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt1084Len8())))
                        ' Assigning through the property marks OptionName as changed, so a freshly
                        ' loaded option will be written again by SaveOption.
                        OptionName = En.DecryptText(encName)
                    Catch ex As Exception
                        Return False
                    End Try
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
                Return res
            End Function

            ''' <summary>オプション情報の保存</summary>
            Friend Sub SaveOption()
                ' Skips the write only when nothing changed and the ID is 0; an option with a
                ' nonzero ID is rewritten even if unchanged. Both operands are always evaluated,
                ' since And does not short-circuit.
                If _IsChanged = 0 And _optionId = 0 Then Exit Sub
                Dim En As RegistryCipher
                Dim encData As String
                Dim data() As Byte = ToBytes()
                En = New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
                En.IV = _iv
                En.Key = _key
                ' Both values are encrypted before the key is opened, so an encryption failure
                ' leaves the registry untouched.
                encData = En.EncryptBytes(data)
                Dim encName As String = En.EncryptText(OptionName)
                Dim reg As Microsoft.Win32.RegistryKey = LicenseRegistry.OpenRegistory(_registryKey, RegPlaceEnum.CurrentUser)
                Try
                    ' Uses the same value names LoadOption reads, and stores both as strings of
                    ' encrypted text.
                    reg.SetValue(CStr(StringTable.DecodeStringAt3346Len6()), encData, Microsoft.Win32.RegistryValueKind.String)
                    reg.SetValue(CStr(StringTable.DecodeStringAt1084Len8()), encName, Microsoft.Win32.RegistryValueKind.String)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
                ' Cleared only after both writes succeed; an exception from SetValue leaves the
                ' mask set.
                _IsChanged = 0
            End Sub

            Friend Function FormatOption() As String
                ' The format string comes from the string table and receives the ID, name and
                ' status as arguments 0, 1 and 2.
                Dim ln As String = String.Format(CStr(StringTable.DecodeStringAt3012Len30()), _optionId, _optionName, _status)
                Return ln
            End Function

            Private Enum ChangeEnum As Integer
                OptionId = 0
                OptionName = 1
                Status = 2
            End Enum
        End Class
#End Region

        ''' <summary>
        ''' The outer record tracks only ApplicationID, so its mask is either 0 or 1.
        ''' </summary>
        Private Enum ChangeEnum As Integer
            ApplicationID = 0
        End Enum
    End Class
#End Region 'ライセンス認証を受けたアプリケーション情報

End Class
