namespace SectionListCommand
{
    public partial class MainForm2
    {
        private void InitializeComponentPart15()
        {
            // 
            // chb_D_Aki_SCC
            // 
            chb_D_Aki_SCC.AutoSize = true;
            chb_D_Aki_SCC.Checked = true;
            chb_D_Aki_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_D_Aki_SCC).Location = new System.Drawing.Point(76, 56);
            ((System.Windows.Forms.Control)chb_D_Aki_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_D_Aki_SCC).Name = "chb_D_Aki_SCC";
            ((System.Windows.Forms.Control)chb_D_Aki_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_D_Aki_SCC).TabIndex = 67;
            chb_D_Aki_SCC.Text = "表示";
            chb_D_Aki_SCC.UseVisualStyleBackColor = true;
            // 
            // chb_U_Aki_SCC
            // 
            chb_U_Aki_SCC.AutoSize = true;
            chb_U_Aki_SCC.Checked = true;
            chb_U_Aki_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_U_Aki_SCC).Location = new System.Drawing.Point(76, 24);
            ((System.Windows.Forms.Control)chb_U_Aki_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_U_Aki_SCC).Name = "chb_U_Aki_SCC";
            ((System.Windows.Forms.Control)chb_U_Aki_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_U_Aki_SCC).TabIndex = 66;
            chb_U_Aki_SCC.Text = "表示";
            chb_U_Aki_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_LR_Aki_SCC2
            // 
            lb_LR_Aki_SCC2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC2).Location = new System.Drawing.Point(326, 86);
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC2).Name = "lb_LR_Aki_SCC2";
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC2).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC2).TabIndex = 37;
            lb_LR_Aki_SCC2.Text = "[mm]";
            // 
            // nud_LR_Aki_SCC
            // 
            nud_LR_Aki_SCC.Location = new System.Drawing.Point(250, 84);
            nud_LR_Aki_SCC.Margin = new System.Windows.Forms.Padding(4);
            nud_LR_Aki_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_LR_Aki_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_LR_Aki_SCC).Name = "nud_LR_Aki_SCC";
            ((System.Windows.Forms.Control)nud_LR_Aki_SCC).Size = new System.Drawing.Size(69, 23);
            ((System.Windows.Forms.Control)nud_LR_Aki_SCC).TabIndex = 39;
            nud_LR_Aki_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_LR_Aki_SCC1
            // 
            lb_LR_Aki_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC1).Location = new System.Drawing.Point(170, 89);
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC1).Name = "lb_LR_Aki_SCC1";
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC1).Size = new System.Drawing.Size(57, 15);
            ((System.Windows.Forms.Control)lb_LR_Aki_SCC1).TabIndex = 38;
            lb_LR_Aki_SCC1.Text = "アキ(左右)";
            // 
            // lb_R_Aki_SCC1
            // 
            lb_R_Aki_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_R_Aki_SCC1).Location = new System.Drawing.Point(7, 121);
            ((System.Windows.Forms.Control)lb_R_Aki_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_R_Aki_SCC1).Name = "lb_R_Aki_SCC1";
            ((System.Windows.Forms.Control)lb_R_Aki_SCC1).Size = new System.Drawing.Size(51, 15);
            ((System.Windows.Forms.Control)lb_R_Aki_SCC1).TabIndex = 36;
            lb_R_Aki_SCC1.Text = "表示(右)";
            // 
            // lb_L_Aki_SCC1
            // 
            lb_L_Aki_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_L_Aki_SCC1).Location = new System.Drawing.Point(7, 89);
            ((System.Windows.Forms.Control)lb_L_Aki_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_L_Aki_SCC1).Name = "lb_L_Aki_SCC1";
            ((System.Windows.Forms.Control)lb_L_Aki_SCC1).Size = new System.Drawing.Size(51, 15);
            ((System.Windows.Forms.Control)lb_L_Aki_SCC1).TabIndex = 34;
            lb_L_Aki_SCC1.Text = "表示(左)";
            // 
            // lb_D_Aki_SCC1
            // 
            lb_D_Aki_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_D_Aki_SCC1).Location = new System.Drawing.Point(7, 56);
            ((System.Windows.Forms.Control)lb_D_Aki_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_D_Aki_SCC1).Name = "lb_D_Aki_SCC1";
            ((System.Windows.Forms.Control)lb_D_Aki_SCC1).Size = new System.Drawing.Size(51, 15);
            ((System.Windows.Forms.Control)lb_D_Aki_SCC1).TabIndex = 32;
            lb_D_Aki_SCC1.Text = "表示(下)";
            // 
            // lb_UD_Aki_SCC2
            // 
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC2).AutoSize = true;
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC2).Location = new System.Drawing.Point(326, 21);
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC2).Name = "lb_UD_Aki_SCC2";
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC2).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC2).TabIndex = 16;
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC2).Text = "[mm]";
            // 
            // nud_UD_Aki_SCC
            // 
            ((System.Windows.Forms.Control)nud_UD_Aki_SCC).Location = new System.Drawing.Point(250, 19);
            ((System.Windows.Forms.Control)nud_UD_Aki_SCC).Margin = new System.Windows.Forms.Padding(4);
            nud_UD_Aki_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_UD_Aki_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_UD_Aki_SCC).Name = "nud_UD_Aki_SCC";
            ((System.Windows.Forms.Control)nud_UD_Aki_SCC).Size = new System.Drawing.Size(69, 23);
            ((System.Windows.Forms.Control)nud_UD_Aki_SCC).TabIndex = 30;
            nud_UD_Aki_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_UD_Aki_SCC1
            // 
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC1).AutoSize = true;
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC1).Location = new System.Drawing.Point(170, 21);
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC1).Name = "lb_UD_Aki_SCC1";
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC1).Size = new System.Drawing.Size(57, 15);
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC1).TabIndex = 29;
            ((System.Windows.Forms.Control)lb_UD_Aki_SCC1).Text = "アキ(上下)";
            // 
            // lb_U_Aki_SCC1
            // 
            lb_U_Aki_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_U_Aki_SCC1).Location = new System.Drawing.Point(7, 24);
            ((System.Windows.Forms.Control)lb_U_Aki_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_U_Aki_SCC1).Name = "lb_U_Aki_SCC1";
            ((System.Windows.Forms.Control)lb_U_Aki_SCC1).Size = new System.Drawing.Size(51, 15);
            ((System.Windows.Forms.Control)lb_U_Aki_SCC1).TabIndex = 11;
            lb_U_Aki_SCC1.Text = "表示(上)";
            // 
            // gb_Title_SCC
            // 
            ((System.Windows.Forms.Control)gb_Title_SCC).Controls.Add((System.Windows.Forms.Control)lb_Title_SCC2);
            ((System.Windows.Forms.Control)gb_Title_SCC).Controls.Add((System.Windows.Forms.Control)nud_W_Title_SCC);
            ((System.Windows.Forms.Control)gb_Title_SCC).Controls.Add((System.Windows.Forms.Control)lb_Title_SCC1);
            ((System.Windows.Forms.Control)gb_Title_SCC).Controls.Add((System.Windows.Forms.Control)lb_Title_SCC4);
            ((System.Windows.Forms.Control)gb_Title_SCC).Controls.Add((System.Windows.Forms.Control)nud_H_Title_SCC);
            ((System.Windows.Forms.Control)gb_Title_SCC).Controls.Add((System.Windows.Forms.Control)lb_Title_SCC3);
            ((System.Windows.Forms.Control)gb_Title_SCC).Location = new System.Drawing.Point(4, 4);
            ((System.Windows.Forms.Control)gb_Title_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Title_SCC).Name = "gb_Title_SCC";
            ((System.Windows.Forms.Control)gb_Title_SCC).Padding = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Title_SCC).Size = new System.Drawing.Size(373, 52);
            ((System.Windows.Forms.Control)gb_Title_SCC).TabIndex = 0;
            gb_Title_SCC.TabStop = false;
            ((System.Windows.Forms.Control)gb_Title_SCC).Text = "タイトル";
            // 
            // lb_Title_SCC2
            // 
            lb_Title_SCC2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SCC2).Location = new System.Drawing.Point(139, 26);
            ((System.Windows.Forms.Control)lb_Title_SCC2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SCC2).Name = "lb_Title_SCC2";
            ((System.Windows.Forms.Control)lb_Title_SCC2).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Title_SCC2).TabIndex = 31;
            ((System.Windows.Forms.Control)lb_Title_SCC2).Text = "[mm]";
            // 
            // nud_W_Title_SCC
            // 
            ((System.Windows.Forms.Control)nud_W_Title_SCC).Location = new System.Drawing.Point(76, 21);
            ((System.Windows.Forms.Control)nud_W_Title_SCC).Margin = new System.Windows.Forms.Padding(4);
            nud_W_Title_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Title_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_W_Title_SCC).Name = "nud_W_Title_SCC";
            ((System.Windows.Forms.Control)nud_W_Title_SCC).Size = new System.Drawing.Size(56, 23);
            ((System.Windows.Forms.Control)nud_W_Title_SCC).TabIndex = 33;
            nud_W_Title_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_Title_SCC1
            // 
            lb_Title_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SCC1).Location = new System.Drawing.Point(44, 26);
            ((System.Windows.Forms.Control)lb_Title_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SCC1).Name = "lb_Title_SCC1";
            ((System.Windows.Forms.Control)lb_Title_SCC1).Size = new System.Drawing.Size(19, 15);
            ((System.Windows.Forms.Control)lb_Title_SCC1).TabIndex = 32;
            ((System.Windows.Forms.Control)lb_Title_SCC1).Text = "幅";
            // 
            // lb_Title_SCC4
            // 
            lb_Title_SCC4.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SCC4).Location = new System.Drawing.Point(326, 26);
            ((System.Windows.Forms.Control)lb_Title_SCC4).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SCC4).Name = "lb_Title_SCC4";
            ((System.Windows.Forms.Control)lb_Title_SCC4).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Title_SCC4).TabIndex = 16;
            ((System.Windows.Forms.Control)lb_Title_SCC4).Text = "[mm]";
            // 
            // nud_H_Title_SCC
            // 
            ((System.Windows.Forms.Control)nud_H_Title_SCC).Location = new System.Drawing.Point(262, 21);
            ((System.Windows.Forms.Control)nud_H_Title_SCC).Margin = new System.Windows.Forms.Padding(4);
            nud_H_Title_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Title_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_H_Title_SCC).Name = "nud_H_Title_SCC";
            ((System.Windows.Forms.Control)nud_H_Title_SCC).Size = new System.Drawing.Size(56, 23);
            ((System.Windows.Forms.Control)nud_H_Title_SCC).TabIndex = 30;
            nud_H_Title_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_Title_SCC3
            // 
            lb_Title_SCC3.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SCC3).Location = new System.Drawing.Point(206, 24);
            ((System.Windows.Forms.Control)lb_Title_SCC3).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SCC3).Name = "lb_Title_SCC3";
            ((System.Windows.Forms.Control)lb_Title_SCC3).Size = new System.Drawing.Size(27, 15);
            ((System.Windows.Forms.Control)lb_Title_SCC3).TabIndex = 29;
            ((System.Windows.Forms.Control)lb_Title_SCC3).Text = "高さ";
            // 
            // gb_Waku_SCC
            // 
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)panel_Danmen2_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)chb_Bikou_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)chb_Danmen2_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)chb_Danmen1_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)chb_Sunpo_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)chb_Fugo_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)chb_Koumoku_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Bikou_SCC3);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Sunpo_SCC3);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Fugo_SCC3);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Koumoku_SCC3);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Bikou_SCC2);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)nud_H_Bikou_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Sunpo_SCC2);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Fugo_SCC2);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Koumoku_SCC2);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)nud_H_Sunpo_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)nud_H_Fugo_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)nud_W_Koumoku_SCC);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Bikou_SCC1);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Danmen2_SCC1);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Danmen1_SCC1);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Sunpo_SCC1);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Fugo_SCC1);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Controls.Add((System.Windows.Forms.Control)lb_Koumoku_SCC1);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Location = new System.Drawing.Point(4, 64);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Name = "gb_Waku_SCC";
            ((System.Windows.Forms.Control)gb_Waku_SCC).Padding = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Waku_SCC).Size = new System.Drawing.Size(373, 250);
            ((System.Windows.Forms.Control)gb_Waku_SCC).TabIndex = 1;
            gb_Waku_SCC.TabStop = false;
            ((System.Windows.Forms.Control)gb_Waku_SCC).Text = "枠";
            // 
            // panel_Danmen2_SCC
            // 
            ((System.Windows.Forms.Control)panel_Danmen2_SCC).Controls.Add((System.Windows.Forms.Control)rb_Danmen2_2_SCC);
            ((System.Windows.Forms.Control)panel_Danmen2_SCC).Controls.Add((System.Windows.Forms.Control)rb_Danmen2_1_SCC);
            ((System.Windows.Forms.Control)panel_Danmen2_SCC).Location = new System.Drawing.Point(78, 175);
            ((System.Windows.Forms.Control)panel_Danmen2_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)panel_Danmen2_SCC).Name = "panel_Danmen2_SCC";
            ((System.Windows.Forms.Control)panel_Danmen2_SCC).Size = new System.Drawing.Size(255, 30);
            ((System.Windows.Forms.Control)panel_Danmen2_SCC).TabIndex = 64;
            // 
            // rb_Danmen2_2_SCC
            // 
            rb_Danmen2_2_SCC.AutoSize = true;
            ((System.Windows.Forms.Control)rb_Danmen2_2_SCC).Location = new System.Drawing.Point(127, 6);
            ((System.Windows.Forms.Control)rb_Danmen2_2_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)rb_Danmen2_2_SCC).Name = "rb_Danmen2_2_SCC";
            ((System.Windows.Forms.Control)rb_Danmen2_2_SCC).Size = new System.Drawing.Size(91, 19);
            ((System.Windows.Forms.Control)rb_Danmen2_2_SCC).TabIndex = 65;
            rb_Danmen2_2_SCC.Text = "枠のみを描画";
            rb_Danmen2_2_SCC.UseVisualStyleBackColor = true;
            // 
            // rb_Danmen2_1_SCC
            // 
            rb_Danmen2_1_SCC.AutoSize = true;
            rb_Danmen2_1_SCC.Checked = true;
            ((System.Windows.Forms.Control)rb_Danmen2_1_SCC).Location = new System.Drawing.Point(4, 6);
            ((System.Windows.Forms.Control)rb_Danmen2_1_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)rb_Danmen2_1_SCC).Name = "rb_Danmen2_1_SCC";
            ((System.Windows.Forms.Control)rb_Danmen2_1_SCC).Size = new System.Drawing.Size(82, 19);
            ((System.Windows.Forms.Control)rb_Danmen2_1_SCC).TabIndex = 0;
            rb_Danmen2_1_SCC.TabStop = true;
            rb_Danmen2_1_SCC.Text = "断面を描画";
            rb_Danmen2_1_SCC.UseVisualStyleBackColor = true;
            // 
            // chb_Bikou_SCC
            // 
            chb_Bikou_SCC.AutoSize = true;
            chb_Bikou_SCC.Checked = true;
            chb_Bikou_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Bikou_SCC).Location = new System.Drawing.Point(76, 218);
            ((System.Windows.Forms.Control)chb_Bikou_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Bikou_SCC).Name = "chb_Bikou_SCC";
            ((System.Windows.Forms.Control)chb_Bikou_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Bikou_SCC).TabIndex = 62;
            chb_Bikou_SCC.Text = "表示";
            chb_Bikou_SCC.UseVisualStyleBackColor = true;
            // 
            // chb_Danmen2_SCC
            // 
            chb_Danmen2_SCC.AutoSize = true;
            chb_Danmen2_SCC.Checked = true;
            chb_Danmen2_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Danmen2_SCC).Location = new System.Drawing.Point(76, 151);
            ((System.Windows.Forms.Control)chb_Danmen2_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Danmen2_SCC).Name = "chb_Danmen2_SCC";
            ((System.Windows.Forms.Control)chb_Danmen2_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Danmen2_SCC).TabIndex = 61;
            chb_Danmen2_SCC.Text = "表示";
            chb_Danmen2_SCC.UseVisualStyleBackColor = true;
            // 
            // chb_Danmen1_SCC
            // 
            chb_Danmen1_SCC.AutoSize = true;
            chb_Danmen1_SCC.Checked = true;
            chb_Danmen1_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Danmen1_SCC).Location = new System.Drawing.Point(76, 119);
            ((System.Windows.Forms.Control)chb_Danmen1_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Danmen1_SCC).Name = "chb_Danmen1_SCC";
            ((System.Windows.Forms.Control)chb_Danmen1_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Danmen1_SCC).TabIndex = 60;
            chb_Danmen1_SCC.Text = "表示";
            chb_Danmen1_SCC.UseVisualStyleBackColor = true;
            // 
            // chb_Sunpo_SCC
            // 
            chb_Sunpo_SCC.AutoSize = true;
            chb_Sunpo_SCC.Checked = true;
            chb_Sunpo_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Sunpo_SCC).Location = new System.Drawing.Point(76, 86);
            ((System.Windows.Forms.Control)chb_Sunpo_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Sunpo_SCC).Name = "chb_Sunpo_SCC";
            ((System.Windows.Forms.Control)chb_Sunpo_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Sunpo_SCC).TabIndex = 59;
            chb_Sunpo_SCC.Text = "表示";
            chb_Sunpo_SCC.UseVisualStyleBackColor = true;
            // 
            // chb_Fugo_SCC
            // 
            chb_Fugo_SCC.AutoSize = true;
            chb_Fugo_SCC.Checked = true;
            chb_Fugo_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Fugo_SCC).Location = new System.Drawing.Point(76, 54);
            ((System.Windows.Forms.Control)chb_Fugo_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Fugo_SCC).Name = "chb_Fugo_SCC";
            ((System.Windows.Forms.Control)chb_Fugo_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Fugo_SCC).TabIndex = 58;
            chb_Fugo_SCC.Text = "表示";
            chb_Fugo_SCC.UseVisualStyleBackColor = true;
            // 
            // chb_Koumoku_SCC
            // 
            chb_Koumoku_SCC.AutoSize = true;
            chb_Koumoku_SCC.Checked = true;
            chb_Koumoku_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Koumoku_SCC).Location = new System.Drawing.Point(77, 22);
            ((System.Windows.Forms.Control)chb_Koumoku_SCC).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Koumoku_SCC).Name = "chb_Koumoku_SCC";
            ((System.Windows.Forms.Control)chb_Koumoku_SCC).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Koumoku_SCC).TabIndex = 29;
            chb_Koumoku_SCC.Text = "表示";
            chb_Koumoku_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_Bikou_SCC3
            // 
            lb_Bikou_SCC3.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Bikou_SCC3).Location = new System.Drawing.Point(326, 218);
            ((System.Windows.Forms.Control)lb_Bikou_SCC3).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Bikou_SCC3).Name = "lb_Bikou_SCC3";
            ((System.Windows.Forms.Control)lb_Bikou_SCC3).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Bikou_SCC3).TabIndex = 54;
            lb_Bikou_SCC3.Text = "[mm]";
            // 
            // lb_Sunpo_SCC3
            // 
            lb_Sunpo_SCC3.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Sunpo_SCC3).Location = new System.Drawing.Point(326, 86);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC3).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC3).Name = "lb_Sunpo_SCC3";
            ((System.Windows.Forms.Control)lb_Sunpo_SCC3).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC3).TabIndex = 51;
            lb_Sunpo_SCC3.Text = "[mm]";
            // 
            // lb_Fugo_SCC3
            // 
            lb_Fugo_SCC3.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Fugo_SCC3).Location = new System.Drawing.Point(326, 54);
            ((System.Windows.Forms.Control)lb_Fugo_SCC3).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Fugo_SCC3).Name = "lb_Fugo_SCC3";
            ((System.Windows.Forms.Control)lb_Fugo_SCC3).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Fugo_SCC3).TabIndex = 50;
            lb_Fugo_SCC3.Text = "[mm]";
            // 
            // lb_Koumoku_SCC3
            // 
            lb_Koumoku_SCC3.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Koumoku_SCC3).Location = new System.Drawing.Point(326, 24);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC3).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC3).Name = "lb_Koumoku_SCC3";
            ((System.Windows.Forms.Control)lb_Koumoku_SCC3).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC3).TabIndex = 49;
            lb_Koumoku_SCC3.Text = "[mm]";
            // 
            // lb_Bikou_SCC2
            // 
            lb_Bikou_SCC2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Bikou_SCC2).Location = new System.Drawing.Point(206, 219);
            ((System.Windows.Forms.Control)lb_Bikou_SCC2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Bikou_SCC2).Name = "lb_Bikou_SCC2";
            ((System.Windows.Forms.Control)lb_Bikou_SCC2).Size = new System.Drawing.Size(27, 15);
            ((System.Windows.Forms.Control)lb_Bikou_SCC2).TabIndex = 42;
            ((System.Windows.Forms.Control)lb_Bikou_SCC2).Text = "高さ";
            // 
            // nud_H_Bikou_SCC
            // 
            ((System.Windows.Forms.Control)nud_H_Bikou_SCC).Location = new System.Drawing.Point(250, 212);
            ((System.Windows.Forms.Control)nud_H_Bikou_SCC).Margin = new System.Windows.Forms.Padding(4);
            nud_H_Bikou_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Bikou_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_H_Bikou_SCC).Name = "nud_H_Bikou_SCC";
            ((System.Windows.Forms.Control)nud_H_Bikou_SCC).Size = new System.Drawing.Size(69, 23);
            ((System.Windows.Forms.Control)nud_H_Bikou_SCC).TabIndex = 41;
            nud_H_Bikou_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_Sunpo_SCC2
            // 
            lb_Sunpo_SCC2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Sunpo_SCC2).Location = new System.Drawing.Point(206, 88);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC2).Name = "lb_Sunpo_SCC2";
            ((System.Windows.Forms.Control)lb_Sunpo_SCC2).Size = new System.Drawing.Size(27, 15);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC2).TabIndex = 36;
            ((System.Windows.Forms.Control)lb_Sunpo_SCC2).Text = "高さ";
            // 
            // lb_Fugo_SCC2
            // 
            lb_Fugo_SCC2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Fugo_SCC2).Location = new System.Drawing.Point(206, 55);
            ((System.Windows.Forms.Control)lb_Fugo_SCC2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Fugo_SCC2).Name = "lb_Fugo_SCC2";
            ((System.Windows.Forms.Control)lb_Fugo_SCC2).Size = new System.Drawing.Size(27, 15);
            ((System.Windows.Forms.Control)lb_Fugo_SCC2).TabIndex = 35;
            ((System.Windows.Forms.Control)lb_Fugo_SCC2).Text = "高さ";
            // 
            // lb_Koumoku_SCC2
            // 
            lb_Koumoku_SCC2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Koumoku_SCC2).Location = new System.Drawing.Point(216, 22);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC2).Name = "lb_Koumoku_SCC2";
            ((System.Windows.Forms.Control)lb_Koumoku_SCC2).Size = new System.Drawing.Size(19, 15);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC2).TabIndex = 34;
            ((System.Windows.Forms.Control)lb_Koumoku_SCC2).Text = "幅";
            // 
            // nud_H_Sunpo_SCC
            // 
            ((System.Windows.Forms.Control)nud_H_Sunpo_SCC).Location = new System.Drawing.Point(250, 82);
            ((System.Windows.Forms.Control)nud_H_Sunpo_SCC).Margin = new System.Windows.Forms.Padding(4);
            nud_H_Sunpo_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Sunpo_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_H_Sunpo_SCC).Name = "nud_H_Sunpo_SCC";
            ((System.Windows.Forms.Control)nud_H_Sunpo_SCC).Size = new System.Drawing.Size(69, 23);
            ((System.Windows.Forms.Control)nud_H_Sunpo_SCC).TabIndex = 33;
            nud_H_Sunpo_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // nud_H_Fugo_SCC
            // 
            ((System.Windows.Forms.Control)nud_H_Fugo_SCC).Location = new System.Drawing.Point(250, 50);
            ((System.Windows.Forms.Control)nud_H_Fugo_SCC).Margin = new System.Windows.Forms.Padding(4);
            nud_H_Fugo_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Fugo_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_H_Fugo_SCC).Name = "nud_H_Fugo_SCC";
            ((System.Windows.Forms.Control)nud_H_Fugo_SCC).Size = new System.Drawing.Size(69, 23);
            ((System.Windows.Forms.Control)nud_H_Fugo_SCC).TabIndex = 32;
            nud_H_Fugo_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // nud_W_Koumoku_SCC
            // 
            ((System.Windows.Forms.Control)nud_W_Koumoku_SCC).Location = new System.Drawing.Point(250, 19);
            ((System.Windows.Forms.Control)nud_W_Koumoku_SCC).Margin = new System.Windows.Forms.Padding(4);
            nud_W_Koumoku_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Koumoku_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_W_Koumoku_SCC).Name = "nud_W_Koumoku_SCC";
            ((System.Windows.Forms.Control)nud_W_Koumoku_SCC).Size = new System.Drawing.Size(69, 23);
            ((System.Windows.Forms.Control)nud_W_Koumoku_SCC).TabIndex = 31;
            nud_W_Koumoku_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_Bikou_SCC1
            // 
            lb_Bikou_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Bikou_SCC1).Location = new System.Drawing.Point(30, 216);
            ((System.Windows.Forms.Control)lb_Bikou_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Bikou_SCC1).Name = "lb_Bikou_SCC1";
            ((System.Windows.Forms.Control)lb_Bikou_SCC1).Size = new System.Drawing.Size(31, 15);
            ((System.Windows.Forms.Control)lb_Bikou_SCC1).TabIndex = 21;
            ((System.Windows.Forms.Control)lb_Bikou_SCC1).Text = "備考";
            // 
            // lb_Danmen2_SCC1
            // 
            lb_Danmen2_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Danmen2_SCC1).Location = new System.Drawing.Point(23, 152);
            ((System.Windows.Forms.Control)lb_Danmen2_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Danmen2_SCC1).Name = "lb_Danmen2_SCC1";
            ((System.Windows.Forms.Control)lb_Danmen2_SCC1).Size = new System.Drawing.Size(37, 15);
            ((System.Windows.Forms.Control)lb_Danmen2_SCC1).TabIndex = 19;
            ((System.Windows.Forms.Control)lb_Danmen2_SCC1).Text = "断面2";
            // 
            // lb_Danmen1_SCC1
            // 
            lb_Danmen1_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Danmen1_SCC1).Location = new System.Drawing.Point(23, 120);
            ((System.Windows.Forms.Control)lb_Danmen1_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Danmen1_SCC1).Name = "lb_Danmen1_SCC1";
            ((System.Windows.Forms.Control)lb_Danmen1_SCC1).Size = new System.Drawing.Size(37, 15);
            ((System.Windows.Forms.Control)lb_Danmen1_SCC1).TabIndex = 17;
            ((System.Windows.Forms.Control)lb_Danmen1_SCC1).Text = "断面1";
            // 
            // lb_Sunpo_SCC1
            // 
            lb_Sunpo_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Sunpo_SCC1).Location = new System.Drawing.Point(30, 86);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC1).Name = "lb_Sunpo_SCC1";
            ((System.Windows.Forms.Control)lb_Sunpo_SCC1).Size = new System.Drawing.Size(31, 15);
            ((System.Windows.Forms.Control)lb_Sunpo_SCC1).TabIndex = 15;
            ((System.Windows.Forms.Control)lb_Sunpo_SCC1).Text = "寸法";
            // 
            // lb_Fugo_SCC1
            // 
            lb_Fugo_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Fugo_SCC1).Location = new System.Drawing.Point(30, 56);
            ((System.Windows.Forms.Control)lb_Fugo_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Fugo_SCC1).Name = "lb_Fugo_SCC1";
            ((System.Windows.Forms.Control)lb_Fugo_SCC1).Size = new System.Drawing.Size(31, 15);
            ((System.Windows.Forms.Control)lb_Fugo_SCC1).TabIndex = 13;
            ((System.Windows.Forms.Control)lb_Fugo_SCC1).Text = "符号";
            // 
            // lb_Koumoku_SCC1
            // 
            lb_Koumoku_SCC1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Koumoku_SCC1).Location = new System.Drawing.Point(30, 25);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC1).Name = "lb_Koumoku_SCC1";
            ((System.Windows.Forms.Control)lb_Koumoku_SCC1).Size = new System.Drawing.Size(31, 15);
            ((System.Windows.Forms.Control)lb_Koumoku_SCC1).TabIndex = 11;
            ((System.Windows.Forms.Control)lb_Koumoku_SCC1).Text = "項目";
            // 
            // tabPageSLA
            // 
            ((System.Windows.Forms.Control)tabPageSLA).Controls.Add((System.Windows.Forms.Control)gb_Same_SLB);
            ((System.Windows.Forms.Control)tabPageSLA).Controls.Add((System.Windows.Forms.Control)gb_Title_SLA);
            ((System.Windows.Forms.Control)tabPageSLA).Controls.Add((System.Windows.Forms.Control)gb_Waku_SLA);
            ((System.Windows.Forms.Control)tabPageSLA).Location = new System.Drawing.Point(4, 24);
            ((System.Windows.Forms.Control)tabPageSLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)tabPageSLA).Name = "tabPageSLA";
            ((System.Windows.Forms.Control)tabPageSLA).Size = new System.Drawing.Size(794, 790);
            tabPageSLA.TabIndex = 8;
            ((System.Windows.Forms.Control)tabPageSLA).Text = "床スラブ";
            tabPageSLA.UseVisualStyleBackColor = true;
            // 
            // gb_Same_SLB
            // 
            ((System.Windows.Forms.Control)gb_Same_SLB).Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            ((System.Windows.Forms.Control)gb_Same_SLB).Controls.Add((System.Windows.Forms.Control)rb_Same2_SLB);
            ((System.Windows.Forms.Control)gb_Same_SLB).Controls.Add((System.Windows.Forms.Control)rb_Same1_SLB);
            ((System.Windows.Forms.Control)gb_Same_SLB).Location = new System.Drawing.Point(416, 4);
            ((System.Windows.Forms.Control)gb_Same_SLB).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Same_SLB).Name = "gb_Same_SLB";
            ((System.Windows.Forms.Control)gb_Same_SLB).Padding = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Same_SLB).Size = new System.Drawing.Size(377, 52);
            ((System.Windows.Forms.Control)gb_Same_SLB).TabIndex = 82;
            gb_Same_SLB.TabStop = false;
            ((System.Windows.Forms.Control)gb_Same_SLB).Text = "鉄筋同じ場合";
            // 
            // rb_Same2_SLB
            // 
            rb_Same2_SLB.AutoSize = true;
            ((System.Windows.Forms.Control)rb_Same2_SLB).Location = new System.Drawing.Point(196, 22);
            ((System.Windows.Forms.Control)rb_Same2_SLB).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)rb_Same2_SLB).Name = "rb_Same2_SLB";
            ((System.Windows.Forms.Control)rb_Same2_SLB).Size = new System.Drawing.Size(102, 19);
            ((System.Windows.Forms.Control)rb_Same2_SLB).TabIndex = 1;
            ((System.Windows.Forms.Control)rb_Same2_SLB).Text = "同左で省略する";
            rb_Same2_SLB.UseVisualStyleBackColor = true;
            // 
            // rb_Same1_SLB
            // 
            rb_Same1_SLB.AutoSize = true;
            rb_Same1_SLB.Checked = true;
            ((System.Windows.Forms.Control)rb_Same1_SLB).Location = new System.Drawing.Point(7, 22);
            ((System.Windows.Forms.Control)rb_Same1_SLB).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)rb_Same1_SLB).Name = "rb_Same1_SLB";
            ((System.Windows.Forms.Control)rb_Same1_SLB).Size = new System.Drawing.Size(77, 19);
            ((System.Windows.Forms.Control)rb_Same1_SLB).TabIndex = 0;
            rb_Same1_SLB.TabStop = true;
            ((System.Windows.Forms.Control)rb_Same1_SLB).Text = "省略しない";
            rb_Same1_SLB.UseVisualStyleBackColor = true;
            // 
            // gb_Title_SLA
            // 
            ((System.Windows.Forms.Control)gb_Title_SLA).Controls.Add((System.Windows.Forms.Control)lb_Title_SLA2);
            ((System.Windows.Forms.Control)gb_Title_SLA).Controls.Add((System.Windows.Forms.Control)nud_W_Title_SLA);
            ((System.Windows.Forms.Control)gb_Title_SLA).Controls.Add((System.Windows.Forms.Control)lb_Title_SLA1);
            ((System.Windows.Forms.Control)gb_Title_SLA).Controls.Add((System.Windows.Forms.Control)lb_Title_SLA4);
            ((System.Windows.Forms.Control)gb_Title_SLA).Controls.Add((System.Windows.Forms.Control)nud_H_Title_SLA);
            ((System.Windows.Forms.Control)gb_Title_SLA).Controls.Add((System.Windows.Forms.Control)lb_Title_SLA3);
            ((System.Windows.Forms.Control)gb_Title_SLA).Location = new System.Drawing.Point(4, 4);
            ((System.Windows.Forms.Control)gb_Title_SLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Title_SLA).Name = "gb_Title_SLA";
            ((System.Windows.Forms.Control)gb_Title_SLA).Padding = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Title_SLA).Size = new System.Drawing.Size(406, 52);
            ((System.Windows.Forms.Control)gb_Title_SLA).TabIndex = 81;
            gb_Title_SLA.TabStop = false;
            ((System.Windows.Forms.Control)gb_Title_SLA).Text = "タイトル";
            // 
            // lb_Title_SLA2
            // 
            lb_Title_SLA2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SLA2).Location = new System.Drawing.Point(139, 26);
            ((System.Windows.Forms.Control)lb_Title_SLA2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SLA2).Name = "lb_Title_SLA2";
            ((System.Windows.Forms.Control)lb_Title_SLA2).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Title_SLA2).TabIndex = 31;
            ((System.Windows.Forms.Control)lb_Title_SLA2).Text = "[mm]";
            // 
            // nud_W_Title_SLA
            // 
            ((System.Windows.Forms.Control)nud_W_Title_SLA).Location = new System.Drawing.Point(76, 21);
            ((System.Windows.Forms.Control)nud_W_Title_SLA).Margin = new System.Windows.Forms.Padding(4);
            nud_W_Title_SLA.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Title_SLA.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_W_Title_SLA).Name = "nud_W_Title_SLA";
            ((System.Windows.Forms.Control)nud_W_Title_SLA).Size = new System.Drawing.Size(56, 23);
            ((System.Windows.Forms.Control)nud_W_Title_SLA).TabIndex = 33;
            nud_W_Title_SLA.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_Title_SLA1
            // 
            lb_Title_SLA1.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SLA1).Location = new System.Drawing.Point(19, 26);
            ((System.Windows.Forms.Control)lb_Title_SLA1).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SLA1).Name = "lb_Title_SLA1";
            ((System.Windows.Forms.Control)lb_Title_SLA1).Size = new System.Drawing.Size(19, 15);
            ((System.Windows.Forms.Control)lb_Title_SLA1).TabIndex = 32;
            ((System.Windows.Forms.Control)lb_Title_SLA1).Text = "幅";
            // 
            // lb_Title_SLA4
            // 
            lb_Title_SLA4.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SLA4).Location = new System.Drawing.Point(331, 26);
            ((System.Windows.Forms.Control)lb_Title_SLA4).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SLA4).Name = "lb_Title_SLA4";
            ((System.Windows.Forms.Control)lb_Title_SLA4).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Title_SLA4).TabIndex = 16;
            ((System.Windows.Forms.Control)lb_Title_SLA4).Text = "[mm]";
            // 
            // nud_H_Title_SLA
            // 
            ((System.Windows.Forms.Control)nud_H_Title_SLA).Location = new System.Drawing.Point(268, 21);
            ((System.Windows.Forms.Control)nud_H_Title_SLA).Margin = new System.Windows.Forms.Padding(4);
            nud_H_Title_SLA.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Title_SLA.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_H_Title_SLA).Name = "nud_H_Title_SLA";
            ((System.Windows.Forms.Control)nud_H_Title_SLA).Size = new System.Drawing.Size(56, 23);
            ((System.Windows.Forms.Control)nud_H_Title_SLA).TabIndex = 30;
            nud_H_Title_SLA.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_Title_SLA3
            // 
            lb_Title_SLA3.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Title_SLA3).Location = new System.Drawing.Point(226, 26);
            ((System.Windows.Forms.Control)lb_Title_SLA3).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Title_SLA3).Name = "lb_Title_SLA3";
            ((System.Windows.Forms.Control)lb_Title_SLA3).Size = new System.Drawing.Size(27, 15);
            ((System.Windows.Forms.Control)lb_Title_SLA3).TabIndex = 29;
            ((System.Windows.Forms.Control)lb_Title_SLA3).Text = "高さ";
            // 
            // gb_Waku_SLA
            // 
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Ichi_SLA2);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Ichi_SLA3);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)nud_W_Ichi_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Depth_SLA2);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)chb_Bikou_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)chb_Rebar_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)chb_Ichi_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)chb_Depth_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)chb_Fugo_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)chb_Koumoku_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Bikou_SLA3);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Rebar_SLA3);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Depth_SLA3);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Fugo_SLA3);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Koumoku_SLA3);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Bikou_SLA2);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)nud_W_Bikou_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Rebar_SLA2);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)nud_H_Rebar_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Fugo_SLA2);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Koumoku_SLA2);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)nud_W_Depth_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)nud_W_Fugo_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)nud_H_Koumoku_SLA);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Bikou_SLA1);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Rebar_SLA1);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Ichi_SLA1);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Depth_SLA1);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Fugo_SLA1);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Controls.Add((System.Windows.Forms.Control)lb_Koumoku_SLA1);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Location = new System.Drawing.Point(4, 64);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Name = "gb_Waku_SLA";
            ((System.Windows.Forms.Control)gb_Waku_SLA).Padding = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)gb_Waku_SLA).Size = new System.Drawing.Size(406, 326);
            ((System.Windows.Forms.Control)gb_Waku_SLA).TabIndex = 80;
            gb_Waku_SLA.TabStop = false;
            ((System.Windows.Forms.Control)gb_Waku_SLA).Text = "枠";
            // 
            // lb_Ichi_SLA2
            // 
            lb_Ichi_SLA2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Ichi_SLA2).Location = new System.Drawing.Point(233, 120);
            ((System.Windows.Forms.Control)lb_Ichi_SLA2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Ichi_SLA2).Name = "lb_Ichi_SLA2";
            ((System.Windows.Forms.Control)lb_Ichi_SLA2).Size = new System.Drawing.Size(19, 15);
            ((System.Windows.Forms.Control)lb_Ichi_SLA2).TabIndex = 66;
            ((System.Windows.Forms.Control)lb_Ichi_SLA2).Text = "幅";
            // 
            // lb_Ichi_SLA3
            // 
            lb_Ichi_SLA3.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Ichi_SLA3).Location = new System.Drawing.Point(349, 121);
            ((System.Windows.Forms.Control)lb_Ichi_SLA3).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Ichi_SLA3).Name = "lb_Ichi_SLA3";
            ((System.Windows.Forms.Control)lb_Ichi_SLA3).Size = new System.Drawing.Size(35, 15);
            ((System.Windows.Forms.Control)lb_Ichi_SLA3).TabIndex = 65;
            ((System.Windows.Forms.Control)lb_Ichi_SLA3).Text = "[mm]";
            // 
            // nud_W_Ichi_SLA
            // 
            ((System.Windows.Forms.Control)nud_W_Ichi_SLA).Location = new System.Drawing.Point(273, 115);
            ((System.Windows.Forms.Control)nud_W_Ichi_SLA).Margin = new System.Windows.Forms.Padding(4);
            nud_W_Ichi_SLA.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Ichi_SLA.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            ((System.Windows.Forms.Control)nud_W_Ichi_SLA).Name = "nud_W_Ichi_SLA";
            ((System.Windows.Forms.Control)nud_W_Ichi_SLA).Size = new System.Drawing.Size(69, 23);
            ((System.Windows.Forms.Control)nud_W_Ichi_SLA).TabIndex = 64;
            nud_W_Ichi_SLA.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_Depth_SLA2
            // 
            lb_Depth_SLA2.AutoSize = true;
            ((System.Windows.Forms.Control)lb_Depth_SLA2).Location = new System.Drawing.Point(233, 88);
            ((System.Windows.Forms.Control)lb_Depth_SLA2).Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            ((System.Windows.Forms.Control)lb_Depth_SLA2).Name = "lb_Depth_SLA2";
            ((System.Windows.Forms.Control)lb_Depth_SLA2).Size = new System.Drawing.Size(19, 15);
            ((System.Windows.Forms.Control)lb_Depth_SLA2).TabIndex = 63;
            ((System.Windows.Forms.Control)lb_Depth_SLA2).Text = "幅";
            // 
            // chb_Bikou_SLA
            // 
            chb_Bikou_SLA.AutoSize = true;
            chb_Bikou_SLA.Checked = true;
            chb_Bikou_SLA.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Bikou_SLA).Location = new System.Drawing.Point(89, 184);
            ((System.Windows.Forms.Control)chb_Bikou_SLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Bikou_SLA).Name = "chb_Bikou_SLA";
            ((System.Windows.Forms.Control)chb_Bikou_SLA).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Bikou_SLA).TabIndex = 62;
            chb_Bikou_SLA.Text = "表示";
            chb_Bikou_SLA.UseVisualStyleBackColor = true;
            // 
            // chb_Rebar_SLA
            // 
            chb_Rebar_SLA.AutoSize = true;
            chb_Rebar_SLA.Checked = true;
            chb_Rebar_SLA.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Rebar_SLA).Location = new System.Drawing.Point(89, 151);
            ((System.Windows.Forms.Control)chb_Rebar_SLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Rebar_SLA).Name = "chb_Rebar_SLA";
            ((System.Windows.Forms.Control)chb_Rebar_SLA).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Rebar_SLA).TabIndex = 61;
            chb_Rebar_SLA.Text = "表示";
            chb_Rebar_SLA.UseVisualStyleBackColor = true;
            // 
            // chb_Ichi_SLA
            // 
            chb_Ichi_SLA.AutoSize = true;
            chb_Ichi_SLA.Checked = true;
            chb_Ichi_SLA.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Ichi_SLA).Location = new System.Drawing.Point(89, 119);
            ((System.Windows.Forms.Control)chb_Ichi_SLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Ichi_SLA).Name = "chb_Ichi_SLA";
            ((System.Windows.Forms.Control)chb_Ichi_SLA).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Ichi_SLA).TabIndex = 60;
            chb_Ichi_SLA.Text = "表示";
            chb_Ichi_SLA.UseVisualStyleBackColor = true;
            // 
            // chb_Depth_SLA
            // 
            chb_Depth_SLA.AutoSize = true;
            chb_Depth_SLA.Checked = true;
            chb_Depth_SLA.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Depth_SLA).Location = new System.Drawing.Point(89, 86);
            ((System.Windows.Forms.Control)chb_Depth_SLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Depth_SLA).Name = "chb_Depth_SLA";
            ((System.Windows.Forms.Control)chb_Depth_SLA).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Depth_SLA).TabIndex = 59;
            chb_Depth_SLA.Text = "表示";
            chb_Depth_SLA.UseVisualStyleBackColor = true;
            // 
            // chb_Fugo_SLA
            // 
            chb_Fugo_SLA.AutoSize = true;
            chb_Fugo_SLA.Checked = true;
            chb_Fugo_SLA.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Fugo_SLA).Location = new System.Drawing.Point(89, 54);
            ((System.Windows.Forms.Control)chb_Fugo_SLA).Margin = new System.Windows.Forms.Padding(4);
            ((System.Windows.Forms.Control)chb_Fugo_SLA).Name = "chb_Fugo_SLA";
            ((System.Windows.Forms.Control)chb_Fugo_SLA).Size = new System.Drawing.Size(50, 19);
            ((System.Windows.Forms.Control)chb_Fugo_SLA).TabIndex = 58;
            chb_Fugo_SLA.Text = "表示";
            chb_Fugo_SLA.UseVisualStyleBackColor = true;
            // 
            // chb_Koumoku_SLA
            // 
            chb_Koumoku_SLA.AutoSize = true;
            chb_Koumoku_SLA.Checked = true;
            chb_Koumoku_SLA.CheckState = System.Windows.Forms.CheckState.Checked;
            ((System.Windows.Forms.Control)chb_Koumoku_SLA).Location = new System.Drawing.Point(89, 21);
            ((System.Windows.Forms.Control)chb_Koumoku_SLA).Margin = new System.Windows.Forms.Padding(4);
        }
    }
}
