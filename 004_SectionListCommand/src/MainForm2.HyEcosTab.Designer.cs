namespace SectionListCommand {
    public partial class MainForm2
    {
        #region Windows Form Designer generated code

        private void InitializeComponentPart21()
        {
      lb_Title_RCSS3.Size = new System.Drawing.Size(27, 15);
      lb_Title_RCSS3.TabIndex = 29;
      lb_Title_RCSS3.Text = "高さ";
      // 
      // tabPageHECOS
      // 
      tabPageHECOS.Controls.Add(this.gb_Sendan_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Teichakuban_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Conc_HECOS);
      tabPageHECOS.Controls.Add(this.gb_NoData_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Same_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Sunpo_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Title_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Waku_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Scale_HECOS);
      tabPageHECOS.Controls.Add(this.gb_Hara_HECOS);
      tabPageHECOS.Location = new System.Drawing.Point( 4,  24);
      tabPageHECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      tabPageHECOS.Name = "tabPageHECOS";
      tabPageHECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      tabPageHECOS.Size = new System.Drawing.Size( 794,  790);
      tabPageHECOS.TabIndex = 14;
      tabPageHECOS.Text = "Hy-ECOS";
      tabPageHECOS.UseVisualStyleBackColor = true;
      // 
      // gb_Sendan_HECOS
      // 
      gb_Sendan_HECOS.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      gb_Sendan_HECOS.Controls.Add(this.rb_Sendan2_HECOS);
      gb_Sendan_HECOS.Controls.Add(this.rb_Sendan0_HECOS);
      gb_Sendan_HECOS.Controls.Add(this.rb_Sendan1_HECOS);
      gb_Sendan_HECOS.Location = new System.Drawing.Point( 416,  410);
      gb_Sendan_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Sendan_HECOS.Name = "gb_Sendan_HECOS";
      gb_Sendan_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Sendan_HECOS.Size = new System.Drawing.Size( 368,  52);
      gb_Sendan_HECOS.TabIndex = 77;
      gb_Sendan_HECOS.TabStop = false;
      gb_Sendan_HECOS.Text = "剪断補強本数表記";
      // 
      // rb_Sendan2_HECOS
      // 
      rb_Sendan2_HECOS.AutoSize = true;
      rb_Sendan2_HECOS.Location = new System.Drawing.Point( 233,  22);
      rb_Sendan2_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Sendan2_HECOS.Name = "rb_Sendan2_HECOS";
      rb_Sendan2_HECOS.Size = new System.Drawing.Size( 87,  19);
      rb_Sendan2_HECOS.TabIndex = 3;
      rb_Sendan2_HECOS.Text = "記号 + 数字";
      rb_Sendan2_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_Sendan0_HECOS
      // 
      rb_Sendan0_HECOS.AutoSize = true;
      rb_Sendan0_HECOS.Location = new System.Drawing.Point( 16,  22);
      rb_Sendan0_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Sendan0_HECOS.Name = "rb_Sendan0_HECOS";
      rb_Sendan0_HECOS.Size = new System.Drawing.Size( 49,  19);
      rb_Sendan0_HECOS.TabIndex = 2;
      rb_Sendan0_HECOS.Text = "数字";
      rb_Sendan0_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_Sendan1_HECOS
      // 
      rb_Sendan1_HECOS.AutoSize = true;
      rb_Sendan1_HECOS.Checked = true;
      rb_Sendan1_HECOS.Location = new System.Drawing.Point( 128,  22);
      rb_Sendan1_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Sendan1_HECOS.Name = "rb_Sendan1_HECOS";
      rb_Sendan1_HECOS.Size = new System.Drawing.Size( 49,  19);
      rb_Sendan1_HECOS.TabIndex = 0;
      rb_Sendan1_HECOS.TabStop = true;
      rb_Sendan1_HECOS.Text = "記号";
      rb_Sendan1_HECOS.UseVisualStyleBackColor = true;
      // 
      // gb_Teichakuban_HECOS
      // 
      gb_Teichakuban_HECOS.Controls.Add(this.rb_Teichakuban2_HECOS);
      gb_Teichakuban_HECOS.Controls.Add(this.rb_Teichakuban1_HECOS);
      gb_Teichakuban_HECOS.Location = new System.Drawing.Point( 416,  349);
      gb_Teichakuban_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Teichakuban_HECOS.Name = "gb_Teichakuban_HECOS";
      gb_Teichakuban_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Teichakuban_HECOS.Size = new System.Drawing.Size( 387,  52);
      gb_Teichakuban_HECOS.TabIndex = 76;
      gb_Teichakuban_HECOS.TabStop = false;
      gb_Teichakuban_HECOS.Text = "定着版";
      // 
      // rb_Teichakuban2_HECOS
      // 
      rb_Teichakuban2_HECOS.AutoSize = true;
      rb_Teichakuban2_HECOS.Location = new System.Drawing.Point( 103,  22);
      rb_Teichakuban2_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Teichakuban2_HECOS.Name = "rb_Teichakuban2_HECOS";
      rb_Teichakuban2_HECOS.Size = new System.Drawing.Size( 77,  19);
      rb_Teichakuban2_HECOS.TabIndex = 2;
      rb_Teichakuban2_HECOS.Text = "作図しない";
      rb_Teichakuban2_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_Teichakuban1_HECOS
      // 
      rb_Teichakuban1_HECOS.AutoSize = true;
      rb_Teichakuban1_HECOS.Checked = true;
      rb_Teichakuban1_HECOS.Location = new System.Drawing.Point( 7,  22);
      rb_Teichakuban1_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Teichakuban1_HECOS.Name = "rb_Teichakuban1_HECOS";
      rb_Teichakuban1_HECOS.Size = new System.Drawing.Size( 68,  19);
      rb_Teichakuban1_HECOS.TabIndex = 0;
      rb_Teichakuban1_HECOS.TabStop = true;
      rb_Teichakuban1_HECOS.Text = "作図する";
      rb_Teichakuban1_HECOS.UseVisualStyleBackColor = true;
      // 
      // gb_Conc_HECOS
      // 
      gb_Conc_HECOS.Controls.Add(this.chb_SlabB_HECOS);
      gb_Conc_HECOS.Controls.Add(this.chb_SlabT_HECOS);
      gb_Conc_HECOS.Controls.Add(this.lb_SlabT_HECOS);
      gb_Conc_HECOS.Controls.Add(this.lb_SlabB_HECOS);
      gb_Conc_HECOS.Controls.Add(this.NUDSlabB_HECOS);
      gb_Conc_HECOS.Controls.Add(this.NUDSlabT_HECOS);
      gb_Conc_HECOS.Location = new System.Drawing.Point( 416,  245);
      gb_Conc_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Conc_HECOS.Name = "gb_Conc_HECOS";
      gb_Conc_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Conc_HECOS.Size = new System.Drawing.Size( 383,  92);
      gb_Conc_HECOS.TabIndex = 75;
      gb_Conc_HECOS.TabStop = false;
      gb_Conc_HECOS.Text = "スラブ";
      // 
      // chb_SlabB_HECOS
      // 
      chb_SlabB_HECOS.AutoSize = true;
      chb_SlabB_HECOS.Checked = true;
      chb_SlabB_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_SlabB_HECOS.Location = new System.Drawing.Point( 16,  61);
      chb_SlabB_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_SlabB_HECOS.Name = "chb_SlabB_HECOS";
      chb_SlabB_HECOS.Size = new System.Drawing.Size( 64,  19);
      chb_SlabB_HECOS.TabIndex = 38;
      chb_SlabB_HECOS.Text = "スラブ下";
      chb_SlabB_HECOS.UseVisualStyleBackColor = true;
      // 
      // chb_SlabT_HECOS
      // 
      chb_SlabT_HECOS.AutoSize = true;
      chb_SlabT_HECOS.Checked = true;
      chb_SlabT_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_SlabT_HECOS.Location = new System.Drawing.Point( 16,  29);
      chb_SlabT_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_SlabT_HECOS.Name = "chb_SlabT_HECOS";
      chb_SlabT_HECOS.Size = new System.Drawing.Size( 64,  19);
      chb_SlabT_HECOS.TabIndex = 37;
      chb_SlabT_HECOS.Text = "スラブ上";
      chb_SlabT_HECOS.UseVisualStyleBackColor = true;
      // 
      // lb_SlabT_HECOS
      // 
      lb_SlabT_HECOS.AutoSize = true;
      lb_SlabT_HECOS.Location = new System.Drawing.Point( 149,  31);
      lb_SlabT_HECOS.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_SlabT_HECOS.Name = "lb_SlabT_HECOS";
      lb_SlabT_HECOS.Size = new System.Drawing.Size( 35,  15);
      lb_SlabT_HECOS.TabIndex = 16;
      lb_SlabT_HECOS.Text = "[mm]";
      // 
      // lb_SlabB_HECOS
      // 
      lb_SlabB_HECOS.AutoSize = true;
      lb_SlabB_HECOS.Location = new System.Drawing.Point( 150,  65);
      lb_SlabB_HECOS.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_SlabB_HECOS.Name = "lb_SlabB_HECOS";
      lb_SlabB_HECOS.Size = new System.Drawing.Size( 35,  15);
      lb_SlabB_HECOS.TabIndex = 15;
      lb_SlabB_HECOS.Text = "[mm]";
      // 
      // NUDSlabB_HECOS
      // 
      NUDSlabB_HECOS.Location = new System.Drawing.Point( 97,  60);
      NUDSlabB_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      NUDSlabB_HECOS.Maximum = new decimal(new int[] { 999,  0,  0,  0});
      NUDSlabB_HECOS.Name = "NUDSlabB_HECOS";
      NUDSlabB_HECOS.Size = new System.Drawing.Size( 47,  23);
      NUDSlabB_HECOS.TabIndex = 1;
      NUDSlabB_HECOS.Value = new decimal(new int[] { 10,  0,  0,  0});
      // 
      // NUDSlabT_HECOS
      // 
      NUDSlabT_HECOS.Location = new System.Drawing.Point( 97,  26);
      NUDSlabT_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      NUDSlabT_HECOS.Maximum = new decimal(new int[] { 999,  0,  0,  0});
      NUDSlabT_HECOS.Name = "NUDSlabT_HECOS";
      NUDSlabT_HECOS.Size = new System.Drawing.Size( 47,  23);
      NUDSlabT_HECOS.TabIndex = 0;
      NUDSlabT_HECOS.Value = new decimal(new int[] { 10,  0,  0,  0});
      // 
      // gb_NoData_HECOS
      // 
      gb_NoData_HECOS.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      gb_NoData_HECOS.Controls.Add(this.rb_NoData3_HECOS);
      gb_NoData_HECOS.Controls.Add(this.rb_NoData4_HECOS);
      gb_NoData_HECOS.Controls.Add(this.rb_NoData2_HECOS);
      gb_NoData_HECOS.Controls.Add(this.rb_NoData1_HECOS);
      gb_NoData_HECOS.Location = new System.Drawing.Point( 416,  184);
      gb_NoData_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_NoData_HECOS.Name = "gb_NoData_HECOS";
      gb_NoData_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_NoData_HECOS.Size = new System.Drawing.Size( 383,  52);
      gb_NoData_HECOS.TabIndex = 74;
      gb_NoData_HECOS.TabStop = false;
      gb_NoData_HECOS.Text = "データ無し";
      // 
      // rb_NoData3_HECOS
      // 
      rb_NoData3_HECOS.AutoSize = true;
      rb_NoData3_HECOS.Location = new System.Drawing.Point( 195,  22);
      rb_NoData3_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_NoData3_HECOS.Name = "rb_NoData3_HECOS";
      rb_NoData3_HECOS.Size = new System.Drawing.Size( 99,  19);
      rb_NoData3_HECOS.TabIndex = 3;
      rb_NoData3_HECOS.Text = "斜線(右上がり)";
      rb_NoData3_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_NoData4_HECOS
      // 
      rb_NoData4_HECOS.AutoSize = true;
      rb_NoData4_HECOS.Location = new System.Drawing.Point( 313,  22);
      rb_NoData4_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_NoData4_HECOS.Name = "rb_NoData4_HECOS";
      rb_NoData4_HECOS.Size = new System.Drawing.Size( 49,  19);
      rb_NoData4_HECOS.TabIndex = 2;
      rb_NoData4_HECOS.Text = "横線";
      rb_NoData4_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_NoData2_HECOS
      // 
      rb_NoData2_HECOS.AutoSize = true;
      rb_NoData2_HECOS.Location = new System.Drawing.Point( 77,  22);
      rb_NoData2_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_NoData2_HECOS.Name = "rb_NoData2_HECOS";
      rb_NoData2_HECOS.Size = new System.Drawing.Size( 99,  19);
      rb_NoData2_HECOS.TabIndex = 1;
      rb_NoData2_HECOS.Text = "斜線(右下がり)";
      rb_NoData2_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_NoData1_HECOS
      // 
      rb_NoData1_HECOS.AutoSize = true;
      rb_NoData1_HECOS.Checked = true;
      rb_NoData1_HECOS.Location = new System.Drawing.Point( 7,  22);
      rb_NoData1_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_NoData1_HECOS.Name = "rb_NoData1_HECOS";
      rb_NoData1_HECOS.Size = new System.Drawing.Size( 60,  19);
      rb_NoData1_HECOS.TabIndex = 0;
      rb_NoData1_HECOS.TabStop = true;
      rb_NoData1_HECOS.Text = "ブランク";
      rb_NoData1_HECOS.UseVisualStyleBackColor = true;
      // 
      // gb_Same_HECOS
      // 
      gb_Same_HECOS.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      gb_Same_HECOS.Controls.Add(this.tb_Same_HECOS);
      gb_Same_HECOS.Controls.Add(this.rb_Same3_HECOS);
      gb_Same_HECOS.Controls.Add(this.rb_Same2_HECOS);
      gb_Same_HECOS.Controls.Add(this.rb_Same1_HECOS);
      gb_Same_HECOS.Location = new System.Drawing.Point( 416,  124);
      gb_Same_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Same_HECOS.Name = "gb_Same_HECOS";
      gb_Same_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Same_HECOS.Size = new System.Drawing.Size( 383,  52);
      gb_Same_HECOS.TabIndex = 73;
      gb_Same_HECOS.TabStop = false;
      gb_Same_HECOS.Text = "上階と同じ場合";
      // 
      // tb_Same_HECOS
      // 
      tb_Same_HECOS.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) 
                  | System.Windows.Forms.AnchorStyles.Right)));
      tb_Same_HECOS.Location = new System.Drawing.Point( 330,  19);
      tb_Same_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      tb_Same_HECOS.Name = "tb_Same_HECOS";
      tb_Same_HECOS.Size = new System.Drawing.Size( 31,  23);
      tb_Same_HECOS.TabIndex = 3;
      tb_Same_HECOS.Text = "↑";
      // 
      // rb_Same3_HECOS
      // 
      rb_Same3_HECOS.AutoSize = true;
      rb_Same3_HECOS.Location = new System.Drawing.Point( 226,  22);
      rb_Same3_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Same3_HECOS.Name = "rb_Same3_HECOS";
      rb_Same3_HECOS.Size = new System.Drawing.Size( 85,  19);
      rb_Same3_HECOS.TabIndex = 2;
      rb_Same3_HECOS.Text = "断面枠記号";
      rb_Same3_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_Same2_HECOS
      // 
      rb_Same2_HECOS.AutoSize = true;
      rb_Same2_HECOS.Location = new System.Drawing.Point( 103,  22);
      rb_Same2_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Same2_HECOS.Name = "rb_Same2_HECOS";
      rb_Same2_HECOS.Size = new System.Drawing.Size( 102,  19);
      rb_Same2_HECOS.TabIndex = 1;
      rb_Same2_HECOS.Text = "同上で省略する";
      rb_Same2_HECOS.UseVisualStyleBackColor = true;
      // 
      // rb_Same1_HECOS
      // 
      rb_Same1_HECOS.AutoSize = true;
      rb_Same1_HECOS.Checked = true;
      rb_Same1_HECOS.Location = new System.Drawing.Point( 7,  22);
      rb_Same1_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      rb_Same1_HECOS.Name = "rb_Same1_HECOS";
      rb_Same1_HECOS.Size = new System.Drawing.Size( 77,  19);
      rb_Same1_HECOS.TabIndex = 0;
      rb_Same1_HECOS.TabStop = true;
      rb_Same1_HECOS.Text = "省略しない";
      rb_Same1_HECOS.UseVisualStyleBackColor = true;
      // 
      // gb_Sunpo_HECOS
      // 
      gb_Sunpo_HECOS.Controls.Add(this.chb_R_Aki_HECOS);
      gb_Sunpo_HECOS.Controls.Add(this.chb_L_Aki_HECOS);
      gb_Sunpo_HECOS.Controls.Add(this.chb_D_Aki_HECOS);
      gb_Sunpo_HECOS.Controls.Add(this.chb_U_Aki_HECOS);
      gb_Sunpo_HECOS.Controls.Add(this.lb_LR_Aki_HECOS2);
      gb_Sunpo_HECOS.Controls.Add(this.nud_LR_Aki_HECOS);
      gb_Sunpo_HECOS.Controls.Add(this.lb_LR_Aki_HECOS1);
      gb_Sunpo_HECOS.Controls.Add(this.lb_R_Aki_HECOS1);
      gb_Sunpo_HECOS.Controls.Add(this.lb_L_Aki_HECOS1);
      gb_Sunpo_HECOS.Controls.Add(this.lb_D_Aki_HECOS1);
      gb_Sunpo_HECOS.Controls.Add(this.lb_UD_Aki_HECOS2);
      gb_Sunpo_HECOS.Controls.Add(this.nud_UD_Aki_HECOS);
      gb_Sunpo_HECOS.Controls.Add(this.lb_UD_Aki_HECOS1);
      gb_Sunpo_HECOS.Controls.Add(this.lb_U_Aki_HECOS1);
      gb_Sunpo_HECOS.Location = new System.Drawing.Point( 4,  511);
      gb_Sunpo_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Sunpo_HECOS.Name = "gb_Sunpo_HECOS";
      gb_Sunpo_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Sunpo_HECOS.Size = new System.Drawing.Size( 406,  150);
      gb_Sunpo_HECOS.TabIndex = 72;
      gb_Sunpo_HECOS.TabStop = false;
      gb_Sunpo_HECOS.Text = "寸法線";
      // 
      // chb_R_Aki_HECOS
      // 
      chb_R_Aki_HECOS.AutoSize = true;
      chb_R_Aki_HECOS.Checked = true;
      chb_R_Aki_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_R_Aki_HECOS.Location = new System.Drawing.Point( 89,  121);
      chb_R_Aki_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_R_Aki_HECOS.Name = "chb_R_Aki_HECOS";
      chb_R_Aki_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_R_Aki_HECOS.TabIndex = 69;
      chb_R_Aki_HECOS.Text = "表示";
      chb_R_Aki_HECOS.UseVisualStyleBackColor = true;
      // 
      // chb_L_Aki_HECOS
      // 
      chb_L_Aki_HECOS.AutoSize = true;
      chb_L_Aki_HECOS.Checked = true;
      chb_L_Aki_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_L_Aki_HECOS.Location = new System.Drawing.Point( 89,  89);
      chb_L_Aki_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_L_Aki_HECOS.Name = "chb_L_Aki_HECOS";
      chb_L_Aki_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_L_Aki_HECOS.TabIndex = 68;
      chb_L_Aki_HECOS.Text = "表示";
      chb_L_Aki_HECOS.UseVisualStyleBackColor = true;
      // 
      // chb_D_Aki_HECOS
      // 
      chb_D_Aki_HECOS.AutoSize = true;
      chb_D_Aki_HECOS.Checked = true;
      chb_D_Aki_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_D_Aki_HECOS.Location = new System.Drawing.Point( 89,  56);
      chb_D_Aki_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_D_Aki_HECOS.Name = "chb_D_Aki_HECOS";
      chb_D_Aki_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_D_Aki_HECOS.TabIndex = 67;
      chb_D_Aki_HECOS.Text = "表示";
      chb_D_Aki_HECOS.UseVisualStyleBackColor = true;
      // 
      // chb_U_Aki_HECOS
      // 
      chb_U_Aki_HECOS.AutoSize = true;
      chb_U_Aki_HECOS.Checked = true;
      chb_U_Aki_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_U_Aki_HECOS.Location = new System.Drawing.Point( 89,  24);
      chb_U_Aki_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_U_Aki_HECOS.Name = "chb_U_Aki_HECOS";
      chb_U_Aki_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_U_Aki_HECOS.TabIndex = 66;
      chb_U_Aki_HECOS.Text = "表示";
      chb_U_Aki_HECOS.UseVisualStyleBackColor = true;
      // 
      // lb_LR_Aki_HECOS2
      // 
      lb_LR_Aki_HECOS2.AutoSize = true;
      lb_LR_Aki_HECOS2.Location = new System.Drawing.Point( 322,  55);
      lb_LR_Aki_HECOS2.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_LR_Aki_HECOS2.Name = "lb_LR_Aki_HECOS2";
      lb_LR_Aki_HECOS2.Size = new System.Drawing.Size( 35,  15);
      lb_LR_Aki_HECOS2.TabIndex = 37;
      lb_LR_Aki_HECOS2.Text = "[mm]";
      // 
      // nud_LR_Aki_HECOS
      // 
      nud_LR_Aki_HECOS.Location = new System.Drawing.Point( 259,  50);
      nud_LR_Aki_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      nud_LR_Aki_HECOS.Maximum = new decimal(new int[] { 999,  0,  0,  0});
      nud_LR_Aki_HECOS.Minimum = new decimal(new int[] { 1,  0,  0,  0});
      nud_LR_Aki_HECOS.Name = "nud_LR_Aki_HECOS";
      nud_LR_Aki_HECOS.Size = new System.Drawing.Size( 56,  23);
      nud_LR_Aki_HECOS.TabIndex = 39;
      nud_LR_Aki_HECOS.Value = new decimal(new int[] { 10,  0,  0,  0});
      // 
      // lb_LR_Aki_HECOS1
      // 
      lb_LR_Aki_HECOS1.AutoSize = true;
      lb_LR_Aki_HECOS1.Location = new System.Drawing.Point( 184,  55);
      lb_LR_Aki_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_LR_Aki_HECOS1.Name = "lb_LR_Aki_HECOS1";
      lb_LR_Aki_HECOS1.Size = new System.Drawing.Size( 57,  15);
      lb_LR_Aki_HECOS1.TabIndex = 38;
      lb_LR_Aki_HECOS1.Text = "アキ(左右)";
      // 
      // lb_R_Aki_HECOS1
      // 
      lb_R_Aki_HECOS1.AutoSize = true;
      lb_R_Aki_HECOS1.Location = new System.Drawing.Point( 19,  121);
      lb_R_Aki_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_R_Aki_HECOS1.Name = "lb_R_Aki_HECOS1";
      lb_R_Aki_HECOS1.Size = new System.Drawing.Size( 51,  15);
      lb_R_Aki_HECOS1.TabIndex = 36;
      lb_R_Aki_HECOS1.Text = "表示(右)";
      // 
      // lb_L_Aki_HECOS1
      // 
      lb_L_Aki_HECOS1.AutoSize = true;
      lb_L_Aki_HECOS1.Location = new System.Drawing.Point( 19,  89);
      lb_L_Aki_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_L_Aki_HECOS1.Name = "lb_L_Aki_HECOS1";
      lb_L_Aki_HECOS1.Size = new System.Drawing.Size( 51,  15);
      lb_L_Aki_HECOS1.TabIndex = 34;
      lb_L_Aki_HECOS1.Text = "表示(左)";
      // 
      // lb_D_Aki_HECOS1
      // 
      lb_D_Aki_HECOS1.AutoSize = true;
      lb_D_Aki_HECOS1.Location = new System.Drawing.Point( 19,  56);
      lb_D_Aki_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_D_Aki_HECOS1.Name = "lb_D_Aki_HECOS1";
      lb_D_Aki_HECOS1.Size = new System.Drawing.Size( 51,  15);
      lb_D_Aki_HECOS1.TabIndex = 32;
      lb_D_Aki_HECOS1.Text = "表示(下)";
      // 
      // lb_UD_Aki_HECOS2
      // 
      lb_UD_Aki_HECOS2.AutoSize = true;
      lb_UD_Aki_HECOS2.Location = new System.Drawing.Point( 322,  24);
      lb_UD_Aki_HECOS2.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_UD_Aki_HECOS2.Name = "lb_UD_Aki_HECOS2";
      lb_UD_Aki_HECOS2.Size = new System.Drawing.Size( 35,  15);
      lb_UD_Aki_HECOS2.TabIndex = 16;
      lb_UD_Aki_HECOS2.Text = "[mm]";
      // 
      // nud_UD_Aki_HECOS
      // 
      nud_UD_Aki_HECOS.Location = new System.Drawing.Point( 259,  19);
      nud_UD_Aki_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      nud_UD_Aki_HECOS.Maximum = new decimal(new int[] { 999,  0,  0,  0});
      nud_UD_Aki_HECOS.Minimum = new decimal(new int[] { 1,  0,  0,  0});
      nud_UD_Aki_HECOS.Name = "nud_UD_Aki_HECOS";
      nud_UD_Aki_HECOS.Size = new System.Drawing.Size( 56,  23);
      nud_UD_Aki_HECOS.TabIndex = 30;
      nud_UD_Aki_HECOS.Value = new decimal(new int[] { 10,  0,  0,  0});
      // 
      // lb_UD_Aki_HECOS1
      // 
      lb_UD_Aki_HECOS1.AutoSize = true;
      lb_UD_Aki_HECOS1.Location = new System.Drawing.Point( 184,  24);
      lb_UD_Aki_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_UD_Aki_HECOS1.Name = "lb_UD_Aki_HECOS1";
      lb_UD_Aki_HECOS1.Size = new System.Drawing.Size( 57,  15);
      lb_UD_Aki_HECOS1.TabIndex = 29;
      lb_UD_Aki_HECOS1.Text = "アキ(上下)";
      // 
      // lb_U_Aki_HECOS1
      // 
      lb_U_Aki_HECOS1.AutoSize = true;
      lb_U_Aki_HECOS1.Location = new System.Drawing.Point( 19,  24);
      lb_U_Aki_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_U_Aki_HECOS1.Name = "lb_U_Aki_HECOS1";
      lb_U_Aki_HECOS1.Size = new System.Drawing.Size( 51,  15);
      lb_U_Aki_HECOS1.TabIndex = 11;
      lb_U_Aki_HECOS1.Text = "表示(上)";
      // 
      // gb_Title_HECOS
      // 
      gb_Title_HECOS.Controls.Add(this.lb_Title_HECOS2);
      gb_Title_HECOS.Controls.Add(this.nud_W_Title_HECOS);
      gb_Title_HECOS.Controls.Add(this.lb_Title_HECOS1);
      gb_Title_HECOS.Controls.Add(this.lb_Title_HECOS4);
      gb_Title_HECOS.Controls.Add(this.nud_H_Title_HECOS);
      gb_Title_HECOS.Controls.Add(this.lb_Title_HECOS3);
      gb_Title_HECOS.Location = new System.Drawing.Point( 4,  4);
      gb_Title_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Title_HECOS.Name = "gb_Title_HECOS";
      gb_Title_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Title_HECOS.Size = new System.Drawing.Size( 406,  52);
      gb_Title_HECOS.TabIndex = 71;
      gb_Title_HECOS.TabStop = false;
      gb_Title_HECOS.Text = "タイトル";
      // 
      // lb_Title_HECOS2
      // 
      lb_Title_HECOS2.AutoSize = true;
      lb_Title_HECOS2.Location = new System.Drawing.Point( 139,  26);
      lb_Title_HECOS2.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_Title_HECOS2.Name = "lb_Title_HECOS2";
      lb_Title_HECOS2.Size = new System.Drawing.Size( 35,  15);
      lb_Title_HECOS2.TabIndex = 31;
      lb_Title_HECOS2.Text = "[mm]";
      // 
      // nud_W_Title_HECOS
      // 
      nud_W_Title_HECOS.Location = new System.Drawing.Point( 76,  21);
      nud_W_Title_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      nud_W_Title_HECOS.Maximum = new decimal(new int[] { 999,  0,  0,  0});
      nud_W_Title_HECOS.Minimum = new decimal(new int[] { 1,  0,  0,  0});
      nud_W_Title_HECOS.Name = "nud_W_Title_HECOS";
      nud_W_Title_HECOS.Size = new System.Drawing.Size( 56,  23);
      nud_W_Title_HECOS.TabIndex = 33;
      nud_W_Title_HECOS.Value = new decimal(new int[] { 10,  0,  0,  0});
      // 
      // lb_Title_HECOS1
      // 
      lb_Title_HECOS1.AutoSize = true;
      lb_Title_HECOS1.Location = new System.Drawing.Point( 19,  26);
      lb_Title_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_Title_HECOS1.Name = "lb_Title_HECOS1";
      lb_Title_HECOS1.Size = new System.Drawing.Size( 19,  15);
      lb_Title_HECOS1.TabIndex = 32;
      lb_Title_HECOS1.Text = "幅";
      // 
      // lb_Title_HECOS4
      // 
      lb_Title_HECOS4.AutoSize = true;
      lb_Title_HECOS4.Location = new System.Drawing.Point( 331,  26);
      lb_Title_HECOS4.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_Title_HECOS4.Name = "lb_Title_HECOS4";
      lb_Title_HECOS4.Size = new System.Drawing.Size( 35,  15);
      lb_Title_HECOS4.TabIndex = 16;
      lb_Title_HECOS4.Text = "[mm]";
      // 
      // nud_H_Title_HECOS
      // 
      nud_H_Title_HECOS.Location = new System.Drawing.Point( 268,  21);
      nud_H_Title_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      nud_H_Title_HECOS.Maximum = new decimal(new int[] { 999,  0,  0,  0});
      nud_H_Title_HECOS.Minimum = new decimal(new int[] { 1,  0,  0,  0});
      nud_H_Title_HECOS.Name = "nud_H_Title_HECOS";
      nud_H_Title_HECOS.Size = new System.Drawing.Size( 56,  23);
      nud_H_Title_HECOS.TabIndex = 30;
      nud_H_Title_HECOS.Value = new decimal(new int[] { 10,  0,  0,  0});
      // 
      // lb_Title_HECOS3
      // 
      lb_Title_HECOS3.AutoSize = true;
      lb_Title_HECOS3.Location = new System.Drawing.Point( 226,  26);
      lb_Title_HECOS3.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_Title_HECOS3.Name = "lb_Title_HECOS3";
      lb_Title_HECOS3.Size = new System.Drawing.Size( 27,  15);
      lb_Title_HECOS3.TabIndex = 29;
      lb_Title_HECOS3.Text = "高さ";
      // 
      // gb_Waku_HECOS
      // 
      gb_Waku_HECOS.Controls.Add(this.lb_BxD_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.chb_ABOLT_HECOS);
      gb_Waku_HECOS.Controls.Add(this.nud_H_BxD_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Rib_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_BxD_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.chb_Hokyo_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_BxD_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_ABOLT_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_BxD_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Rib_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Hokyo_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_ABOLT_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_ABOLT_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Rib_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Rib_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Hokyo_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Hokyo_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_ABOLT_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Rib_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Hokyo_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.chb_Bikou_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Hara_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_STP_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Main_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Tekkotsu_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Danmen_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Ichi_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Fugo_HECOS);
      gb_Waku_HECOS.Controls.Add(this.chb_Koumoku_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Bikou_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Hara_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_STP_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Main_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Tekkotsu_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Ichi_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Fugo_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Koumoku_HECOS3);
      gb_Waku_HECOS.Controls.Add(this.lb_Bikou_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Bikou_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Hara_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Hara_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_STP_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_STP_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Main_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Main_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Tekkotsu_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Tekkotsu_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Ichi_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.lb_Fugo_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.lb_Koumoku_HECOS2);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Ichi_HECOS);
      gb_Waku_HECOS.Controls.Add(this.nud_H_Fugo_HECOS);
      gb_Waku_HECOS.Controls.Add(this.nud_W_Koumoku_HECOS);
      gb_Waku_HECOS.Controls.Add(this.lb_Bikou_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Hara_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_STP_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Main_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Tekkotsu_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Danmen_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Ichi_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Fugo_HECOS1);
      gb_Waku_HECOS.Controls.Add(this.lb_Koumoku_HECOS1);
      gb_Waku_HECOS.Location = new System.Drawing.Point( 4,  64);
      gb_Waku_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Waku_HECOS.Name = "gb_Waku_HECOS";
      gb_Waku_HECOS.Padding = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      gb_Waku_HECOS.Size = new System.Drawing.Size( 406,  440);
      gb_Waku_HECOS.TabIndex = 70;
      gb_Waku_HECOS.TabStop = false;
      gb_Waku_HECOS.Text = "枠";
      // 
      // lb_BxD_HECOS3
      // 
      lb_BxD_HECOS3.AutoSize = true;
      lb_BxD_HECOS3.Location = new System.Drawing.Point( 349,  151);
      lb_BxD_HECOS3.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_BxD_HECOS3.Name = "lb_BxD_HECOS3";
      lb_BxD_HECOS3.Size = new System.Drawing.Size( 35,  15);
      lb_BxD_HECOS3.TabIndex = 81;
      lb_BxD_HECOS3.Text = "[mm]";
      // 
      // chb_ABOLT_HECOS
      // 
      chb_ABOLT_HECOS.AutoSize = true;
      chb_ABOLT_HECOS.Checked = true;
      chb_ABOLT_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_ABOLT_HECOS.Location = new System.Drawing.Point( 89,  346);
      chb_ABOLT_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_ABOLT_HECOS.Name = "chb_ABOLT_HECOS";
      chb_ABOLT_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_ABOLT_HECOS.TabIndex = 80;
      chb_ABOLT_HECOS.Text = "表示";
      chb_ABOLT_HECOS.UseVisualStyleBackColor = true;
      // 
      // nud_H_BxD_HECOS
      // 
      nud_H_BxD_HECOS.Location = new System.Drawing.Point( 273,  144);
      nud_H_BxD_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      nud_H_BxD_HECOS.Maximum = new decimal(new int[] { 999,  0,  0,  0});
      nud_H_BxD_HECOS.Minimum = new decimal(new int[] { 1,  0,  0,  0});
      nud_H_BxD_HECOS.Name = "nud_H_BxD_HECOS";
      nud_H_BxD_HECOS.Size = new System.Drawing.Size( 69,  23);
      nud_H_BxD_HECOS.TabIndex = 80;
      nud_H_BxD_HECOS.Value = new decimal(new int[] { 10,  0,  0,  0});
      // 
      // chb_Rib_HECOS
      // 
      chb_Rib_HECOS.AutoSize = true;
      chb_Rib_HECOS.Checked = true;
      chb_Rib_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_Rib_HECOS.Location = new System.Drawing.Point( 89,  314);
      chb_Rib_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_Rib_HECOS.Name = "chb_Rib_HECOS";
      chb_Rib_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_Rib_HECOS.TabIndex = 79;
      chb_Rib_HECOS.Text = "表示";
      chb_Rib_HECOS.UseVisualStyleBackColor = true;
      // 
      // lb_BxD_HECOS2
      // 
      lb_BxD_HECOS2.AutoSize = true;
      lb_BxD_HECOS2.Location = new System.Drawing.Point( 230,  151);
      lb_BxD_HECOS2.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_BxD_HECOS2.Name = "lb_BxD_HECOS2";
      lb_BxD_HECOS2.Size = new System.Drawing.Size( 27,  15);
      lb_BxD_HECOS2.TabIndex = 79;
      lb_BxD_HECOS2.Text = "高さ";
      // 
      // chb_Hokyo_HECOS
      // 
      chb_Hokyo_HECOS.AutoSize = true;
      chb_Hokyo_HECOS.Checked = true;
      chb_Hokyo_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_Hokyo_HECOS.Location = new System.Drawing.Point( 89,  281);
      chb_Hokyo_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_Hokyo_HECOS.Name = "chb_Hokyo_HECOS";
      chb_Hokyo_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_Hokyo_HECOS.TabIndex = 78;
      chb_Hokyo_HECOS.Text = "表示";
      chb_Hokyo_HECOS.UseVisualStyleBackColor = true;
      // 
      // chb_BxD_HECOS
      // 
      chb_BxD_HECOS.AutoSize = true;
      chb_BxD_HECOS.Checked = true;
      chb_BxD_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
      chb_BxD_HECOS.Location = new System.Drawing.Point( 89,  151);
      chb_BxD_HECOS.Margin = new System.Windows.Forms.Padding( 4,  4,  4,  4);
      chb_BxD_HECOS.Name = "chb_BxD_HECOS";
      chb_BxD_HECOS.Size = new System.Drawing.Size( 50,  19);
      chb_BxD_HECOS.TabIndex = 78;
      chb_BxD_HECOS.Text = "表示";
      chb_BxD_HECOS.UseVisualStyleBackColor = true;
      // 
      // lb_ABOLT_HECOS3
      // 
      lb_ABOLT_HECOS3.AutoSize = true;
      lb_ABOLT_HECOS3.Location = new System.Drawing.Point( 349,  346);
      lb_ABOLT_HECOS3.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_ABOLT_HECOS3.Name = "lb_ABOLT_HECOS3";
      lb_ABOLT_HECOS3.Size = new System.Drawing.Size( 35,  15);
      lb_ABOLT_HECOS3.TabIndex = 77;
      lb_ABOLT_HECOS3.Text = "[mm]";
      // 
      // lb_BxD_HECOS1
      // 
      lb_BxD_HECOS1.AutoSize = true;
      lb_BxD_HECOS1.Location = new System.Drawing.Point( 19,  151);
      lb_BxD_HECOS1.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_BxD_HECOS1.Name = "lb_BxD_HECOS1";
      lb_BxD_HECOS1.Size = new System.Drawing.Size( 30,  15);
      lb_BxD_HECOS1.TabIndex = 77;
      lb_BxD_HECOS1.Text = "B×D";
      // 
      // lb_Rib_HECOS3
      // 
      lb_Rib_HECOS3.AutoSize = true;
      lb_Rib_HECOS3.Location = new System.Drawing.Point( 349,  314);
      lb_Rib_HECOS3.Margin = new System.Windows.Forms.Padding( 4,  0,  4,  0);
      lb_Rib_HECOS3.Name = "lb_Rib_HECOS3";
      lb_Rib_HECOS3.Size = new System.Drawing.Size( 35,  15);
      lb_Rib_HECOS3.TabIndex = 76;
      lb_Rib_HECOS3.Text = "[mm]";
      // 
      // lb_Hokyo_HECOS3
      // 
      lb_Hokyo_HECOS3.AutoSize = true;
      lb_Hokyo_HECOS3.Location = new System.Drawing.Point( 349,  281);
    }
    #endregion
  }
}
