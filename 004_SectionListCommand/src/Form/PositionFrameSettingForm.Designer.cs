namespace SectionListCommand.Form
{
    partial class PositionFrameSettingForm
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
            rb_UseCustomName = new System.Windows.Forms.RadioButton();
            rb_UseGridName = new System.Windows.Forms.RadioButton();
            lb_All = new System.Windows.Forms.Label();
            tb_All = new System.Windows.Forms.TextBox();
            lb_LCR = new System.Windows.Forms.Label();
            tb_LCR_Left = new System.Windows.Forms.TextBox();
            tb_LCR_Center = new System.Windows.Forms.TextBox();
            tb_LCR_Right = new System.Windows.Forms.TextBox();
            lb_RightOther = new System.Windows.Forms.Label();
            tb_RightOther_Other = new System.Windows.Forms.TextBox();
            tb_RightOther_Right = new System.Windows.Forms.TextBox();
            lb_LeftOther = new System.Windows.Forms.Label();
            tb_LeftOther_Left = new System.Windows.Forms.TextBox();
            tb_LeftOther_Other = new System.Windows.Forms.TextBox();
            lb_EdgeCenter = new System.Windows.Forms.Label();
            tb_EdgeCenter_Edge = new System.Windows.Forms.TextBox();
            tb_EdgeCenter_Center = new System.Windows.Forms.TextBox();
            lb_RootTip = new System.Windows.Forms.Label();
            tb_RootTip_Root = new System.Windows.Forms.TextBox();
            tb_RootTip_Tip = new System.Windows.Forms.TextBox();
            OKbutton = new System.Windows.Forms.Button();
            Canselbutton = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // rb_UseCustomName
            // 
            rb_UseCustomName.AutoSize = true;
            rb_UseCustomName.Location = new System.Drawing.Point(12, 12);
            rb_UseCustomName.Name = "rb_UseCustomName";
            rb_UseCustomName.Size = new System.Drawing.Size(150, 16);
            rb_UseCustomName.TabIndex = 0;
            rb_UseCustomName.TabStop = true;
            rb_UseCustomName.Text = "位置名称を使用する";
            rb_UseCustomName.UseVisualStyleBackColor = true;
            // 
            // rb_UseGridName
            // 
            rb_UseGridName.AutoSize = true;
            rb_UseGridName.Location = new System.Drawing.Point(180, 12);
            rb_UseGridName.Name = "rb_UseGridName";
            rb_UseGridName.Size = new System.Drawing.Size(150, 16);
            rb_UseGridName.TabIndex = 1;
            rb_UseGridName.TabStop = true;
            rb_UseGridName.Text = "通り符号を使用する（基礎梁・大梁）";
            rb_UseGridName.UseVisualStyleBackColor = true;
            // 
            // lb_All
            // 
            lb_All.AutoSize = true;
            lb_All.Location = new System.Drawing.Point(12, 47);
            lb_All.Name = "lb_All";
            lb_All.Size = new System.Drawing.Size(150, 12);
            lb_All.TabIndex = 2;
            lb_All.Text = "全断面";
            // 
            // tb_All
            // 
            tb_All.Location = new System.Drawing.Point(180, 44);
            tb_All.Name = "tb_All";
            tb_All.Size = new System.Drawing.Size(90, 19);
            tb_All.TabIndex = 3;
            // 
            // lb_LCR
            // 
            lb_LCR.AutoSize = true;
            lb_LCR.Location = new System.Drawing.Point(12, 75);
            lb_LCR.Name = "lb_LCR";
            lb_LCR.Size = new System.Drawing.Size(150, 12);
            lb_LCR.TabIndex = 4;
            lb_LCR.Text = "三断面（左端・中央・右端）";
            // 
            // tb_LCR_Left
            // 
            tb_LCR_Left.Location = new System.Drawing.Point(180, 72);
            tb_LCR_Left.Name = "tb_LCR_Left";
            tb_LCR_Left.Size = new System.Drawing.Size(90, 19);
            tb_LCR_Left.TabIndex = 5;
            // 
            // tb_LCR_Center
            // 
            tb_LCR_Center.Location = new System.Drawing.Point(276, 72);
            tb_LCR_Center.Name = "tb_LCR_Center";
            tb_LCR_Center.Size = new System.Drawing.Size(90, 19);
            tb_LCR_Center.TabIndex = 6;
            // 
            // tb_LCR_Right
            // 
            tb_LCR_Right.Location = new System.Drawing.Point(372, 72);
            tb_LCR_Right.Name = "tb_LCR_Right";
            tb_LCR_Right.Size = new System.Drawing.Size(90, 19);
            tb_LCR_Right.TabIndex = 7;
            // 
            // lb_RightOther
            // 
            lb_RightOther.AutoSize = true;
            lb_RightOther.Location = new System.Drawing.Point(12, 103);
            lb_RightOther.Name = "lb_RightOther";
            lb_RightOther.Size = new System.Drawing.Size(150, 12);
            lb_RightOther.TabIndex = 8;
            lb_RightOther.Text = "左端・中央、右端";
            // 
            // tb_RightOther_Other
            // 
            tb_RightOther_Other.Location = new System.Drawing.Point(180, 100);
            tb_RightOther_Other.Name = "tb_RightOther_Other";
            tb_RightOther_Other.Size = new System.Drawing.Size(90, 19);
            tb_RightOther_Other.TabIndex = 9;
            // 
            // tb_RightOther_Right
            // 
            tb_RightOther_Right.Location = new System.Drawing.Point(276, 100);
            tb_RightOther_Right.Name = "tb_RightOther_Right";
            tb_RightOther_Right.Size = new System.Drawing.Size(90, 19);
            tb_RightOther_Right.TabIndex = 10;
            // 
            // lb_LeftOther
            // 
            lb_LeftOther.AutoSize = true;
            lb_LeftOther.Location = new System.Drawing.Point(12, 131);
            lb_LeftOther.Name = "lb_LeftOther";
            lb_LeftOther.Size = new System.Drawing.Size(150, 12);
            lb_LeftOther.TabIndex = 11;
            lb_LeftOther.Text = "左端、中央・右端";
            // 
            // tb_LeftOther_Left
            // 
            tb_LeftOther_Left.Location = new System.Drawing.Point(180, 128);
            tb_LeftOther_Left.Name = "tb_LeftOther_Left";
            tb_LeftOther_Left.Size = new System.Drawing.Size(90, 19);
            tb_LeftOther_Left.TabIndex = 12;
            // 
            // tb_LeftOther_Other
            // 
            tb_LeftOther_Other.Location = new System.Drawing.Point(276, 128);
            tb_LeftOther_Other.Name = "tb_LeftOther_Other";
            tb_LeftOther_Other.Size = new System.Drawing.Size(90, 19);
            tb_LeftOther_Other.TabIndex = 13;
            // 
            // lb_EdgeCenter
            // 
            lb_EdgeCenter.AutoSize = true;
            lb_EdgeCenter.Location = new System.Drawing.Point(12, 159);
            lb_EdgeCenter.Name = "lb_EdgeCenter";
            lb_EdgeCenter.Size = new System.Drawing.Size(150, 12);
            lb_EdgeCenter.TabIndex = 14;
            lb_EdgeCenter.Text = "端部、中央";
            // 
            // tb_EdgeCenter_Edge
            // 
            tb_EdgeCenter_Edge.Location = new System.Drawing.Point(180, 156);
            tb_EdgeCenter_Edge.Name = "tb_EdgeCenter_Edge";
            tb_EdgeCenter_Edge.Size = new System.Drawing.Size(90, 19);
            tb_EdgeCenter_Edge.TabIndex = 15;
            // 
            // tb_EdgeCenter_Center
            // 
            tb_EdgeCenter_Center.Location = new System.Drawing.Point(276, 156);
            tb_EdgeCenter_Center.Name = "tb_EdgeCenter_Center";
            tb_EdgeCenter_Center.Size = new System.Drawing.Size(90, 19);
            tb_EdgeCenter_Center.TabIndex = 16;
            // 
            // lb_RootTip
            // 
            lb_RootTip.AutoSize = true;
            lb_RootTip.Location = new System.Drawing.Point(12, 187);
            lb_RootTip.Name = "lb_RootTip";
            lb_RootTip.Size = new System.Drawing.Size(150, 12);
            lb_RootTip.TabIndex = 17;
            lb_RootTip.Text = "元端、先端";
            // 
            // tb_RootTip_Root
            // 
            tb_RootTip_Root.Location = new System.Drawing.Point(180, 184);
            tb_RootTip_Root.Name = "tb_RootTip_Root";
            tb_RootTip_Root.Size = new System.Drawing.Size(90, 19);
            tb_RootTip_Root.TabIndex = 18;
            // 
            // tb_RootTip_Tip
            // 
            tb_RootTip_Tip.Location = new System.Drawing.Point(276, 184);
            tb_RootTip_Tip.Name = "tb_RootTip_Tip";
            tb_RootTip_Tip.Size = new System.Drawing.Size(90, 19);
            tb_RootTip_Tip.TabIndex = 19;
            // 
            // OKbutton
            // 
            OKbutton.Location = new System.Drawing.Point(283, 220);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 20;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // Canselbutton
            // 
            Canselbutton.Location = new System.Drawing.Point(364, 220);
            Canselbutton.Name = "Canselbutton";
            Canselbutton.Size = new System.Drawing.Size(88, 23);
            Canselbutton.TabIndex = 21;
            Canselbutton.Text = "キャンセル(&C)";
            Canselbutton.UseVisualStyleBackColor = true;
            Canselbutton.Click += new System.EventHandler(this.Canselbutton_Click);
            // 
            // PositionFrameSettingForm
            // 
            AcceptButton = OKbutton;
            CancelButton = Canselbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(464, 255);
            Controls.Add(rb_UseCustomName);
            Controls.Add(rb_UseGridName);
            Controls.Add(lb_All);
            Controls.Add(tb_All);
            Controls.Add(lb_LCR);
            Controls.Add(tb_LCR_Left);
            Controls.Add(tb_LCR_Center);
            Controls.Add(tb_LCR_Right);
            Controls.Add(lb_RightOther);
            Controls.Add(tb_RightOther_Other);
            Controls.Add(tb_RightOther_Right);
            Controls.Add(lb_LeftOther);
            Controls.Add(tb_LeftOther_Left);
            Controls.Add(tb_LeftOther_Other);
            Controls.Add(lb_EdgeCenter);
            Controls.Add(tb_EdgeCenter_Edge);
            Controls.Add(tb_EdgeCenter_Center);
            Controls.Add(lb_RootTip);
            Controls.Add(tb_RootTip_Root);
            Controls.Add(tb_RootTip_Tip);
            Controls.Add(OKbutton);
            Controls.Add(Canselbutton);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "PositionFrameSettingForm";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "位置名称設定";
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.RadioButton rb_UseCustomName;
        private System.Windows.Forms.RadioButton rb_UseGridName;
        private System.Windows.Forms.Label lb_All;
        private System.Windows.Forms.TextBox tb_All;
        private System.Windows.Forms.Label lb_LCR;
        private System.Windows.Forms.TextBox tb_LCR_Left;
        private System.Windows.Forms.TextBox tb_LCR_Center;
        private System.Windows.Forms.TextBox tb_LCR_Right;
        private System.Windows.Forms.Label lb_RightOther;
        private System.Windows.Forms.TextBox tb_RightOther_Other;
        private System.Windows.Forms.TextBox tb_RightOther_Right;
        private System.Windows.Forms.Label lb_LeftOther;
        private System.Windows.Forms.TextBox tb_LeftOther_Left;
        private System.Windows.Forms.TextBox tb_LeftOther_Other;
        private System.Windows.Forms.Label lb_EdgeCenter;
        private System.Windows.Forms.TextBox tb_EdgeCenter_Edge;
        private System.Windows.Forms.TextBox tb_EdgeCenter_Center;
        private System.Windows.Forms.Label lb_RootTip;
        private System.Windows.Forms.TextBox tb_RootTip_Root;
        private System.Windows.Forms.TextBox tb_RootTip_Tip;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Button Canselbutton;
    }
}
