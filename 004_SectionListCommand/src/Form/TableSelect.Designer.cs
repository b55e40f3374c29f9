namespace SectionListCommand.Form
{
    partial class TableSelect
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
            cb_SelectTable = new System.Windows.Forms.CheckBox();
            tb_FileName = new System.Windows.Forms.TextBox();
            bt_Browse = new System.Windows.Forms.Button();
            OKbutton = new System.Windows.Forms.Button();
            Canselbutton = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // cb_SelectTable
            // 
            cb_SelectTable.AutoSize = true;
            cb_SelectTable.Location = new System.Drawing.Point(12, 12);
            cb_SelectTable.Name = "cb_SelectTable";
            cb_SelectTable.Size = new System.Drawing.Size(150, 16);
            cb_SelectTable.TabIndex = 0;
            cb_SelectTable.Text = "テーブルファイルを指定する";
            cb_SelectTable.UseVisualStyleBackColor = true;
            cb_SelectTable.CheckedChanged += new System.EventHandler(this.cb_SelectTable_CheckedChanged);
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
            // TableSelect
            // 
            AcceptButton = OKbutton;
            CancelButton = Canselbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(505, 103);
            Controls.Add(cb_SelectTable);
            Controls.Add(tb_FileName);
            Controls.Add(bt_Browse);
            Controls.Add(OKbutton);
            Controls.Add(Canselbutton);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "TableSelect";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "テーブル設定";
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.CheckBox cb_SelectTable;
        private System.Windows.Forms.TextBox tb_FileName;
        private System.Windows.Forms.Button bt_Browse;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Button Canselbutton;
    }
}
