<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UserIdTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.LoginButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.CheckBox = New System.Windows.Forms.CheckBox()
        Me.NewPasswordTextBox = New System.Windows.Forms.TextBox()
        Me.NewPasswordLabel = New System.Windows.Forms.Label()
        Me.NewPasswordTextBox2 = New System.Windows.Forms.TextBox()
        Me.NewPasswordLabel2 = New System.Windows.Forms.Label()
        Me.TxtAppName = New System.Windows.Forms.TextBox()
        Me.LblAppName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = My.Resources.String1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(61, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = My.Resources.String2
        '
        'UserIdTextBox
        '
        Me.UserIdTextBox.Location = New System.Drawing.Point(121, 46)
        Me.UserIdTextBox.MaxLength = 20
        Me.UserIdTextBox.Name = "UserIdTextBox"
        Me.UserIdTextBox.Size = New System.Drawing.Size(160, 19)
        Me.UserIdTextBox.TabIndex = 2
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(121, 74)
        Me.PasswordTextBox.MaxLength = 20
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(160, 19)
        Me.PasswordTextBox.TabIndex = 3
        '
        'LoginButton
        '
        Me.LoginButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LoginButton.Location = New System.Drawing.Point(70, 196)
        Me.LoginButton.Name = "LoginButton"
        Me.LoginButton.Size = New System.Drawing.Size(80, 32)
        Me.LoginButton.TabIndex = 4
        Me.LoginButton.Text = My.Resources.String3
        Me.LoginButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CloseButton.Location = New System.Drawing.Point(250, 196)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(80, 32)
        Me.CloseButton.TabIndex = 5
        Me.CloseButton.Text = My.Resources.String4
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'CheckBox
        '
        Me.CheckBox.AutoSize = True
        Me.CheckBox.Location = New System.Drawing.Point(121, 99)
        Me.CheckBox.Name = "CheckBox"
        Me.CheckBox.Size = New System.Drawing.Size(154, 16)
        Me.CheckBox.TabIndex = 6
        Me.CheckBox.Text = My.Resources.String5
        Me.CheckBox.UseVisualStyleBackColor = True
        '
        'NewPasswordTextBox
        '
        Me.NewPasswordTextBox.Location = New System.Drawing.Point(121, 133)
        Me.NewPasswordTextBox.MaxLength = 20
        Me.NewPasswordTextBox.Name = "NewPasswordTextBox"
        Me.NewPasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.NewPasswordTextBox.Size = New System.Drawing.Size(160, 19)
        Me.NewPasswordTextBox.TabIndex = 10
        Me.NewPasswordTextBox.Visible = False
        '
        'NewPasswordLabel
        '
        Me.NewPasswordLabel.AutoSize = True
        Me.NewPasswordLabel.Location = New System.Drawing.Point(49, 136)
        Me.NewPasswordLabel.Name = "NewPasswordLabel"
        Me.NewPasswordLabel.Size = New System.Drawing.Size(64, 12)
        Me.NewPasswordLabel.TabIndex = 7
        Me.NewPasswordLabel.Text = My.Resources.String6
        Me.NewPasswordLabel.Visible = False
        '
        'NewPasswordTextBox2
        '
        Me.NewPasswordTextBox2.Location = New System.Drawing.Point(121, 164)
        Me.NewPasswordTextBox2.MaxLength = 20
        Me.NewPasswordTextBox2.Name = "NewPasswordTextBox2"
        Me.NewPasswordTextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.NewPasswordTextBox2.Size = New System.Drawing.Size(160, 19)
        Me.NewPasswordTextBox2.TabIndex = 11
        Me.NewPasswordTextBox2.Visible = False
        '
        'NewPasswordLabel2
        '
        Me.NewPasswordLabel2.AutoSize = True
        Me.NewPasswordLabel2.Location = New System.Drawing.Point(49, 159)
        Me.NewPasswordLabel2.Name = "NewPasswordLabel2"
        Me.NewPasswordLabel2.Size = New System.Drawing.Size(64, 24)
        Me.NewPasswordLabel2.TabIndex = 9
        Me.NewPasswordLabel2.Text = My.Resources.String7
        Me.NewPasswordLabel2.Visible = False
        '
        'TxtAppName
        '
        Me.TxtAppName.BackColor = System.Drawing.SystemColors.Control
        Me.TxtAppName.Location = New System.Drawing.Point(121, 12)
        Me.TxtAppName.Name = "TxtAppName"
        Me.TxtAppName.ReadOnly = True
        Me.TxtAppName.Size = New System.Drawing.Size(254, 19)
        Me.TxtAppName.TabIndex = 13
        Me.TxtAppName.TabStop = False
        Me.TxtAppName.Text = My.Resources.String8
        '
        'LblAppName
        '
        Me.LblAppName.AutoSize = True
        Me.LblAppName.Location = New System.Drawing.Point(15, 15)
        Me.LblAppName.Name = "LblAppName"
        Me.LblAppName.Size = New System.Drawing.Size(98, 12)
        Me.LblAppName.TabIndex = 12
        Me.LblAppName.Text = My.Resources.String9
        '
        'LoginForm
        '
        Me.AcceptButton = Me.LoginButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 240)
        Me.Controls.Add(Me.TxtAppName)
        Me.Controls.Add(Me.LblAppName)
        Me.Controls.Add(Me.NewPasswordTextBox2)
        Me.Controls.Add(Me.NewPasswordLabel2)
        Me.Controls.Add(Me.NewPasswordTextBox)
        Me.Controls.Add(Me.NewPasswordLabel)
        Me.Controls.Add(Me.CheckBox)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.LoginButton)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.UserIdTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(My.Resources.String10), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = My.Resources.String11
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = My.Resources.String3
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UserIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoginButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Public WithEvents CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NewPasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NewPasswordLabel As System.Windows.Forms.Label
    Friend WithEvents NewPasswordTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents NewPasswordLabel2 As System.Windows.Forms.Label
    Friend WithEvents TxtAppName As System.Windows.Forms.TextBox
    Friend WithEvents LblAppName As System.Windows.Forms.Label

End Class
