''' <summary>The licence check run from its entry against the licence-server stand-in, which refuses every licence.</summary>
Public Class LicenseCheckTests
    Inherits LicensingTestBase

    <Fact>
    Public Sub Start_IsRefused_RefusalShown_StartDisabled()
        ' Saved credentials let Run go on to the licence request; the test without them gets
        ' LoginForm first.
        StoreCredentials()
        Dim info As String = Nothing
        Dim startEnabled As Boolean = True
        Dim flags As Boolean() = Nothing
        Dim ret As Integer
        ' The answer records the form state first and then clicks Start. Start is disabled, so the
        ' click is expected to have no effect, and the Close click is what ends Run with CloseEnd.
        Using answerer As New DialogAnswerer(
            Sub(f)
                Dim form As LicenseForm = CType(f, LicenseForm)
                info = form.InfoTextBox.Text
                startEnabled = form.AppStartButton.Enabled
                form.AppStartButton.PerformClick()
                form.CloseButton.PerformClick()
            End Sub)
            ret = LicenseCheck.Run(AppId, AppVersion, 0, "App", flags)
        End Using
        Assert.Equal(CInt(LicenseManager.EndType.CloseEnd), ret)
        Assert.False(startEnabled)
        Assert.False(String.IsNullOrEmpty(info))
        ' The assertion needs a non-null collection, so Run must hand back a flags array, and no
        ' entry in it may be True.
        Assert.DoesNotContain(True, flags)
        ' ServerCalls is the server's logged text, so Contains here is a substring search for the
        ' call name.
        Assert.Contains("CheckClientDllUpdate", ServerCalls)
        Assert.Contains("ADLicenseRequest", ServerCalls)
    End Sub

    <Fact>
    Public Sub Start_NewerDllOffered_Declined_EndsBeforeLogin()
        ' 2000 is above the 1000 the base class sets for each test, so Run offers a newer client
        ' DLL. Answering No to every dialog ends the check before any licence request.
        Server.NewestClientDllVersion = 2000
        Dim ret As Integer
        Using answerer As New DialogAnswerer(Sub(f) f.DialogResult = DialogResult.No)
            ret = LicenseCheck.Run(AppId, AppVersion, 0, "App", Nothing)
            Assert.Equal(New String() {"MessageBoxForm"}, answerer.Seen)
        End Using
        Assert.Equal(CInt(LicenseManager.EndType.CloseEnd), ret)
        Assert.Contains("GetClientDllVersion", ServerCalls)
        Assert.DoesNotContain("ADLicenseRequest", ServerCalls)
    End Sub

    <Fact>
    Public Sub Start_NoServer_ConnectionError()
        StoreCredentials()
        Dim url As String = AppSettings.URL_OFFICE
        ' Nothing is expected to answer on port 1. URL_OTHER is set to the same address so both
        ' URLs fail; the Finally restores URL_OFFICE, and the base constructor resets URL_OTHER
        ' for the next test.
        AppSettings.URL_OFFICE = "http://localhost:1/"
        AppSettings.URL_OTHER = AppSettings.URL_OFFICE
        Dim ret As Integer
        Try
            Using answerer As New DialogAnswerer(Sub(f) f.Close())
                ret = LicenseCheck.Run(AppId, AppVersion, 0, "App", Nothing)
                Assert.Equal(New String() {"MessageBoxForm"}, answerer.Seen)
            End Using
        Finally
            AppSettings.URL_OFFICE = url
        End Try
        ' ConnErrEnd separates a connection failure from a user closing the form (CloseEnd).
        Assert.Equal(CInt(LicenseManager.EndType.ConnErrEnd), ret)
    End Sub

    <Fact>
    Public Sub ReGetLicense_IsRefusedAgain_FormStays()
        StoreCredentials()
        Dim visibleAfter As Boolean = False
        Dim retryEnabled As Boolean = False
        Dim ret As Integer
        Using answerer As New DialogAnswerer(
            Sub(f)
                Dim form As LicenseForm = CType(f, LicenseForm)
                ' The re-get button sends ADLogin again, the licence is refused again, and the
                ' form is expected to stay visible with the button still enabled for another try.
                form.LicenseReGetButton.PerformClick()
                visibleAfter = form.Visible
                retryEnabled = form.LicenseReGetButton.Enabled
                form.CloseButton.PerformClick()
            End Sub)
            ret = LicenseCheck.Run(AppId, AppVersion, 0, "App", Nothing)
        End Using
        Assert.True(visibleAfter)
        Assert.True(retryEnabled)
        Assert.Contains("ADLogin", ServerCalls)
        Assert.Equal(CInt(LicenseManager.EndType.CloseEnd), ret)
    End Sub

    <Fact>
    Public Sub EmptyUserId_LoginWarns_CancelEndsWithoutRequest_NoPasswordChangeBox()
        Dim ret As Integer
        Dim changeBoxShown As Boolean = True
        Using answerer As New DialogAnswerer(
            Sub(f)
                If TypeOf f Is CommonForm.LoginForm Then
                    ' Read before any click; the password-change check box is expected to be
                    ' hidden on this login form.
                    changeBoxShown = Find(Of CheckBox)(f, "CheckBox").Visible
                    Find(Of TextBox)(f, "PasswordTextBox").Text = "secret"
                    Find(Of Button)(f, "LoginButton").PerformClick()
                    Find(Of Button)(f, "CloseButton").PerformClick()
                Else
                    f.Close()
                End If
            End Sub)
            ret = LicenseCheck.Run(AppId, AppVersion, 0, "App", Nothing)
            Assert.Equal(New String() {"LoginForm", "MessageBoxForm"}, answerer.Seen)
        End Using
        Assert.Equal(0, ret)
        Assert.DoesNotContain("ADLicenseRequest", ServerCalls)
        Assert.False(changeBoxShown)
    End Sub

    <Fact>
    Public Sub LicenseReturn_IsAskedAndSent_RefusedRecordKept()
        StoreCredentials()
        ' A licence record for this application, version and cipher, saved so that Run has a
        ' licence to offer for return after LicenseForm is closed.
        Dim lic As New LicenseRegistry.ApplicationRecord.LicenseRecord(AppSettings.RegistryKey & "\" & AppId, CStr(AppVersion), AppSettings.IV, AppSettings.Key)
        lic.Version = AppVersion
        lic.ApplicationName = "App"
        lic.InstallationDir = "dir"
        lic.SaveLicense()
        Dim ret As Integer
        Using answerer As New DialogAnswerer(
            Sub(f)
                If TypeOf f Is LicenseForm Then
                    CType(f, LicenseForm).CloseButton.PerformClick()
                Else
                    ' BtnLRet on the return message form sends ADLicenseReturn.
                    Find(Of Button)(f, "BtnLRet").PerformClick()
                End If
            End Sub)
            ret = LicenseCheck.Run(AppId, AppVersion, 0, "App", Nothing)
            Assert.Equal(New String() {"LicenseForm", "LicenseReturnMsgForm"}, answerer.Seen)
        End Using
        Assert.Equal(CInt(LicenseManager.EndType.CloseEnd), ret)
        Assert.Contains("ADLicenseReturn", ServerCalls)
        Dim reg As New LicenseRegistry(AppSettings.IV, AppSettings.Key)
        ' The server refuses the return, so the saved record is expected to remain readable
        ' through a fresh LicenseRegistry.
        Assert.NotNull(reg.GetUseApplication(AppId).GetUseApplicationComponent(AppVersion))
    End Sub

End Class
