using System.Windows.Forms;

namespace SectionListCommand.Form
{
    partial class InstanceSelectForm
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
            DataGridViewCellStyle dataGridViewCellStyle2 = new DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(InstanceSelectForm));
            DGV_Danmen = new DataGridView();
            BT_Cancel = new Button();
            BT_OK = new Button();
            ((System.ComponentModel.ISupportInitialize)DGV_Danmen).BeginInit();
            SuspendLayout();
            // 
            // DGV_Danmen
            // 
            DGV_Danmen.AllowUserToAddRows = false;
            DGV_Danmen.AllowUserToDeleteRows = false;
            DGV_Danmen.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            DGV_Danmen.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            DGV_Danmen.Location = new System.Drawing.Point(12, 12);
            DGV_Danmen.MultiSelect = false;
            DGV_Danmen.Name = "DGV_Danmen";
            dataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 128);
            dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = DataGridViewTriState.True;
            DGV_Danmen.RowHeadersDefaultCellStyle = dataGridViewCellStyle2;
            DGV_Danmen.RowTemplate.Height = 21;
            DGV_Danmen.SelectionMode = DataGridViewSelectionMode.CellSelect;
            DGV_Danmen.ShowEditingIcon = false;
            DGV_Danmen.Size = new System.Drawing.Size(842, 376);
            DGV_Danmen.TabIndex = 32;
            DGV_Danmen.CellValueChanged += this.DGV_Danmen_CellValueChanged;
            DGV_Danmen.CurrentCellDirtyStateChanged += this.DGV_Danmen_CurrentCellDirtyStateChanged;
            // 
            // BT_Cancel
            // 
            BT_Cancel.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            BT_Cancel.Location = new System.Drawing.Point(764, 394);
            BT_Cancel.Name = "BT_Cancel";
            BT_Cancel.Size = new System.Drawing.Size(90, 23);
            BT_Cancel.TabIndex = 31;
            BT_Cancel.Text = "キャンセル(&C)";
            BT_Cancel.UseVisualStyleBackColor = true;
            this.BT_Cancel.Click += this.BT_Cancel_Click;
            // 
            // BT_OK
            // 
            BT_OK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            BT_OK.Location = new System.Drawing.Point(666, 394);
            BT_OK.Name = "BT_OK";
            BT_OK.Size = new System.Drawing.Size(75, 23);
            BT_OK.TabIndex = 30;
            BT_OK.Text = "OK(&O)";
            BT_OK.UseVisualStyleBackColor = true;
            this.BT_OK.Click += this.BT_OK_Click;
            // 
            // InstanceSelectForm
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(866, 429);
            Controls.Add(DGV_Danmen);
            Controls.Add(BT_Cancel);
            Controls.Add(BT_OK);
            FormBorderStyle = FormBorderStyle.Fixed3D;
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            Name = "InstanceSelectForm";
            Text = "インスタンス選択";
            this.Load += this.InstanceSelectForm_Load;
            ((System.ComponentModel.ISupportInitialize)DGV_Danmen).EndInit();
            ResumeLayout(false);
        }

        #endregion

        private DataGridView DGV_Danmen;
        private Button BT_Cancel;
        private Button BT_OK;
    }
}
