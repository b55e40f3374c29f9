Imports Microsoft.Win32

''' <summary>Stored credentials, the start-up entry and the cipher they rest on.</summary>
Public Class RegistryTests
    Inherits LicensingTestBase

    <Fact>
    Public Sub Credentials_SavedEncrypted_ReadBack_WrongPasswordMismatches()
        ' Reading back through a second LicenseRegistry built with the same IV and Key shows that
        ' the values come from the registry, not from the first object.
        Dim reg As New LicenseRegistry(AppSettings.IV, AppSettings.Key)
        reg.UserID = "USER0001"
        reg.UserLongID = "user.long-id"
        reg.Password = "pa$$word"
        reg.PcUniqueCode = New Byte() {10, 20, 30, 40, 50, 60}
        reg.UserName = "User Name"
        reg.SaveUserCredentials()

        ' Scans the raw registry values to check that neither the password nor the user name is
        ' stored as plain text.
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(AppSettings.RegistryKey)
            For Each name As String In key.GetValueNames()
                Assert.DoesNotContain("pa$$word", CStr(key.GetValue(name)))
                Assert.DoesNotContain("User Name", CStr(key.GetValue(name)))
            Next
        End Using
        Dim back As New LicenseRegistry(AppSettings.IV, AppSettings.Key)
        Assert.Equal("USER0001", back.UserID)
        Assert.Equal("user.long-id", back.UserLongID)
        Assert.Equal("pa$$word", back.Password)
        Assert.Equal(New Byte() {10, 20, 30, 40, 50, 60}, back.PcUniqueCode)
        Assert.Equal("User Name", back.UserName)

        Dim mismatch As Boolean
        ' A wrong password returns False and sets mismatch. The next call shows that the long ID
        ' is accepted in place of UserID, and GetActiveUserId then reports the ID that was used.
        Assert.False(back.LoadPasword("USER0001", "wrong", mismatch))
        Assert.True(mismatch)
        Assert.True(back.LoadPasword("user.long-id", "pa$$word", mismatch))
        Assert.False(mismatch)
        Assert.Equal("user.long-id", back.GetActiveUserId())
    End Sub

    <Fact>
    Public Sub StartupEntry_SavedAndRead_RegisteredPathMatchesAppFolder()
        Dim startup As New StartupRegistry() With {.RegistryKey = AppSettings.RegistryKeyName}
        startup.SaveStartupEntry(True, "/opt/app/host.exe", False)
        Dim run As Boolean
        Dim path As String = ""
        Dim noAutoStart As String = ""
        Dim reread As New StartupRegistry() With {.RegistryKey = AppSettings.RegistryKeyName}
        reread.LoadStartupEntry(run, path, noAutoStart)
        Assert.True(run)
        Assert.Equal("/opt/app/host.exe", path)
        ' The third setting comes back as the text "False", not as a Boolean.
        Assert.Equal("False", noAutoStart)

        Dim setupKey As String = AppSettings.M
        ' M is pointed at a key under the per-test registry key, so the test can write it and
        ' Dispose deletes it; the Finally puts the global back for later tests.
        AppSettings.M = AppSettings.RegistryKey & "\Setup"
        Try
            Assert.False(reread.IsStartupRegistered())
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(AppSettings.M)
                ' IsStartupRegistered is expected True once this key's default value is
                ' AppSettings.b with a backslash appended, and False before the key exists.
                key.SetValue("", AppSettings.b & "\")
            End Using
            Assert.True(reread.IsStartupRegistered())
        Finally
            AppSettings.M = setupKey
        End Try
    End Sub

    <Fact>
    Public Sub Cipher_KeyKeptInRegistry_RoundTrips()
        Dim algorithm As RegistryCipher.CryptoConfigEnum = RegistryCipher.CryptoConfigEnum.TripleDES
        ' With RegistryKey set, the writer and the reader get the same key material through the
        ' registry, so the reader decrypts without being given an IV or Key.
        Dim writer As New RegistryCipher(algorithm) With {.RegistryKey = AppSettings.RegistryKey}
        ' Non-ASCII text and bytes from 0 to 250 check that text encoding and the full byte range
        ' survive the round trip.
        Dim text As String = writer.EncryptText("日本語 text")
        Dim bytes As String = writer.EncryptBytes(New Byte() {0, 1, 2, 250})
        Dim reader As New RegistryCipher(algorithm) With {.RegistryKey = AppSettings.RegistryKey}
        Assert.Equal("日本語 text", reader.DecryptText(text))
        Assert.Equal(New Byte() {0, 1, 2, 250}, reader.DecryptBytes(bytes))
        ' A cipher without RegistryKey has no matching key material and is expected to throw
        ' ApplicationException.
        Assert.Throws(Of ApplicationException)(Sub() Call New RegistryCipher(algorithm).DecryptText(text))
    End Sub

End Class
