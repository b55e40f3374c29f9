Partial Friend Class LicenseRegistry

    Friend Const DebugMode As Boolean = False

    ''' <summary>暗号初期値</summary>
    Friend InitVector As String = ""
    ''' <summary>暗号キー</summary>
    Friend EncryptionKey As String = ""
    Friend _reserved1 As String = ""
    Friend _reserved2 As String = ""

    '3DESに掛けた文字列 :UserID+UserLongID+Password+PCコード
    Private _UserID As String = ""
    Private _UserLongID As String = ""
    Private _Password As String = ""
    ''' <summary>
    ''' Holds the PC code bytes appended at the end of the settings block, so it must be set before
    ''' BuildSettingsBlock runs, because GetUpperBound on Nothing throws.
    ''' </summary>
    Private _PcUniqueCode As Byte()
    ''' <summary>
    ''' 0 means the short ID is shown and used, and any other value means the long ID (see
    ''' GetActiveUserId); LoadPasword and SaveUserIdDefaults only ever set 0 or 1.
    ''' </summary>
    Private _UserIDDefDisp As Integer = 0
    Private _UserName As String
    '設定変更
    Private _IsChanged As Integer = 0
    Private Const LongIdDisp As Integer = 1

    ''' <summary>
    ''' Filled by LoadApplications with one record per numeric subkey under RegistryKey; emptied
    ''' only by ClearLicenseState.
    ''' </summary>
    Friend _applications As New List(Of ApplicationRecord)

#Region "プロパティ"

#Region "レジストリキー取得"

    ''' <summary>
    ''' Root path shared by both hives; every read and write in this class is relative to it.
    ''' </summary>
    Friend ReadOnly Property RegistryKey() As String
        Get
            Return AppSettings.RegistryKey
        End Get
    End Property

    ''' <summary>
    ''' Joins the root, a string supplied by StringTable and Name, the same joining LoadApplications
    ''' and CheckRegistryKey use to reach application subkeys.
    ''' </summary>
    Friend Function BuildSubKeyPath(ByVal Name As String) As String
        Return Me.RegistryKey & CStr(StringTable.DecodeStringAt1146Len2()) & Name
    End Function

    ''' <summary>保存するユーザー情報のバイト列を作成する</summary>
    Friend Function BuildSettingsBlock() As Byte()
        ' Builds the block from the current fields, so the ID, long ID and password are padded or
        ' truncated the same way as in BuildSettingsBlockFrom.
        Return Me.BuildSettingsBlockFrom(_UserID, _UserLongID, _Password, _PcUniqueCode)
    End Function

    ''' <summary>保存するユーザー情報のバイト列を作成する</summary>
    Friend Function BuildSettingsBlockFrom(ByVal UserIDStr As String, ByVal UserLongIDStr As String, _
                                           ByVal PasswordStr As String, ByVal PcCode As Byte()) As Byte()
        Dim block, passwordBytes, idBytes, longIdBytes As Byte()
        Dim pos, size As Integer
        Dim pwd As String
        ' Each text field gets a padding string from StringTable and is then cut to a fixed width
        ' (8, 12 and 20), so a 10-character ID keeps only its first 8; Substring throws
        ' ArgumentOutOfRangeException if the padded text is shorter than the width.
        Dim id As String = UserIDStr & CStr(StringTable.DecodeStringAt2106Len28())
        id = id.Substring(0, 8)
        ' ASCII encoding yields one byte per character, with non-ASCII characters becoming '?', so
        ' these arrays are exactly 8, 12 and 20 bytes.
        idBytes = System.Text.Encoding.ASCII.GetBytes(id)
        pwd = PasswordStr & CStr(StringTable.DecodeStringAt2106Len28())
        pwd = pwd.Substring(0, 12)
        passwordBytes = System.Text.Encoding.ASCII.GetBytes(pwd)
        Dim longId As String = UserLongIDStr & CStr(StringTable.DecodeStringAt2106Len40())
        longId = longId.Substring(0, 20)
        longIdBytes = System.Text.Encoding.ASCII.GetBytes(longId)
        ' GetUpperBound is Length-1 and New Byte(size) allocates size+1 elements, so the array
        ' fits all four parts exactly: with a 16-byte PC code, size is 8+12+15+20 = 55 and the
        ' block has 56 bytes.
        size = idBytes.Length + passwordBytes.Length + PcCode.GetUpperBound(0) + longIdBytes.Length
        block = New Byte(size) {}
        pos = 0
        ' The parts are handed to ArrayCopy in the order ID, long ID, password, PC code, all
        ' sharing the one pos variable.
        CommonLibrary.BytesTools.ArrayCopy(idBytes, block, pos)
        CommonLibrary.BytesTools.ArrayCopy(longIdBytes, block, pos)
        CommonLibrary.BytesTools.ArrayCopy(passwordBytes, block, pos)
        CommonLibrary.BytesTools.ArrayCopy(PcCode, block, pos)
        Return block
    End Function

    'レジストリの場所の列挙型
    Private Enum RegPlaceEnum As Integer
        ''' <summary>
        ''' Chooses the hive in OpenRegistory and DeleteRegistry: LocanMachine is
        ''' HKEY_LOCAL_MACHINE, CurrentUser is HKEY_CURRENT_USER.
        ''' </summary>
        LocanMachine = 0
        CurrentUser = 1
    End Enum

    '設定変更項目
    Private Enum ChangeEnum As Integer
        ''' <summary>
        ''' The values are bit positions used by SetChanged, not masks: Password = 2 sets bit value
        ''' 4.
        ''' </summary>
        UserID = 0
        UserLongID = 1
        Password = 2
        PcUniqueCode = 3
    End Enum

#End Region '============================================================================= レジストリキー取得

#Region "ライセンス情報"

    ''' <summary>ユーザーID</summary>
    Friend Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(ByVal value As String)
            _UserID = value
            ' Marks the field as changed so SaveUserCredentials writes it; loading fills the
            ' fields directly and so marks nothing.
            Me.SetChanged(ChangeEnum.UserID)
        End Set
    End Property
    ''' <summary>ユーザー長いID</summary>
    Friend Property UserLongID() As String
        Get
            Return _UserLongID
        End Get
        Set(ByVal value As String)
            _UserLongID = value
            Me.SetChanged(ChangeEnum.UserLongID)
        End Set
    End Property
    ''' <summary>パスワード</summary>
    Friend Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
            Me.SetChanged(ChangeEnum.Password)
        End Set
    End Property
    ''' <summary>PCの固有コード</summary>
    Friend Property PcUniqueCode() As Byte()
        Get
            Return _PcUniqueCode
        End Get
        Set(ByVal value As Byte())
            ' Arrays are reference types, so the caller's array is held as is; later edits to it
            ' are seen here without being marked as a change.
            _PcUniqueCode = value
            Me.SetChanged(ChangeEnum.PcUniqueCode)
        End Set
    End Property
#End Region

#Region "ユーザー情報"

    ''' <summary>ユーザー名</summary>
    Friend Property UserName() As String
        Get
            Return _UserName
        End Get
        Set(ByVal value As String)
            ' Unlike the licence fields, this setter records no change, so changing only the user
            ' name does not make SaveUserCredentials write anything.
            _UserName = value
        End Set
    End Property
    ''' <summary>ユーザーIDの読み込み表示フラグ</summary>
    Friend Property UserIDDefDisp() As Integer
        Get
            Return _UserIDDefDisp
        End Get
        Set(ByVal value As Integer)
            ' Records no change either; the value reaches the registry through LoadPasword,
            ' SaveUserIdDefaults or a SaveUserCredentials call triggered by another change.
            _UserIDDefDisp = value
        End Set
    End Property

#End Region

    '設定変更を記録する
    Private Sub SetChanged(ByVal Item As ChangeEnum)
        ' ORs in one bit per item: setting UserID (bit 0) and Password (bit 2) leaves _IsChanged
        ' at 1 Or 4 = 5; only SaveUserCredentials resets it to 0.
        Me._IsChanged = Me._IsChanged Or (1 << Item)
    End Sub

#End Region            '============================================================= プロパティ

#Region "メソッド"

#Region "初期化"
    ''' <summary>コンストラクタ</summary>
    ''' <param name="IV">暗号初期値</param>
    ''' <param name="Key">暗号キー</param>
    Friend Sub New(ByVal IV As String, ByVal Key As String)
        ' The HKLM data must be moved to HKCU before anything is read. InitVector and
        ' EncryptionKey must be set before LoadApplications, because that method decrypts with
        ' them and passes them to each ApplicationRecord.
        Me.LoadOrCreateRegistry()
        Me.InitVector = IV
        Me.EncryptionKey = Key
        Me.LoadApplications()
        Me.ReadAfterRegistry()
    End Sub

    ''' <summary>ローカルマシンのレジストリをユーザーの環境へ移す</summary>
    Friend Sub LoadOrCreateRegistry()
        ' Starts True; CheckRegistryKey only ever clears it, on a missing HKLM key or any
        ' exception at any depth.
        Dim bln As Boolean = True
        Me.CheckRegistryKey(bln, Me.RegistryKey)
        ' The HKLM tree is deleted only when the whole copy succeeded; DeleteRegistry ignores
        ' errors such as lacking permission on that hive.
        If bln = True Then
            DeleteRegistry(Me.RegistryKey, RegPlaceEnum.LocanMachine)
        End If
    End Sub
    ''' <summary>ローカルマシンのレジストリキーをユーザーの環境へコピーする</summary>
    ''' <param name="res">結果</param>
    ''' <param name="RegistryKey">レジストリキー</param>
    Private Sub CheckRegistryKey(ByRef res As Boolean, ByVal RegistryKey As String)
        Try
            ' Opens HKLM read-only; Nothing here means there is nothing to migrate, and res
            ' becomes False so no deletion follows.
            Dim key As Microsoft.Win32.RegistryKey = OpenRegistory(RegistryKey, False, RegPlaceEnum.LocanMachine)
            Try
                If key Is Nothing Then
                    res = False
                    Exit Sub
                End If
                'ローカルマシンの値をユーザーの環境へコピーする
                Dim hkey As Microsoft.Win32.RegistryKey = OpenRegistory(RegistryKey, RegPlaceEnum.CurrentUser)
                Try
                    ' Values keep their names, but SetValue without a kind infers the kind from
                    ' the .NET type of the data read.
                    Dim s() As String = key.GetValueNames
                    For ii As Integer = 0 To s.GetUpperBound(0)
                        Dim Data As Object = key.GetValue(s(ii))
                        hkey.SetValue(s(ii), Data)
                    Next
                    Dim sub_key() As String = key.GetSubKeyNames
                    For ii As Integer = 0 To sub_key.GetUpperBound(0)
                        ' Recurses into each subkey with the same res, so a missing or failing
                        ' subkey anywhere in the tree leaves res False and keeps the HKLM tree.
                        Me.CheckRegistryKey(res, RegistryKey & CStr(StringTable.DecodeStringAt1146Len2()) & sub_key(ii))
                    Next
                    ' Exit Sub inside the Try blocks still runs both Finally blocks, so both keys
                    ' are disposed.
                    Exit Sub
                Finally
                    If hkey IsNot Nothing Then hkey.Dispose()
                End Try
            Finally
                If key IsNot Nothing Then key.Dispose()
            End Try
        Catch ex As Exception
            ' Any exception sets False, including a Nothing hkey when the HKCU key cannot be
            ' created and there is a value to copy.
            res = False
        End Try
    End Sub
#End Region

#Region "レジストリ読み込み"

    ''' <summary>レジストリを作成して開く</summary>
    ''' <param name="RegistryKey">開くレジストリキー</param>
    Private Shared Function OpenRegistory(ByVal RegistryKey As String, _
                        Optional ByVal rp As RegPlaceEnum = RegPlaceEnum.CurrentUser) As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey = Nothing
        Try
            Select Case rp
                Case RegPlaceEnum.CurrentUser
                    ' CreateSubKey opens the key writable, creating it if it is missing; any
                    ' exception is swallowed and Nothing is returned.
                    key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RegistryKey)
                Case RegPlaceEnum.LocanMachine
                    key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(RegistryKey)
            End Select
        Catch ex As Exception
        End Try
        Return key
    End Function
    ''' <summary>レジストリを削除する</summary>
    Private Shared Sub DeleteRegistry(ByVal RegistryKey As String, _
                        Optional ByVal rp As RegPlaceEnum = RegPlaceEnum.CurrentUser)
        Try
            Select Case rp
                Case RegPlaceEnum.CurrentUser
                    ' DeleteSubKeyTree removes the key and all its subkeys; a missing key raises
                    ' an exception that is swallowed here.
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RegistryKey)
                Case RegPlaceEnum.LocanMachine
                    Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(RegistryKey)
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>レジストリを開く</summary>
    Private Shared Function OpenRegistory(ByVal RegistryKey As String, ByVal writable As Boolean, _
                        Optional ByVal rp As RegPlaceEnum = RegPlaceEnum.CurrentUser) As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey = Nothing
        Try
            Select Case rp
                Case RegPlaceEnum.CurrentUser
                    ' OpenSubKey returns Nothing when the key is absent and creates nothing, which
                    ' callers use to detect "no data yet".
                    key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(RegistryKey, writable)
                Case RegPlaceEnum.LocanMachine
                    key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(RegistryKey, writable)
            End Select
        Catch ex As Exception
        End Try
        Return key
    End Function

#Region "ライセンス情報"

    'ユーザー情報がある場合、trueを返す
    Friend Function HasStoredCredentials() As Boolean
        ' Or evaluates both sides; any non-empty short ID or password counts, while the long ID
        ' and PC code are not checked.
        If Me.UserID <> "" Or Me.Password <> "" Then
            Return True
        End If
        Return False
    End Function
#End Region

#Region "ユーザー情報以外"

    Friend Function LoadPasword(ByVal UserIDStr As String, ByVal PasswordStr As String, ByRef IsMismatch As Boolean) As Boolean
        ' Keeps the previous display choice so the registry is written only when it actually
        ' changes.
        Dim comp_res As Integer = Me.UserIDDefDisp
        ' When the input matches neither ID, the result is False and IsMismatch is left as the
        ' caller passed it.
        If UserID = UserIDStr Or UserLongID = UserIDStr Then
            '短いIDでログインされた
            If UserID = UserIDStr Then
                Me.UserIDDefDisp = 0
            End If
            '長いIDでログインされた
            If UserLongID = UserIDStr Then
                Me.UserIDDefDisp = 1
            End If
            If comp_res <> Me.UserIDDefDisp Then
                Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey)
                Try
                    ' Saves only the display choice, as a DWORD under the root key; the password
                    ' is never written here.
                    reg.SetValue(CStr(StringTable.DecodeStringAt1624Len26()),
                                 Me.UserIDDefDisp, Microsoft.Win32.RegistryValueKind.DWord)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End If
            ' Example: UserID "AB123456", input "AB123456" with the correct password sets the
            ' choice to 0, IsMismatch to False and returns True; a wrong password returns False
            ' with IsMismatch True.
            If Password = PasswordStr Then
                IsMismatch = False
                Return True
            End If
            IsMismatch = True
            Return False
        End If
        Return False
    End Function

    Friend Sub SaveUserIdDefaults(ByVal UserIDStr As String)
        Dim comp_res As Integer = Me.UserIDDefDisp
        ' Same selection as LoadPasword without the password check; input matching neither ID
        ' changes nothing and writes nothing.
        If UserID = UserIDStr Then
            'ユーザーIDによるログイン
            Me.UserIDDefDisp = 0
        End If
        If UserLongID = UserIDStr Then
            'ユーザー長いIDによるログイン
            Me.UserIDDefDisp = 1
        End If

        If comp_res <> Me.UserIDDefDisp Then
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey)
            Try
                reg.SetValue(CStr(StringTable.DecodeStringAt1624Len26()),
                             Me.UserIDDefDisp, Microsoft.Win32.RegistryValueKind.DWord)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End If
    End Sub
    ''' <summary>実行する際に選択されたユーザーを返す</summary>
    Friend Function GetActiveUserId() As String
        ' Any non-zero value selects the long ID.
        If Me.UserIDDefDisp = 0 Then
            Return Me.UserID
        Else
            Return Me.UserLongID
        End If
    End Function
#End Region

    ''' <summary>起動されているバージョンの管理番号を返す</summary>
    Friend Function GetRunningRevision(ByVal ApplicationID As UShort, ByVal Version As Short, _
                        ByVal Revision As Short, ByRef MaxRevision As Integer) As Integer
        ' MaxRevision is written only when the application and version are found; any exception
        ' falls through to 0.
        Try
            Dim ua As ApplicationRecord = Me.GetUseApplication(ApplicationID)
            If ua IsNot Nothing Then
                Dim co As ApplicationRecord.LicenseRecord = ua.GetUseApplicationComponent(Version)
                If co IsNot Nothing Then
                    MaxRevision = co.MaxRevision
                    ' Returns -1 only when maintenance has ended, MaxRevision is non-negative and
                    ' Revision exceeds it. Example: end date past, MaxRevision 3, Revision 4 gives
                    ' -1; Revision 3 gives 0; MaxRevision -1 always gives 0.
                    If co.MaintenanceEndDate < Now() AndAlso MaxRevision >= 0 And Revision > MaxRevision Then
                        Return -1 'アップグレード
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        Return 0 '現在登録済み
    End Function
    ''' <summary>利用中のライセンスIDを返す</summary>
    Friend Function GetUsingLicenseIDVersion(ByVal ApplicationID As UShort, _
                                             ByVal Version As Short) As Integer
        ' Returns 0 when the application ID is not loaded.
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            Return app.UsingLicenseId
        End If
        Return 0
    End Function
    Friend Sub SaveVersionLicenseExprire(ByVal ApplicationID As UShort, _
                                         ByVal Version As Short, _
                                         ByVal LicenseExpirationDate As String)
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            If app IsNot Nothing Then
                ' Writes under the component's own key, not the root; nothing is written when the
                ' application or version is not found.
                Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(app.RegistryKey)
                Try
                    reg.SetValue(CStr(StringTable.DecodeStringAt8304Len24()), LicenseExpirationDate, Microsoft.Win32.RegistryValueKind.String)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End If
        End If
    End Sub
    ''' <summary>バージョン情報で記録されているバイト列を返す</summary>
    ''' <param name="ApplicationID">アプリケーションID</param>
    ''' <param name="Version">アプリケーションバージョン</param>
    Friend Function GetApplicationDataBlock(ByVal ApplicationID As UShort, _
                                            ByVal Version As Short) As Byte()
        Dim usapc As ApplicationRecord
        Dim dt() As Byte = Nothing
        usapc = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            If app IsNot Nothing Then
                Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(app.RegistryKey)
                Try
                    Dim LicenseExpirationDate As String = ""
                    ' Reads the same value name that SaveVersionLicenseExprire writes and treats
                    ' it as comma-separated decimal bytes: "10,200,3" becomes {10,200,3}. CByte
                    ' throws on a field above 255 or a non-number, and the exception propagates
                    ' after the key is disposed. The result is Nothing when the value is absent or
                    ' empty.
                    If reg.GetValue(CStr(StringTable.DecodeStringAt8304Len24())) IsNot Nothing Then
                        LicenseExpirationDate = reg.GetValue(CStr(StringTable.DecodeStringAt8304Len24())).ToString
                        If LicenseExpirationDate.Length > 0 Then
                            Dim dck() As String = LicenseExpirationDate.Split(","c)
                            ReDim dt(dck.Length - 1)
                            For ii As Integer = 0 To dck.Length - 1
                                dt(ii) = CByte(dck(ii))
                            Next
                        End If
                    End If
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End If
        End If
        Return dt
    End Function
    ''' <summary>メイン画面の大きさを記録する</summary>
    ''' <param name="Width">幅</param>
    ''' <param name="Height">高さ</param>
    Friend Sub SaveULAMainFormSize(ByVal ULALang As Integer, ByVal Width As Integer, _
                                   ByVal Height As Integer)
        ' The format string comes from StringTable; LoadULAMainFormSize reads the value back by
        ' splitting on commas, taking field 0 as width and field 1 as height.
        Dim ln As String = String.Format(CStr(StringTable.DecodeStringAt3290Len14()), Width, Height)
        ' Only language 0 is stored; any other value is silently ignored.
        Select Case ULALang
            Case 0
                Me.ULAMainFormSize = ln
        End Select
    End Sub
    ''' <summary>メイン画面の記録されている大きさを返す</summary>
    ''' <param name="Width">幅</param>
    ''' <param name="Height">高さ</param>
    Friend Sub LoadULAMainFormSize(ByVal ULALang As Integer, ByVal MinWidth As Integer, _
                            ByVal MinHeight As Integer, ByRef Width As Integer, _
                            ByRef Height As Integer)
        ' Starts at 0 so that missing or unreadable data falls back to the minimums below.
        Width = 0
        Height = 0
        Dim ln As String = ""
        Select Case ULALang
            Case 0
                ' The getter returns Nothing when the value is absent and "False" on a read error;
                ' "False" splits into one field and so is ignored.
                If Me.ULAMainFormSize Is Nothing = False Then
                    ln = Me.ULAMainFormSize.ToString
                End If
        End Select
        If ln Is Nothing = False Then
            If ln.Length > 0 Then
                Dim dt() As String = ln.Split(","c)
                ' Fewer than two fields leaves 0; extra fields are ignored, while a non-numeric
                ' field makes CInt throw.
                If dt.Length >= 2 Then
                    Width = CInt(dt(0))
                    Height = CInt(dt(1))
                End If
            End If
        End If
        '
        If Width < MinWidth Then Width = MinWidth
        ' Clamps to the minimums: with stored "300,600" and minimum 640x480 the result is 640x600;
        ' "800,600" stays 800x600.
        If Height < MinHeight Then Height = MinHeight
    End Sub
    ''' <summary>バージョンアップ画面の大きさを記録する</summary>
    ''' <param name="ValueName">値の名前</param>
    ''' <param name="Width">幅</param>
    ''' <param name="Height">高さ</param>
    Friend Sub SaveULAUpVerFormSize(ByVal ValueName As String, ByVal ApplicationID As UShort, _
                                    ByVal Version As Short, ByVal Width As Integer, _
                                    ByVal Height As Integer)
        Dim usapc As ApplicationRecord
        ' Stored under the component's key with the caller's ValueName, so each screen can keep
        ' its own size per application version.
        Dim ln As String = String.Format(CStr(StringTable.DecodeStringAt3290Len14()), Width, Height)
        usapc = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            If app IsNot Nothing Then
                Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(app.RegistryKey)
                Try
                    reg.SetValue(ValueName, ln, Microsoft.Win32.RegistryValueKind.String)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End If
        End If
    End Sub
    ''' <summary>バージョンアップ画面の記録されている大きさを返す</summary>
    ''' <param name="ValueName">値の名前</param>
    ''' <param name="Width">幅</param>
    ''' <param name="Height">高さ</param>
    Friend Sub LoadULAUpVerFormSize(ByVal ValueName As String, ByVal ApplicationID As UShort, _
                                    ByVal Version As Short, ByVal MinWidth As Integer, _
                                    ByVal MinHeight As Integer, ByRef Width As Integer, _
                                    ByRef Height As Integer)
        ' Reset first so that a missing application, version or value yields the minimums.
        Width = 0
        Height = 0
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            If app IsNot Nothing Then
                Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(app.RegistryKey)
                Try
                    Dim ln As String = ""
                    ' A non-numeric field makes CInt throw, and the exception propagates after the
                    ' key is disposed.
                    If reg.GetValue(ValueName) IsNot Nothing Then
                        ln = reg.GetValue(ValueName).ToString
                        If ln.Length > 0 Then
                            Dim dt() As String = ln.Split(","c)
                            If dt.Length >= 2 Then
                                Width = CInt(dt(0))
                                Height = CInt(dt(1))
                            End If
                        End If
                    End If
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End If
        End If
        '
        If Width < MinWidth Then Width = MinWidth
        ' Same clamping as LoadULAMainFormSize.
        If Height < MinHeight Then Height = MinHeight
    End Sub
    ''' <summary>バージョン情報に数値を記録する</summary>
    ''' <param name="ValueName">値の名前</param>
    ''' <param name="Value">値</param>
    Friend Sub SaveComponentValue(ByVal ValueName As String, ByVal ApplicationID As UShort, _
                                  ByVal Version As Short, ByVal Value As Integer)
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            If app IsNot Nothing Then
                Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(app.RegistryKey)
                Try
                    ' The integer is written as a String value; LoadComponentValue turns it back
                    ' with CInt, so 42 is stored as "42" and read back as 42.
                    reg.SetValue(ValueName, Value, Microsoft.Win32.RegistryValueKind.String)
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End If
        End If
    End Sub
    ''' <summary>バージョン情報に記録されている数値を返す</summary>
    ''' <param name="ValueName">値の名前</param>
    ''' <param name="Value">値</param>
    Friend Sub LoadComponentValue(ByVal ValueName As String, ByVal ApplicationID As UShort, _
                                  ByVal Version As Short, ByRef Value As Integer)
        ' Stays 0 when the application, version or value is missing.
        Value = 0
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            If app IsNot Nothing Then
                Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(app.RegistryKey)
                Try
                    If reg.GetValue(ValueName) IsNot Nothing Then
                        Value = CInt(reg.GetValue(ValueName))
                    End If
                Finally
                    If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
                End Try
            End If
        End If
    End Sub
    ''' <summary>基本情報の項目幅を記録する</summary>
    ''' <param name="Widths">幅の配列</param>
    Friend Sub SaveULAAppListClmWidth(ByVal ULALang As Integer, ByVal Widths As String())
        ' Joined with a separator from StringTable; LoadULAAppListClmWidth reads the value back by
        ' splitting on commas.
        Dim ln As String = Join(Widths, CStr(StringTable.DecodeStringAt1414Len2()))
        Select Case ULALang
            Case 0
                Me.ULAAppListClmWidth = ln
        End Select
    End Sub
    ''' <summary>基本情報の項目幅を返す</summary>
    ''' <param name="Widths">幅の配列</param>
    ''' <returns>記録されていればTrue</returns>
    Friend Function LoadULAAppListClmWidth(ByVal ULALang As Integer, ByRef Widths As Integer()) As Boolean
        ' True only when at least one field was parsed; on False, Widths is left untouched.
        Dim bln As Boolean = False
        Dim ln As String = ""
        Select Case ULALang
            Case 0
                If Me.ULAAppListClmWidth Is Nothing = False Then
                    ln = Me.ULAAppListClmWidth.ToString
                End If
        End Select
        If ln Is Nothing = False Then
            If ln.Length > 0 Then
                Dim dt() As String = ln.Split(","c)
                If dt.Length > 0 Then
                    ' ReDim replaces the caller's array: "120,80,200" yields {120,80,200} and
                    ' True, while a non-integer field makes CType throw.
                    ReDim Widths(dt.Length - 1)
                    For ii As Integer = 0 To dt.Length - 1
                        Widths(ii) = CType(dt(ii), Integer)
                    Next
                    bln = True
                End If
            End If
        End If
        Return bln
    End Function
    ''' <summary>起動中真偽を設定する</summary>
    Friend Sub SetRunning(ByVal ApplicationID As UShort, ByVal Version As Short, ByVal IsRunning As Boolean)
        ' Changes only the flag on the in-memory record; nothing happens when the application or
        ' version is not found.
        Dim usapc As ApplicationRecord = Me.GetUseApplication(ApplicationID)
        If usapc IsNot Nothing Then
            Dim app As ApplicationRecord.LicenseRecord = usapc.GetUseApplicationComponent(Version)
            If app IsNot Nothing Then
                app.Running = IsRunning
            End If
        End If
    End Sub

#End Region            '================================================================= 初期化

#Region "ライセンス情報の読み込み・保存"

#Region "レジストリ読み込み"
    ''' <summary>レジストリ削除</summary>
    Friend Sub DeleteRegistryTree(ByVal RegistryKey As String)
        ' Removes only the HKCU tree; DeleteRegistry already swallows errors, so this Try adds no
        ' other path.
        Try
            DeleteRegistry(RegistryKey, RegPlaceEnum.CurrentUser)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>レジストリ読み込み</summary>
    Friend Function LoadApplications() As Boolean
        Dim res As Boolean
        Dim a() As String
        ' Credentials are read first, using the InitVector and EncryptionKey already set by the
        ' constructor.
        Me.LoadUserCredentials()
        ' Opened read-only, so a missing root key returns before anything is added.
        Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, False, RegPlaceEnum.CurrentUser)
        Try
            If reg Is Nothing Then Return False
            a = reg.GetSubKeyNames
            For Each str As String In a
                ' A record is built for every subkey, but only numeric names are loaded and added;
                ' entries are appended to _applications, which is not cleared here.
                Dim ua As New ApplicationRecord(Me.RegistryKey & CStr(StringTable.DecodeStringAt1146Len2()) & str, Me.InitVector, Me.EncryptionKey)
                If IsNumeric(str) = False Then Continue For
                ua.LoadLicenses()
                Me._applications.Add(ua)
            Next
        Finally
            If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
        End Try
        Return res
    End Function

#End Region

#Region "ユーザー情報の読み込み・保存"
    ''' <summary>
    ''' Resets the ID, password, PC code and application list; the long ID, UserName, UserIDDefDisp
    ''' and change bits keep their values.
    ''' </summary>
    Friend Sub ClearLicenseState()
        Me._UserID = ""
        Me._Password = ""
        Me._PcUniqueCode = Nothing
        'アプリケーション情報を初期化する
        Me._applications.Clear()
    End Sub
    ''' <summary>ユーザー情報の読み込み</summary>
    Friend Function LoadUserCredentials() As Boolean
        Dim res As Boolean
        ' Read-only open; a missing key creates nothing and returns at once.
        Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, False, RegPlaceEnum.CurrentUser)
        Try
            If reg Is Nothing Then Return res
            ' Uses the same TripleDES configuration, IV and key as SaveUserCredentials, so the
            ' written data can be read back.
            Dim En As New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
            En.IV = Me.InitVector
            En.Key = Me.EncryptionKey
            Dim En64 As String
            Try
                ' A failure to read or decrypt the name is ignored, and UserName keeps its
                ' previous value.
                Dim EnUserName As String = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt2810Len4())))
                If EnUserName <> "" Then
                    Me.UserName = En.DecryptText(EnUserName)
                End If
            Catch ex As Exception
            End Try
            Try
                ' A missing value gives CStr(Nothing) = Nothing, whose Length throws and is caught
                ' as False. An empty string, which SaveUserCredentials writes when UserID is not 8
                ' characters, also returns False. In both cases the fields are left unchanged.
                En64 = CStr(reg.GetValue(CStr(StringTable.DecodeStringAt1398Len8())))
                If En64.Length = 0 Then
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try

            ' The fields are passed directly, bypassing the property setters, so loading does not
            ' mark anything as changed.
            En.ParsePayload(En64, Me._UserID, Me._UserLongID, Me._Password, Me._PcUniqueCode)
            Try
                ' CInt(Nothing) is 0, so a missing value selects the short ID.
                Me._UserIDDefDisp = CInt(reg.GetValue(CStr(StringTable.DecodeStringAt1624Len26())))
            Catch ex As Exception
            End Try
        Finally
            If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
        End Try
        Return res
    End Function

    'ユーザー情報を保存する
    Friend Sub SaveUserCredentials(Optional ByVal LicenseID As Integer = -1)
        ' Nothing is written unless a licence property setter has marked a change since the last
        ' save.
        If Me._IsChanged = 0 Then Exit Sub
        ' Uses the CreateSubKey overload, so the root key is created on first save.
        Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
        Dim En As RegistryCipher
        Dim En64 As String
        Dim Bytes() As Byte
        Dim eun As String
        Try
            reg.SetValue(CStr(StringTable.DecodeStringAt1624Len26()), Me._UserIDDefDisp, Microsoft.Win32.RegistryValueKind.DWord)
            En = New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
            En.IV = Me.InitVector
            En.Key = Me.EncryptionKey
            ' The encrypted block is stored only for an ID of exactly 8 characters; otherwise an
            ' empty string is stored, which LoadUserCredentials treats as having no credentials.
            If UserID.Length = 8 Then
                Bytes = Me.BuildSettingsBlock()
                En64 = En.EncryptBytes(Bytes)
                reg.SetValue(CStr(StringTable.DecodeStringAt1398Len8()), En64, Microsoft.Win32.RegistryValueKind.String)
            Else
                reg.SetValue(CStr(StringTable.DecodeStringAt1398Len8()), "", Microsoft.Win32.RegistryValueKind.String)
            End If
            ' In Visual Basic, Nothing compares equal to "", so an unset UserName is stored as an
            ' empty string.
            If UserName <> "" Then
                eun = En.EncryptText(UserName)
                reg.SetValue(CStr(StringTable.DecodeStringAt2810Len4()), eun, Microsoft.Win32.RegistryValueKind.String)
            Else
                reg.SetValue(CStr(StringTable.DecodeStringAt2810Len4()), "", Microsoft.Win32.RegistryValueKind.String)
            End If
        Finally
            If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
        End Try
        ' Reached only when all writes above completed; an exception leaves the change bits set,
        ' so a later call writes again.
        Me._IsChanged = 0
        ' With the default -1, or any non-positive ID, no application record is saved here.
        If LicenseID > 0 Then
            Me.SaveApplication(LicenseID)
        End If
        ' Reopens read-only and reads back the block just written, so the comparison below uses
        ' the stored values.
        Dim rg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, False, RegPlaceEnum.CurrentUser)
        Try
            Dim stored As String = ""
            Try
                stored = CStr(rg.GetValue(CStr(StringTable.DecodeStringAt1398Len8())))
            Catch ex As Exception
            End Try
            If stored <> "" Then
                Dim De As New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
                De.IV = Me.InitVector
                De.Key = Me.EncryptionKey
                Dim storedPcCode As Byte()
                Dim storedPassword As String
                Dim storedUserID As String = ""
                Dim storedUserLongID As String = ""
                storedPassword = ""
                storedPcCode = Nothing
                De.ParsePayload(stored, storedUserID, storedUserLongID, storedPassword, storedPcCode)
                Dim appID As Integer
                Dim subKeys() As String = rg.GetSubKeyNames
                appID = 0
                ' Subkey names that are not integers are skipped through the caught conversion
                ' error, and LicenseID is skipped because it was handled above. Example: stored ID
                ' "AB123456" with password "new", and subkey 12 holding ID "AB123456" with
                ' password "old", leads to SaveApplication(12).
                For Each subKey As String In subKeys
                    Try
                        appID = CInt(subKey)
                    Catch ex As Exception
                        Continue For
                    End Try
                    If appID <> LicenseID Then
                        Dim app As New ApplicationRecord(Me.RegistryKey & CStr(StringTable.DecodeStringAt1146Len2()) & subKey, Me.InitVector, Me.EncryptionKey)
                        app.LoadLicenses()
                        If app.UserID = storedUserID AndAlso app.Password <> storedPassword Then
                            Me.SaveApplication(appID)
                        End If
                    End If
                Next
            End If
        Finally
            If rg IsNot Nothing Then CType(rg, IDisposable).Dispose()
        End Try
    End Sub
#End Region

#End Region 'ライセンス情報保存

#Region "画面・起動情報"

    ''' <summary>ライセンス管理の起動中</summary>
    Friend Property UserLicenseAdministerRunning() As Boolean
        Get
            ' The getter opens with CreateSubKey, so reading creates the root key if it is
            ' missing; CBool(Nothing) is False.
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                Return CBool(reg.GetValue(CStr(StringTable.DecodeStringAt4962Len6())))
            Catch ex As Exception
                Return False
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Get
        Set(ByVal value As Boolean)
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                ' CInt(True) is -1 in Visual Basic, so True is stored as DWORD -1 and read back by
                ' CBool as True.
                reg.SetValue(CStr(StringTable.DecodeStringAt4962Len6()), CInt(value), Microsoft.Win32.RegistryValueKind.DWord)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Set
    End Property

    ''' <summary>ユーザーアプリケーションの起動中</summary>
    Friend Property UserAppRunning() As Boolean
        Get
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                ' Same storage as UserLicenseAdministerRunning: a missing value reads as False and
                ' True is stored as -1.
                Return CBool(reg.GetValue(CStr(StringTable.DecodeStringAt8894Len20())))
            Catch ex As Exception
                Return False
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Get
        Set(ByVal value As Boolean)
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                reg.SetValue(CStr(StringTable.DecodeStringAt8894Len20()), CInt(value), Microsoft.Win32.RegistryValueKind.DWord)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Set
    End Property

    ''' <summary>利用中のユーザー名</summary>
    Friend Property UsingUserName() As String
        Get
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                ' A missing value returns Nothing; a read error returns the text "False", not an
                ' empty string.
                Return CStr(reg.GetValue(CStr(StringTable.DecodeStringAt1388Len26())))
            Catch ex As Exception
                Return CStr(False)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Get
        Set(ByVal value As String)
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                reg.SetValue(CStr(StringTable.DecodeStringAt1388Len26()), value, Microsoft.Win32.RegistryValueKind.String)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Set
    End Property

    ''' <summary>メイン画面の大きさ</summary>
    Friend Property ULAMainFormSize() As String
        Get
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                ' Like UsingUserName, a read error returns "False", which LoadULAMainFormSize
                ' treats as unusable.
                Return CStr(reg.GetValue(CStr(StringTable.DecodeStringAt8242Len30())))
            Catch ex As Exception
                Return CStr(False)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Get
        Set(ByVal value As String)
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                reg.SetValue(CStr(StringTable.DecodeStringAt8242Len30()), value, Microsoft.Win32.RegistryValueKind.String)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Set
    End Property

    ''' <summary>基本情報の項目幅</summary>
    Friend Property ULAAppListClmWidth() As String
        Get
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                ' The same "False" on error becomes an Integer conversion in
                ' LoadULAAppListClmWidth.
                Return CStr(reg.GetValue(CStr(StringTable.DecodeStringAt4702Len36())))
            Catch ex As Exception
                Return CStr(False)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Get
        Set(ByVal value As String)
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                reg.SetValue(CStr(StringTable.DecodeStringAt4702Len36()), value, Microsoft.Win32.RegistryValueKind.String)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Set
    End Property

    ''' <summary>メインパネルの分割位置</summary>
    Friend Property ULAMainPanelSplitter() As Integer
        Get
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                ' A missing value converts to 0, and a read error also returns 0.
                Return CInt(reg.GetValue(CStr(StringTable.DecodeStringAt7718Len40())))
            Catch ex As Exception
                Return 0
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Get
        Set(ByVal value As Integer)
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                reg.SetValue(CStr(StringTable.DecodeStringAt7718Len40()), value, Microsoft.Win32.RegistryValueKind.DWord)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Set
    End Property

    ''' <summary>サブパネルの分割位置</summary>
    Friend Property ULASubPanel1Splitter() As Integer
        Get
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                ' Same rules as ULAMainPanelSplitter: stored as a DWORD, with 0 for a missing
                ' value or an error.
                Return CInt(reg.GetValue(CStr(StringTable.DecodeStringAt5738Len40())))
            Catch ex As Exception
                Return 0
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Get
        Set(ByVal value As Integer)
            Dim reg As Microsoft.Win32.RegistryKey = OpenRegistory(Me.RegistryKey, RegPlaceEnum.CurrentUser)
            Try
                reg.SetValue(CStr(StringTable.DecodeStringAt5738Len40()), value, Microsoft.Win32.RegistryValueKind.DWord)
            Finally
                If reg IsNot Nothing Then CType(reg, IDisposable).Dispose()
            End Try
        End Set
    End Property

#End Region

#End Region '============================================================================= メソッド

End Class
