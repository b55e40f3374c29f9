namespace SectionListCommand.Form
{
    partial class CsvSelect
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
            lb_SBB = new System.Windows.Forms.Label();
            tb_SBB = new System.Windows.Forms.TextBox();
            bt_SBB = new System.Windows.Forms.Button();
            lb_Column = new System.Windows.Forms.Label();
            tb_Column = new System.Windows.Forms.TextBox();
            bt_Column = new System.Windows.Forms.Button();
            lb_Girder = new System.Windows.Forms.Label();
            tb_Girder = new System.Windows.Forms.TextBox();
            bt_Girder = new System.Windows.Forms.Button();
            cb_RebarPosEven = new System.Windows.Forms.CheckBox();
            OKbutton = new System.Windows.Forms.Button();
            Canselbutton = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // lb_SBB
            // 
            lb_SBB.AutoSize = true;
            lb_SBB.Location = new System.Drawing.Point(12, 12);
            lb_SBB.Name = "lb_SBB";
            lb_SBB.Size = new System.Drawing.Size(150, 12);
            lb_SBB.TabIndex = 0;
            lb_SBB.Text = "二次部材断面表CSVファイル";
            // 
            // tb_SBB
            // 
            tb_SBB.Location = new System.Drawing.Point(12, 30);
            tb_SBB.Name = "tb_SBB";
            tb_SBB.Size = new System.Drawing.Size(400, 19);
            tb_SBB.TabIndex = 1;
            // 
            // bt_SBB
            // 
            bt_SBB.Location = new System.Drawing.Point(418, 28);
            bt_SBB.Name = "bt_SBB";
            bt_SBB.Size = new System.Drawing.Size(75, 23);
            bt_SBB.TabIndex = 2;
            bt_SBB.Text = "参照...";
            bt_SBB.UseVisualStyleBackColor = true;
            bt_SBB.Click += new System.EventHandler(this.bt_SBB_Click);
            // 
            // lb_Column
            // 
            lb_Column.AutoSize = true;
            lb_Column.Location = new System.Drawing.Point(12, 12);
            lb_Column.Name = "lb_Column";
            lb_Column.Size = new System.Drawing.Size(150, 12);
            lb_Column.TabIndex = 3;
            lb_Column.Text = "鉄筋位置CSVファイル(柱)";
            // 
            // tb_Column
            // 
            tb_Column.Location = new System.Drawing.Point(12, 30);
            tb_Column.Name = "tb_Column";
            tb_Column.Size = new System.Drawing.Size(400, 19);
            tb_Column.TabIndex = 4;
            // 
            // bt_Column
            // 
            bt_Column.Location = new System.Drawing.Point(418, 28);
            bt_Column.Name = "bt_Column";
            bt_Column.Size = new System.Drawing.Size(75, 23);
            bt_Column.TabIndex = 5;
            bt_Column.Text = "参照...";
            bt_Column.UseVisualStyleBackColor = true;
            bt_Column.Click += new System.EventHandler(this.bt_Column_Click);
            // 
            // lb_Girder
            // 
            lb_Girder.AutoSize = true;
            lb_Girder.Location = new System.Drawing.Point(12, 56);
            lb_Girder.Name = "lb_Girder";
            lb_Girder.Size = new System.Drawing.Size(150, 12);
            lb_Girder.TabIndex = 6;
            lb_Girder.Text = "鉄筋位置CSVファイル(梁)";
            // 
            // tb_Girder
            // 
            tb_Girder.Location = new System.Drawing.Point(12, 74);
            tb_Girder.Name = "tb_Girder";
            tb_Girder.Size = new System.Drawing.Size(400, 19);
            tb_Girder.TabIndex = 7;
            // 
            // bt_Girder
            // 
            bt_Girder.Location = new System.Drawing.Point(418, 72);
            bt_Girder.Name = "bt_Girder";
            bt_Girder.Size = new System.Drawing.Size(75, 23);
            bt_Girder.TabIndex = 8;
            bt_Girder.Text = "参照...";
            bt_Girder.UseVisualStyleBackColor = true;
            bt_Girder.Click += new System.EventHandler(this.bt_Girder_Click);
            // 
            // cb_RebarPosEven
            // 
            cb_RebarPosEven.AutoSize = true;
            cb_RebarPosEven.Location = new System.Drawing.Point(12, 104);
            cb_RebarPosEven.Name = "cb_RebarPosEven";
            cb_RebarPosEven.Size = new System.Drawing.Size(150, 16);
            cb_RebarPosEven.TabIndex = 9;
            cb_RebarPosEven.Text = "鉄筋位置を均等配置する";
            cb_RebarPosEven.UseVisualStyleBackColor = true;
            cb_RebarPosEven.CheckedChanged += new System.EventHandler(this.cb_RebarPosEven_CheckedChanged);
            // 
            // OKbutton
            // 
            OKbutton.Location = new System.Drawing.Point(324, 132);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 10;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // Canselbutton
            // 
            Canselbutton.Location = new System.Drawing.Point(405, 132);
            Canselbutton.Name = "Canselbutton";
            Canselbutton.Size = new System.Drawing.Size(88, 23);
            Canselbutton.TabIndex = 11;
            Canselbutton.Text = "キャンセル(&C)";
            Canselbutton.UseVisualStyleBackColor = true;
            Canselbutton.Click += new System.EventHandler(this.Canselbutton_Click);
            // 
            // CsvSelect
            // 
            AcceptButton = OKbutton;
            CancelButton = Canselbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(505, 167);
            Controls.Add(lb_SBB);
            Controls.Add(tb_SBB);
            Controls.Add(bt_SBB);
            Controls.Add(lb_Column);
            Controls.Add(tb_Column);
            Controls.Add(bt_Column);
            Controls.Add(lb_Girder);
            Controls.Add(tb_Girder);
            Controls.Add(bt_Girder);
            Controls.Add(cb_RebarPosEven);
            Controls.Add(OKbutton);
            Controls.Add(Canselbutton);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "CsvSelect";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "CSV設定";
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label lb_SBB;
        private System.Windows.Forms.TextBox tb_SBB;
        private System.Windows.Forms.Button bt_SBB;
        private System.Windows.Forms.Label lb_Column;
        private System.Windows.Forms.TextBox tb_Column;
        private System.Windows.Forms.Button bt_Column;
        private System.Windows.Forms.Label lb_Girder;
        private System.Windows.Forms.TextBox tb_Girder;
        private System.Windows.Forms.Button bt_Girder;
        private System.Windows.Forms.CheckBox cb_RebarPosEven;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Button Canselbutton;
    }
}
