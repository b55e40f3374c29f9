<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseForm))
        Me.LblAppName = New System.Windows.Forms.Label
        Me.NameLabel = New System.Windows.Forms.Label
        Me.LblExpirationDateCnt = New System.Windows.Forms.Label
        Me.AppNameTextBox = New System.Windows.Forms.TextBox
        Me.UserNameTextBox = New System.Windows.Forms.TextBox
        Me.ExpirationDateTextBox = New System.Windows.Forms.TextBox
        Me.LblInfo = New System.Windows.Forms.Label
        Me.InfoTextBox = New System.Windows.Forms.TextBox
        Me.AppStartButton = New System.Windows.Forms.Button
        Me.LicenseReGetButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.MaintenanceEndDateTextBox = New System.Windows.Forms.TextBox
        Me.LblMaintenanceEndDate = New System.Windows.Forms.Label
        Me.InfoPanel = New System.Windows.Forms.Panel
        Me.InfoWebBrowser = New System.Windows.Forms.WebBrowser
        Me.TxtUsingUserName = New System.Windows.Forms.TextBox
        Me.LblUsingUserName = New System.Windows.Forms.Label
        Me.LblMaintenanceEndDateInfo = New System.Windows.Forms.Label
        Me.LblExpirationDateInfo = New System.Windows.Forms.Label
        Me.LblMaintenanceLimit = New System.Windows.Forms.Label
        Me.TxtExpirationDateCnt = New System.Windows.Forms.TextBox
        Me.InfoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblAppName
        '
        Me.LblAppName.AutoSize = True
        Me.LblAppName.Location = New System.Drawing.Point(10, 34)
        Me.LblAppName.Name = "LblAppName"
        Me.LblAppName.Size = New System.Drawing.Size(98, 12)
        Me.LblAppName.TabIndex = 0
        Me.LblAppName.Text = "アプリケーション名："
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(10, 9)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(46, 12)
        Me.NameLabel.TabIndex = 1
        Me.NameLabel.Text = "ユーザー："
        '
        'LblExpirationDateCnt
        '
        Me.LblExpirationDateCnt.AutoSize = True
        Me.LblExpirationDateCnt.Location = New System.Drawing.Point(10, 83)
        Me.LblExpirationDateCnt.Name = "LblExpirationDateCnt"
        Me.LblExpirationDateCnt.Size = New System.Drawing.Size(98, 12)
        Me.LblExpirationDateCnt.TabIndex = 2
        Me.LblExpirationDateCnt.Text = "利用有効日数："
        '
        'AppNameTextBox
        '
        Me.AppNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AppNameTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.AppNameTextBox.Location = New System.Drawing.Point(114, 31)
        Me.AppNameTextBox.Name = "AppNameTextBox"
        Me.AppNameTextBox.ReadOnly = True
        Me.AppNameTextBox.Size = New System.Drawing.Size(362, 19)
        Me.AppNameTextBox.TabIndex = 0
        Me.AppNameTextBox.TabStop = False
        '
        'UserNameTextBox
        '
        Me.UserNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserNameTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.UserNameTextBox.Location = New System.Drawing.Point(114, 6)
        Me.UserNameTextBox.Name = "UserNameTextBox"
        Me.UserNameTextBox.ReadOnly = True
        Me.UserNameTextBox.Size = New System.Drawing.Size(362, 19)
        Me.UserNameTextBox.TabIndex = 0
        Me.UserNameTextBox.TabStop = False
        '
        'ExpirationDateTextBox
        '
        Me.ExpirationDateTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.ExpirationDateTextBox.Location = New System.Drawing.Point(516, 80)
        Me.ExpirationDateTextBox.Name = "ExpirationDateTextBox"
        Me.ExpirationDateTextBox.ReadOnly = True
        Me.ExpirationDateTextBox.Size = New System.Drawing.Size(75, 19)
        Me.ExpirationDateTextBox.TabIndex = 0
        Me.ExpirationDateTextBox.TabStop = False
        Me.ExpirationDateTextBox.Visible = False
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Location = New System.Drawing.Point(10, 111)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(45, 12)
        Me.LblInfo.TabIndex = 8
        Me.LblInfo.Text = "情報："
        '
        'InfoTextBox
        '
        Me.InfoTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.InfoTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InfoTextBox.Location = New System.Drawing.Point(114, 105)
        Me.InfoTextBox.Multiline = True
        Me.InfoTextBox.Name = "InfoTextBox"
        Me.InfoTextBox.ReadOnly = True
        Me.InfoTextBox.Size = New System.Drawing.Size(662, 312)
        Me.InfoTextBox.TabIndex = 0
        Me.InfoTextBox.TabStop = False
        Me.InfoTextBox.Visible = False
        '
        'AppStartButton
        '
        Me.AppStartButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AppStartButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.AppStartButton.Location = New System.Drawing.Point(471, 423)
        Me.AppStartButton.Name = "AppStartButton"
        Me.AppStartButton.Size = New System.Drawing.Size(89, 32)
        Me.AppStartButton.TabIndex = 10
        Me.AppStartButton.Text = "はい"
        Me.AppStartButton.UseVisualStyleBackColor = True
        '
        'LicenseReGetButton
        '
        Me.LicenseReGetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LicenseReGetButton.Location = New System.Drawing.Point(566, 423)
        Me.LicenseReGetButton.Name = "LicenseReGetButton"
        Me.LicenseReGetButton.Size = New System.Drawing.Size(125, 32)
        Me.LicenseReGetButton.TabIndex = 11
        Me.LicenseReGetButton.Text = "ライセンス再取得"
        Me.LicenseReGetButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(697, 423)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(76, 32)
        Me.CloseButton.TabIndex = 12
        Me.CloseButton.Text = "閉じる"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'MaintenanceEndDateTextBox
        '
        Me.MaintenanceEndDateTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.MaintenanceEndDateTextBox.Location = New System.Drawing.Point(114, 55)
        Me.MaintenanceEndDateTextBox.Name = "MaintenanceEndDateTextBox"
        Me.MaintenanceEndDateTextBox.ReadOnly = True
        Me.MaintenanceEndDateTextBox.Size = New System.Drawing.Size(123, 19)
        Me.MaintenanceEndDateTextBox.TabIndex = 13
        Me.MaintenanceEndDateTextBox.TabStop = False
        '
        'LblMaintenanceEndDate
        '
        Me.LblMaintenanceEndDate.AutoSize = True
        Me.LblMaintenanceEndDate.Location = New System.Drawing.Point(10, 59)
        Me.LblMaintenanceEndDate.Name = "LblMaintenanceEndDate"
        Me.LblMaintenanceEndDate.Size = New System.Drawing.Size(77, 12)
        Me.LblMaintenanceEndDate.TabIndex = 14
        Me.LblMaintenanceEndDate.Text = "保守期限日："
        '
        'InfoPanel
        '
        Me.InfoPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoPanel.Controls.Add(Me.InfoWebBrowser)
        Me.InfoPanel.Location = New System.Drawing.Point(114, 105)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(662, 312)
        Me.InfoPanel.TabIndex = 15
        '
        'InfoWebBrowser
        '
        Me.InfoWebBrowser.AllowWebBrowserDrop = False
        Me.InfoWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoWebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.InfoWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.InfoWebBrowser.Name = "InfoWebBrowser"
        Me.InfoWebBrowser.Size = New System.Drawing.Size(658, 308)
        Me.InfoWebBrowser.TabIndex = 0
        '
        'TxtUsingUserName
        '
        Me.TxtUsingUserName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtUsingUserName.BackColor = System.Drawing.SystemColors.Control
        Me.TxtUsingUserName.Location = New System.Drawing.Point(557, 6)
        Me.TxtUsingUserName.Name = "TxtUsingUserName"
        Me.TxtUsingUserName.ReadOnly = True
        Me.TxtUsingUserName.Size = New System.Drawing.Size(215, 19)
        Me.TxtUsingUserName.TabIndex = 16
        Me.TxtUsingUserName.TabStop = False
        '
        'LblUsingUserName
        '
        Me.LblUsingUserName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblUsingUserName.AutoSize = True
        Me.LblUsingUserName.Location = New System.Drawing.Point(498, 9)
        Me.LblUsingUserName.Name = "LblUsingUserName"
        Me.LblUsingUserName.Size = New System.Drawing.Size(53, 12)
        Me.LblUsingUserName.TabIndex = 17
        Me.LblUsingUserName.Text = "使用中："
        '
        'LblMaintenanceEndDateInfo
        '
        Me.LblMaintenanceEndDateInfo.AutoSize = True
        Me.LblMaintenanceEndDateInfo.Location = New System.Drawing.Point(243, 59)
        Me.LblMaintenanceEndDateInfo.Name = "LblMaintenanceEndDateInfo"
        Me.LblMaintenanceEndDateInfo.Size = New System.Drawing.Size(337, 12)
        Me.LblMaintenanceEndDateInfo.TabIndex = 18
        Me.LblMaintenanceEndDateInfo.Text = "保守流用最終日です。最終日まで使用可能です。それ以降は使用できません。"
        '
        'LblExpirationDateInfo
        '
        Me.LblExpirationDateInfo.AutoSize = True
        Me.LblExpirationDateInfo.Location = New System.Drawing.Point(243, 83)
        Me.LblExpirationDateInfo.Name = "LblExpirationDateInfo"
        Me.LblExpirationDateInfo.Size = New System.Drawing.Size(267, 12)
        Me.LblExpirationDateInfo.TabIndex = 19
        Me.LblExpirationDateInfo.Text = "１年間使用可能です。それ以降は使用できません。"
        '
        'LblMaintenanceLimit
        '
        Me.LblMaintenanceLimit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblMaintenanceLimit.AutoSize = True
        Me.LblMaintenanceLimit.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMaintenanceLimit.ForeColor = System.Drawing.Color.Blue
        Me.LblMaintenanceLimit.Location = New System.Drawing.Point(40, 430)
        Me.LblMaintenanceLimit.Name = "LblMaintenanceLimit"
        Me.LblMaintenanceLimit.Size = New System.Drawing.Size(215, 15)
        Me.LblMaintenanceLimit.TabIndex = 20
        Me.LblMaintenanceLimit.Text = "後 日で保守期限日です"
        '
        'TxtExpirationDateCnt
        '
        Me.TxtExpirationDateCnt.BackColor = System.Drawing.SystemColors.Control
        Me.TxtExpirationDateCnt.Location = New System.Drawing.Point(114, 80)
        Me.TxtExpirationDateCnt.Name = "TxtExpirationDateCnt"
        Me.TxtExpirationDateCnt.ReadOnly = True
        Me.TxtExpirationDateCnt.Size = New System.Drawing.Size(123, 19)
        Me.TxtExpirationDateCnt.TabIndex = 21
        Me.TxtExpirationDateCnt.TabStop = False
        '
        'LicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.TxtExpirationDateCnt)
        Me.Controls.Add(Me.LblMaintenanceLimit)
        Me.Controls.Add(Me.LblExpirationDateInfo)
        Me.Controls.Add(Me.LblMaintenanceEndDateInfo)
        Me.Controls.Add(Me.TxtUsingUserName)
        Me.Controls.Add(Me.LblUsingUserName)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.MaintenanceEndDateTextBox)
        Me.Controls.Add(Me.LblMaintenanceEndDate)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.LicenseReGetButton)
        Me.Controls.Add(Me.AppStartButton)
        Me.Controls.Add(Me.InfoTextBox)
        Me.Controls.Add(Me.LblInfo)
        Me.Controls.Add(Me.ExpirationDateTextBox)
        Me.Controls.Add(Me.UserNameTextBox)
        Me.Controls.Add(Me.AppNameTextBox)
        Me.Controls.Add(Me.LblExpirationDateCnt)
        Me.Controls.Add(Me.NameLabel)
        Me.Controls.Add(Me.LblAppName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "LicenseForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ライセンス確認"
        Me.InfoPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblAppName As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents LblExpirationDateCnt As System.Windows.Forms.Label
    Friend WithEvents AppNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UserNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ExpirationDateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents InfoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AppStartButton As System.Windows.Forms.Button
    Friend WithEvents LicenseReGetButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents MaintenanceEndDateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblMaintenanceEndDate As System.Windows.Forms.Label
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
    Friend WithEvents InfoWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents TxtUsingUserName As System.Windows.Forms.TextBox
    Friend WithEvents LblUsingUserName As System.Windows.Forms.Label
    Friend WithEvents LblMaintenanceEndDateInfo As System.Windows.Forms.Label
    Friend WithEvents LblExpirationDateInfo As System.Windows.Forms.Label
    Friend WithEvents LblMaintenanceLimit As System.Windows.Forms.Label
    Friend WithEvents TxtExpirationDateCnt As System.Windows.Forms.TextBox
End Class
