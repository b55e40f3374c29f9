namespace SectionListCommand
{
    public partial class MainForm2
    {
        void InitializeComponentPart4()
        {
            System.Windows.Forms.DataGridViewCellStyle cs7 = new System.Windows.Forms.DataGridViewCellStyle();
            this.chb_CloseDisp2.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.chb_CloseDisp2.AutoSize = true;
            this.chb_CloseDisp2.Checked = true;
            this.chb_CloseDisp2.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_CloseDisp2.Location = new System.Drawing.Point(629, 669);
            this.chb_CloseDisp2.Margin = new System.Windows.Forms.Padding(4);
            this.chb_CloseDisp2.Name = "chb_CloseDisp2";
            this.chb_CloseDisp2.Size = new System.Drawing.Size(158, 19);
            this.chb_CloseDisp2.TabIndex = 9;
            this.chb_CloseDisp2.Text = "作図完了後に画面を閉じる";
            this.chb_CloseDisp2.UseVisualStyleBackColor = true;
            this.chb_CloseDisp2.CheckedChanged += new System.EventHandler(this.chb_CloseDisp_CheckedChanged);

            this.btDown.Location = new System.Drawing.Point(756, 8);
            this.btDown.Margin = new System.Windows.Forms.Padding(4);
            this.btDown.Name = "btDown";
            this.btDown.Size = new System.Drawing.Size(50, 29);
            this.btDown.TabIndex = 3;
            this.btDown.Text = "↓";
            this.btDown.UseVisualStyleBackColor = true;
            this.btDown.Click += new System.EventHandler(this.btDown_Click);

            this.btUp.Location = new System.Drawing.Point(699, 8);
            this.btUp.Margin = new System.Windows.Forms.Padding(4);
            this.btUp.Name = "btUp";
            this.btUp.Size = new System.Drawing.Size(50, 29);
            this.btUp.TabIndex = 2;
            this.btUp.Text = "↑";
            this.btUp.UseVisualStyleBackColor = true;
            this.btUp.Click += new System.EventHandler(this.btUp_Click);

            this.bt_UnCheckAll_Layout.Location = new System.Drawing.Point(294, 10);
            this.bt_UnCheckAll_Layout.Margin = new System.Windows.Forms.Padding(4);
            this.bt_UnCheckAll_Layout.Name = "bt_UnCheckAll_Layout";
            this.bt_UnCheckAll_Layout.Size = new System.Drawing.Size(88, 29);
            this.bt_UnCheckAll_Layout.TabIndex = 1;
            this.bt_UnCheckAll_Layout.Text = "全て解除";
            this.bt_UnCheckAll_Layout.UseVisualStyleBackColor = true;
            this.bt_UnCheckAll_Layout.Click += new System.EventHandler(this.bt_UnCheckAll_Layout_Click);

            this.bt_CheckAll_Layout.Location = new System.Drawing.Point(200, 10);
            this.bt_CheckAll_Layout.Margin = new System.Windows.Forms.Padding(4);
            this.bt_CheckAll_Layout.Name = "bt_CheckAll_Layout";
            this.bt_CheckAll_Layout.Size = new System.Drawing.Size(88, 29);
            this.bt_CheckAll_Layout.TabIndex = 0;
            this.bt_CheckAll_Layout.Text = "全て選択";
            this.bt_CheckAll_Layout.UseVisualStyleBackColor = true;
            this.bt_CheckAll_Layout.Click += new System.EventHandler(this.bt_CheckAll_Layout_Click);

            this.bt_Draw_Layout.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_Draw_Layout.Location = new System.Drawing.Point(719, 610);
            this.bt_Draw_Layout.Margin = new System.Windows.Forms.Padding(4);
            this.bt_Draw_Layout.Name = "bt_Draw_Layout";
            this.bt_Draw_Layout.Size = new System.Drawing.Size(88, 29);
            this.bt_Draw_Layout.TabIndex = 8;
            this.bt_Draw_Layout.Text = "作図実行";
            this.bt_Draw_Layout.UseVisualStyleBackColor = true;
            this.bt_Draw_Layout.Click += new System.EventHandler(this.bt_Draw_Layout_Click);

            this.bt_Delete_Sheet.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_Delete_Sheet.Location = new System.Drawing.Point(200, 561);
            this.bt_Delete_Sheet.Margin = new System.Windows.Forms.Padding(4);
            this.bt_Delete_Sheet.Name = "bt_Delete_Sheet";
            this.bt_Delete_Sheet.Size = new System.Drawing.Size(88, 29);
            this.bt_Delete_Sheet.TabIndex = 7;
            this.bt_Delete_Sheet.Text = "削除(&D)";
            this.bt_Delete_Sheet.UseVisualStyleBackColor = true;
            this.bt_Delete_Sheet.Click += new System.EventHandler(this.bt_Delete_Sheet_Click);

            this.bt_Edit_Sheet.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_Edit_Sheet.Location = new System.Drawing.Point(105, 562);
            this.bt_Edit_Sheet.Margin = new System.Windows.Forms.Padding(4);
            this.bt_Edit_Sheet.Name = "bt_Edit_Sheet";
            this.bt_Edit_Sheet.Size = new System.Drawing.Size(88, 29);
            this.bt_Edit_Sheet.TabIndex = 6;
            this.bt_Edit_Sheet.Text = "編集(&E)...";
            this.bt_Edit_Sheet.UseVisualStyleBackColor = true;
            this.bt_Edit_Sheet.Click += new System.EventHandler(this.bt_Edit_Sheet_Click);

            this.bt_Add_Sheet.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_Add_Sheet.Location = new System.Drawing.Point(10, 562);
            this.bt_Add_Sheet.Margin = new System.Windows.Forms.Padding(4);
            this.bt_Add_Sheet.Name = "bt_Add_Sheet";
            this.bt_Add_Sheet.Size = new System.Drawing.Size(88, 29);
            this.bt_Add_Sheet.TabIndex = 5;
            this.bt_Add_Sheet.Text = "追加(&A)...";
            this.bt_Add_Sheet.UseVisualStyleBackColor = true;
            this.bt_Add_Sheet.Click += new System.EventHandler(this.bt_Add_Sheet_Click);

            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(8, 16);
            this.label2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(125, 15);
            this.label2.TabIndex = 8;
            this.label2.Text = "レイアウト指定シート一覧";

            this.DGV_Layout.AllowUserToAddRows = false;
            this.DGV_Layout.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Right)));

            cs7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            cs7.BackColor = System.Drawing.SystemColors.Control;
            cs7.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            cs7.ForeColor = System.Drawing.SystemColors.WindowText;
            cs7.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            cs7.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            cs7.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.DGV_Layout.ColumnHeadersDefaultCellStyle = cs7;
            this.DGV_Layout.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.DGV_Layout.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.出力,
            this.シート名,
            this.シート枠});
            this.DGV_Layout.Location = new System.Drawing.Point(8, 44);
            this.DGV_Layout.Margin = new System.Windows.Forms.Padding(4);
            this.DGV_Layout.MultiSelect = false;
            this.DGV_Layout.Name = "DGV_Layout";
            this.DGV_Layout.RowHeadersVisible = false;
            this.DGV_Layout.RowTemplate.Height = 21;
            this.DGV_Layout.Size = new System.Drawing.Size(798, 510);
            this.DGV_Layout.TabIndex = 4;
            this.DGV_Layout.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_Layout_CellValueChanged);

            this.出力.HeaderText = "作図";
            this.出力.Name = "出力";
            this.出力.Width = 40;

            this.シート名.HeaderText = "シート名";
            this.シート名.Name = "シート名";
            this.シート名.Width = 120;

            this.シート枠.HeaderText = "シート枠";
            this.シート枠.Name = "シート枠";
            this.シート枠.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            this.シート枠.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable;
            this.シート枠.Width = 150;

            this.tabPageSetting.Controls.Add(this.lb_TopOffset_BBB);
            this.tabPageSetting.Location = new System.Drawing.Point(4, 24);
            this.tabPageSetting.Margin = new System.Windows.Forms.Padding(4);
            this.tabPageSetting.Name = "tabPageSetting";
            this.tabPageSetting.Padding = new System.Windows.Forms.Padding(4);
            this.tabPageSetting.Size = new System.Drawing.Size(817, 730);
            this.tabPageSetting.TabIndex = 0;
            this.tabPageSetting.Text = "設定";
            this.tabPageSetting.UseVisualStyleBackColor = true;

            this.lb_TopOffset_BBB.Controls.Add(this.tabPageFGG);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageFBB);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageGGG);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageBBB);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageCCC);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageSGG);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageSBB);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageSCC);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageSLA);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageWWW);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageBWW);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageSSS);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageFFF);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageRCSS);
            this.lb_TopOffset_BBB.Controls.Add(this.tabPageHECOS);
            this.lb_TopOffset_BBB.Location = new System.Drawing.Point(7, 0);
            this.lb_TopOffset_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.lb_TopOffset_BBB.Name = "lb_TopOffset_BBB";
            this.lb_TopOffset_BBB.SelectedIndex = 0;
            this.lb_TopOffset_BBB.Size = new System.Drawing.Size(802, 818);
            this.lb_TopOffset_BBB.TabIndex = 0;

            this.tabPageFGG.Controls.Add(this.gb_Layout_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Sendan_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Option_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Sunpo_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Title_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Scale_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Hara_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Conc_FGG);
            this.tabPageFGG.Controls.Add(this.gb_Waku_FGG);
            this.tabPageFGG.Location = new System.Drawing.Point(4, 24);
            this.tabPageFGG.Margin = new System.Windows.Forms.Padding(4);
            this.tabPageFGG.Name = "tabPageFGG";
            this.tabPageFGG.Padding = new System.Windows.Forms.Padding(4);
            this.tabPageFGG.Size = new System.Drawing.Size(794, 790);
            this.tabPageFGG.TabIndex = 0;
            this.tabPageFGG.Text = "基礎梁";
            this.tabPageFGG.UseVisualStyleBackColor = true;

            this.gb_Layout_FGG.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.gb_Layout_FGG.Controls.Add(this.lb_TopOffset_FGG);
            this.gb_Layout_FGG.Controls.Add(this.cmb_TopOffset_FGG);
            this.gb_Layout_FGG.Controls.Add(this.rb_Layout_FGG_Standard);
            this.gb_Layout_FGG.Controls.Add(this.rb_Layout_FGG_SC);
            this.gb_Layout_FGG.Location = new System.Drawing.Point(384, 412);
            this.gb_Layout_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Layout_FGG.Name = "gb_Layout_FGG";
            this.gb_Layout_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Layout_FGG.Size = new System.Drawing.Size(387, 118);
            this.gb_Layout_FGG.TabIndex = 80;
            this.gb_Layout_FGG.TabStop = false;
            this.gb_Layout_FGG.Text = "作図レイアウト";

            this.lb_TopOffset_FGG.AutoSize = true;
            this.lb_TopOffset_FGG.Location = new System.Drawing.Point(14, 88);
            this.lb_TopOffset_FGG.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_TopOffset_FGG.Name = "lb_TopOffset_FGG";
            this.lb_TopOffset_FGG.Size = new System.Drawing.Size(88, 15);
            this.lb_TopOffset_FGG.TabIndex = 36;
            this.lb_TopOffset_FGG.Text = "梁の下がりレベル";

            this.cmb_TopOffset_FGG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmb_TopOffset_FGG.FormattingEnabled = true;
            this.cmb_TopOffset_FGG.Items.AddRange(new object[] {
            "部材の配置による",
            "両側",
            "片側のみ（左）",
            "片側のみ（右）"});
            this.cmb_TopOffset_FGG.Location = new System.Drawing.Point(139, 81);
            this.cmb_TopOffset_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.cmb_TopOffset_FGG.Name = "cmb_TopOffset_FGG";
            this.cmb_TopOffset_FGG.Size = new System.Drawing.Size(226, 23);
            this.cmb_TopOffset_FGG.TabIndex = 35;

            this.rb_Layout_FGG_Standard.AutoSize = true;
            this.rb_Layout_FGG_Standard.Location = new System.Drawing.Point(16, 52);
            this.rb_Layout_FGG_Standard.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Layout_FGG_Standard.Name = "rb_Layout_FGG_Standard";
            this.rb_Layout_FGG_Standard.Size = new System.Drawing.Size(116, 19);
            this.rb_Layout_FGG_Standard.TabIndex = 7;
            this.rb_Layout_FGG_Standard.Text = "SLM標準レイアウト";
            this.rb_Layout_FGG_Standard.UseVisualStyleBackColor = true;

            this.rb_Layout_FGG_SC.AutoSize = true;
            this.rb_Layout_FGG_SC.Checked = true;
            this.rb_Layout_FGG_SC.Location = new System.Drawing.Point(16, 25);
            this.rb_Layout_FGG_SC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Layout_FGG_SC.Name = "rb_Layout_FGG_SC";
            this.rb_Layout_FGG_SC.Size = new System.Drawing.Size(106, 19);
            this.rb_Layout_FGG_SC.TabIndex = 6;
            this.rb_Layout_FGG_SC.TabStop = true;
            this.rb_Layout_FGG_SC.Text = "SC仕様レイアウト";
            this.rb_Layout_FGG_SC.UseVisualStyleBackColor = true;

            this.gb_Sendan_FGG.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.gb_Sendan_FGG.Controls.Add(this.rb_Sendan2_FGG);
            this.gb_Sendan_FGG.Controls.Add(this.rb_Sendan0_FGG);
            this.gb_Sendan_FGG.Controls.Add(this.rb_Sendan1_FGG);
            this.gb_Sendan_FGG.Location = new System.Drawing.Point(384, 350);
            this.gb_Sendan_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Sendan_FGG.Name = "gb_Sendan_FGG";
            this.gb_Sendan_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Sendan_FGG.Size = new System.Drawing.Size(387, 52);
            this.gb_Sendan_FGG.TabIndex = 79;
            this.gb_Sendan_FGG.TabStop = false;
            this.gb_Sendan_FGG.Text = "剪断補強本数表記";

            this.rb_Sendan2_FGG.AutoSize = true;
            this.rb_Sendan2_FGG.Location = new System.Drawing.Point(233, 22);
            this.rb_Sendan2_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Sendan2_FGG.Name = "rb_Sendan2_FGG";
            this.rb_Sendan2_FGG.Size = new System.Drawing.Size(87, 19);
            this.rb_Sendan2_FGG.TabIndex = 3;
            this.rb_Sendan2_FGG.Text = "記号 + 数字";
            this.rb_Sendan2_FGG.UseVisualStyleBackColor = true;

            this.rb_Sendan0_FGG.AutoSize = true;
            this.rb_Sendan0_FGG.Location = new System.Drawing.Point(16, 22);
            this.rb_Sendan0_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Sendan0_FGG.Name = "rb_Sendan0_FGG";
            this.rb_Sendan0_FGG.Size = new System.Drawing.Size(49, 19);
            this.rb_Sendan0_FGG.TabIndex = 2;
            this.rb_Sendan0_FGG.Text = "数字";
            this.rb_Sendan0_FGG.UseVisualStyleBackColor = true;

            this.rb_Sendan1_FGG.AutoSize = true;
            this.rb_Sendan1_FGG.Checked = true;
            this.rb_Sendan1_FGG.Location = new System.Drawing.Point(128, 22);
            this.rb_Sendan1_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Sendan1_FGG.Name = "rb_Sendan1_FGG";
            this.rb_Sendan1_FGG.Size = new System.Drawing.Size(49, 19);
            this.rb_Sendan1_FGG.TabIndex = 0;
            this.rb_Sendan1_FGG.TabStop = true;
            this.rb_Sendan1_FGG.Text = "記号";
            this.rb_Sendan1_FGG.UseVisualStyleBackColor = true;

            this.gb_Option_FGG.Controls.Add(this.chb_JointType_FGG);
            this.gb_Option_FGG.Controls.Add(this.lb_JointType_FGG);
            this.gb_Option_FGG.Controls.Add(this.NUDJointType_FGG);
            this.gb_Option_FGG.Location = new System.Drawing.Point(384, 288);
            this.gb_Option_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Option_FGG.Name = "gb_Option_FGG";
            this.gb_Option_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Option_FGG.Size = new System.Drawing.Size(387, 56);
            this.gb_Option_FGG.TabIndex = 41;
            this.gb_Option_FGG.TabStop = false;
            this.gb_Option_FGG.Text = "オプション";

            this.chb_JointType_FGG.AutoSize = true;
            this.chb_JointType_FGG.Checked = true;
            this.chb_JointType_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_JointType_FGG.Location = new System.Drawing.Point(16, 22);
            this.chb_JointType_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_JointType_FGG.Name = "chb_JointType_FGG";
            this.chb_JointType_FGG.Size = new System.Drawing.Size(84, 19);
            this.chb_JointType_FGG.TabIndex = 30;
            this.chb_JointType_FGG.Text = "JOINTタイプ";
            this.chb_JointType_FGG.UseVisualStyleBackColor = true;

            this.lb_JointType_FGG.AutoSize = true;
            this.lb_JointType_FGG.Location = new System.Drawing.Point(279, 30);
            this.lb_JointType_FGG.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_JointType_FGG.Name = "lb_JointType_FGG";
            this.lb_JointType_FGG.Size = new System.Drawing.Size(35, 15);
            this.lb_JointType_FGG.TabIndex = 16;
            this.lb_JointType_FGG.Text = "[mm]";

            this.NUDJointType_FGG.Location = new System.Drawing.Point(224, 21);
            this.NUDJointType_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.NUDJointType_FGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.NUDJointType_FGG.Name = "NUDJointType_FGG";
            this.NUDJointType_FGG.Size = new System.Drawing.Size(47, 23);
            this.NUDJointType_FGG.TabIndex = 0;
            this.NUDJointType_FGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            this.gb_Sunpo_FGG.Controls.Add(this.chb_R_Aki_FGG);
            this.gb_Sunpo_FGG.Controls.Add(this.chb_L_Aki_FGG);
            this.gb_Sunpo_FGG.Controls.Add(this.chb_D_Aki_FGG);
            this.gb_Sunpo_FGG.Controls.Add(this.chb_U_Aki_FGG);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_LR_Aki_FGG2);
            this.gb_Sunpo_FGG.Controls.Add(this.nud_LR_Aki_FGG);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_LR_Aki_FGG1);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_R_Aki_FGG1);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_L_Aki_FGG1);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_D_Aki_FGG1);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_UD_Aki_FGG2);
            this.gb_Sunpo_FGG.Controls.Add(this.nud_UD_Aki_FGG);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_UD_Aki_FGG1);
            this.gb_Sunpo_FGG.Controls.Add(this.lb_U_Aki_FGG1);
            this.gb_Sunpo_FGG.Location = new System.Drawing.Point(4, 412);
            this.gb_Sunpo_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Sunpo_FGG.Name = "gb_Sunpo_FGG";
            this.gb_Sunpo_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Sunpo_FGG.Size = new System.Drawing.Size(373, 159);
            this.gb_Sunpo_FGG.TabIndex = 40;
            this.gb_Sunpo_FGG.TabStop = false;
            this.gb_Sunpo_FGG.Text = "寸法線";

            this.chb_R_Aki_FGG.AutoSize = true;
            this.chb_R_Aki_FGG.Checked = true;
            this.chb_R_Aki_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_R_Aki_FGG.Location = new System.Drawing.Point(77, 119);
            this.chb_R_Aki_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_R_Aki_FGG.Name = "chb_R_Aki_FGG";
            this.chb_R_Aki_FGG.Size = new System.Drawing.Size(50, 19);
            this.chb_R_Aki_FGG.TabIndex = 69;
            this.chb_R_Aki_FGG.Text = "表示";
            this.chb_R_Aki_FGG.UseVisualStyleBackColor = true;

            this.chb_L_Aki_FGG.AutoSize = true;
            this.chb_L_Aki_FGG.Checked = true;
            this.chb_L_Aki_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_L_Aki_FGG.Location = new System.Drawing.Point(77, 86);
            this.chb_L_Aki_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_L_Aki_FGG.Name = "chb_L_Aki_FGG";
            this.chb_L_Aki_FGG.Size = new System.Drawing.Size(50, 19);
            this.chb_L_Aki_FGG.TabIndex = 68;
            this.chb_L_Aki_FGG.Text = "表示";
            this.chb_L_Aki_FGG.UseVisualStyleBackColor = true;

            this.chb_D_Aki_FGG.AutoSize = true;
            this.chb_D_Aki_FGG.Checked = true;
            this.chb_D_Aki_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_D_Aki_FGG.Location = new System.Drawing.Point(77, 54);
            this.chb_D_Aki_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_D_Aki_FGG.Name = "chb_D_Aki_FGG";
            this.chb_D_Aki_FGG.Size = new System.Drawing.Size(50, 19);
            this.chb_D_Aki_FGG.TabIndex = 67;
            this.chb_D_Aki_FGG.Text = "表示";
            this.chb_D_Aki_FGG.UseVisualStyleBackColor = true;

            this.chb_U_Aki_FGG.AutoSize = true;
            this.chb_U_Aki_FGG.Checked = true;
            this.chb_U_Aki_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_U_Aki_FGG.Location = new System.Drawing.Point(77, 22);
            this.chb_U_Aki_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_U_Aki_FGG.Name = "chb_U_Aki_FGG";
            this.chb_U_Aki_FGG.Size = new System.Drawing.Size(50, 19);
            this.chb_U_Aki_FGG.TabIndex = 66;
            this.chb_U_Aki_FGG.Text = "表示";
            this.chb_U_Aki_FGG.UseVisualStyleBackColor = true;

            this.lb_LR_Aki_FGG2.AutoSize = true;
            this.lb_LR_Aki_FGG2.Location = new System.Drawing.Point(326, 92);
            this.lb_LR_Aki_FGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_LR_Aki_FGG2.Name = "lb_LR_Aki_FGG2";
            this.lb_LR_Aki_FGG2.Size = new System.Drawing.Size(35, 15);
            this.lb_LR_Aki_FGG2.TabIndex = 37;
            this.lb_LR_Aki_FGG2.Text = "[mm]";

            this.nud_LR_Aki_FGG.Location = new System.Drawing.Point(250, 85);
            this.nud_LR_Aki_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_LR_Aki_FGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_LR_Aki_FGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_LR_Aki_FGG.Name = "nud_LR_Aki_FGG";
            this.nud_LR_Aki_FGG.Size = new System.Drawing.Size(69, 23);
            this.nud_LR_Aki_FGG.TabIndex = 39;
            this.nud_LR_Aki_FGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            this.lb_LR_Aki_FGG1.AutoSize = true;
            this.lb_LR_Aki_FGG1.Location = new System.Drawing.Point(170, 89);
            this.lb_LR_Aki_FGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_LR_Aki_FGG1.Name = "lb_LR_Aki_FGG1";
            this.lb_LR_Aki_FGG1.Size = new System.Drawing.Size(57, 15);
            this.lb_LR_Aki_FGG1.TabIndex = 38;
            this.lb_LR_Aki_FGG1.Text = "アキ(左右)";

            this.lb_R_Aki_FGG1.AutoSize = true;
            this.lb_R_Aki_FGG1.Location = new System.Drawing.Point(7, 121);
            this.lb_R_Aki_FGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_R_Aki_FGG1.Name = "lb_R_Aki_FGG1";
            this.lb_R_Aki_FGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_R_Aki_FGG1.TabIndex = 36;
            this.lb_R_Aki_FGG1.Text = "表示(右)";

            this.lb_L_Aki_FGG1.AutoSize = true;
            this.lb_L_Aki_FGG1.Location = new System.Drawing.Point(7, 89);
            this.lb_L_Aki_FGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_L_Aki_FGG1.Name = "lb_L_Aki_FGG1";
            this.lb_L_Aki_FGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_L_Aki_FGG1.TabIndex = 34;
            this.lb_L_Aki_FGG1.Text = "表示(左)";

            this.lb_D_Aki_FGG1.AutoSize = true;
            this.lb_D_Aki_FGG1.Location = new System.Drawing.Point(7, 56);
            this.lb_D_Aki_FGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_D_Aki_FGG1.Name = "lb_D_Aki_FGG1";
            this.lb_D_Aki_FGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_D_Aki_FGG1.TabIndex = 32;
            this.lb_D_Aki_FGG1.Text = "表示(下)";

            this.lb_UD_Aki_FGG2.AutoSize = true;
            this.lb_UD_Aki_FGG2.Location = new System.Drawing.Point(326, 28);
            this.lb_UD_Aki_FGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_UD_Aki_FGG2.Name = "lb_UD_Aki_FGG2";
            this.lb_UD_Aki_FGG2.Size = new System.Drawing.Size(35, 15);
            this.lb_UD_Aki_FGG2.TabIndex = 16;
            this.lb_UD_Aki_FGG2.Text = "[mm]";

            this.nud_UD_Aki_FGG.Location = new System.Drawing.Point(250, 21);
            this.nud_UD_Aki_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_UD_Aki_FGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_UD_Aki_FGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_UD_Aki_FGG.Name = "nud_UD_Aki_FGG";
            this.nud_UD_Aki_FGG.Size = new System.Drawing.Size(69, 23);
            this.nud_UD_Aki_FGG.TabIndex = 30;
            this.nud_UD_Aki_FGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            this.lb_UD_Aki_FGG1.AutoSize = true;
            this.lb_UD_Aki_FGG1.Location = new System.Drawing.Point(170, 25);
            this.lb_UD_Aki_FGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_UD_Aki_FGG1.Name = "lb_UD_Aki_FGG1";
            this.lb_UD_Aki_FGG1.Size = new System.Drawing.Size(57, 15);
            this.lb_UD_Aki_FGG1.TabIndex = 29;
            this.lb_UD_Aki_FGG1.Text = "アキ(上下)";

            this.lb_U_Aki_FGG1.AutoSize = true;
            this.lb_U_Aki_FGG1.Location = new System.Drawing.Point(7, 25);
            this.lb_U_Aki_FGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_U_Aki_FGG1.Name = "lb_U_Aki_FGG1";
            this.lb_U_Aki_FGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_U_Aki_FGG1.TabIndex = 11;
            this.lb_U_Aki_FGG1.Text = "表示(上)";

            this.gb_Title_FGG.Controls.Add(this.lb_Title_FGG2);
            this.gb_Title_FGG.Controls.Add(this.nud_W_Title_FGG);
            this.gb_Title_FGG.Controls.Add(this.lb_Title_FGG1);
            this.gb_Title_FGG.Controls.Add(this.lb_Title_FGG4);
            this.gb_Title_FGG.Controls.Add(this.nud_H_Title_FGG);
            this.gb_Title_FGG.Controls.Add(this.lb_Title_FGG3);
            this.gb_Title_FGG.Location = new System.Drawing.Point(4, 4);
            this.gb_Title_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Title_FGG.Name = "gb_Title_FGG";
            this.gb_Title_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Title_FGG.Size = new System.Drawing.Size(373, 52);
            this.gb_Title_FGG.TabIndex = 39;
            this.gb_Title_FGG.TabStop = false;
            this.gb_Title_FGG.Text = "タイトル";

            this.lb_Title_FGG2.AutoSize = true;
            this.lb_Title_FGG2.Location = new System.Drawing.Point(152, 30);
            this.lb_Title_FGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_FGG2.Name = "lb_Title_FGG2";
            this.lb_Title_FGG2.Size = new System.Drawing.Size(35, 15);
            this.lb_Title_FGG2.TabIndex = 31;
            this.lb_Title_FGG2.Text = "[mm]";

            this.nud_W_Title_FGG.Location = new System.Drawing.Point(76, 21);
            this.nud_W_Title_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Title_FGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_W_Title_FGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_W_Title_FGG.Name = "nud_W_Title_FGG";
            this.nud_W_Title_FGG.Size = new System.Drawing.Size(69, 23);
            this.nud_W_Title_FGG.TabIndex = 33;
            this.nud_W_Title_FGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            this.lb_Title_FGG1.AutoSize = true;
            this.lb_Title_FGG1.Location = new System.Drawing.Point(44, 25);
            this.lb_Title_FGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_FGG1.Name = "lb_Title_FGG1";
            this.lb_Title_FGG1.Size = new System.Drawing.Size(19, 15);
            this.lb_Title_FGG1.TabIndex = 32;
            this.lb_Title_FGG1.Text = "幅";

            this.lb_Title_FGG4.AutoSize = true;
            this.lb_Title_FGG4.Location = new System.Drawing.Point(326, 30);
            this.lb_Title_FGG4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_FGG4.Name = "lb_Title_FGG4";
            this.lb_Title_FGG4.Size = new System.Drawing.Size(35, 15);
            this.lb_Title_FGG4.TabIndex = 16;
            this.lb_Title_FGG4.Text = "[mm]";

            this.nud_H_Title_FGG.Location = new System.Drawing.Point(250, 21);
            this.nud_H_Title_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Title_FGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_H_Title_FGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_H_Title_FGG.Name = "nud_H_Title_FGG";
            this.nud_H_Title_FGG.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Title_FGG.TabIndex = 30;
            this.nud_H_Title_FGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            this.lb_Title_FGG3.AutoSize = true;
            this.lb_Title_FGG3.Location = new System.Drawing.Point(206, 25);
            this.lb_Title_FGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_FGG3.Name = "lb_Title_FGG3";
            this.lb_Title_FGG3.Size = new System.Drawing.Size(27, 15);
            this.lb_Title_FGG3.TabIndex = 29;
            this.lb_Title_FGG3.Text = "高さ";

            this.gb_Scale_FGG.Controls.Add(this.nud_Scale_FGG);
            this.gb_Scale_FGG.Controls.Add(this.lb_Scale_FGG);
            this.gb_Scale_FGG.Location = new System.Drawing.Point(384, 4);
            this.gb_Scale_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Scale_FGG.Name = "gb_Scale_FGG";
            this.gb_Scale_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Scale_FGG.Size = new System.Drawing.Size(387, 52);
            this.gb_Scale_FGG.TabIndex = 35;
            this.gb_Scale_FGG.TabStop = false;
            this.gb_Scale_FGG.Text = "断面図尺度";

            this.nud_Scale_FGG.Location = new System.Drawing.Point(224, 21);
            this.nud_Scale_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_Scale_FGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_Scale_FGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_Scale_FGG.Name = "nud_Scale_FGG";
            this.nud_Scale_FGG.Size = new System.Drawing.Size(69, 23);
            this.nud_Scale_FGG.TabIndex = 32;
            this.nud_Scale_FGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            this.lb_Scale_FGG.AutoSize = true;
            this.lb_Scale_FGG.Location = new System.Drawing.Point(197, 25);
            this.lb_Scale_FGG.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Scale_FGG.Name = "lb_Scale_FGG";
            this.lb_Scale_FGG.Size = new System.Drawing.Size(25, 15);
            this.lb_Scale_FGG.TabIndex = 0;
            this.lb_Scale_FGG.Text = "1：";

            this.gb_Hara_FGG.Controls.Add(this.rb_Hara3_FGG);
            this.gb_Hara_FGG.Controls.Add(this.nud_Kei_Hara_FGG);
            this.gb_Hara_FGG.Controls.Add(this.label1);
            this.gb_Hara_FGG.Controls.Add(this.rb_Hara2_FGG);
            this.gb_Hara_FGG.Controls.Add(this.rb_Hara1_FGG);
            this.gb_Hara_FGG.Location = new System.Drawing.Point(384, 64);
            this.gb_Hara_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Hara_FGG.Name = "gb_Hara_FGG";
            this.gb_Hara_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Hara_FGG.Size = new System.Drawing.Size(387, 52);
            this.gb_Hara_FGG.TabIndex = 36;
            this.gb_Hara_FGG.TabStop = false;
            this.gb_Hara_FGG.Text = "腹筋";

            this.rb_Hara3_FGG.AutoSize = true;
            this.rb_Hara3_FGG.Location = new System.Drawing.Point(320, 22);
            this.rb_Hara3_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Hara3_FGG.Name = "rb_Hara3_FGG";
            this.rb_Hara3_FGG.Size = new System.Drawing.Size(183, 19);
            this.rb_Hara3_FGG.TabIndex = 34;
            this.rb_Hara3_FGG.Text = "パラメータの値を使用して作図する";
            this.rb_Hara3_FGG.UseVisualStyleBackColor = true;
            this.rb_Hara3_FGG.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);

            this.nud_Kei_Hara_FGG.Location = new System.Drawing.Point(126, 21);
            this.nud_Kei_Hara_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_Kei_Hara_FGG.Maximum = new decimal(new int[] { 99, 0, 0, 0 });
            this.nud_Kei_Hara_FGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_Kei_Hara_FGG.Name = "nud_Kei_Hara_FGG";
            this.nud_Kei_Hara_FGG.Size = new System.Drawing.Size(69, 23);
            this.nud_Kei_Hara_FGG.TabIndex = 33;
            this.nud_Kei_Hara_FGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(99, 25);
            this.label1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(19, 15);
            this.label1.TabIndex = 4;
            this.label1.Text = "径";

            this.rb_Hara2_FGG.AutoSize = true;
            this.rb_Hara2_FGG.Location = new System.Drawing.Point(226, 22);
            this.rb_Hara2_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Hara2_FGG.Name = "rb_Hara2_FGG";
            this.rb_Hara2_FGG.Size = new System.Drawing.Size(77, 19);
            this.rb_Hara2_FGG.TabIndex = 2;
            this.rb_Hara2_FGG.Text = "作図しない";
            this.rb_Hara2_FGG.UseVisualStyleBackColor = true;
            this.rb_Hara2_FGG.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);

            this.rb_Hara1_FGG.AutoSize = true;
            this.rb_Hara1_FGG.Checked = true;
            this.rb_Hara1_FGG.Location = new System.Drawing.Point(7, 22);
            this.rb_Hara1_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Hara1_FGG.Name = "rb_Hara1_FGG";
            this.rb_Hara1_FGG.Size = new System.Drawing.Size(68, 19);
            this.rb_Hara1_FGG.TabIndex = 0;
            this.rb_Hara1_FGG.TabStop = true;
            this.rb_Hara1_FGG.Text = "作図する";
            this.rb_Hara1_FGG.UseVisualStyleBackColor = true;
            this.rb_Hara1_FGG.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);

            this.gb_Conc_FGG.Controls.Add(this.cmb_Slab_FGG);
            this.gb_Conc_FGG.Controls.Add(this.chb_Wari_FGG);
            this.gb_Conc_FGG.Controls.Add(this.chb_SlabB_FGG);
            this.gb_Conc_FGG.Controls.Add(this.chb_Sute_FGG);
            this.gb_Conc_FGG.Controls.Add(this.chb_SlabT_FGG);
            this.gb_Conc_FGG.Controls.Add(this.lb_Sute_FGG);
            this.gb_Conc_FGG.Controls.Add(this.lb_SlabT_FGG);
            this.gb_Conc_FGG.Controls.Add(this.lb_Wari_FGG);
            this.gb_Conc_FGG.Controls.Add(this.lb_SlabB_FGG);
            this.gb_Conc_FGG.Controls.Add(this.NUDWari_FGG);
            this.gb_Conc_FGG.Controls.Add(this.NUDSlabB_FGG);
            this.gb_Conc_FGG.Controls.Add(this.NUDSlabT_FGG);
            this.gb_Conc_FGG.Controls.Add(this.NUDSute_FGG);
            this.gb_Conc_FGG.Location = new System.Drawing.Point(384, 124);
            this.gb_Conc_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Conc_FGG.Name = "gb_Conc_FGG";
            this.gb_Conc_FGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Conc_FGG.Size = new System.Drawing.Size(387, 156);
            this.gb_Conc_FGG.TabIndex = 37;
            this.gb_Conc_FGG.TabStop = false;
            this.gb_Conc_FGG.Text = "スラブ・捨てコン・割石";

            this.cmb_Slab_FGG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmb_Slab_FGG.FormattingEnabled = true;
            this.cmb_Slab_FGG.Items.AddRange(new object[] {
            "部材の配置による",
            "両側",
            "片側のみ（左）",
            "片側のみ（右）"});
            this.cmb_Slab_FGG.Location = new System.Drawing.Point(224, 21);
            this.cmb_Slab_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.cmb_Slab_FGG.Name = "cmb_Slab_FGG";
            this.cmb_Slab_FGG.Size = new System.Drawing.Size(140, 23);
            this.cmb_Slab_FGG.TabIndex = 34;

            this.chb_Wari_FGG.AutoSize = true;
            this.chb_Wari_FGG.Checked = true;
            this.chb_Wari_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Wari_FGG.Location = new System.Drawing.Point(16, 119);
            this.chb_Wari_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Wari_FGG.Name = "chb_Wari_FGG";
            this.chb_Wari_FGG.Size = new System.Drawing.Size(50, 19);
            this.chb_Wari_FGG.TabIndex = 33;
            this.chb_Wari_FGG.Text = "割石";
            this.chb_Wari_FGG.UseVisualStyleBackColor = true;

            this.chb_SlabB_FGG.AutoSize = true;
            this.chb_SlabB_FGG.Checked = true;
            this.chb_SlabB_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_SlabB_FGG.Location = new System.Drawing.Point(16, 54);
            this.chb_SlabB_FGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_SlabB_FGG.Name = "chb_SlabB_FGG";
            this.chb_SlabB_FGG.Size = new System.Drawing.Size(64, 19);
            this.chb_SlabB_FGG.TabIndex = 32;
            this.chb_SlabB_FGG.Text = "スラブ下";
            this.chb_SlabB_FGG.UseVisualStyleBackColor = true;

            this.chb_Sute_FGG.AutoSize = true;
            this.chb_Sute_FGG.Checked = true;
            this.chb_Sute_FGG.CheckState = System.Windows.Forms.CheckState.Checked;
        }
    }
}
