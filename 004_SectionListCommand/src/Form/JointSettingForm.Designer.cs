using System.Windows.Forms;

namespace SectionListCommand.Form
{
    partial class JointSettingForm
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JointSettingForm));
            Canselbutton = new System.Windows.Forms.Button();
            OKbutton = new System.Windows.Forms.Button();
            label2 = new System.Windows.Forms.Label();
            tb_HeaderContent = new System.Windows.Forms.TextBox();
            label4 = new System.Windows.Forms.Label();
            dgv_JointLevel = new DataGridView();
            Column1 = new DataGridViewTextBoxColumn();
            ((System.ComponentModel.ISupportInitialize)dgv_JointLevel).BeginInit();
            SuspendLayout();
            // 
            // Canselbutton
            // 
            Canselbutton.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            Canselbutton.Location = new System.Drawing.Point(330, 346);
            Canselbutton.Name = "Canselbutton";
            Canselbutton.Size = new System.Drawing.Size(88, 23);
            Canselbutton.TabIndex = 6;
            Canselbutton.Text = "キャンセル(&C)";
            Canselbutton.UseVisualStyleBackColor = true;
            Canselbutton.Click += new System.EventHandler(this.Canselbutton_Click);
            // 
            // OKbutton
            // 
            OKbutton.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
            OKbutton.Location = new System.Drawing.Point(249, 346);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 5;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new System.Drawing.Point(12, 15);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(89, 12);
            label2.TabIndex = 10;
            label2.Text = "ヘッダー補足内容";
            // 
            // tb_HeaderContent
            // 
            tb_HeaderContent.Location = new System.Drawing.Point(125, 12);
            tb_HeaderContent.Name = "tb_HeaderContent";
            tb_HeaderContent.Size = new System.Drawing.Size(141, 19);
            tb_HeaderContent.TabIndex = 11;
            // 
            // label4
            // 
            label4.AutoSize = true;
            label4.Location = new System.Drawing.Point(12, 37);
            label4.Name = "label4";
            label4.Size = new System.Drawing.Size(70, 12);
            label4.TabIndex = 14;
            label4.Text = "梁天端レベル";
            // 
            // dgv_JointLevel
            // 
            dgv_JointLevel.AllowUserToAddRows = false;
            dgv_JointLevel.AllowUserToDeleteRows = false;
            dgv_JointLevel.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgv_JointLevel.Columns.AddRange(new DataGridViewColumn[] { Column1 });
            dgv_JointLevel.Location = new System.Drawing.Point(125, 37);
            dgv_JointLevel.Name = "dgv_JointLevel";
            dgv_JointLevel.RowHeadersWidth = 100;
            dgv_JointLevel.RowTemplate.Height = 21;
            dgv_JointLevel.Size = new System.Drawing.Size(293, 294);
            dgv_JointLevel.TabIndex = 15;
            // 
            // Column1
            // 
            Column1.HeaderText = "レベル";
            Column1.MaxInputLength = 99;
            Column1.Name = "Column1";
            Column1.Width = 85;
            // 
            // JointSettingForm
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(430, 381);
            Controls.Add(dgv_JointLevel);
            Controls.Add(label4);
            Controls.Add(tb_HeaderContent);
            Controls.Add(label2);
            Controls.Add(Canselbutton);
            Controls.Add(OKbutton);
            FormBorderStyle = FormBorderStyle.FixedSingle;
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            MaximizeBox = false;
            Name = "JointSettingForm";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "継手設定";
            ((System.ComponentModel.ISupportInitialize)dgv_JointLevel).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Button Canselbutton;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox tb_HeaderContent;
        private System.Windows.Forms.Label label4;
        private DataGridView dgv_JointLevel;
        private DataGridViewTextBoxColumn Column1;
    }
}
