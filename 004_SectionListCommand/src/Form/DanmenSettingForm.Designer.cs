using System.Windows.Forms;

namespace SectionListCommand.Form
{
    partial class DanmenSettingForm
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
            dgv_Danmen = new DataGridView();
            Column1 = new DataGridViewTextBoxColumn();
            Column2 = new DataGridViewTextBoxColumn();
            Column3 = new DataGridViewTextBoxColumn();
            Column4 = new DataGridViewTextBoxColumn();
            Column5 = new DataGridViewTextBoxColumn();
            Column6 = new DataGridViewTextBoxColumn();
            Column7 = new DataGridViewTextBoxColumn();
            Column8 = new DataGridViewCheckBoxColumn();
            OKbutton = new System.Windows.Forms.Button();
            Canselbutton = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)dgv_Danmen).BeginInit();
            SuspendLayout();
            // 
            // dgv_Danmen
            // 
            dgv_Danmen.AllowUserToAddRows = false;
            dgv_Danmen.AllowUserToDeleteRows = false;
            dgv_Danmen.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            dgv_Danmen.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgv_Danmen.Columns.AddRange(new DataGridViewColumn[] { Column1, Column2, Column3, Column4, Column5, Column6, Column7, Column8 });
            dgv_Danmen.Location = new System.Drawing.Point(12, 12);
            dgv_Danmen.Name = "dgv_Danmen";
            dgv_Danmen.RowHeadersVisible = false;
            dgv_Danmen.RowTemplate.Height = 21;
            dgv_Danmen.Size = new System.Drawing.Size(600, 320);
            dgv_Danmen.TabIndex = 0;
            // 
            // Column1
            // 
            Column1.HeaderText = "行";
            Column1.Name = "Column1";
            Column1.ReadOnly = true;
            Column1.Width = 60;
            // 
            // Column2
            // 
            Column2.HeaderText = "符号";
            Column2.Name = "Column2";
            Column2.ReadOnly = true;
            Column2.Width = 70;
            // 
            // Column3
            // 
            Column3.HeaderText = "断面数";
            Column3.Name = "Column3";
            Column3.Width = 50;
            // 
            // Column4
            // 
            Column4.HeaderText = "断面名1";
            Column4.Name = "Column4";
            Column4.Width = 70;
            // 
            // Column5
            // 
            Column5.HeaderText = "断面名2";
            Column5.Name = "Column5";
            Column5.Width = 70;
            // 
            // Column6
            // 
            Column6.HeaderText = "断面名3";
            Column6.Name = "Column6";
            Column6.Width = 70;
            // 
            // Column7
            // 
            Column7.HeaderText = "タイプ・インスタンス名";
            Column7.Name = "Column7";
            Column7.Width = 130;
            // 
            // Column8
            // 
            Column8.HeaderText = "反転";
            Column8.Name = "Column8";
            Column8.Width = 40;
            // 
            // OKbutton
            // 
            OKbutton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            OKbutton.Location = new System.Drawing.Point(443, 344);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 1;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // Canselbutton
            // 
            Canselbutton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            Canselbutton.Location = new System.Drawing.Point(524, 344);
            Canselbutton.Name = "Canselbutton";
            Canselbutton.Size = new System.Drawing.Size(88, 23);
            Canselbutton.TabIndex = 2;
            Canselbutton.Text = "キャンセル(&C)";
            Canselbutton.UseVisualStyleBackColor = true;
            Canselbutton.Click += new System.EventHandler(this.Canselbutton_Click);
            // 
            // DanmenSettingForm
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(624, 379);
            Controls.Add(dgv_Danmen);
            Controls.Add(OKbutton);
            Controls.Add(Canselbutton);
            MinimizeBox = false;
            Name = "DanmenSettingForm";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "断面情報確認";
            ((System.ComponentModel.ISupportInitialize)dgv_Danmen).EndInit();
            ResumeLayout(false);
        }

        #endregion

        private DataGridView dgv_Danmen;
        private DataGridViewTextBoxColumn Column1;
        private DataGridViewTextBoxColumn Column2;
        private DataGridViewTextBoxColumn Column3;
        private DataGridViewTextBoxColumn Column4;
        private DataGridViewTextBoxColumn Column5;
        private DataGridViewTextBoxColumn Column6;
        private DataGridViewTextBoxColumn Column7;
        private DataGridViewCheckBoxColumn Column8;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Button Canselbutton;
    }
}
