' Runs a license-entry dialog and reports its outcome through EndCode. The OK button compares the
' typed code with a value derived from AppState.kd, and the request button opens
' LicenseRequestForm for the same AppName. The caller must set AppName before the form loads,
' since both the title and the request dialog read it. Within this form, EndCode becomes 1 only on
' a matching code and 2 on any other exit, and the form hides itself rather than closing.
Imports System.IO

Friend Class LicenseForm2

    'app name
    Public Property AppName() As String
    '処理結果のコードを戻す
    '-1:初期値
    '2:キャンセル
    Public Property EndCode() As Integer = -1

    Public ManualLicenseCode As F

    Public Sub New()
        InitializeComponent()
        ' OkButton has no Handles clause, so this line is the only place its click is wired to the
        ' license check.
        AddHandler OkButton.Click, AddressOf OkButton_Click
    End Sub

    Private Sub LicenseRequestCode_Button_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) _
        Handles LicenseRequestCode_Button.Click

        Dim LicenseCodeDlg As New LicenseRequestForm
        LicenseCodeDlg.AppName = AppName
        LicenseCodeDlg.ShowDialog()

    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        EndCode = 2
        Me.Hide()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CheckLicenseCode(LicenseCode_TextBox.Text) Then
            EndCode = 1
            Me.Hide()
        End If
    End Sub

    Private Function CheckLicenseCode(ByVal code As String) As Boolean
        Dim expected As String
        Dim message As String

        ' The expected code keeps characters 0, 2, 4 and 6 of AppState.kd, because 170 is binary
        ' 10101010; see FilterByMask.
        expected = TextHelpers.FilterByMask(AppState.kd, 170)

        If code = expected Then
            'check OK
            Return True
        End If
        message = StringTable.DecodeStringAt9162Len124()
        MessageBox.Show(message, StringTable.DecodeStringAt2174Len8(), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    Private Sub LicenseCodeWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If AppState.kl Then
            Me.Text = StringTable.DecodeStringAt7868Len28() & AppName & StringTable.DecodeStringAt106Len2()

            Dim tmpFilePath As String = Path.Combine(AppSettings.G, CStr(AppState.kg) & AppSettings.GExt)
            If (Not File.Exists(tmpFilePath)) Then
                Return
            End If

            Dim DaysLeft As Integer = C.fv(tmpFilePath)
        End If
    End Sub

    Private Sub OpenWizard(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' If a caller sets EndCode to 0 before showing the form, the form hides itself as soon as
        ' it appears.
        If EndCode = 0 Then
            Me.Hide()
        End If
    End Sub

    Private Sub GetLicenseCodeWizard_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing by any route other than a successful OK, such as the title-bar close box, counts
        ' as cancel.
        If EndCode <> 1 Then
            EndCode = 2
        End If
    End Sub

End Class
