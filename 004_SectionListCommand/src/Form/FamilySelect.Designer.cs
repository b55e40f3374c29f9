namespace SectionListCommand.Form
{
    partial class FamilySelect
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
            label1 = new System.Windows.Forms.Label();
            tb_FileName = new System.Windows.Forms.TextBox();
            bt_Browse = new System.Windows.Forms.Button();
            OKbutton = new System.Windows.Forms.Button();
            Canselbutton = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new System.Drawing.Point(12, 15);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(77, 12);
            label1.TabIndex = 0;
            label1.Text = "鉄筋ファミリ";
            // 
            // tb_FileName
            // 
            tb_FileName.Location = new System.Drawing.Point(12, 33);
            tb_FileName.Name = "tb_FileName";
            tb_FileName.Size = new System.Drawing.Size(400, 19);
            tb_FileName.TabIndex = 1;
            // 
            // bt_Browse
            // 
            bt_Browse.Location = new System.Drawing.Point(418, 31);
            bt_Browse.Name = "bt_Browse";
            bt_Browse.Size = new System.Drawing.Size(75, 23);
            bt_Browse.TabIndex = 2;
            bt_Browse.Text = "参照(&R)...";
            bt_Browse.UseVisualStyleBackColor = true;
            bt_Browse.Click += new System.EventHandler(this.bt_Browse_Click);
            // 
            // OKbutton
            // 
            OKbutton.Location = new System.Drawing.Point(324, 68);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 3;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // Canselbutton
            // 
            Canselbutton.Location = new System.Drawing.Point(405, 68);
            Canselbutton.Name = "Canselbutton";
            Canselbutton.Size = new System.Drawing.Size(88, 23);
            Canselbutton.TabIndex = 4;
            Canselbutton.Text = "キャンセル(&C)";
            Canselbutton.UseVisualStyleBackColor = true;
            Canselbutton.Click += new System.EventHandler(this.Canselbutton_Click);
            // 
            // FamilySelect
            // 
            AcceptButton = OKbutton;
            CancelButton = Canselbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(505, 103);
            Controls.Add(label1);
            Controls.Add(tb_FileName);
            Controls.Add(bt_Browse);
            Controls.Add(OKbutton);
            Controls.Add(Canselbutton);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FamilySelect";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "鉄筋ファミリ設定";
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.TextBox tb_FileName;
        private System.Windows.Forms.Button bt_Browse;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Button Canselbutton;
    }
}
