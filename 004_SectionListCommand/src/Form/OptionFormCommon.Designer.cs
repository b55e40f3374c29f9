namespace SectionListCommand.Form
{
    partial class OptionFormCommon
	{
		/// <summary>
		/// 必要なデザイナー変数です。
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// 使用中のリソースをすべてクリーンアップします。
		/// </summary>
		/// <param name="disposing">マネージ リソースを破棄する場合は true を指定し、その他の場合は false を指定します。</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows フォーム デザイナーで生成されたコード

		/// <summary>
		/// デザイナー サポートに必要なメソッドです。このメソッドの内容を
		/// コード エディターで変更しないでください。
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OptionFormCommon));
			this.BT_Cancel = new System.Windows.Forms.Button();
			this.BT_OK = new System.Windows.Forms.Button();
			this.gb_OP3 = new System.Windows.Forms.GroupBox();
			this.cb_Rotate_CCC = new System.Windows.Forms.CheckBox();
			this.lb_Rotate_CCC = new System.Windows.Forms.Label();
			this.lb_FugoRate2 = new System.Windows.Forms.Label();
			this.lb_FugoRate1 = new System.Windows.Forms.Label();
			this.nud_FugoRate = new System.Windows.Forms.NumericUpDown();
			this.lb_HatchSaiseki_Common = new System.Windows.Forms.Label();
			this.comb_HatchSaiseki_Common = new System.Windows.Forms.ComboBox();
			this.gb_OP3.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.nud_FugoRate)).BeginInit();
			this.SuspendLayout();
			// 
			// BT_Cancel
			// 
			this.BT_Cancel.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
			this.BT_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.BT_Cancel.Location = new System.Drawing.Point(229, 188);
			this.BT_Cancel.Name = "BT_Cancel";
			this.BT_Cancel.Size = new System.Drawing.Size(90, 23);
			this.BT_Cancel.TabIndex = 30;
			this.BT_Cancel.Text = "キャンセル(&C)";
			this.BT_Cancel.UseVisualStyleBackColor = true;
			this.BT_Cancel.Click += new System.EventHandler(this.BT_Cancel_Click);
			// 
			// BT_OK
			// 
			this.BT_OK.Anchor = ((System.Windows.Forms.AnchorStyles)(System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right));
			this.BT_OK.Location = new System.Drawing.Point(131, 188);
			this.BT_OK.Name = "BT_OK";
			this.BT_OK.Size = new System.Drawing.Size(75, 23);
			this.BT_OK.TabIndex = 29;
			this.BT_OK.Text = "OK(&O)";
			this.BT_OK.UseVisualStyleBackColor = true;
			this.BT_OK.Click += new System.EventHandler(this.BT_OK_Click);
			// 
			// gb_OP3
			// 
			this.gb_OP3.Controls.Add(this.comb_HatchSaiseki_Common);
			this.gb_OP3.Controls.Add(this.lb_HatchSaiseki_Common);
			this.gb_OP3.Controls.Add(this.cb_Rotate_CCC);
			this.gb_OP3.Controls.Add(this.lb_Rotate_CCC);
			this.gb_OP3.Controls.Add(this.lb_FugoRate2);
			this.gb_OP3.Controls.Add(this.lb_FugoRate1);
			this.gb_OP3.Controls.Add(this.nud_FugoRate);
			this.gb_OP3.Location = new System.Drawing.Point(12, 12);
			this.gb_OP3.Name = "gb_OP3";
			this.gb_OP3.Size = new System.Drawing.Size(307, 162);
			this.gb_OP3.TabIndex = 31;
			this.gb_OP3.TabStop = false;
			this.gb_OP3.Text = "ABC社オプション";
			// 
			// cb_Rotate_CCC
			// 
			this.cb_Rotate_CCC.AutoSize = true;
			this.cb_Rotate_CCC.Location = new System.Drawing.Point(174, 56);
			this.cb_Rotate_CCC.Name = "cb_Rotate_CCC";
			this.cb_Rotate_CCC.Size = new System.Drawing.Size(15, 14);
			this.cb_Rotate_CCC.TabIndex = 61;
			this.cb_Rotate_CCC.UseVisualStyleBackColor = true;
			// 
			// lb_Rotate_CCC
			// 
			this.lb_Rotate_CCC.AutoSize = true;
			this.lb_Rotate_CCC.Location = new System.Drawing.Point(6, 57);
			this.lb_Rotate_CCC.Name = "lb_Rotate_CCC";
			this.lb_Rotate_CCC.Size = new System.Drawing.Size(126, 12);
			this.lb_Rotate_CCC.TabIndex = 60;
			this.lb_Rotate_CCC.Text = "柱の回転を配置から判断";
			// 
			// lb_FugoRate2
			// 
			this.lb_FugoRate2.AutoSize = true;
			this.lb_FugoRate2.Location = new System.Drawing.Point(239, 27);
			this.lb_FugoRate2.Name = "lb_FugoRate2";
			this.lb_FugoRate2.Size = new System.Drawing.Size(19, 12);
			this.lb_FugoRate2.TabIndex = 59;
			this.lb_FugoRate2.Text = "[%]";
			// 
			// lb_FugoRate1
			// 
			this.lb_FugoRate1.AutoSize = true;
			this.lb_FugoRate1.Location = new System.Drawing.Point(6, 27);
			this.lb_FugoRate1.Name = "lb_FugoRate1";
			this.lb_FugoRate1.Size = new System.Drawing.Size(109, 12);
			this.lb_FugoRate1.TabIndex = 58;
			this.lb_FugoRate1.Text = "枠内の符号の幅倍率";
			// 
			// nud_FugoRate
			// 
			this.nud_FugoRate.Location = new System.Drawing.Point(174, 25);
			this.nud_FugoRate.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
			this.nud_FugoRate.Name = "nud_FugoRate";
			this.nud_FugoRate.Size = new System.Drawing.Size(59, 19);
			this.nud_FugoRate.TabIndex = 57;
			this.nud_FugoRate.Value = new decimal(new int[] {
            80,
            0,
            0,
            0});
			// 
			// lb_HatchSaiseki_Common
			// 
			this.lb_HatchSaiseki_Common.AutoSize = true;
			this.lb_HatchSaiseki_Common.Location = new System.Drawing.Point(6, 87);
			this.lb_HatchSaiseki_Common.Name = "lb_HatchSaiseki_Common";
			this.lb_HatchSaiseki_Common.Size = new System.Drawing.Size(85, 12);
			this.lb_HatchSaiseki_Common.TabIndex = 62;
			this.lb_HatchSaiseki_Common.Text = "ハッチング（砕石）";
			// 
			// comb_HatchSaiseki_Common
			// 
			this.comb_HatchSaiseki_Common.FormattingEnabled = true;
			this.comb_HatchSaiseki_Common.Location = new System.Drawing.Point(174, 79);
			this.comb_HatchSaiseki_Common.Name = "comb_HatchSaiseki_Common";
			this.comb_HatchSaiseki_Common.Size = new System.Drawing.Size(127, 20);
			this.comb_HatchSaiseki_Common.TabIndex = 63;
			// 
			// OptionFormCommon
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(331, 223);
			this.Controls.Add(this.gb_OP3);
			this.Controls.Add(this.BT_Cancel);
			this.Controls.Add(this.BT_OK);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "OptionFormCommon";
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "共通設定（オプション用）";
			this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.OptionFormCommon_FormClosed);
			this.Load += new System.EventHandler(this.OptionFormCommon_Load);
			this.gb_OP3.ResumeLayout(false);
			this.gb_OP3.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.nud_FugoRate)).EndInit();
			this.ResumeLayout(false);

		}

		#endregion
		private System.Windows.Forms.Button BT_Cancel;
		private System.Windows.Forms.Button BT_OK;
		private System.Windows.Forms.GroupBox gb_OP3;
		private System.Windows.Forms.Label lb_FugoRate2;
		private System.Windows.Forms.Label lb_FugoRate1;
		private System.Windows.Forms.NumericUpDown nud_FugoRate;
		private System.Windows.Forms.Label lb_Rotate_CCC;
		private System.Windows.Forms.CheckBox cb_Rotate_CCC;
		private System.Windows.Forms.Label lb_HatchSaiseki_Common;
		private System.Windows.Forms.ComboBox comb_HatchSaiseki_Common;
	}
}
