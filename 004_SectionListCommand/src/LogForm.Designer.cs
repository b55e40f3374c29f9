using System.Windows.Forms;

namespace SectionListCommand
{
    partial class LogForm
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
            dgv_Log = new DataGridView();
            Column1 = new DataGridViewTextBoxColumn();
            Column2 = new DataGridViewTextBoxColumn();
            Column3 = new DataGridViewTextBoxColumn();
            OKbutton = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)dgv_Log).BeginInit();
            SuspendLayout();
            // 
            // dgv_Log
            // 
            dgv_Log.AllowUserToAddRows = false;
            dgv_Log.AllowUserToDeleteRows = false;
            dgv_Log.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            dgv_Log.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dgv_Log.Columns.AddRange(new DataGridViewColumn[] { Column1, Column2, Column3 });
            dgv_Log.Location = new System.Drawing.Point(12, 12);
            dgv_Log.Name = "dgv_Log";
            dgv_Log.ReadOnly = true;
            dgv_Log.RowHeadersVisible = false;
            dgv_Log.RowTemplate.Height = 21;
            dgv_Log.Size = new System.Drawing.Size(600, 320);
            dgv_Log.TabIndex = 0;
            // 
            // Column1
            // 
            Column1.HeaderText = "名称";
            Column1.Name = "Column1";
            Column1.Width = 150;
            // 
            // Column2
            // 
            Column2.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill;
            Column2.HeaderText = "内容";
            Column2.Name = "Column2";
            // 
            // Column3
            // 
            Column3.HeaderText = "レベル";
            Column3.Name = "Column3";
            Column3.Width = 70;
            // 
            // OKbutton
            // 
            OKbutton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            OKbutton.Location = new System.Drawing.Point(537, 344);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 1;
            OKbutton.Text = "閉じる(&X)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // LogForm
            // 
            AcceptButton = OKbutton;
            CancelButton = OKbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(624, 379);
            Controls.Add(dgv_Log);
            Controls.Add(OKbutton);
            Name = "LogForm";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "作図ログ";
            ((System.ComponentModel.ISupportInitialize)dgv_Log).EndInit();
            ResumeLayout(false);
        }

        #endregion

        private DataGridView dgv_Log;
        private DataGridViewTextBoxColumn Column1;
        private DataGridViewTextBoxColumn Column2;
        private DataGridViewTextBoxColumn Column3;
        private System.Windows.Forms.Button OKbutton;
    }
}
