Imports CommonForm

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The licence dialogs, driven as a user would (run under Xvfb).</summary>
Public Class FormTests

    ''' <summary>Runs action once the message loop of a modal dialog (or of Application.DoEvents) is turning.</summary>
    Private Shared Sub Later(action As Action)
        ' A WinForms Timer ticks on the UI thread only while a message loop pumps, so the action
        ' runs inside the modal loop the caller enters next. The 200 ms delay lets the dialog
        ' appear first.
        Dim timer As New Timer() With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' The timer stops first, so the action runs once even when it
                                   ' blocks or opens another window.
                                   timer.Stop()
                                   action()
                               End Sub
        timer.Start()
    End Sub

    Private Shared Function Find(Of T As Control)(form As Form, name As String) As T
        ' Find also searches nested controls. Single throws when the name is missing or repeated,
        ' which fails the test.
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Closes every open form but the given one and returns their captions.</summary>
    Private Shared Function CloseOthers(keep As Form) As List(Of String)
        Dim captions As New List(Of String)
        ' ToList takes a copy first, because closing a form removes it from Application.OpenForms
        ' during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot keep Then
                captions.Add(f.Text)
                f.Close()
            End If
        Next
        Return captions
    End Function

    <Fact>
    Public Sub LoginFormRefusesEmptyUserIdAndAcceptsValidOne()
        Using form As New LoginForm()
            form.AppName = "App"
            form.Show()
            Application.DoEvents()
            Assert.Equal("App", Find(Of TextBox)(form, "TxtAppName").Text)

            Dim shown As List(Of String) = Nothing
            Find(Of TextBox)(form, "PasswordTextBox").Text = "secret1"
            ' With the user ID empty, the click is expected to open one other window. The timer
            ' closes it so PerformClick can return, and keeps its caption for the Single check.
            Later(Sub() shown = CloseOthers(form))
            Find(Of Button)(form, "LoginButton").PerformClick()
            Assert.False(form.Login)
            Assert.Single(shown)
            Assert.True(form.Visible)

            Find(Of TextBox)(form, "UserIdTextBox").Text = "user01"
            ' No timer is queued here, because a valid entry is expected to open no other window.
            ' If one did open, PerformClick would block.
            Find(Of Button)(form, "LoginButton").PerformClick()
            Assert.True(form.Login)
            Assert.Equal("user01", form.UserId)
            Assert.Equal("secret1", form.PassWord)
            Assert.Equal("", form.NewPassWord)
            Assert.False(form.Visible)
        End Using
    End Sub

    <Theory>
    <InlineData("BtnActUpdate", DialogResult.Yes)>
    <InlineData("BtnNotUpdate", DialogResult.No)>
    <InlineData("BtnCancel", DialogResult.Cancel)>
    Public Sub LiveUpdateInfoFormShowsMessageAndReturnsButtonPressed(button As String, expected As DialogResult)
        Using form As New LiveUpdateInfoForm()
            Dim seen As String = Nothing
            Later(Sub()
                      seen = Find(Of WebBrowser)(form, "InfoWebBrowser").DocumentText
                      Find(Of Button)(form, button).PerformClick()
                  End Sub)
            ' Show blocks in its modal loop until the timer presses the button. The value it
            ' returns is checked against each InlineData case.
            Dim result As Object = form.Show("<p>version 1.5 is ready</p>")
            Assert.Equal(expected, result)
            Assert.Equal("Live Update", form.Text)
            ' Mono's WebBrowser needs a browser engine (libgluezilla) that this machine lacks: it then keeps no text.
            If Type.GetType("Mono.Runtime") Is Nothing OrElse seen <> "" Then
                Assert.Contains("version 1.5 is ready", seen)
            End If
        End Using
    End Sub

    <Fact>
    Public Sub LicenseReturnMsgFormReturnsYes()
        Using form As New LicenseReturnMsgForm()
            ' The click is queued before Show, so it lands once the modal dialog is running and
            ' ends it with Yes.
            Later(Sub() Find(Of Button)(form, "BtnYes").PerformClick())
            Assert.Equal(DialogResult.Yes, form.Show("Return the licence?"))
        End Using
    End Sub

End Class
