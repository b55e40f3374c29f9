<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseReturnMsgForm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.PicBoxIcon = New System.Windows.Forms.PictureBox()
        Me.BtnYes = New System.Windows.Forms.Button()
        Me.BtnLRet = New System.Windows.Forms.Button()
        CType(Me.PicBoxIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblMsg
        '
        Me.LblMsg.AutoSize = True
        Me.LblMsg.Location = New System.Drawing.Point(66, 21)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(74, 12)
        Me.LblMsg.TabIndex = 2
        Me.LblMsg.Text = ""
        '
        'PicBoxIcon
        '
        Me.PicBoxIcon.Location = New System.Drawing.Point(12, 12)
        Me.PicBoxIcon.Name = "PicBoxIcon"
        Me.PicBoxIcon.Size = New System.Drawing.Size(39, 36)
        Me.PicBoxIcon.TabIndex = 1
        Me.PicBoxIcon.TabStop = False
        '
        'BtnYes
        '
        Me.BtnYes.Location = New System.Drawing.Point(42, 56)
        Me.BtnYes.Name = "BtnYes"
        Me.BtnYes.Size = New System.Drawing.Size(87, 24)
        Me.BtnYes.TabIndex = 0
        Me.BtnYes.Text = "Yes"
        Me.BtnYes.UseVisualStyleBackColor = True
        '
        'BtnLRet
        '
        Me.BtnLRet.Location = New System.Drawing.Point(135, 56)
        Me.BtnLRet.Name = "BtnLRet"
        Me.BtnLRet.Size = New System.Drawing.Size(87, 24)
        Me.BtnLRet.TabIndex = 1
        Me.BtnLRet.Text = "Return license"
        Me.BtnLRet.UseVisualStyleBackColor = True
        '
        'LicenseReturnMsgForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(258, 91)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtnLRet)
        Me.Controls.Add(Me.BtnYes)
        Me.Controls.Add(Me.PicBoxIcon)
        Me.Controls.Add(Me.LblMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LicenseReturnMsgForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ""
        Me.TopMost = True
        CType(Me.PicBoxIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblMsg As System.Windows.Forms.Label
    Friend WithEvents PicBoxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents BtnYes As System.Windows.Forms.Button
    Friend WithEvents BtnLRet As System.Windows.Forms.Button
End Class
