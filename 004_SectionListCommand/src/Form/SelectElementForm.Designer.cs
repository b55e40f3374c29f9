namespace SectionListCommand.Form
{
    partial class SelectElementForm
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
            lb_Category = new System.Windows.Forms.ListBox();
            OKbutton = new System.Windows.Forms.Button();
            Canselbutton = new System.Windows.Forms.Button();
            SuspendLayout();
            // 
            // label1
            // 
            label1.AutoSize = true;
            label1.Location = new System.Drawing.Point(12, 12);
            label1.Name = "label1";
            label1.Size = new System.Drawing.Size(120, 12);
            label1.TabIndex = 0;
            label1.Text = "追加する断面リスト";
            // 
            // lb_Category
            // 
            lb_Category.FormattingEnabled = true;
            lb_Category.ItemHeight = 12;
            lb_Category.Location = new System.Drawing.Point(12, 30);
            lb_Category.Name = "lb_Category";
            lb_Category.Size = new System.Drawing.Size(220, 196);
            lb_Category.TabIndex = 1;
            lb_Category.DoubleClick += new System.EventHandler(this.OKbutton_Click);
            // 
            // OKbutton
            // 
            OKbutton.Location = new System.Drawing.Point(63, 238);
            OKbutton.Name = "OKbutton";
            OKbutton.Size = new System.Drawing.Size(75, 23);
            OKbutton.TabIndex = 2;
            OKbutton.Text = "OK(&O)";
            OKbutton.UseVisualStyleBackColor = true;
            OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
            // 
            // Canselbutton
            // 
            Canselbutton.Location = new System.Drawing.Point(144, 238);
            Canselbutton.Name = "Canselbutton";
            Canselbutton.Size = new System.Drawing.Size(88, 23);
            Canselbutton.TabIndex = 3;
            Canselbutton.Text = "キャンセル(&C)";
            Canselbutton.UseVisualStyleBackColor = true;
            Canselbutton.Click += new System.EventHandler(this.Canselbutton_Click);
            // 
            // SelectElementForm
            // 
            AcceptButton = OKbutton;
            CancelButton = Canselbutton;
            AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(244, 273);
            Controls.Add(label1);
            Controls.Add(lb_Category);
            Controls.Add(OKbutton);
            Controls.Add(Canselbutton);
            FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "SelectElementForm";
            StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            Text = "断面リスト追加";
            ResumeLayout(false);
            PerformLayout();
        }

        #endregion

        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ListBox lb_Category;
        private System.Windows.Forms.Button OKbutton;
        private System.Windows.Forms.Button Canselbutton;
    }
}
