<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiveUpdateInfoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiveUpdateInfoForm))
        Me.LblInfo = New System.Windows.Forms.Label()
        Me.BtnActUpdate = New System.Windows.Forms.Button()
        Me.BtnNotUpdate = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.InfoWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.InfoPanel = New System.Windows.Forms.Panel()
        Me.InfoPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblInfo
        '
        Me.LblInfo.AutoSize = True
        Me.LblInfo.Location = New System.Drawing.Point(40, 20)
        Me.LblInfo.Name = "LblInfo"
        Me.LblInfo.Size = New System.Drawing.Size(366, 12)
        Me.LblInfo.TabIndex = 0
        Me.LblInfo.Text = "Use version of NMemonic2 are now listed on LiveUpdate."
        '
        'BtnActUpdate
        '
        Me.BtnActUpdate.Location = New System.Drawing.Point(90, 52)
        Me.BtnActUpdate.Name = "BtnActUpdate"
        Me.BtnActUpdate.Size = New System.Drawing.Size(110, 40)
        Me.BtnActUpdate.TabIndex = 2
        Me.BtnActUpdate.Text = "Activate update"
        Me.BtnActUpdate.UseVisualStyleBackColor = True
        '
        'BtnNotUpdate
        '
        Me.BtnNotUpdate.Location = New System.Drawing.Point(220, 52)
        Me.BtnNotUpdate.Name = "BtnNotUpdate"
        Me.BtnNotUpdate.Size = New System.Drawing.Size(110, 40)
        Me.BtnNotUpdate.TabIndex = 3
        Me.BtnNotUpdate.Text = "Not update now"
        Me.BtnNotUpdate.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Location = New System.Drawing.Point(350, 52)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(110, 40)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'InfoWebBrowser
        '
        Me.InfoWebBrowser.AllowWebBrowserDrop = False
        Me.InfoWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InfoWebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.InfoWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.InfoWebBrowser.Name = "InfoWebBrowser"
        Me.InfoWebBrowser.Size = New System.Drawing.Size(486, 126)
        Me.InfoWebBrowser.TabIndex = 5
        '
        'InfoPanel
        '
        Me.InfoPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.InfoPanel.Controls.Add(Me.InfoWebBrowser)
        Me.InfoPanel.Location = New System.Drawing.Point(40, 112)
        Me.InfoPanel.Name = "InfoPanel"
        Me.InfoPanel.Size = New System.Drawing.Size(490, 130)
        Me.InfoPanel.TabIndex = 6
        '
        'LiveUpdateInfoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 262)
        Me.Controls.Add(Me.InfoPanel)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnNotUpdate)
        Me.Controls.Add(Me.BtnActUpdate)
        Me.Controls.Add(Me.LblInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "LiveUpdateInfoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LiveUpdateInfoForm"
        Me.InfoPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblInfo As System.Windows.Forms.Label
    Friend WithEvents BtnActUpdate As System.Windows.Forms.Button
    Friend WithEvents BtnNotUpdate As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents InfoWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents InfoPanel As System.Windows.Forms.Panel
End Class
