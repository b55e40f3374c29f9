namespace SectionListCommand
{
    partial class MainForm2
    {
        private void InitializeComponentPart3()
        {
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Joint1_SSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Bolt_SSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Sunpo_SSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Fugo_SSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Koumoku_SSS)).BeginInit();
            this.tabPageFFF.SuspendLayout();
            this.gb_Kaburi_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_KabK_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_KabY_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_KabD_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_KabU_FFF)).BeginInit();
            this.gb_SunpoHei_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunH_FFF2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunH_FFF3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunH_FFF1)).BeginInit();
            this.gb_SunpoRitu_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunR_FFF5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunR_FFF4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunR_FFF3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunR_FFF2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_SunR_FFF1)).BeginInit();
            this.gb_Hige_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.NUDHigeD_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.NUDHigeU_FFF)).BeginInit();
            this.gb_Kui_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.NUDKui_FFF)).BeginInit();
            this.gb_Conc_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.NUDWari_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.NUDSute_FFF)).BeginInit();
            this.gb_Scale_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Scale_FFF)).BeginInit();
            this.gb_Waku_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hokyo2_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hokyo1_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hei_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Ritu_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Fugo_FFF)).BeginInit();
            this.gb_Title_FFF.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Title_FFF)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Title_FFF)).BeginInit();
            this.tabPageRCSS.SuspendLayout();
            this.gb_Akisun_RCSS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Akisun_RCSS)).BeginInit();
            this.gb_Sendan_RCSS.SuspendLayout();
            this.gb_Option_RCSS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Panel_RCSS)).BeginInit();
            this.gb_Yose_RCSS.SuspendLayout();
            this.gb_NoData_RCSS.SuspendLayout();
            this.gb_Same_RCSS.SuspendLayout();
            this.gb_Scale_RCSS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Scale_RCSS)).BeginInit();
            this.gb_Sunpo_RCSS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_LR_Aki_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_UD_Aki_RCSS)).BeginInit();
            this.gb_Waku_RCSS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Husagi_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_HojoTethu_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_BxD_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Bikou_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hojo_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_HOOP_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Main_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Tekkotsu_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Ichi_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Fugo_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Koumoku_RCSS)).BeginInit();
            this.gb_Title_RCSS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Title_RCSS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Title_RCSS)).BeginInit();
            this.tabPageHECOS.SuspendLayout();
            this.gb_Sendan_HECOS.SuspendLayout();
            this.gb_Teichakuban_HECOS.SuspendLayout();
            this.gb_Conc_HECOS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.NUDSlabB_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.NUDSlabT_HECOS)).BeginInit();
            this.gb_NoData_HECOS.SuspendLayout();
            this.gb_Same_HECOS.SuspendLayout();
            this.gb_Sunpo_HECOS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_LR_Aki_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_UD_Aki_HECOS)).BeginInit();
            this.gb_Title_HECOS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Title_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Title_HECOS)).BeginInit();
            this.gb_Waku_HECOS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_BxD_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_ABOLT_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Rib_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hokyo_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Bikou_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hara_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_STP_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Main_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Tekkotsu_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Ichi_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Fugo_HECOS)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Koumoku_HECOS)).BeginInit();
            this.gb_Scale_HECOS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Scale_HECOS)).BeginInit();
            this.gb_Hara_HECOS.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Kei_Hara_HECOS)).BeginInit();
            this.SuspendLayout();
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ファイルFToolStripMenuItem,
            this.MZZumen,
            this.変換設定RToolStripMenuItem,
            this.ヘルプHToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Padding = new System.Windows.Forms.Padding(7, 2, 0, 2);
            this.menuStrip1.Size = new System.Drawing.Size(827, 24);
            this.menuStrip1.TabIndex = 1;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // ファイルFToolStripMenuItem
            // 
            this.ファイルFToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ファイル読み込みToolStripMenuItem,
            this.保存ToolStripMenuItem,
            this.名前を付けて保存AToolStripMenuItem,
            this.閉じるXToolStripMenuItem});
            this.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem";
            this.ファイルFToolStripMenuItem.Size = new System.Drawing.Size(67, 20);
            this.ファイルFToolStripMenuItem.Text = "ファイル(&F)";
            // 
            // ファイル読み込みToolStripMenuItem
            // 
            this.ファイル読み込みToolStripMenuItem.Name = "ファイル読み込みToolStripMenuItem";
            this.ファイル読み込みToolStripMenuItem.Size = new System.Drawing.Size(186, 22);
            this.ファイル読み込みToolStripMenuItem.Text = "開く(&O)...";
            this.ファイル読み込みToolStripMenuItem.Click += new System.EventHandler(this.ファイル読み込みToolStripMenuItem_Click_1);
            // 
            // 保存ToolStripMenuItem
            // 
            this.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem";
            this.保存ToolStripMenuItem.Size = new System.Drawing.Size(186, 22);
            this.保存ToolStripMenuItem.Text = "上書き保存(&S)";
            this.保存ToolStripMenuItem.Click += new System.EventHandler(this.保存ToolStripMenuItem_Click_1);
            // 
            // 名前を付けて保存AToolStripMenuItem
            // 
            this.名前を付けて保存AToolStripMenuItem.Name = "名前を付けて保存AToolStripMenuItem";
            this.名前を付けて保存AToolStripMenuItem.Size = new System.Drawing.Size(186, 22);
            this.名前を付けて保存AToolStripMenuItem.Text = "名前を付けて保存(&A)...";
            this.名前を付けて保存AToolStripMenuItem.Click += new System.EventHandler(this.名前を付けて保存AToolStripMenuItem_Click_1);
            // 
            // 閉じるXToolStripMenuItem
            // 
            this.閉じるXToolStripMenuItem.Name = "閉じるXToolStripMenuItem";
            this.閉じるXToolStripMenuItem.Size = new System.Drawing.Size(186, 22);
            this.閉じるXToolStripMenuItem.Text = "閉じる(&X)";
            this.閉じるXToolStripMenuItem.Click += new System.EventHandler(this.閉じるXToolStripMenuItem_Click);
            // 
            // MZZumen
            // 
            this.MZZumen.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.MZKyotsu,
            this.位置名称設定PToolStripMenuItem,
            this.継手位置設定JToolStripMenuItem});
            this.MZZumen.Name = "MZZumen";
            this.MZZumen.Size = new System.Drawing.Size(82, 20);
            this.MZZumen.Text = "図面設定(&Z)";
            // 
            // MZKyotsu
            // 
            this.MZKyotsu.Name = "MZKyotsu";
            this.MZKyotsu.Size = new System.Drawing.Size(170, 22);
            this.MZKyotsu.Text = "共通設定(&K)...";
            this.MZKyotsu.Click += new System.EventHandler(this.MZKyotsu_Click);
            // 
            // 位置名称設定PToolStripMenuItem
            // 
            this.位置名称設定PToolStripMenuItem.Name = "位置名称設定PToolStripMenuItem";
            this.位置名称設定PToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.位置名称設定PToolStripMenuItem.Text = "位置名称設定(&P)...";
            this.位置名称設定PToolStripMenuItem.Click += new System.EventHandler(this.位置名称設定PToolStripMenuItem_Click);
            // 
            // 継手位置設定JToolStripMenuItem
            // 
            this.継手位置設定JToolStripMenuItem.Name = "継手位置設定JToolStripMenuItem";
            this.継手位置設定JToolStripMenuItem.Size = new System.Drawing.Size(170, 22);
            this.継手位置設定JToolStripMenuItem.Text = "継手位置設定(&J)...";
            this.継手位置設定JToolStripMenuItem.Visible = false;
            this.継手位置設定JToolStripMenuItem.Click += new System.EventHandler(this.継手位置設定JToolStripMenuItem_Click);
            // 
            // 変換設定RToolStripMenuItem
            // 
            this.変換設定RToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.鉄筋ファミリ設定RToolStripMenuItem,
            this.テーブル設定TToolStripMenuItem,
            this.次部材断面表CSV設定ToolStripMenuItem,
            this.鉄筋座標CSV設定ToolStripMenuItem});
            this.変換設定RToolStripMenuItem.Name = "変換設定RToolStripMenuItem";
            this.変換設定RToolStripMenuItem.Size = new System.Drawing.Size(82, 20);
            this.変換設定RToolStripMenuItem.Text = "変換設定(&C)";
            // 
            // 鉄筋ファミリ設定RToolStripMenuItem
            // 
            this.鉄筋ファミリ設定RToolStripMenuItem.Name = "鉄筋ファミリ設定RToolStripMenuItem";
            this.鉄筋ファミリ設定RToolStripMenuItem.Size = new System.Drawing.Size(211, 22);
            this.鉄筋ファミリ設定RToolStripMenuItem.Text = "鉄筋ファミリ設定(&R)...";
            this.鉄筋ファミリ設定RToolStripMenuItem.Click += new System.EventHandler(this.鉄筋ファミリ設定RToolStripMenuItem_Click);
            // 
            // テーブル設定TToolStripMenuItem
            // 
            this.テーブル設定TToolStripMenuItem.Name = "テーブル設定TToolStripMenuItem";
            this.テーブル設定TToolStripMenuItem.Size = new System.Drawing.Size(211, 22);
            this.テーブル設定TToolStripMenuItem.Text = "テーブル設定(&T)...";
            this.テーブル設定TToolStripMenuItem.Click += new System.EventHandler(this.テーブル設定TToolStripMenuItem_Click);
            // 
            // 次部材断面表CSV設定ToolStripMenuItem
            // 
            this.次部材断面表CSV設定ToolStripMenuItem.Name = "次部材断面表CSV設定ToolStripMenuItem";
            this.次部材断面表CSV設定ToolStripMenuItem.Size = new System.Drawing.Size(211, 22);
            this.次部材断面表CSV設定ToolStripMenuItem.Text = "二次部材断面表CSV設定...";
            this.次部材断面表CSV設定ToolStripMenuItem.Click += new System.EventHandler(this.次部材断面表CSV設定ToolStripMenuItem_Click);
            // 
            // 鉄筋座標CSV設定ToolStripMenuItem
            // 
            this.鉄筋座標CSV設定ToolStripMenuItem.Name = "鉄筋座標CSV設定ToolStripMenuItem";
            this.鉄筋座標CSV設定ToolStripMenuItem.Size = new System.Drawing.Size(211, 22);
            this.鉄筋座標CSV設定ToolStripMenuItem.Text = "鉄筋座標CSV設定...";
            this.鉄筋座標CSV設定ToolStripMenuItem.Click += new System.EventHandler(this.鉄筋座標CSV設定ToolStripMenuItem_Click);
            // 
            // ヘルプHToolStripMenuItem
            // 
            this.ヘルプHToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.ヘルプHToolStripMenuItem1,
            this.バージョン情報VToolStripMenuItem});
            this.ヘルプHToolStripMenuItem.Name = "ヘルプHToolStripMenuItem";
            this.ヘルプHToolStripMenuItem.Size = new System.Drawing.Size(65, 20);
            this.ヘルプHToolStripMenuItem.Text = "ヘルプ(&H)";
            // 
            // ヘルプHToolStripMenuItem1
            // 
            this.ヘルプHToolStripMenuItem1.Name = "ヘルプHToolStripMenuItem1";
            this.ヘルプHToolStripMenuItem1.Size = new System.Drawing.Size(166, 22);
            this.ヘルプHToolStripMenuItem1.Text = "ヘルプ(&H)...";
            this.ヘルプHToolStripMenuItem1.Click += new System.EventHandler(this.ヘルプHToolStripMenuItem1_Click);
            // 
            // バージョン情報VToolStripMenuItem
            // 
            this.バージョン情報VToolStripMenuItem.Name = "バージョン情報VToolStripMenuItem";
            this.バージョン情報VToolStripMenuItem.Size = new System.Drawing.Size(166, 22);
            this.バージョン情報VToolStripMenuItem.Text = "バージョン情報(&V)...";
            this.バージョン情報VToolStripMenuItem.Click += new System.EventHandler(this.バージョン情報VToolStripMenuItem_Click);
            // 
            // tab_Main
            // 
            this.tab_Main.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.tab_Main.Controls.Add(this.tabPageAuto);
            this.tab_Main.Controls.Add(this.tabPageSheet);
            this.tab_Main.Controls.Add(this.tabPageSetting);
            this.tab_Main.Location = new System.Drawing.Point(2, 34);
            this.tab_Main.Margin = new System.Windows.Forms.Padding(4);
            this.tab_Main.Name = "tab_Main";
            this.tab_Main.SelectedIndex = 0;
            this.tab_Main.Size = new System.Drawing.Size(825, 758);
            this.tab_Main.TabIndex = 5;
            this.tab_Main.SelectedIndexChanged += new System.EventHandler(this.tab_Main_SelectedIndexChanged);
            // 
            // tabPageAuto
            // 
            this.tabPageAuto.Controls.Add(this.chb_UseSameTypeSheet1);
            this.tabPageAuto.Controls.Add(this.chb_CloseDisp1);
            this.tabPageAuto.Controls.Add(this.groupBox15);
            this.tabPageAuto.Controls.Add(this.bt_Draw_Auto);
            this.tabPageAuto.Controls.Add(this.label4);
            this.tabPageAuto.Controls.Add(this.cmb_List);
            this.tabPageAuto.Location = new System.Drawing.Point(4, 24);
            this.tabPageAuto.Margin = new System.Windows.Forms.Padding(4);
            this.tabPageAuto.Name = "tabPageAuto";
            this.tabPageAuto.Size = new System.Drawing.Size(817, 730);
            this.tabPageAuto.TabIndex = 2;
            this.tabPageAuto.Text = "自動作図";
            this.tabPageAuto.UseVisualStyleBackColor = true;
            // 
            // chb_UseSameTypeSheet1
            // 
            this.chb_UseSameTypeSheet1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.chb_UseSameTypeSheet1.AutoSize = true;
            this.chb_UseSameTypeSheet1.Checked = true;
            this.chb_UseSameTypeSheet1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_UseSameTypeSheet1.Location = new System.Drawing.Point(629, 672);
            this.chb_UseSameTypeSheet1.Margin = new System.Windows.Forms.Padding(4);
            this.chb_UseSameTypeSheet1.Name = "chb_UseSameTypeSheet1";
            this.chb_UseSameTypeSheet1.Size = new System.Drawing.Size(177, 19);
            this.chb_UseSameTypeSheet1.TabIndex = 5;
            this.chb_UseSameTypeSheet1.Text = "専用のシートファミリを作成しない";
            this.chb_UseSameTypeSheet1.UseVisualStyleBackColor = true;
            this.chb_UseSameTypeSheet1.CheckedChanged += new System.EventHandler(this.chb_CloseDisp_CheckedChanged);
            // 
            // chb_CloseDisp1
            // 
            this.chb_CloseDisp1.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.chb_CloseDisp1.AutoSize = true;
            this.chb_CloseDisp1.Checked = true;
            this.chb_CloseDisp1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_CloseDisp1.Location = new System.Drawing.Point(629, 645);
            this.chb_CloseDisp1.Margin = new System.Windows.Forms.Padding(4);
            this.chb_CloseDisp1.Name = "chb_CloseDisp1";
            this.chb_CloseDisp1.Size = new System.Drawing.Size(158, 19);
            this.chb_CloseDisp1.TabIndex = 4;
            this.chb_CloseDisp1.Text = "作図完了後に画面を閉じる";
            this.chb_CloseDisp1.UseVisualStyleBackColor = true;
            this.chb_CloseDisp1.CheckedChanged += new System.EventHandler(this.chb_CloseDisp_CheckedChanged);
            // 
            // groupBox15
            // 
            this.groupBox15.Controls.Add(this.groupBox4);
            this.groupBox15.Controls.Add(this.groupBox3);
            this.groupBox15.Controls.Add(this.groupBox1);
            this.groupBox15.Controls.Add(this.groupBox13);
            this.groupBox15.Controls.Add(this.groupBox12);
            this.groupBox15.Controls.Add(this.bt_UnCheckAll_Auto);
            this.groupBox15.Controls.Add(this.groupBox2);
            this.groupBox15.Controls.Add(this.bt_CheckAll_Auto);
            this.groupBox15.Location = new System.Drawing.Point(30, 60);
            this.groupBox15.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox15.Name = "groupBox15";
            this.groupBox15.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox15.Size = new System.Drawing.Size(776, 494);
            this.groupBox15.TabIndex = 2;
            this.groupBox15.TabStop = false;
            this.groupBox15.Text = "作図リスト選択";
            // 
            // groupBox4
            // 
            this.groupBox4.Controls.Add(this.chb_Draw_FF2);
            this.groupBox4.Controls.Add(this.chb_Draw_FF1);
            this.groupBox4.Controls.Add(this.chb_Group_FFF);
            this.groupBox4.Location = new System.Drawing.Point(7, 394);
            this.groupBox4.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox4.Name = "groupBox4";
            this.groupBox4.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox4.Size = new System.Drawing.Size(746, 56);
            this.groupBox4.TabIndex = 5;
            this.groupBox4.TabStop = false;
            this.groupBox4.Text = "            ";
            // 
            // chb_Draw_FF2
            // 
            this.chb_Draw_FF2.AutoSize = true;
            this.chb_Draw_FF2.Checked = true;
            this.chb_Draw_FF2.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_FF2.Location = new System.Drawing.Point(286, 25);
            this.chb_Draw_FF2.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_FF2.Name = "chb_Draw_FF2";
            this.chb_Draw_FF2.Size = new System.Drawing.Size(62, 19);
            this.chb_Draw_FF2.TabIndex = 2;
            this.chb_Draw_FF2.Text = "杭基礎";
            this.chb_Draw_FF2.UseVisualStyleBackColor = true;
            this.chb_Draw_FF2.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_FF1
            // 
            this.chb_Draw_FF1.AutoSize = true;
            this.chb_Draw_FF1.Checked = true;
            this.chb_Draw_FF1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_FF1.Location = new System.Drawing.Point(18, 25);
            this.chb_Draw_FF1.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_FF1.Name = "chb_Draw_FF1";
            this.chb_Draw_FF1.Size = new System.Drawing.Size(74, 19);
            this.chb_Draw_FF1.TabIndex = 1;
            this.chb_Draw_FF1.Text = "直接基礎";
            this.chb_Draw_FF1.UseVisualStyleBackColor = true;
            this.chb_Draw_FF1.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Group_FFF
            // 
            this.chb_Group_FFF.AutoSize = true;
            this.chb_Group_FFF.Checked = true;
            this.chb_Group_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Group_FFF.Location = new System.Drawing.Point(13, 0);
            this.chb_Group_FFF.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Group_FFF.Name = "chb_Group_FFF";
            this.chb_Group_FFF.Size = new System.Drawing.Size(50, 19);
            this.chb_Group_FFF.TabIndex = 0;
            this.chb_Group_FFF.Text = "基礎";
            this.chb_Group_FFF.UseVisualStyleBackColor = true;
            this.chb_Group_FFF.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.chb_Draw_SSS);
            this.groupBox3.Location = new System.Drawing.Point(7, 325);
            this.groupBox3.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox3.Size = new System.Drawing.Size(746, 56);
            this.groupBox3.TabIndex = 4;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "     鉄骨部材表・継手表";
            // 
            // chb_Draw_SSS
            // 
            this.chb_Draw_SSS.AutoSize = true;
            this.chb_Draw_SSS.Checked = true;
            this.chb_Draw_SSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_SSS.Location = new System.Drawing.Point(18, 25);
            this.chb_Draw_SSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_SSS.Name = "chb_Draw_SSS";
            this.chb_Draw_SSS.Size = new System.Drawing.Size(128, 19);
            this.chb_Draw_SSS.TabIndex = 0;
            this.chb_Draw_SSS.Text = "鉄骨部材表・継手表";
            this.chb_Draw_SSS.UseVisualStyleBackColor = true;
            this.chb_Draw_SSS.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.chb_Draw_HyECOS);
            this.groupBox1.Controls.Add(this.chb_Draw_RCSS);
            this.groupBox1.Controls.Add(this.chb_Group_RC_S_SRC);
            this.groupBox1.Controls.Add(this.chb_Draw_CCC);
            this.groupBox1.Controls.Add(this.chb_Draw_BBB);
            this.groupBox1.Controls.Add(this.chb_Draw_GGG);
            this.groupBox1.Location = new System.Drawing.Point(7, 94);
            this.groupBox1.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox1.Size = new System.Drawing.Size(746, 81);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "                    ";
            // 
            // chb_Draw_HyECOS
            // 
            this.chb_Draw_HyECOS.AutoSize = true;
            this.chb_Draw_HyECOS.Checked = true;
            this.chb_Draw_HyECOS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_HyECOS.Enabled = false;
            this.chb_Draw_HyECOS.Location = new System.Drawing.Point(286, 50);
            this.chb_Draw_HyECOS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_HyECOS.Name = "chb_Draw_HyECOS";
            this.chb_Draw_HyECOS.Size = new System.Drawing.Size(74, 19);
            this.chb_Draw_HyECOS.TabIndex = 5;
            this.chb_Draw_HyECOS.Text = "Hy-ECOS";
            this.chb_Draw_HyECOS.UseVisualStyleBackColor = true;
            this.chb_Draw_HyECOS.Visible = false;
            // 
            // chb_Draw_RCSS
            // 
            this.chb_Draw_RCSS.AutoSize = true;
            this.chb_Draw_RCSS.Checked = true;
            this.chb_Draw_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_RCSS.Enabled = false;
            this.chb_Draw_RCSS.Location = new System.Drawing.Point(18, 50);
            this.chb_Draw_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_RCSS.Name = "chb_Draw_RCSS";
            this.chb_Draw_RCSS.Size = new System.Drawing.Size(52, 19);
            this.chb_Draw_RCSS.TabIndex = 4;
            this.chb_Draw_RCSS.Text = "RCSS";
            this.chb_Draw_RCSS.UseVisualStyleBackColor = true;
            this.chb_Draw_RCSS.Visible = false;
            // 
            // chb_Group_RC_S_SRC
            // 
            this.chb_Group_RC_S_SRC.AutoSize = true;
            this.chb_Group_RC_S_SRC.Checked = true;
            this.chb_Group_RC_S_SRC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Group_RC_S_SRC.Location = new System.Drawing.Point(13, 0);
            this.chb_Group_RC_S_SRC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Group_RC_S_SRC.Name = "chb_Group_RC_S_SRC";
            this.chb_Group_RC_S_SRC.Size = new System.Drawing.Size(78, 19);
            this.chb_Group_RC_S_SRC.TabIndex = 0;
            this.chb_Group_RC_S_SRC.Text = "RC・SRC・S";
            this.chb_Group_RC_S_SRC.UseVisualStyleBackColor = true;
            this.chb_Group_RC_S_SRC.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_CCC
            // 
            this.chb_Draw_CCC.AutoSize = true;
            this.chb_Draw_CCC.Checked = true;
            this.chb_Draw_CCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_CCC.Location = new System.Drawing.Point(18, 25);
            this.chb_Draw_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_CCC.Name = "chb_Draw_CCC";
            this.chb_Draw_CCC.Size = new System.Drawing.Size(38, 19);
            this.chb_Draw_CCC.TabIndex = 1;
            this.chb_Draw_CCC.Text = "柱";
            this.chb_Draw_CCC.UseVisualStyleBackColor = true;
            this.chb_Draw_CCC.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_BBB
            // 
            this.chb_Draw_BBB.AutoSize = true;
            this.chb_Draw_BBB.Checked = true;
            this.chb_Draw_BBB.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_BBB.Location = new System.Drawing.Point(539, 25);
            this.chb_Draw_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_BBB.Name = "chb_Draw_BBB";
            this.chb_Draw_BBB.Size = new System.Drawing.Size(50, 19);
            this.chb_Draw_BBB.TabIndex = 3;
            this.chb_Draw_BBB.Text = "小梁";
            this.chb_Draw_BBB.UseVisualStyleBackColor = true;
            this.chb_Draw_BBB.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_GGG
            // 
            this.chb_Draw_GGG.AutoSize = true;
            this.chb_Draw_GGG.Checked = true;
            this.chb_Draw_GGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_GGG.Location = new System.Drawing.Point(286, 25);
            this.chb_Draw_GGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_GGG.Name = "chb_Draw_GGG";
            this.chb_Draw_GGG.Size = new System.Drawing.Size(50, 19);
            this.chb_Draw_GGG.TabIndex = 2;
            this.chb_Draw_GGG.Text = "大梁";
            this.chb_Draw_GGG.UseVisualStyleBackColor = true;
            this.chb_Draw_GGG.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // groupBox13
            // 
            this.groupBox13.Controls.Add(this.chb_Group_FG);
            this.groupBox13.Controls.Add(this.chb_Draw_FGG);
            this.groupBox13.Controls.Add(this.chb_Draw_FBB);
            this.groupBox13.Location = new System.Drawing.Point(7, 25);
            this.groupBox13.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox13.Name = "groupBox13";
            this.groupBox13.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox13.Size = new System.Drawing.Size(746, 56);
            this.groupBox13.TabIndex = 0;
            this.groupBox13.TabStop = false;
            this.groupBox13.Text = "              ";
            // 
            // chb_Group_FG
            // 
            this.chb_Group_FG.AutoSize = true;
            this.chb_Group_FG.Checked = true;
            this.chb_Group_FG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Group_FG.Location = new System.Drawing.Point(13, 0);
            this.chb_Group_FG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Group_FG.Name = "chb_Group_FG";
            this.chb_Group_FG.Size = new System.Drawing.Size(62, 19);
            this.chb_Group_FG.TabIndex = 0;
            this.chb_Group_FG.Text = "基礎梁";
            this.chb_Group_FG.UseVisualStyleBackColor = true;
            this.chb_Group_FG.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_FGG
            // 
            this.chb_Draw_FGG.AutoSize = true;
            this.chb_Draw_FGG.Checked = true;
            this.chb_Draw_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_FGG.Location = new System.Drawing.Point(18, 25);
            this.chb_Draw_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_FGG.Name = "chb_Draw_FGG";
            this.chb_Draw_FGG.Size = new System.Drawing.Size(62, 19);
            this.chb_Draw_FGG.TabIndex = 1;
            this.chb_Draw_FGG.Text = "基礎梁";
            this.chb_Draw_FGG.UseVisualStyleBackColor = true;
            this.chb_Draw_FGG.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_FBB
            // 
            this.chb_Draw_FBB.AutoSize = true;
            this.chb_Draw_FBB.Checked = true;
            this.chb_Draw_FBB.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_FBB.Location = new System.Drawing.Point(286, 25);
            this.chb_Draw_FBB.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_FBB.Name = "chb_Draw_FBB";
            this.chb_Draw_FBB.Size = new System.Drawing.Size(74, 19);
            this.chb_Draw_FBB.TabIndex = 2;
            this.chb_Draw_FBB.Text = "基礎小梁";
            this.chb_Draw_FBB.UseVisualStyleBackColor = true;
            this.chb_Draw_FBB.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // groupBox12
            // 
            this.groupBox12.Controls.Add(this.chb_Group_W_S);
            this.groupBox12.Controls.Add(this.chb_Draw_BWW);
            this.groupBox12.Controls.Add(this.chb_Draw_WWW);
            this.groupBox12.Controls.Add(this.chb_Draw_SLA);
            this.groupBox12.Location = new System.Drawing.Point(7, 256);
            this.groupBox12.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox12.Name = "groupBox12";
            this.groupBox12.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox12.Size = new System.Drawing.Size(746, 56);
            this.groupBox12.TabIndex = 3;
            this.groupBox12.TabStop = false;
            this.groupBox12.Text = "             ";
            // 
            // chb_Group_W_S
            // 
            this.chb_Group_W_S.AutoSize = true;
            this.chb_Group_W_S.Checked = true;
            this.chb_Group_W_S.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Group_W_S.Location = new System.Drawing.Point(13, 0);
            this.chb_Group_W_S.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Group_W_S.Name = "chb_Group_W_S";
            this.chb_Group_W_S.Size = new System.Drawing.Size(56, 19);
            this.chb_Group_W_S.TabIndex = 0;
            this.chb_Group_W_S.Text = "床・壁";
            this.chb_Group_W_S.UseVisualStyleBackColor = true;
            this.chb_Group_W_S.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_BWW
            // 
            this.chb_Draw_BWW.AutoSize = true;
            this.chb_Draw_BWW.Checked = true;
            this.chb_Draw_BWW.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_BWW.Location = new System.Drawing.Point(539, 25);
            this.chb_Draw_BWW.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_BWW.Name = "chb_Draw_BWW";
            this.chb_Draw_BWW.Size = new System.Drawing.Size(74, 19);
            this.chb_Draw_BWW.TabIndex = 3;
            this.chb_Draw_BWW.Text = "地下外壁";
            this.chb_Draw_BWW.UseVisualStyleBackColor = true;
            this.chb_Draw_BWW.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_WWW
            // 
            this.chb_Draw_WWW.AutoSize = true;
            this.chb_Draw_WWW.Checked = true;
            this.chb_Draw_WWW.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_WWW.Location = new System.Drawing.Point(286, 25);
            this.chb_Draw_WWW.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_WWW.Name = "chb_Draw_WWW";
            this.chb_Draw_WWW.Size = new System.Drawing.Size(38, 19);
            this.chb_Draw_WWW.TabIndex = 2;
            this.chb_Draw_WWW.Text = "壁";
            this.chb_Draw_WWW.UseVisualStyleBackColor = true;
            this.chb_Draw_WWW.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_SLA
            // 
            this.chb_Draw_SLA.AutoSize = true;
            this.chb_Draw_SLA.Checked = true;
            this.chb_Draw_SLA.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_SLA.Location = new System.Drawing.Point(18, 25);
            this.chb_Draw_SLA.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_SLA.Name = "chb_Draw_SLA";
            this.chb_Draw_SLA.Size = new System.Drawing.Size(64, 19);
            this.chb_Draw_SLA.TabIndex = 1;
            this.chb_Draw_SLA.Text = "床スラブ";
            this.chb_Draw_SLA.UseVisualStyleBackColor = true;
            this.chb_Draw_SLA.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // bt_UnCheckAll_Auto
            // 
            this.bt_UnCheckAll_Auto.Location = new System.Drawing.Point(654, 450);
            this.bt_UnCheckAll_Auto.Margin = new System.Windows.Forms.Padding(4);
            this.bt_UnCheckAll_Auto.Name = "bt_UnCheckAll_Auto";
            this.bt_UnCheckAll_Auto.Size = new System.Drawing.Size(98, 29);
            this.bt_UnCheckAll_Auto.TabIndex = 7;
            this.bt_UnCheckAll_Auto.Text = "全て解除(&R)";
            this.bt_UnCheckAll_Auto.UseVisualStyleBackColor = true;
            this.bt_UnCheckAll_Auto.Click += new System.EventHandler(this.bt_UnCheckAll_Auto_Click);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.chb_Group_S);
            this.groupBox2.Controls.Add(this.chb_Draw_SCC);
            this.groupBox2.Controls.Add(this.chb_Draw_SBB);
            this.groupBox2.Controls.Add(this.chb_Draw_SGG);
            this.groupBox2.Location = new System.Drawing.Point(7, 188);
            this.groupBox2.Margin = new System.Windows.Forms.Padding(4);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Padding = new System.Windows.Forms.Padding(4);
            this.groupBox2.Size = new System.Drawing.Size(746, 56);
            this.groupBox2.TabIndex = 2;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "       ";
            // 
            // chb_Group_S
            // 
            this.chb_Group_S.AutoSize = true;
            this.chb_Group_S.Checked = true;
            this.chb_Group_S.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Group_S.Location = new System.Drawing.Point(13, 0);
            this.chb_Group_S.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Group_S.Name = "chb_Group_S";
            this.chb_Group_S.Size = new System.Drawing.Size(32, 19);
            this.chb_Group_S.TabIndex = 0;
            this.chb_Group_S.Text = "S";
            this.chb_Group_S.UseVisualStyleBackColor = true;
            this.chb_Group_S.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_SCC
            // 
            this.chb_Draw_SCC.AutoSize = true;
            this.chb_Draw_SCC.Checked = true;
            this.chb_Draw_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_SCC.Location = new System.Drawing.Point(18, 25);
            this.chb_Draw_SCC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_SCC.Name = "chb_Draw_SCC";
            this.chb_Draw_SCC.Size = new System.Drawing.Size(62, 19);
            this.chb_Draw_SCC.TabIndex = 1;
            this.chb_Draw_SCC.Text = "鉄骨柱";
            this.chb_Draw_SCC.UseVisualStyleBackColor = true;
            this.chb_Draw_SCC.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_SBB
            // 
            this.chb_Draw_SBB.AutoSize = true;
            this.chb_Draw_SBB.Checked = true;
            this.chb_Draw_SBB.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_SBB.Location = new System.Drawing.Point(539, 25);
            this.chb_Draw_SBB.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_SBB.Name = "chb_Draw_SBB";
            this.chb_Draw_SBB.Size = new System.Drawing.Size(74, 19);
            this.chb_Draw_SBB.TabIndex = 3;
            this.chb_Draw_SBB.Text = "鉄骨小梁";
            this.chb_Draw_SBB.UseVisualStyleBackColor = true;
            this.chb_Draw_SBB.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // chb_Draw_SGG
            // 
            this.chb_Draw_SGG.AutoSize = true;
            this.chb_Draw_SGG.Checked = true;
            this.chb_Draw_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Draw_SGG.Location = new System.Drawing.Point(286, 25);
            this.chb_Draw_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Draw_SGG.Name = "chb_Draw_SGG";
            this.chb_Draw_SGG.Size = new System.Drawing.Size(74, 19);
            this.chb_Draw_SGG.TabIndex = 2;
            this.chb_Draw_SGG.Text = "鉄骨大梁";
            this.chb_Draw_SGG.UseVisualStyleBackColor = true;
            this.chb_Draw_SGG.CheckedChanged += new System.EventHandler(this.chb_CheckedChanged_Auto);
            // 
            // bt_CheckAll_Auto
            // 
            this.bt_CheckAll_Auto.Location = new System.Drawing.Point(546, 450);
            this.bt_CheckAll_Auto.Margin = new System.Windows.Forms.Padding(4);
            this.bt_CheckAll_Auto.Name = "bt_CheckAll_Auto";
            this.bt_CheckAll_Auto.Size = new System.Drawing.Size(102, 29);
            this.bt_CheckAll_Auto.TabIndex = 6;
            this.bt_CheckAll_Auto.Text = "全て選択(&S)";
            this.bt_CheckAll_Auto.UseVisualStyleBackColor = true;
            this.bt_CheckAll_Auto.Click += new System.EventHandler(this.bt_CheckAll_Auto_Click);
            // 
            // bt_Draw_Auto
            // 
            this.bt_Draw_Auto.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_Draw_Auto.Location = new System.Drawing.Point(674, 586);
            this.bt_Draw_Auto.Margin = new System.Windows.Forms.Padding(4);
            this.bt_Draw_Auto.Name = "bt_Draw_Auto";
            this.bt_Draw_Auto.Size = new System.Drawing.Size(132, 29);
            this.bt_Draw_Auto.TabIndex = 3;
            this.bt_Draw_Auto.Text = "自動作図実行(&E)";
            this.bt_Draw_Auto.UseVisualStyleBackColor = true;
            this.bt_Draw_Auto.Click += new System.EventHandler(this.bt_Draw_Auto_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(8, 18);
            this.label4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(45, 15);
            this.label4.TabIndex = 0;
            this.label4.Text = "シート枠";
            // 
            // cmb_List
            // 
            this.cmb_List.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmb_List.FormattingEnabled = true;
            this.cmb_List.Location = new System.Drawing.Point(72, 14);
            this.cmb_List.Margin = new System.Windows.Forms.Padding(4);
            this.cmb_List.Name = "cmb_List";
            this.cmb_List.Size = new System.Drawing.Size(252, 23);
            this.cmb_List.TabIndex = 1;
            // 
            // tabPageSheet
            // 
            this.tabPageSheet.Controls.Add(this.chb_UseSameTypeSheet2);
            this.tabPageSheet.Controls.Add(this.chb_CloseDisp2);
            this.tabPageSheet.Controls.Add(this.btDown);
            this.tabPageSheet.Controls.Add(this.btUp);
            this.tabPageSheet.Controls.Add(this.bt_UnCheckAll_Layout);
            this.tabPageSheet.Controls.Add(this.bt_CheckAll_Layout);
            this.tabPageSheet.Controls.Add(this.bt_Draw_Layout);
            this.tabPageSheet.Controls.Add(this.bt_Delete_Sheet);
            this.tabPageSheet.Controls.Add(this.bt_Edit_Sheet);
            this.tabPageSheet.Controls.Add(this.bt_Add_Sheet);
            this.tabPageSheet.Controls.Add(this.label2);
            this.tabPageSheet.Controls.Add(this.DGV_Layout);
            this.tabPageSheet.Location = new System.Drawing.Point(4, 24);
            this.tabPageSheet.Margin = new System.Windows.Forms.Padding(4);
            this.tabPageSheet.Name = "tabPageSheet";
            this.tabPageSheet.Padding = new System.Windows.Forms.Padding(4);
            this.tabPageSheet.Size = new System.Drawing.Size(817, 730);
            this.tabPageSheet.TabIndex = 1;
            this.tabPageSheet.Text = "シートレイアウト作図";
            this.tabPageSheet.UseVisualStyleBackColor = true;
            // 
            // chb_UseSameTypeSheet2
            // 
            this.chb_UseSameTypeSheet2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.chb_UseSameTypeSheet2.AutoSize = true;
            this.chb_UseSameTypeSheet2.Checked = true;
            this.chb_UseSameTypeSheet2.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_UseSameTypeSheet2.Location = new System.Drawing.Point(629, 696);
            this.chb_UseSameTypeSheet2.Margin = new System.Windows.Forms.Padding(4);
            this.chb_UseSameTypeSheet2.Name = "chb_UseSameTypeSheet2";
            this.chb_UseSameTypeSheet2.Size = new System.Drawing.Size(177, 19);
            this.chb_UseSameTypeSheet2.TabIndex = 10;
            this.chb_UseSameTypeSheet2.Text = "専用のシートファミリを作成しない";
            this.chb_UseSameTypeSheet2.UseVisualStyleBackColor = true;
            this.chb_UseSameTypeSheet2.CheckedChanged += new System.EventHandler(this.chb_CloseDisp_CheckedChanged);
        }
    }
}
