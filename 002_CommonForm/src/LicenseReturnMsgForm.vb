''' <summary>
''' Shows a modal question dialog with a caller's message and returns which of two buttons was
''' clicked. Show fills the dialog before calling ShowDialog, and the shared click handler sets
''' DialogResult and hides the form, which ends ShowDialog and returns that result.
''' </summary>
Public Class LicenseReturnMsgForm

    Public Shadows Function Show(ByVal Msg As String)
        Me.PicBoxIcon.Image = System.Drawing.SystemIcons.Question.ToBitmap
        Me.LblMsg.Text = Msg
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Return Me.ShowDialog()
    End Function

    Private Sub LicenseReturnMsgForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BtnYes.Focus()
    End Sub

    Private Sub Btn(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click, BtnLRet.Click
        ' Buttons are matched by caption, so if both captions were equal, the Yes case would win.
        Select Case sender.Text
            Case Me.BtnYes.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.Yes
            Case Me.BtnLRet.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.No
        End Select

        ' The result is already set, so hiding the form lets ShowDialog in Show return it.
        Me.Hide()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
    End Sub
End Class
