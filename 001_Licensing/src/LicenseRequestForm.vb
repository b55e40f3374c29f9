' Lists the login license options as checkable rows, turns the checked ones into a license request
' code and lets the user copy it. The options come from AppState.wkLoginLicenses when the form
' loads. The make button reads the checked options as bytes, passes them to
' AppState.LicenseManager.BuildLicensePayload and shows the result. It then reveals ChkSCSend,
' which decides whether the close button can be used.
Imports ServerIfCommon
Imports CommonForm

Friend Class LicenseRequestForm
    Sub New()
        Me.InitializeComponent()
        ' The grid is filled on Load, after InitializeComponent has created
        ' CheckedListBoxDataGridView.
        AddHandler Me.Load, AddressOf LicenseRequestForm_Load
    End Sub

    ''' <summary>
    ''' Helper that fills the checkable grid, and whose rows are later read back when building the
    ''' code.
    ''' </summary>
    Dim CheckedListBox_DataGridView As New CommonForm.CheckedListBox_DataGridView

    Public Property AppName As String

    Private Sub LicenseRequestForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        'ライセンスのオプションを一覧にする
        CheckedListBox_DataGridView.Init(CheckedListBoxDataGridView)
        ' Each option becomes one row keyed by OptionID and labelled with OptionName, with Usable
        ' passed as its initial state.
        For Each opt As ServerIfCommon.Option In AppState.wkLoginLicenses
            CheckedListBox_DataGridView.AddItem(CheckedListBoxDataGridView, opt.OptionID, opt.OptionName, opt.Usable)
        Next
    End Sub

    Private Sub CreateLicenseRequestCodeButton_Click( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles CodeMakeButton.Click
        '新規のセットライセンス要求コードを作る

        'ライセンス内容を読む
        Dim OptionBytes As Byte() = CommonFunctions.GetSelectedOptionBytes(CheckedListBoxDataGridView)

        'ライセンス要求コードを作る
        Dim ReqCode As String = AppState.LicenseManager.BuildLicensePayload(OptionBytes)


        '結果を表示する
        LicenseRequestCodeTextBox.Text = ReqCode
        ' The send checkbox and its note appear only after a code has been generated.
        ChkSCSend.Visible = True
        LblInfo2.Visible = True

    End Sub

    'コピー
    Private Sub CopyButton_Click( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles CopyButton.Click

        ' Empty text means no code has been made yet, so nothing is copied.
        If LicenseRequestCodeTextBox.Text <> "" Then
            'ライセンス要求コードをクリップボードにコピーする
            System.Windows.Forms.Clipboard.SetText(LicenseRequestCodeTextBox.Text)
        End If


    End Sub

    '閉じる
    Private Sub Button1_Click_1( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles CloseButton.Click

        ' Closing a modal dialog only hides it, so the form instance and its generated code are
        ' kept; unlike Hide, Close also gives the wizard back its input under Mono.
        Me.Close()
    End Sub

    Private Sub SetChecks( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
        Handles ChkSCSend.CheckedChanged

        '依頼した場合
        If ChkSCSend.Checked Then
            ' Checking re-enables closing and unchecking disables it, so the dialog cannot be
            ' closed while the box is cleared.
            CloseButton.Enabled = True
            Return
        End If

        '依頼しない場合、閉じるボタンを押せ無くする
        CloseButton.Enabled = False

        Return
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Every message goes straight to the base form, and none is handled here.
        MyBase.WndProc(m)
    End Sub

End Class
