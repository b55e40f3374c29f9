namespace SectionListCommand.Form
{
    partial class FontSetting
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
            label2 = new System.Windows.Forms.Label();
            lb_Size_1 = new System.Windows.Forms.Label();
            tb_Size_1 = new System.Windows.Forms.TextBox();
            tb_Size_1_W1 = new System.Windows.Forms.TextBox();
            lb_Size_2 = new System.Windows.Forms.Label();
            tb_Size_2 = new System.Windows.Forms.TextBox();
            tb_Size_2_W1 = new System.Windows.Forms.TextBox();
            lb_Size_3A = new System.Windows.Forms.Label();
            tb_Size_3A = new System.Windows.Forms.TextBox();
            tb_Size_3A_W1 = new System.Windows.Forms.TextBox();
            lb_Size_3B = new System.Windows.Forms.Label();
            tb_Size_3B = new System.Windows.Forms.TextBox();
            tb_Size_3B_W1 = new System.Windows.Forms.TextBox();
            lb_Size_4 = new System.Windows.Forms.Label();
            tb_Size_4 = new System.Windows.Forms.TextBox();
            tb_Size_4_W1 = new System.Windows.Forms.TextBox();
            lb_Size_5 = new System.Windows.Forms.Label();
            tb_Size_5 = new System.Windows.Forms.TextBox();
            tb_Size_5_W1 = new System.Windows.Forms.TextBox();
            lb_Size_6 = new System.Windows.Forms.Label();
            tb_Size_6 = new System.Windows.Forms.TextBox();
            tb_Size_6_W1 = new System.Windows.Forms.TextBox();
            lb_Size_7 = new System.Windows.Forms.Label();
            tb_Size_7 = new System.Windows.Forms.TextBox();
            tb_Size_7_W1 = new System.Windows.Forms.TextBox();
            lb_Size_8 = new System.Windows.Forms.Label();
            tb_Size_8 = new System.Windows.Forms.TextBox();
            tb_Size_8_W1 = new System.Windows.Forms.TextBox();
            OKbutton = new System.Windows.Forms.Button();
            Canselbutton = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new System.Drawing.Point(100, 12);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(60, 12);
            label1.TabIndex = 0;
            label1.Text = "文字サイズ";
            // 
            // label2
            // 
            label2.AutoSize = true;
            label2.Location = new System.Drawing.Point(180, 12);
            label2.Name = "label2";
            label2.Size = new System.Drawing.Size(60, 12);
            label2.TabIndex = 1;
            label2.Text = "幅係数";
            // 
            // lb_Size_1
            // 
            lb_Size_1.AutoSize = true;
            lb_Size_1.Location = new System.Drawing.Point(12, 35);
            lb_Size_1.Name = "lb_Size_1";
            lb_Size_1.Size = new System.Drawing.Size(80, 12);
            lb_Size_1.TabIndex = 2;
            lb_Size_1.Text = "文字サイズ1";
            // 
            // tb_Size_1
            // 
            tb_Size_1.Location = new System.Drawing.Point(100, 32);
            tb_Size_1.Name = "tb_Size_1";
            tb_Size_1.Size = new System.Drawing.Size(70, 19);
            tb_Size_1.TabIndex = 3;
            // 
            // tb_Size_1_W1
            // 
            tb_Size_1_W1.Location = new System.Drawing.Point(180, 32);
            tb_Size_1_W1.Name = "tb_Size_1_W1";
            tb_Size_1_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_1_W1.TabIndex = 4;
            // 
            // lb_Size_2
            // 
            lb_Size_2.AutoSize = true;
            lb_Size_2.Location = new System.Drawing.Point(12, 60);
            lb_Size_2.Name = "lb_Size_2";
            lb_Size_2.Size = new System.Drawing.Size(80, 12);
            lb_Size_2.TabIndex = 5;
            lb_Size_2.Text = "文字サイズ2";
            // 
            // tb_Size_2
            // 
            tb_Size_2.Location = new System.Drawing.Point(100, 57);
            tb_Size_2.Name = "tb_Size_2";
            tb_Size_2.Size = new System.Drawing.Size(70, 19);
            tb_Size_2.TabIndex = 6;
            // 
            // tb_Size_2_W1
            // 
            tb_Size_2_W1.Location = new System.Drawing.Point(180, 57);
            tb_Size_2_W1.Name = "tb_Size_2_W1";
            tb_Size_2_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_2_W1.TabIndex = 7;
            // 
            // lb_Size_3A
            // 
            lb_Size_3A.AutoSize = true;
            lb_Size_3A.Location = new System.Drawing.Point(12, 85);
            lb_Size_3A.Name = "lb_Size_3A";
            lb_Size_3A.Size = new System.Drawing.Size(80, 12);
            lb_Size_3A.TabIndex = 8;
            lb_Size_3A.Text = "文字サイズ3A";
            // 
            // tb_Size_3A
            // 
            tb_Size_3A.Location = new System.Drawing.Point(100, 82);
            tb_Size_3A.Name = "tb_Size_3A";
            tb_Size_3A.Size = new System.Drawing.Size(70, 19);
            tb_Size_3A.TabIndex = 9;
            // 
            // tb_Size_3A_W1
            // 
            tb_Size_3A_W1.Location = new System.Drawing.Point(180, 82);
            tb_Size_3A_W1.Name = "tb_Size_3A_W1";
            tb_Size_3A_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_3A_W1.TabIndex = 10;
            // 
            // lb_Size_3B
            // 
            lb_Size_3B.AutoSize = true;
            lb_Size_3B.Location = new System.Drawing.Point(12, 110);
            lb_Size_3B.Name = "lb_Size_3B";
            lb_Size_3B.Size = new System.Drawing.Size(80, 12);
            lb_Size_3B.TabIndex = 11;
            lb_Size_3B.Text = "文字サイズ3B";
            // 
            // tb_Size_3B
            // 
            tb_Size_3B.Location = new System.Drawing.Point(100, 107);
            tb_Size_3B.Name = "tb_Size_3B";
            tb_Size_3B.Size = new System.Drawing.Size(70, 19);
            tb_Size_3B.TabIndex = 12;
            // 
            // tb_Size_3B_W1
            // 
            tb_Size_3B_W1.Location = new System.Drawing.Point(180, 107);
            tb_Size_3B_W1.Name = "tb_Size_3B_W1";
            tb_Size_3B_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_3B_W1.TabIndex = 13;
            // 
            // lb_Size_4
            // 
            lb_Size_4.AutoSize = true;
            lb_Size_4.Location = new System.Drawing.Point(12, 135);
            lb_Size_4.Name = "lb_Size_4";
            lb_Size_4.Size = new System.Drawing.Size(80, 12);
            lb_Size_4.TabIndex = 14;
            lb_Size_4.Text = "文字サイズ4";
            // 
            // tb_Size_4
            // 
            tb_Size_4.Location = new System.Drawing.Point(100, 132);
            tb_Size_4.Name = "tb_Size_4";
            tb_Size_4.Size = new System.Drawing.Size(70, 19);
            tb_Size_4.TabIndex = 15;
            // 
            // tb_Size_4_W1
            // 
            tb_Size_4_W1.Location = new System.Drawing.Point(180, 132);
            tb_Size_4_W1.Name = "tb_Size_4_W1";
            tb_Size_4_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_4_W1.TabIndex = 16;
            // 
            // lb_Size_5
            // 
            lb_Size_5.AutoSize = true;
            lb_Size_5.Location = new System.Drawing.Point(12, 160);
            lb_Size_5.Name = "lb_Size_5";
            lb_Size_5.Size = new System.Drawing.Size(80, 12);
            lb_Size_5.TabIndex = 17;
            lb_Size_5.Text = "文字サイズ5";
            // 
            // tb_Size_5
            // 
            tb_Size_5.Location = new System.Drawing.Point(100, 157);
            tb_Size_5.Name = "tb_Size_5";
            tb_Size_5.Size = new System.Drawing.Size(70, 19);
            tb_Size_5.TabIndex = 18;
            // 
            // tb_Size_5_W1
            // 
            tb_Size_5_W1.Location = new System.Drawing.Point(180, 157);
            tb_Size_5_W1.Name = "tb_Size_5_W1";
            tb_Size_5_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_5_W1.TabIndex = 19;
            // 
            // lb_Size_6
            // 
            lb_Size_6.AutoSize = true;
            lb_Size_6.Location = new System.Drawing.Point(12, 185);
            lb_Size_6.Name = "lb_Size_6";
            lb_Size_6.Size = new System.Drawing.Size(80, 12);
            lb_Size_6.TabIndex = 20;
            lb_Size_6.Text = "文字サイズ6";
            // 
            // tb_Size_6
            // 
            tb_Size_6.Location = new System.Drawing.Point(100, 182);
            tb_Size_6.Name = "tb_Size_6";
            tb_Size_6.Size = new System.Drawing.Size(70, 19);
            tb_Size_6.TabIndex = 21;
            // 
            // tb_Size_6_W1
            // 
            tb_Size_6_W1.Location = new System.Drawing.Point(180, 182);
            tb_Size_6_W1.Name = "tb_Size_6_W1";
            tb_Size_6_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_6_W1.TabIndex = 22;
            // 
            // lb_Size_7
            // 
            lb_Size_7.AutoSize = true;
            lb_Size_7.Location = new System.Drawing.Point(12, 210);
            lb_Size_7.Name = "lb_Size_7";
            lb_Size_7.Size = new System.Drawing.Size(80, 12);
            lb_Size_7.TabIndex = 23;
            lb_Size_7.Text = "文字サイズ7";
            // 
            // tb_Size_7
            // 
            tb_Size_7.Location = new System.Drawing.Point(100, 207);
            tb_Size_7.Name = "tb_Size_7";
            tb_Size_7.Size = new System.Drawing.Size(70, 19);
            tb_Size_7.TabIndex = 24;
            // 
            // tb_Size_7_W1
            // 
            tb_Size_7_W1.Location = new System.Drawing.Point(180, 207);
            tb_Size_7_W1.Name = "tb_Size_7_W1";
            tb_Size_7_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_7_W1.TabIndex = 25;
            // 
            // lb_Size_8
            // 
            lb_Size_8.AutoSize = true;
            lb_Size_8.Location = new System.Drawing.Point(12, 235);
            lb_Size_8.Name = "lb_Size_8";
            lb_Size_8.Size = new System.Drawing.Size(80, 12);
            lb_Size_8.TabIndex = 26;
            lb_Size_8.Text = "文字サイズ8";
            // 
            // tb_Size_8
            // 
            tb_Size_8.Location = new System.Drawing.Point(100, 232);
            tb_Size_8.Name = "tb_Size_8";
            tb_Size_8.Size = new System.Drawing.Size(70, 19);
            tb_Size_8.TabIndex = 27;
            // 
            // tb_Size_8_W1
            // 
            tb_Size_8_W1.Location = new System.Drawing.Point(180, 232);
            tb_Size_8_W1.Name = "tb_Size_8_W1";
            tb_Size_8_W1.Size = new System.Drawing.Size(70, 19);
            tb_Size_8_W1.TabIndex = 28;
            // 
            // OKbutton
            // 
            OKbutton.Location = new System.Drawing.Point(81, 265);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 29;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // Canselbutton
            // 
            Canselbutton.Location = new System.Drawing.Point(162, 265);
            Canselbutton.Name = "Canselbutton";
            Canselbutton.Size = new System.Drawing.Size(88, 23);
            Canselbutton.TabIndex = 30;
            Canselbutton.Text = "キャンセル(&C)";
            Canselbutton.UseVisualStyleBackColor = true;
            Canselbutton.Click += new System.EventHandler(this.Canselbutton_Click);
            // 
            // FontSetting
            // 
            AcceptButton = OKbutton;
            CancelButton = Canselbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(262, 300);
            Controls.Add(label1);
            Controls.Add(label2);
            Controls.Add(lb_Size_1);
            Controls.Add(tb_Size_1);
            Controls.Add(tb_Size_1_W1);
            Controls.Add(lb_Size_2);
            Controls.Add(tb_Size_2);
            Controls.Add(tb_Size_2_W1);
            Controls.Add(lb_Size_3A);
            Controls.Add(tb_Size_3A);
            Controls.Add(tb_Size_3A_W1);
            Controls.Add(lb_Size_3B);
            Controls.Add(tb_Size_3B);
            Controls.Add(tb_Size_3B_W1);
            Controls.Add(lb_Size_4);
            Controls.Add(tb_Size_4);
            Controls.Add(tb_Size_4_W1);
            Controls.Add(lb_Size_5);
            Controls.Add(tb_Size_5);
            Controls.Add(tb_Size_5_W1);
            Controls.Add(lb_Size_6);
            Controls.Add(tb_Size_6);
            Controls.Add(tb_Size_6_W1);
            Controls.Add(lb_Size_7);
            Controls.Add(tb_Size_7);
            Controls.Add(tb_Size_7_W1);
            Controls.Add(lb_Size_8);
            Controls.Add(tb_Size_8);
            Controls.Add(tb_Size_8_W1);
            Controls.Add(OKbutton);
            Controls.Add(Canselbutton);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "FontSetting";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "文字サイズ設定";
            Load += new System.EventHandler(this.FontSetting_Load);
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label lb_Size_1;
        internal System.Windows.Forms.TextBox tb_Size_1;
        internal System.Windows.Forms.TextBox tb_Size_1_W1;
        private System.Windows.Forms.Label lb_Size_2;
        internal System.Windows.Forms.TextBox tb_Size_2;
        internal System.Windows.Forms.TextBox tb_Size_2_W1;
        private System.Windows.Forms.Label lb_Size_3A;
        internal System.Windows.Forms.TextBox tb_Size_3A;
        internal System.Windows.Forms.TextBox tb_Size_3A_W1;
        private System.Windows.Forms.Label lb_Size_3B;
        internal System.Windows.Forms.TextBox tb_Size_3B;
        internal System.Windows.Forms.TextBox tb_Size_3B_W1;
        private System.Windows.Forms.Label lb_Size_4;
        internal System.Windows.Forms.TextBox tb_Size_4;
        internal System.Windows.Forms.TextBox tb_Size_4_W1;
        private System.Windows.Forms.Label lb_Size_5;
        internal System.Windows.Forms.TextBox tb_Size_5;
        internal System.Windows.Forms.TextBox tb_Size_5_W1;
        private System.Windows.Forms.Label lb_Size_6;
        internal System.Windows.Forms.TextBox tb_Size_6;
        internal System.Windows.Forms.TextBox tb_Size_6_W1;
        private System.Windows.Forms.Label lb_Size_7;
        internal System.Windows.Forms.TextBox tb_Size_7;
        internal System.Windows.Forms.TextBox tb_Size_7_W1;
        private System.Windows.Forms.Label lb_Size_8;
        internal System.Windows.Forms.TextBox tb_Size_8;
        internal System.Windows.Forms.TextBox tb_Size_8_W1;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Button Canselbutton;
    }
}
