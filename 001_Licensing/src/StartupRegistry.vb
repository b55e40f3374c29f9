' Keeps three per-user startup settings in the registry and checks whether a registered path
' matches the application's path. SaveStartupEntry and LoadStartupEntry share the
' HKEY_CURRENT_USER subkey named by RegistryKey, so that property must be set before either is
' called. GetStartupPath reads a default value from the key named by AppSettings.M.
' IsStartupRegistered compares that result with a path built from AppSettings.b.
Imports Microsoft.Win32

Friend Class StartupRegistry

    ''' <summary>
    ''' CreateSubKey throws on Nothing, so save and load need this set first.
    ''' </summary>
    Friend Property RegistryKey As String

    Friend Sub SaveStartupEntry(ByVal vbUpdateAppRun As Boolean, _
                                ByVal vbActAppPath As String, _
                                ByVal vbNotAutoStartFlg As Boolean)

        Dim currentUserKey As Microsoft.Win32.RegistryKey =
            Registry.CurrentUser.CreateSubKey(RegistryKey)

        Try
            ' CInt(True) is -1, so True is stored as DWord 0xFFFFFFFF and False as 0. CBool reads
            ' either back correctly.
            currentUserKey.SetValue(StringTable.DecodeStringAt6562Len24(), CInt(vbUpdateAppRun), RegistryValueKind.DWord)
            currentUserKey.SetValue(StringTable.DecodeStringAt7804Len20(), vbActAppPath, RegistryValueKind.String)
            currentUserKey.SetValue(StringTable.DecodeStringAt3450Len30(), CInt(vbNotAutoStartFlg), RegistryValueKind.DWord)
        Finally
            If Not currentUserKey Is Nothing Then
                currentUserKey.Dispose()
            End If
        End Try

    End Sub

    Friend Sub LoadStartupEntry(ByRef vbUpdateAppRun As Boolean, _
                                ByRef vbActAppPath As String, _
                                ByRef vbNotAutoStartFlg As String)

        Dim currentUserKey As Microsoft.Win32.RegistryKey = _
            Microsoft.Win32.Registry.CurrentUser
        Dim appKey As Microsoft.Win32.RegistryKey = _
            currentUserKey.OpenSubKey(RegistryKey, True)
        If appKey Is Nothing Then
            ' Creating the key when it is absent means a fresh profile loads defaults instead of
            ' failing.
            appKey = currentUserKey.CreateSubKey(RegistryKey)
        End If

        ' A missing value comes back as Nothing, and CBool(Nothing) gives False.
        vbUpdateAppRun = CBool(appKey.GetValue(StringTable.DecodeStringAt6562Len24()))
        vbActAppPath = CStr(appKey.GetValue(StringTable.DecodeStringAt7804Len20()))
        ' The flag is handed back as text, "True" or "False".
        vbNotAutoStartFlg = CStr(CBool(appKey.GetValue(StringTable.DecodeStringAt3450Len30())))
    End Sub

    Friend Function GetStartupPath() As String

        Dim threadRegistry As Microsoft.Win32.RegistryKey = _
            Microsoft.Win32.Registry.CurrentUser

        Dim subKey As String = AppSettings.M

        Dim threadRegistry2 As Microsoft.Win32.RegistryKey = _
            threadRegistry.OpenSubKey(subKey, True)
        ' The lookup tries the current user (writable), then the local machine, then the local
        ' machine again with one substring of the path replaced. It returns "" if none exists.
        If threadRegistry2 Is Nothing Then
            Dim threadRegistry3 As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.LocalMachine
            threadRegistry2 = threadRegistry3.OpenSubKey(subKey, False)
            If threadRegistry2 Is Nothing Then
                subKey = subKey.Replace(StringTable.DecodeStringAt6860Len36(), StringTable.DecodeStringAt7058Len60())
                threadRegistry2 = threadRegistry3.OpenSubKey(subKey, False)
                If threadRegistry2 Is Nothing Then
                    Return ""
                End If
            End If
        End If

        ' An empty name reads the key's default value.
        Return CStr(threadRegistry2.GetValue(""))
    End Function

    Friend Function IsStartupRegistered() As Boolean

        Dim Result As Boolean = False
        Dim appPath As String = AppSettings.b
        Dim actType As String = GetStartupPath()
        Dim Fpath As String = appPath & StringTable.DecodeStringAt1146Len2()

        ' The third argument makes the comparison case-insensitive. If it fails, one substring of
        ' the expected path is replaced and the comparison is tried once more.
        If String.Compare(Fpath, actType, True) = 0 Then
            Result = True
        Else
            Fpath = Fpath.Replace(StringTable.DecodeStringAt6264Len32(), StringTable.DecodeStringAt5986Len44())

            If String.Compare(Fpath, actType, True) = 0 Then
                Result = True
            End If
        End If

        Return Result
    End Function

    Friend Structure ActAppInformation
        Friend UpdateAppRun As Boolean
        Friend ActAppPath As String
        Friend NotAutoStartFlg As Boolean
    End Structure

End Class
