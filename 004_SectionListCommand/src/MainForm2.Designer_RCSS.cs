/*
 * Sets layout, defaults and 1–999 ranges for frame, title and RCSS settings controls.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace SectionListCommand
{
    partial class MainForm2
    {
        /// <summary>
        /// Every referenced control field must already hold an instance, or these assignments
        /// throw.
        /// </summary>
        private void InitializeComponentPart19()
		{
			this.gb_Waku_FFF.TabStop = false;
			this.gb_Waku_FFF.Text = "枠";

			this.chb_Hokyo2_FFF.AutoSize = true;
			this.chb_Hokyo2_FFF.Checked = true;
			this.chb_Hokyo2_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_Hokyo2_FFF.Location = new System.Drawing.Point(120, 151); 
			this.chb_Hokyo2_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.chb_Hokyo2_FFF.Name = "chb_Hokyo2_FFF";
			this.chb_Hokyo2_FFF.Size = new System.Drawing.Size(50, 19); 
			this.chb_Hokyo2_FFF.TabIndex = 21;
			this.chb_Hokyo2_FFF.Text = "表示";
			this.chb_Hokyo2_FFF.UseVisualStyleBackColor = true;

			this.chb_Hokyo1_FFF.AutoSize = true;
			this.chb_Hokyo1_FFF.Checked = true;
			this.chb_Hokyo1_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_Hokyo1_FFF.Location = new System.Drawing.Point(120, 119); 
			this.chb_Hokyo1_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.chb_Hokyo1_FFF.Name = "chb_Hokyo1_FFF";
			this.chb_Hokyo1_FFF.Size = new System.Drawing.Size(50, 19); 
			this.chb_Hokyo1_FFF.TabIndex = 16;
			this.chb_Hokyo1_FFF.Text = "表示";
			this.chb_Hokyo1_FFF.UseVisualStyleBackColor = true;

			this.chb_Hei_FFF.AutoSize = true;
			this.chb_Hei_FFF.Checked = true;
			this.chb_Hei_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_Hei_FFF.Location = new System.Drawing.Point(120, 86); 
			this.chb_Hei_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.chb_Hei_FFF.Name = "chb_Hei_FFF";
			this.chb_Hei_FFF.Size = new System.Drawing.Size(50, 19); 
			this.chb_Hei_FFF.TabIndex = 11;
			this.chb_Hei_FFF.Text = "表示";
			this.chb_Hei_FFF.UseVisualStyleBackColor = true;

			this.chb_Ritu_FFF.AutoSize = true;
			this.chb_Ritu_FFF.Checked = true;
			this.chb_Ritu_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_Ritu_FFF.Location = new System.Drawing.Point(120, 54); 
			this.chb_Ritu_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.chb_Ritu_FFF.Name = "chb_Ritu_FFF";
			this.chb_Ritu_FFF.Size = new System.Drawing.Size(50, 19); 
			this.chb_Ritu_FFF.TabIndex = 6;
			this.chb_Ritu_FFF.Text = "表示";
			this.chb_Ritu_FFF.UseVisualStyleBackColor = true;

			this.chb_Fugo_FFF.AutoSize = true;
			this.chb_Fugo_FFF.Checked = true;
			this.chb_Fugo_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_Fugo_FFF.Location = new System.Drawing.Point(120, 22); 
			this.chb_Fugo_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.chb_Fugo_FFF.Name = "chb_Fugo_FFF";
			this.chb_Fugo_FFF.Size = new System.Drawing.Size(50, 19); 
			this.chb_Fugo_FFF.TabIndex = 1;
			this.chb_Fugo_FFF.Text = "表示";
			this.chb_Fugo_FFF.UseVisualStyleBackColor = true;

			this.lb_Hokyo2_FFF4.AutoSize = true;
			this.lb_Hokyo2_FFF4.Location = new System.Drawing.Point(326, 159); 
			this.lb_Hokyo2_FFF4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hokyo2_FFF4.Name = "lb_Hokyo2_FFF4";
			this.lb_Hokyo2_FFF4.Size = new System.Drawing.Size(35, 15); 
			this.lb_Hokyo2_FFF4.TabIndex = 24;
			this.lb_Hokyo2_FFF4.Text = "[mm]";

			this.lb_Hokyo1_FFF4.AutoSize = true;
			this.lb_Hokyo1_FFF4.Location = new System.Drawing.Point(326, 126); 
			this.lb_Hokyo1_FFF4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hokyo1_FFF4.Name = "lb_Hokyo1_FFF4";
			this.lb_Hokyo1_FFF4.Size = new System.Drawing.Size(35, 15); 
			this.lb_Hokyo1_FFF4.TabIndex = 19;
			this.lb_Hokyo1_FFF4.Text = "[mm]";

			this.lb_Hei_FFF3.AutoSize = true;
			this.lb_Hei_FFF3.Location = new System.Drawing.Point(326, 94); 
			this.lb_Hei_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hei_FFF3.Name = "lb_Hei_FFF3";
			this.lb_Hei_FFF3.Size = new System.Drawing.Size(35, 15); 
			this.lb_Hei_FFF3.TabIndex = 14;
			this.lb_Hei_FFF3.Text = "[mm]";

			this.lb_Ritu_FFF3.AutoSize = true;
			this.lb_Ritu_FFF3.Location = new System.Drawing.Point(326, 61); 
			this.lb_Ritu_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Ritu_FFF3.Name = "lb_Ritu_FFF3";
			this.lb_Ritu_FFF3.Size = new System.Drawing.Size(35, 15); 
			this.lb_Ritu_FFF3.TabIndex = 9;
			this.lb_Ritu_FFF3.Text = "[mm]";

			this.lb_Fugo_FFF3.AutoSize = true;
			this.lb_Fugo_FFF3.Location = new System.Drawing.Point(326, 30); 
			this.lb_Fugo_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Fugo_FFF3.Name = "lb_Fugo_FFF3";
			this.lb_Fugo_FFF3.Size = new System.Drawing.Size(35, 15); 
			this.lb_Fugo_FFF3.TabIndex = 4;
			this.lb_Fugo_FFF3.Text = "[mm]";

			this.lb_Hokyo2_FFF3.AutoSize = true;
			this.lb_Hokyo2_FFF3.Location = new System.Drawing.Point(206, 154); 
			this.lb_Hokyo2_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hokyo2_FFF3.Name = "lb_Hokyo2_FFF3";
			this.lb_Hokyo2_FFF3.Size = new System.Drawing.Size(27, 15); 
			this.lb_Hokyo2_FFF3.TabIndex = 22;
			this.lb_Hokyo2_FFF3.Text = "高さ";

			this.nud_H_Hokyo2_FFF.Location = new System.Drawing.Point(250, 150); 
			this.nud_H_Hokyo2_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.nud_H_Hokyo2_FFF.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_H_Hokyo2_FFF.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_H_Hokyo2_FFF.Name = "nud_H_Hokyo2_FFF";
			this.nud_H_Hokyo2_FFF.Size = new System.Drawing.Size(69, 23); 
			this.nud_H_Hokyo2_FFF.TabIndex = 23;
			this.nud_H_Hokyo2_FFF.Value = new decimal(new int[] {
			50,
			0,
			0,
			0});

			this.lb_Hokyo1_FFF3.AutoSize = true;
			this.lb_Hokyo1_FFF3.Location = new System.Drawing.Point(206, 121); 
			this.lb_Hokyo1_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hokyo1_FFF3.Name = "lb_Hokyo1_FFF3";
			this.lb_Hokyo1_FFF3.Size = new System.Drawing.Size(27, 15); 
			this.lb_Hokyo1_FFF3.TabIndex = 17;
			this.lb_Hokyo1_FFF3.Text = "高さ";

			this.nud_H_Hokyo1_FFF.Location = new System.Drawing.Point(250, 118); 
			this.nud_H_Hokyo1_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.nud_H_Hokyo1_FFF.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_H_Hokyo1_FFF.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_H_Hokyo1_FFF.Name = "nud_H_Hokyo1_FFF";
			this.nud_H_Hokyo1_FFF.Size = new System.Drawing.Size(69, 23); 
			this.nud_H_Hokyo1_FFF.TabIndex = 18;
			this.nud_H_Hokyo1_FFF.Value = new decimal(new int[] {
			50,
			0,
			0,
			0});

			this.lb_Hei_FFF2.AutoSize = true;
			this.lb_Hei_FFF2.Location = new System.Drawing.Point(206, 89); 
			this.lb_Hei_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hei_FFF2.Name = "lb_Hei_FFF2";
			this.lb_Hei_FFF2.Size = new System.Drawing.Size(27, 15); 
			this.lb_Hei_FFF2.TabIndex = 12;
			this.lb_Hei_FFF2.Text = "高さ";

			this.lb_Ritu_FFF2.AutoSize = true;
			this.lb_Ritu_FFF2.Location = new System.Drawing.Point(206, 56); 
			this.lb_Ritu_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Ritu_FFF2.Name = "lb_Ritu_FFF2";
			this.lb_Ritu_FFF2.Size = new System.Drawing.Size(27, 15); 
			this.lb_Ritu_FFF2.TabIndex = 7;
			this.lb_Ritu_FFF2.Text = "高さ";

			this.lb_Fugo_FFF2.AutoSize = true;
			this.lb_Fugo_FFF2.Location = new System.Drawing.Point(206, 25); 
			this.lb_Fugo_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Fugo_FFF2.Name = "lb_Fugo_FFF2";
			this.lb_Fugo_FFF2.Size = new System.Drawing.Size(27, 15); 
			this.lb_Fugo_FFF2.TabIndex = 2;
			this.lb_Fugo_FFF2.Text = "高さ";

			this.nud_H_Hei_FFF.Location = new System.Drawing.Point(250, 85); 
			this.nud_H_Hei_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.nud_H_Hei_FFF.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_H_Hei_FFF.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_H_Hei_FFF.Name = "nud_H_Hei_FFF";
			this.nud_H_Hei_FFF.Size = new System.Drawing.Size(69, 23); 
			this.nud_H_Hei_FFF.TabIndex = 13;
			this.nud_H_Hei_FFF.Value = new decimal(new int[] {
			50,
			0,
			0,
			0});

			this.nud_H_Ritu_FFF.Location = new System.Drawing.Point(250, 52); 
			this.nud_H_Ritu_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.nud_H_Ritu_FFF.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_H_Ritu_FFF.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_H_Ritu_FFF.Name = "nud_H_Ritu_FFF";
			this.nud_H_Ritu_FFF.Size = new System.Drawing.Size(69, 23); 
			this.nud_H_Ritu_FFF.TabIndex = 8;
			this.nud_H_Ritu_FFF.Value = new decimal(new int[] {
			60,
			0,
			0,
			0});

			this.nud_H_Fugo_FFF.Location = new System.Drawing.Point(250, 21); 
			this.nud_H_Fugo_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.nud_H_Fugo_FFF.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_H_Fugo_FFF.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_H_Fugo_FFF.Name = "nud_H_Fugo_FFF";
			this.nud_H_Fugo_FFF.Size = new System.Drawing.Size(69, 23); 
			this.nud_H_Fugo_FFF.TabIndex = 3;
			this.nud_H_Fugo_FFF.Value = new decimal(new int[] {
			10,
			0,
			0,
			0});

			this.lb_Hokyo2_FFF1.AutoSize = true;
			this.lb_Hokyo2_FFF1.Location = new System.Drawing.Point(19, 154); 
			this.lb_Hokyo2_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hokyo2_FFF1.Name = "lb_Hokyo2_FFF1";
			this.lb_Hokyo2_FFF1.Size = new System.Drawing.Size(81, 15); 
			this.lb_Hokyo2_FFF1.TabIndex = 20;
			this.lb_Hokyo2_FFF1.Text = "杭頭廻り平面2";

			this.lb_Hokyo1_FFF1.AutoSize = true;
			this.lb_Hokyo1_FFF1.Location = new System.Drawing.Point(19, 121); 
			this.lb_Hokyo1_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hokyo1_FFF1.Name = "lb_Hokyo1_FFF1";
			this.lb_Hokyo1_FFF1.Size = new System.Drawing.Size(81, 15); 
			this.lb_Hokyo1_FFF1.TabIndex = 15;
			this.lb_Hokyo1_FFF1.Text = "杭頭廻り平面1";

			this.lb_Hei_FFF1.AutoSize = true;
			this.lb_Hei_FFF1.Location = new System.Drawing.Point(79, 89); 
			this.lb_Hei_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Hei_FFF1.Name = "lb_Hei_FFF1";
			this.lb_Hei_FFF1.Size = new System.Drawing.Size(31, 15); 
			this.lb_Hei_FFF1.TabIndex = 10;
			this.lb_Hei_FFF1.Text = "平面";

			this.lb_Ritu_FFF1.AutoSize = true;
			this.lb_Ritu_FFF1.Location = new System.Drawing.Point(79, 56); 
			this.lb_Ritu_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Ritu_FFF1.Name = "lb_Ritu_FFF1";
			this.lb_Ritu_FFF1.Size = new System.Drawing.Size(31, 15); 
			this.lb_Ritu_FFF1.TabIndex = 5;
			this.lb_Ritu_FFF1.Text = "立面";

			this.lb_Fugo_FFF1.AutoSize = true;
			this.lb_Fugo_FFF1.Location = new System.Drawing.Point(79, 25); 
			this.lb_Fugo_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Fugo_FFF1.Name = "lb_Fugo_FFF1";
			this.lb_Fugo_FFF1.Size = new System.Drawing.Size(31, 15); 
			this.lb_Fugo_FFF1.TabIndex = 0;
			this.lb_Fugo_FFF1.Text = "符号";

			this.gb_Title_FFF.Controls.Add(this.lb_Title_FFF2);
			this.gb_Title_FFF.Controls.Add(this.nud_W_Title_FFF);
			this.gb_Title_FFF.Controls.Add(this.lb_Title_FFF1);
			this.gb_Title_FFF.Controls.Add(this.lb_Title_FFF4);
			this.gb_Title_FFF.Controls.Add(this.nud_H_Title_FFF);
			this.gb_Title_FFF.Controls.Add(this.lb_Title_FFF3);

			this.gb_Title_FFF.Location = new System.Drawing.Point(4, 4);
			this.gb_Title_FFF.Margin = new System.Windows.Forms.Padding(4); 
			this.gb_Title_FFF.Name = "gb_Title_FFF";
			this.gb_Title_FFF.Padding = new System.Windows.Forms.Padding(4); 
			this.gb_Title_FFF.Size = new System.Drawing.Size(373, 52); 
			this.gb_Title_FFF.TabIndex = 0;
			this.gb_Title_FFF.TabStop = false;
			this.gb_Title_FFF.Text = "タイトル";

			this.lb_Title_FFF2.AutoSize = true;
			this.lb_Title_FFF2.Location = new System.Drawing.Point(152, 30); 
			this.lb_Title_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Title_FFF2.Name = "lb_Title_FFF2";
			this.lb_Title_FFF2.Size = new System.Drawing.Size(35, 15); 
			this.lb_Title_FFF2.TabIndex = 2;
			this.lb_Title_FFF2.Text = "[mm]";

			this.nud_W_Title_FFF.Location = new System.Drawing.Point(76, 21); 
			this.nud_W_Title_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.nud_W_Title_FFF.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_W_Title_FFF.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_W_Title_FFF.Name = "nud_W_Title_FFF";
			this.nud_W_Title_FFF.Size = new System.Drawing.Size(69, 23); 
			this.nud_W_Title_FFF.TabIndex = 1;
			this.nud_W_Title_FFF.Value = new decimal(new int[] {
			150,
			0,
			0,
			0});

			this.lb_Title_FFF1.AutoSize = true;
			this.lb_Title_FFF1.Location = new System.Drawing.Point(44, 25); 
			this.lb_Title_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Title_FFF1.Name = "lb_Title_FFF1";
			this.lb_Title_FFF1.Size = new System.Drawing.Size(19, 15); 
			this.lb_Title_FFF1.TabIndex = 0;
			this.lb_Title_FFF1.Text = "幅";

			this.lb_Title_FFF4.AutoSize = true;
			this.lb_Title_FFF4.Location = new System.Drawing.Point(326, 30); 
			this.lb_Title_FFF4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Title_FFF4.Name = "lb_Title_FFF4";
			this.lb_Title_FFF4.Size = new System.Drawing.Size(35, 15); 
			this.lb_Title_FFF4.TabIndex = 5;
			this.lb_Title_FFF4.Text = "[mm]";

			this.nud_H_Title_FFF.Location = new System.Drawing.Point(250, 21); 
			this.nud_H_Title_FFF.Margin = new System.Windows.Forms.Padding(4);
			this.nud_H_Title_FFF.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_H_Title_FFF.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_H_Title_FFF.Name = "nud_H_Title_FFF";
			this.nud_H_Title_FFF.Size = new System.Drawing.Size(69, 23); 
			this.nud_H_Title_FFF.TabIndex = 4;
			this.nud_H_Title_FFF.Value = new decimal(new int[] {
			30,
			0,
			0,
			0});

			this.lb_Title_FFF3.AutoSize = true;
			this.lb_Title_FFF3.Location = new System.Drawing.Point(206, 25); 
			this.lb_Title_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Title_FFF3.Name = "lb_Title_FFF3";
			this.lb_Title_FFF3.Size = new System.Drawing.Size(27, 15); 
			this.lb_Title_FFF3.TabIndex = 3;
			this.lb_Title_FFF3.Text = "高さ";

			//
			// tabPageRCSS
			//
			this.tabPageRCSS.Controls.Add(this.gb_Akisun_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Sendan_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Option_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Yose_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_NoData_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Same_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Scale_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Sunpo_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Waku_RCSS);
			this.tabPageRCSS.Controls.Add(this.gb_Title_RCSS);
			this.tabPageRCSS.Location = new System.Drawing.Point(4, 24); 
			this.tabPageRCSS.Margin = new System.Windows.Forms.Padding(4); 
			this.tabPageRCSS.Name = "tabPageRCSS";
			this.tabPageRCSS.Padding = new System.Windows.Forms.Padding(4); 
			this.tabPageRCSS.Size = new System.Drawing.Size(794, 790); 
			this.tabPageRCSS.TabIndex = 13;
			this.tabPageRCSS.Text = "RCSS";
			this.tabPageRCSS.UseVisualStyleBackColor = true;

			//
			//gb_Akisun_RCSS
			//
			this.gb_Akisun_RCSS.Controls.Add(this.nud_Akisun_RCSS);

			this.gb_Akisun_RCSS.Location = new System.Drawing.Point(416, 369); 
			this.gb_Akisun_RCSS.Margin = new System.Windows.Forms.Padding(4); 
			this.gb_Akisun_RCSS.Name = "gb_Akisun_RCSS";
			this.gb_Akisun_RCSS.Padding = new System.Windows.Forms.Padding(4); 
			this.gb_Akisun_RCSS.Size = new System.Drawing.Size(387, 52); 
			this.gb_Akisun_RCSS.TabIndex = 10;
			this.gb_Akisun_RCSS.TabStop = false;
			this.gb_Akisun_RCSS.Text = "コーナー主筋の鉄筋間隔";

			this.nud_Akisun_RCSS.Location = new System.Drawing.Point(280, 20);
			this.nud_Akisun_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.nud_Akisun_RCSS.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_Akisun_RCSS.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_Akisun_RCSS.Name = "nud_Akisun_RCSS";
			this.nud_Akisun_RCSS.Size = new System.Drawing.Size(69, 23);
			this.nud_Akisun_RCSS.TabIndex = 32;
			this.nud_Akisun_RCSS.Value = new decimal(new int[] {
			10,
			0,
			0,
			0});

			//
			// gb_Sendan_RCSS
			//
			this.gb_Sendan_RCSS.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right))));
			this.gb_Sendan_RCSS.Controls.Add(this.rb_Sendan2_RCSS);
			this.gb_Sendan_RCSS.Controls.Add(this.rb_Sendan0_RCSS);
			this.gb_Sendan_RCSS.Controls.Add(this.rb_Sendan1_RCSS);
			this.gb_Sendan_RCSS.Location = new System.Drawing.Point(416, 306);
			this.gb_Sendan_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.gb_Sendan_RCSS.Name = "gb_Sendan_RCSS";
			this.gb_Sendan_RCSS.Padding = new System.Windows.Forms.Padding(4);
			this.gb_Sendan_RCSS.Size = new System.Drawing.Size(368, 52);
			this.gb_Sendan_RCSS.TabIndex = 9;
			this.gb_Sendan_RCSS.TabStop = false;
			this.gb_Sendan_RCSS.Text = "剪断補強本数表記";
			//
			// rb_Sendan2_RCSS
			//
			this.rb_Sendan2_RCSS.AutoSize = true;
			this.rb_Sendan2_RCSS.Location = new System.Drawing.Point(233, 22);
			this.rb_Sendan2_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Sendan2_RCSS.Name = "rb_Sendan2_RCSS";
			this.rb_Sendan2_RCSS.Size = new System.Drawing.Size(87, 19);
			this.rb_Sendan2_RCSS.TabIndex = 3;
			this.rb_Sendan2_RCSS.Text = "記号 + 数字";
			this.rb_Sendan2_RCSS.UseVisualStyleBackColor = true;

			//
			// rb_Sendan0_RCSS
			//
			this.rb_Sendan0_RCSS.AutoSize = true;
			this.rb_Sendan0_RCSS.Location = new System.Drawing.Point(16, 22);
			this.rb_Sendan0_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Sendan0_RCSS.Name = "rb_Sendan0_RCSS";
			this.rb_Sendan0_RCSS.Size = new System.Drawing.Size(49, 19);
			this.rb_Sendan0_RCSS.TabIndex = 2;
			this.rb_Sendan0_RCSS.Text = "数字";
			this.rb_Sendan0_RCSS.UseVisualStyleBackColor = true;
			//
			// rb_Sendan1_RCSS
			//
			this.rb_Sendan1_RCSS.AutoSize = true;
			this.rb_Sendan1_RCSS.Checked = true;
			this.rb_Sendan1_RCSS.Location = new System.Drawing.Point(128, 22);
			this.rb_Sendan1_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Sendan1_RCSS.Name = "rb_Sendan1_RCSS";
			this.rb_Sendan1_RCSS.Size = new System.Drawing.Size(49, 19);
			this.rb_Sendan1_RCSS.TabIndex = 0;
			this.rb_Sendan1_RCSS.TabStop = true;
			this.rb_Sendan1_RCSS.Text = "記号";
			this.rb_Sendan1_RCSS.UseVisualStyleBackColor = true;

			this.gb_Option_RCSS.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right))));
			this.gb_Option_RCSS.Controls.Add(this.chb_Panel_RCSS);
			this.gb_Option_RCSS.Controls.Add(this.lb_Panel_RCSS3);
			this.gb_Option_RCSS.Controls.Add(this.lb_Panel_RCSS2);
			this.gb_Option_RCSS.Controls.Add(this.nud_H_Panel_RCSS);
			this.gb_Option_RCSS.Controls.Add(this.lb_Panel_RCSS1);
			this.gb_Option_RCSS.Location = new System.Drawing.Point(416, 244); 
			this.gb_Option_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.gb_Option_RCSS.Name = "gb_Option_RCSS";
			this.gb_Option_RCSS.Padding = new System.Windows.Forms.Padding(4); 
			this.gb_Option_RCSS.Size = new System.Drawing.Size(372, 52); 
			this.gb_Option_RCSS.TabIndex = 8;
			this.gb_Option_RCSS.TabStop = false;
			this.gb_Option_RCSS.Text = "オプション";
			//
			// chb_Panel_RCSS
			//
			this.chb_Panel_RCSS.AutoSize = true;
			this.chb_Panel_RCSS.Checked = true;
			this.chb_Panel_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_Panel_RCSS.Location = new System.Drawing.Point(77, 25); 
			this.chb_Panel_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.chb_Panel_RCSS.Name = "chb_Panel_RCSS";
			this.chb_Panel_RCSS.Size = new System.Drawing.Size(50, 19); 
			this.chb_Panel_RCSS.TabIndex = 51;
			this.chb_Panel_RCSS.Text = "表示";
			this.chb_Panel_RCSS.UseVisualStyleBackColor = true;
			//
			// lb_Panel_RCSS3
			//
			this.lb_Panel_RCSS3.AutoSize = true;
			this.lb_Panel_RCSS3.Location = new System.Drawing.Point(337, 28); 
			this.lb_Panel_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Panel_RCSS3.Name = "lb_Panel_RCSS3";
			this.lb_Panel_RCSS3.Size = new System.Drawing.Size(35, 15); 
			this.lb_Panel_RCSS3.TabIndex = 54;
			this.lb_Panel_RCSS3.Text = "[mm]";
			//
			// lb_Panel_RCSS2
			//
			this.lb_Panel_RCSS2.AutoSize = true;
			this.lb_Panel_RCSS2.Location = new System.Drawing.Point(222, 28);
			this.lb_Panel_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Panel_RCSS2.Name = "lb_Panel_RCSS2";
			this.lb_Panel_RCSS2.Size = new System.Drawing.Size(27, 15);
			this.lb_Panel_RCSS2.TabIndex = 53;
			this.lb_Panel_RCSS2.Text = "高さ";
			//
			// nud_H_Panel_RCSS
			//
			this.nud_H_Panel_RCSS.Location = new System.Drawing.Point(261, 22);
			this.nud_H_Panel_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.nud_H_Panel_RCSS.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_H_Panel_RCSS.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_H_Panel_RCSS.Name = "nud_H_Panel_RCSS";
			this.nud_H_Panel_RCSS.Size = new System.Drawing.Size(69, 23);
			this.nud_H_Panel_RCSS.TabIndex = 52;
			this.nud_H_Panel_RCSS.Value = new decimal(new int[] {
			10,
			0,
			0,
			0});
			//
			//lb_Panel_RCSS1
			//
			this.lb_Panel_RCSS1.AutoSize = true;
			this.lb_Panel_RCSS1.Location = new System.Drawing.Point(7, 25); 
			this.lb_Panel_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Panel_RCSS1.Name = "lb_Panel_RCSS1";
			this.lb_Panel_RCSS1.Size = new System.Drawing.Size(31, 15); 
			this.lb_Panel_RCSS1.TabIndex = 50;
			this.lb_Panel_RCSS1.Text = "仕口";


			//
			// gb_Yose_RCSS
			//
			this.gb_Yose_RCSS.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right))));
			this.gb_Yose_RCSS.Controls.Add(this.rb_Yose2_RCSS);
			this.gb_Yose_RCSS.Controls.Add(this.rb_Yose1_RCSS);
			this.gb_Yose_RCSS.Location = new System.Drawing.Point(416, 184); 
			this.gb_Yose_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.gb_Yose_RCSS.Name = "gb_Yose_RCSS";
			this.gb_Yose_RCSS.Padding = new System.Windows.Forms.Padding(4); 
			this.gb_Yose_RCSS.Size = new System.Drawing.Size(368, 52); 
			this.gb_Yose_RCSS.TabIndex = 7;
			this.gb_Yose_RCSS.TabStop = false;
			this.gb_Yose_RCSS.Text = "寄筋マーク";
			//
			// rb_Yose2_RCSS
			//
			this.rb_Yose2_RCSS.AutoSize = true;
			this.rb_Yose2_RCSS.Location = new System.Drawing.Point(226, 22);
			this.rb_Yose2_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Yose2_RCSS.Name = "rb_Yose2_RCSS";
			this.rb_Yose2_RCSS.Size = new System.Drawing.Size(77, 19);
			this.rb_Yose2_RCSS.TabIndex = 2;
			this.rb_Yose2_RCSS.Text = "表示しない";
			this.rb_Yose2_RCSS.UseVisualStyleBackColor = true;


			//
			// rb_Yose1_RCSS
			//
			this.rb_Yose1_RCSS.AutoSize = true;
			this.rb_Yose1_RCSS.Checked = true;
			this.rb_Yose1_RCSS.Location = new System.Drawing.Point(7, 22);
			this.rb_Yose1_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Yose1_RCSS.Name = "rb_Yose1_RCSS";
			this.rb_Yose1_RCSS.Size = new System.Drawing.Size(68, 19);
			this.rb_Yose1_RCSS.TabIndex = 0;
			this.rb_Yose1_RCSS.TabStop = true;
			this.rb_Yose1_RCSS.Text = "表示する";
			this.rb_Yose1_RCSS.UseVisualStyleBackColor = true;
			//
			// gb_NoData_RCSS
			//
			this.gb_NoData_RCSS.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right))));
			this.gb_NoData_RCSS.Controls.Add(this.rb_NoData3_RCSS);
			this.gb_NoData_RCSS.Controls.Add(this.rb_NoData4_RCSS);
			this.gb_NoData_RCSS.Controls.Add(this.rb_NoData2_RCSS);
			this.gb_NoData_RCSS.Controls.Add(this.rb_NoData1_RCSS);
			this.gb_NoData_RCSS.Location = new System.Drawing.Point(416, 124); 
			this.gb_NoData_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.gb_NoData_RCSS.Name = "gb_NoData_RCSS";
			this.gb_NoData_RCSS.Padding = new System.Windows.Forms.Padding(4); 
			this.gb_NoData_RCSS.Size = new System.Drawing.Size(380, 52); 
			this.gb_NoData_RCSS.TabIndex = 6;
			this.gb_NoData_RCSS.TabStop = false;
			this.gb_NoData_RCSS.Text = "データ無し";
			//
			// rb_NoData3_RCSS
			//
			this.rb_NoData3_RCSS.AutoSize = true;
			this.rb_NoData3_RCSS.Location = new System.Drawing.Point(195, 22);
			this.rb_NoData3_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_NoData3_RCSS.Name = "rb_NoData3_RCSS";
			this.rb_NoData3_RCSS.Size = new System.Drawing.Size(99, 19);
			this.rb_NoData3_RCSS.TabIndex = 3;
			this.rb_NoData3_RCSS.Text = "斜線(右上がり)";
			this.rb_NoData3_RCSS.UseVisualStyleBackColor = true;
			//
			// rb_NoData4_RCSS
			//
			this.rb_NoData4_RCSS.AutoSize = true;
			this.rb_NoData4_RCSS.Location = new System.Drawing.Point(313, 22);
			this.rb_NoData4_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_NoData4_RCSS.Name = "rb_NoData4_RCSS";
			this.rb_NoData4_RCSS.Size = new System.Drawing.Size(49, 19);
			this.rb_NoData4_RCSS.TabIndex = 2;
			this.rb_NoData4_RCSS.Text = "横線";
			this.rb_NoData4_RCSS.UseVisualStyleBackColor = true;
			//
			// rb_NoData2_RCSS
			//
			this.rb_NoData2_RCSS.AutoSize = true;
			this.rb_NoData2_RCSS.Location = new System.Drawing.Point(77, 22);
			this.rb_NoData2_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_NoData2_RCSS.Name = "rb_NoData2_RCSS";
			this.rb_NoData2_RCSS.Size = new System.Drawing.Size(99, 19);
			this.rb_NoData2_RCSS.TabIndex = 1;
			this.rb_NoData2_RCSS.Text = "斜線(右下がり)";
			this.rb_NoData2_RCSS.UseVisualStyleBackColor = true;
			//
			// rb_NoData1_RCSS
			//
			this.rb_NoData1_RCSS.AutoSize = true;
			this.rb_NoData1_RCSS.Checked = true;
			this.rb_NoData1_RCSS.Location = new System.Drawing.Point(7, 22);
			this.rb_NoData1_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_NoData1_RCSS.Name = "rb_NoData1_RCSS";
			this.rb_NoData1_RCSS.Size = new System.Drawing.Size(60, 19);
			this.rb_NoData1_RCSS.TabIndex = 0;
			this.rb_NoData1_RCSS.TabStop = true;
			this.rb_NoData1_RCSS.Text = "ブランク";
			this.rb_NoData1_RCSS.UseVisualStyleBackColor = true;
			//
			// gb_Same_RCSS
			//
			this.gb_Same_RCSS.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right))));
			this.gb_Same_RCSS.Controls.Add(this.tb_Same_RCSS);
			this.gb_Same_RCSS.Controls.Add(this.rb_Same3_RCSS);
			this.gb_Same_RCSS.Controls.Add(this.rb_Same2_RCSS);
			this.gb_Same_RCSS.Controls.Add(this.rb_Same1_RCSS);
			this.gb_Same_RCSS.Location = new System.Drawing.Point(416, 64); 
			this.gb_Same_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.gb_Same_RCSS.Name = "gb_Same_RCSS";
			this.gb_Same_RCSS.Padding = new System.Windows.Forms.Padding(4); 
			this.gb_Same_RCSS.Size = new System.Drawing.Size(479, 52); 
			this.gb_Same_RCSS.TabIndex = 5;
			this.gb_Same_RCSS.TabStop = false;
			this.gb_Same_RCSS.Text = "上階と同じ場合";
			//
			// tb_Same_RCSS
			//
			this.tb_Same_RCSS.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
			this.tb_Same_RCSS.Location = new System.Drawing.Point(330, 19);
			this.tb_Same_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.tb_Same_RCSS.Name = "tb_Same_RCSS";
			this.tb_Same_RCSS.Size = new System.Drawing.Size(68, 23);
			this.tb_Same_RCSS.TabIndex = 3;
			this.tb_Same_RCSS.Text = "↑";
			//
			// rb_Same3_RCSS
			//
			this.rb_Same3_RCSS.AutoSize = true;
			this.rb_Same3_RCSS.Location = new System.Drawing.Point(226, 22);
			this.rb_Same3_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Same3_RCSS.Name = "rb_Same3_RCSS";
			this.rb_Same3_RCSS.Size = new System.Drawing.Size(85, 19);
			this.rb_Same3_RCSS.TabIndex = 2;
			this.rb_Same3_RCSS.Text = "断面枠記号";
			this.rb_Same3_RCSS.UseVisualStyleBackColor = true;
			this.rb_Same3_RCSS.CheckedChanged += new System.EventHandler(this.rb_Same3_RCSS_CheckedChanged);
			//
			// rb_Same2_RCSS
			//
			this.rb_Same2_RCSS.AutoSize = true;
			this.rb_Same2_RCSS.Location = new System.Drawing.Point(103, 22);
			this.rb_Same2_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Same2_RCSS.Name = "rb_Same2_RCSS";
			this.rb_Same2_RCSS.Size = new System.Drawing.Size(102, 19);
			this.rb_Same2_RCSS.TabIndex = 1;
			this.rb_Same2_RCSS.Text = "同上で省略する";
			this.rb_Same2_RCSS.UseVisualStyleBackColor = true;
			//
			// rb_Same1_RCSS
			//
			this.rb_Same1_RCSS.AutoSize = true;
			this.rb_Same1_RCSS.Checked = true;
			this.rb_Same1_RCSS.Location = new System.Drawing.Point(7, 22);
			this.rb_Same1_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.rb_Same1_RCSS.Name = "rb_Same1_RCSS";
			this.rb_Same1_RCSS.Size = new System.Drawing.Size(77, 19);
			this.rb_Same1_RCSS.TabIndex = 0;
			this.rb_Same1_RCSS.TabStop = true;
			this.rb_Same1_RCSS.Text = "省略しない";
			this.rb_Same1_RCSS.UseVisualStyleBackColor = true;
			//
			// gb_Scale_RCSS
			//
			this.gb_Scale_RCSS.Controls.Add(this.nud_Scale_RCSS);
			this.gb_Scale_RCSS.Controls.Add(this.lb_Scale_RCSS);
			this.gb_Scale_RCSS.Location = new System.Drawing.Point(416, 4); 
			this.gb_Scale_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.gb_Scale_RCSS.Name = "gb_Scale_RCSS";
			this.gb_Scale_RCSS.Padding = new System.Windows.Forms.Padding(4);
			this.gb_Scale_RCSS.Size = new System.Drawing.Size(387, 52);
			this.gb_Scale_RCSS.TabIndex = 4;
			this.gb_Scale_RCSS.TabStop = false;
			this.gb_Scale_RCSS.Text = "断面図尺度";
			//
			// nud_Scale_RCSS
			//
			this.nud_Scale_RCSS.Location = new System.Drawing.Point(280, 20);
			this.nud_Scale_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.nud_Scale_RCSS.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_Scale_RCSS.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_Scale_RCSS.Name = "nud_Scale_RCSS";
			this.nud_Scale_RCSS.Size = new System.Drawing.Size(69, 23);
			this.nud_Scale_RCSS.TabIndex = 32;
			this.nud_Scale_RCSS.Value = new decimal(new int[] {
			10,
			0,
			0,
			0});
			//
			// lb_Scale_RCSS
			//
			this.lb_Scale_RCSS.AutoSize = true;
			this.lb_Scale_RCSS.Location = new System.Drawing.Point(222, 24);
			this.lb_Scale_RCSS.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_Scale_RCSS.Name = "lb_Scale_RCSS";
			this.lb_Scale_RCSS.Size = new System.Drawing.Size(25, 15);
			this.lb_Scale_RCSS.TabIndex = 0;
			this.lb_Scale_RCSS.Text = "1：";
			//
			// gb_Sunpo_RCSS
			//
			this.gb_Sunpo_RCSS.Controls.Add(this.chb_R_Aki_RCSS);
			this.gb_Sunpo_RCSS.Controls.Add(this.chb_L_Aki_RCSS);
			this.gb_Sunpo_RCSS.Controls.Add(this.chb_D_Aki_RCSS);
			this.gb_Sunpo_RCSS.Controls.Add(this.chb_U_Aki_RCSS);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_LR_Aki_RCSS2);
			this.gb_Sunpo_RCSS.Controls.Add(this.nud_LR_Aki_RCSS);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_LR_Aki_RCSS1);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_R_Aki_RCSS1);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_L_Aki_RCSS1);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_D_Aki_RCSS1);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_UD_Aki_RCSS2);
			this.gb_Sunpo_RCSS.Controls.Add(this.nud_UD_Aki_RCSS);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_UD_Aki_RCSS1);
			this.gb_Sunpo_RCSS.Controls.Add(this.lb_U_Aki_RCSS1);
			this.gb_Sunpo_RCSS.Location = new System.Drawing.Point(4, 475); 
			this.gb_Sunpo_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.gb_Sunpo_RCSS.Name = "gb_Sunpo_RCSS";
			this.gb_Sunpo_RCSS.Padding = new System.Windows.Forms.Padding(4);
			this.gb_Sunpo_RCSS.Size = new System.Drawing.Size(406, 159);
			this.gb_Sunpo_RCSS.TabIndex = 3;
			this.gb_Sunpo_RCSS.TabStop = false;
			this.gb_Sunpo_RCSS.Text = "寸法線";
			//
			// chb_R_Aki_RCSS
			//
			this.chb_R_Aki_RCSS.AutoSize = true;
			this.chb_R_Aki_RCSS.Checked = true;
			this.chb_R_Aki_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_R_Aki_RCSS.Location = new System.Drawing.Point(89, 121); 
			this.chb_R_Aki_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.chb_R_Aki_RCSS.Name = "chb_R_Aki_RCSS";
			this.chb_R_Aki_RCSS.Size = new System.Drawing.Size(50, 19); 
			this.chb_R_Aki_RCSS.TabIndex = 69;
			this.chb_R_Aki_RCSS.Text = "表示";
			this.chb_R_Aki_RCSS.UseVisualStyleBackColor = true;
			//
			// chb_L_Aki_RCSS
			//
			this.chb_L_Aki_RCSS.AutoSize = true;
			this.chb_L_Aki_RCSS.Checked = true;
			this.chb_L_Aki_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_L_Aki_RCSS.Location = new System.Drawing.Point(89, 89); 
			this.chb_L_Aki_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.chb_L_Aki_RCSS.Name = "chb_L_Aki_RCSS";
			this.chb_L_Aki_RCSS.Size = new System.Drawing.Size(50, 19); 
			this.chb_L_Aki_RCSS.TabIndex = 68;
			this.chb_L_Aki_RCSS.Text = "表示";
			this.chb_L_Aki_RCSS.UseVisualStyleBackColor = true;
			//
			// chb_D_Aki_RCSS
			//
			this.chb_D_Aki_RCSS.AutoSize = true;
			this.chb_D_Aki_RCSS.Checked = true;
			this.chb_D_Aki_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_D_Aki_RCSS.Location = new System.Drawing.Point(89, 56); 
			this.chb_D_Aki_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.chb_D_Aki_RCSS.Name = "chb_D_Aki_RCSS";
			this.chb_D_Aki_RCSS.Size = new System.Drawing.Size(50, 19); 
			this.chb_D_Aki_RCSS.TabIndex = 67;
			this.chb_D_Aki_RCSS.Text = "表示";
			this.chb_D_Aki_RCSS.UseVisualStyleBackColor = true;
			//
			// chb_U_Aki_RCSS
			//
			this.chb_U_Aki_RCSS.AutoSize = true;
			this.chb_U_Aki_RCSS.Checked = true;
			this.chb_U_Aki_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
			this.chb_U_Aki_RCSS.Location = new System.Drawing.Point(89, 24); 
			this.chb_U_Aki_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.chb_U_Aki_RCSS.Name = "chb_U_Aki_RCSS";
			this.chb_U_Aki_RCSS.Size = new System.Drawing.Size(50, 19); 
			this.chb_U_Aki_RCSS.TabIndex = 66;
			this.chb_U_Aki_RCSS.Text = "表示";
			this.chb_U_Aki_RCSS.UseVisualStyleBackColor = true;
			//
			// lb_LR_Aki_RCSS2
			//
			this.lb_LR_Aki_RCSS2.AutoSize = true;
			this.lb_LR_Aki_RCSS2.Location = new System.Drawing.Point(364, 55);
			this.lb_LR_Aki_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_LR_Aki_RCSS2.Name = "lb_LR_Aki_RCSS2";
			this.lb_LR_Aki_RCSS2.Size = new System.Drawing.Size(35, 15); 
			this.lb_LR_Aki_RCSS2.TabIndex = 37;
			this.lb_LR_Aki_RCSS2.Text = "[mm]";
			//
			// nud_LR_Aki_RCSS
			//
			this.nud_LR_Aki_RCSS.Location = new System.Drawing.Point(301, 50);
			this.nud_LR_Aki_RCSS.Margin = new System.Windows.Forms.Padding(4);
			this.nud_LR_Aki_RCSS.Maximum = new decimal(new int[] {
			999,
			0,
			0,
			0});
			this.nud_LR_Aki_RCSS.Minimum = new decimal(new int[] {
			1,
			0,
			0,
			0});
			this.nud_LR_Aki_RCSS.Name = "nud_LR_Aki_RCSS";
			this.nud_LR_Aki_RCSS.Size = new System.Drawing.Size(56, 23);
			this.nud_LR_Aki_RCSS.TabIndex = 39;
			this.nud_LR_Aki_RCSS.Value = new decimal(new int[] {
			10,
			0,
			0,
			0});
			//
			// lb_LR_Aki_RCSS1
			//
			this.lb_LR_Aki_RCSS1.AutoSize = true;
			this.lb_LR_Aki_RCSS1.Location = new System.Drawing.Point(226, 55);
			this.lb_LR_Aki_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_LR_Aki_RCSS1.Name = "lb_LR_Aki_RCSS1";
			this.lb_LR_Aki_RCSS1.Size = new System.Drawing.Size(57, 15);
			this.lb_LR_Aki_RCSS1.TabIndex = 38;
			this.lb_LR_Aki_RCSS1.Text = "アキ(左右)";

			this.lb_R_Aki_RCSS1.AutoSize = true;
			this.lb_R_Aki_RCSS1.Location = new System.Drawing.Point(19, 121); 
			this.lb_R_Aki_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
			this.lb_R_Aki_RCSS1.Name = "lb_R_Aki_RCSS1";
			this.lb_R_Aki_RCSS1.Size = new System.Drawing.Size(51, 15); 
			this.lb_R_Aki_RCSS1.TabIndex = 36;
			this.lb_R_Aki_RCSS1.Text = "表示(右)";
			this.lb_L_Aki_RCSS1.AutoSize = true;
			this.lb_L_Aki_RCSS1.Location = new System.Drawing.Point(19, 89);
		}
    }
}
