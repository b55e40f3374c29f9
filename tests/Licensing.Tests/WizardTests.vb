''' <summary>The administrator's licence-code wizard and its plan-change request code.</summary>
Public Class WizardTests
    Inherits LicensingTestBase

    <Fact>
    Public Sub Wizard_RequestCodeMadeFromPickedOption_AndCopied()
        AppState.LicenseManager = New LicenseManager()
        AppState.wkAppCN = AppId
        AppState.wkCompany = AppVersion
        AppState.wkLoginUser_Ap = "USER0001"
        AppState.wkLoginPassword = "secret"
        ' Option 2 starts True and option 3 starts False. In the request form, row 0 is unchecked
        ' and row 1 checked, so the decoded request lists only option 3.
        AppState.wkLoginLicenses = New List(Of ServerIfCommon.Option) From {
            New ServerIfCommon.Option(2, "Option 2", True), New ServerIfCommon.Option(3, "Option 3", False)}
        Dim code As String = Nothing
        Dim wrongCodeEnd As Integer = 0
        Dim wizard As New LicenseForm2() With {.AppName = "App"}
        Using answerer As New DialogAnswerer(
            Sub(f)
                If TypeOf f Is LicenseForm2 Then
                    ' OK with a wrong code sets EndCode to -1 and opens a MessageBoxForm, which
                    ' the Else branch closes. The request-code button then opens
                    ' LicenseRequestForm from inside this answer, which is why the posted answers
                    ' are needed.
                    wizard.LicenseCode_TextBox.Text = "wrong"
                    wizard.OkButton.PerformClick()
                    wrongCodeEnd = wizard.EndCode
                    wizard.LicenseRequestCode_Button.PerformClick()
                    wizard.CloseButton.PerformClick()
                ElseIf TypeOf f Is LicenseRequestForm Then
                    Dim request As LicenseRequestForm = CType(f, LicenseRequestForm)
                    request.CheckedListBoxDataGridView.Rows(0).Cells(0).Value = False
                    request.CheckedListBoxDataGridView.Rows(1).Cells(0).Value = True
                    request.CodeMakeButton.PerformClick()
                    code = request.LicenseRequestCodeTextBox.Text
                    request.CopyButton.PerformClick()
                    request.ChkSCSend.Checked = True
                    request.CloseButton.PerformClick()
                Else
                    f.Close()
                End If
            End Sub)
            wizard.ShowDialog()
            Assert.Equal(New String() {"LicenseForm2", "MessageBoxForm", "LicenseRequestForm"}, answerer.Seen)
        End Using
        Assert.Equal(-1, wrongCodeEnd)
        ' After the request form is closed and then the wizard's Close is clicked, EndCode is
        ' expected to be 2.
        Assert.Equal(2, wizard.EndCode)
        Dim cipher As New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES) With {.IV = AppSettings.IV, .Key = AppSettings.Key}
        ' The request code is TripleDES text under AppSettings IV and Key that decrypts to the XML
        ' of an ADLicenseRequest.
        Dim sent As ServerIfCommon.ADLicenseRequest = ServerIfCommon.ADLicenseRequest.XmlDeserialize(cipher.DecryptText(code))
        Assert.Equal(New Byte() {3}, sent.Options.Select(Function(o) o.OptionID).ToArray())
        ' ApplicationID is a UShort, so AppId is converted before comparing.
        Assert.Equal(CUShort(AppId), sent.LoginRequest.ApplicationID)
        ' CopyButton put exactly the generated code on the clipboard.
        Assert.Equal(code, Clipboard.GetText())
    End Sub

End Class
