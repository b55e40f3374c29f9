namespace SectionListCommand
{
    partial class SysInfoForm
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        private void InitializeComponent()
        {
            lb_Assembly = new System.Windows.Forms.Label();
            lb_ProgramName = new System.Windows.Forms.Label();
            lb_ProgramVersion = new System.Windows.Forms.Label();
            OKbutton = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // lb_Assembly
            // 
            lb_Assembly.AutoSize = true;
            lb_Assembly.Location = new System.Drawing.Point(12, 15);
            lb_Assembly.Name = "lb_Assembly";
            lb_Assembly.Size = new System.Drawing.Size(100, 12);
            lb_Assembly.TabIndex = 0;
            // 
            // lb_ProgramName
            // 
            lb_ProgramName.AutoSize = true;
            lb_ProgramName.Location = new System.Drawing.Point(12, 39);
            lb_ProgramName.Name = "lb_ProgramName";
            lb_ProgramName.Size = new System.Drawing.Size(100, 12);
            lb_ProgramName.TabIndex = 1;
            // 
            // lb_ProgramVersion
            // 
            lb_ProgramVersion.AutoSize = true;
            lb_ProgramVersion.Location = new System.Drawing.Point(12, 63);
            lb_ProgramVersion.Name = "lb_ProgramVersion";
            lb_ProgramVersion.Size = new System.Drawing.Size(100, 12);
            lb_ProgramVersion.TabIndex = 2;
            // 
            // OKbutton
            // 
            OKbutton.Location = new System.Drawing.Point(257, 90);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 3;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // SysInfoForm
            // 
            AcceptButton = OKbutton;
            CancelButton = OKbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(344, 125);
            Controls.Add(lb_Assembly);
            Controls.Add(lb_ProgramName);
            Controls.Add(lb_ProgramVersion);
            Controls.Add(OKbutton);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "SysInfoForm";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "バージョン情報";
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label lb_Assembly;
        private System.Windows.Forms.Label lb_ProgramName;
        private System.Windows.Forms.Label lb_ProgramVersion;
        private System.Windows.Forms.Button OKbutton;
    }
}
