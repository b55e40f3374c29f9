using System.Drawing;
using System.Windows.Forms;


namespace SectionListCommand
{
  partial class MainForm2
  {



    #region コンポーネント デザイナーで生成されたコード

    private void InitializeComponentPart16()
    {
      this.chb_Koumoku_SLA.Name = "chb_Koumoku_SLA";
      this.chb_Koumoku_SLA.Size = new System.Drawing.Size(50, 19);
      this.chb_Koumoku_SLA.TabIndex = 29;
      this.chb_Koumoku_SLA.Text = "表示";
      this.chb_Koumoku_SLA.UseVisualStyleBackColor = true;
      // 
      // lb_Bikou_SLA3
      // 
      this.lb_Bikou_SLA3.AutoSize = true;
      this.lb_Bikou_SLA3.Location = new System.Drawing.Point(349, 186);
      this.lb_Bikou_SLA3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Bikou_SLA3.Name = "lb_Bikou_SLA3";
      this.lb_Bikou_SLA3.Size = new System.Drawing.Size(35, 15);
      this.lb_Bikou_SLA3.TabIndex = 54;
      this.lb_Bikou_SLA3.Text = "[mm]";
      // 
      // lb_Rebar_SLA3
      // 
      this.lb_Rebar_SLA3.AutoSize = true;
      this.lb_Rebar_SLA3.Location = new System.Drawing.Point(349, 154);
      this.lb_Rebar_SLA3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Rebar_SLA3.Name = "lb_Rebar_SLA3";
      this.lb_Rebar_SLA3.Size = new System.Drawing.Size(35, 15);
      this.lb_Rebar_SLA3.TabIndex = 53;
      this.lb_Rebar_SLA3.Text = "[mm]";
      // 
      // lb_Depth_SLA3
      // 
      this.lb_Depth_SLA3.AutoSize = true;
      this.lb_Depth_SLA3.Location = new System.Drawing.Point(349, 89);
      this.lb_Depth_SLA3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Depth_SLA3.Name = "lb_Depth_SLA3";
      this.lb_Depth_SLA3.Size = new System.Drawing.Size(35, 15);
      this.lb_Depth_SLA3.TabIndex = 51;
      this.lb_Depth_SLA3.Text = "[mm]";
      // 
      // lb_Fugo_SLA3
      // 
      this.lb_Fugo_SLA3.AutoSize = true;
      this.lb_Fugo_SLA3.Location = new System.Drawing.Point(349, 56);
      this.lb_Fugo_SLA3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Fugo_SLA3.Name = "lb_Fugo_SLA3";
      this.lb_Fugo_SLA3.Size = new System.Drawing.Size(35, 15);
      this.lb_Fugo_SLA3.TabIndex = 50;
      this.lb_Fugo_SLA3.Text = "[mm]";
      // 
      // lb_Koumoku_SLA3
      // 
      this.lb_Koumoku_SLA3.AutoSize = true;
      this.lb_Koumoku_SLA3.Location = new System.Drawing.Point(349, 24);
      this.lb_Koumoku_SLA3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Koumoku_SLA3.Name = "lb_Koumoku_SLA3";
      this.lb_Koumoku_SLA3.Size = new System.Drawing.Size(35, 15);
      this.lb_Koumoku_SLA3.TabIndex = 49;
      this.lb_Koumoku_SLA3.Text = "[mm]";
      // 
      // lb_Bikou_SLA2
      // 
      this.lb_Bikou_SLA2.AutoSize = true;
      this.lb_Bikou_SLA2.Location = new System.Drawing.Point(233, 186);
      this.lb_Bikou_SLA2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Bikou_SLA2.Name = "lb_Bikou_SLA2";
      this.lb_Bikou_SLA2.Size = new System.Drawing.Size(19, 15);
      this.lb_Bikou_SLA2.TabIndex = 42;
      this.lb_Bikou_SLA2.Text = "幅";
      // 
      // nud_W_Bikou_SLA
      // 
      this.nud_W_Bikou_SLA.Location = new System.Drawing.Point(273, 180);
      this.nud_W_Bikou_SLA.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Bikou_SLA.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Bikou_SLA.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Bikou_SLA.Name = "nud_W_Bikou_SLA";
      this.nud_W_Bikou_SLA.Size = new System.Drawing.Size(69, 23);
      this.nud_W_Bikou_SLA.TabIndex = 41;
      this.nud_W_Bikou_SLA.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Rebar_SLA2
      // 
      this.lb_Rebar_SLA2.AutoSize = true;
      this.lb_Rebar_SLA2.Location = new System.Drawing.Point(230, 154);
      this.lb_Rebar_SLA2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Rebar_SLA2.Name = "lb_Rebar_SLA2";
      this.lb_Rebar_SLA2.Size = new System.Drawing.Size(27, 15);
      this.lb_Rebar_SLA2.TabIndex = 40;
      this.lb_Rebar_SLA2.Text = "高さ";
      // 
      // nud_H_Rebar_SLA
      // 
      this.nud_H_Rebar_SLA.Location = new System.Drawing.Point(273, 148);
      this.nud_H_Rebar_SLA.Margin = new System.Windows.Forms.Padding(4);
      this.nud_H_Rebar_SLA.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_H_Rebar_SLA.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_H_Rebar_SLA.Name = "nud_H_Rebar_SLA";
      this.nud_H_Rebar_SLA.Size = new System.Drawing.Size(69, 23);
      this.nud_H_Rebar_SLA.TabIndex = 39;
      this.nud_H_Rebar_SLA.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Fugo_SLA2
      // 
      this.lb_Fugo_SLA2.AutoSize = true;
      this.lb_Fugo_SLA2.Location = new System.Drawing.Point(233, 56);
      this.lb_Fugo_SLA2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Fugo_SLA2.Name = "lb_Fugo_SLA2";
      this.lb_Fugo_SLA2.Size = new System.Drawing.Size(19, 15);
      this.lb_Fugo_SLA2.TabIndex = 36;
      this.lb_Fugo_SLA2.Text = "幅";
      // 
      // lb_Koumoku_SLA2
      // 
      this.lb_Koumoku_SLA2.AutoSize = true;
      this.lb_Koumoku_SLA2.Location = new System.Drawing.Point(230, 24);
      this.lb_Koumoku_SLA2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Koumoku_SLA2.Name = "lb_Koumoku_SLA2";
      this.lb_Koumoku_SLA2.Size = new System.Drawing.Size(27, 15);
      this.lb_Koumoku_SLA2.TabIndex = 34;
      this.lb_Koumoku_SLA2.Text = "高さ";
      // 
      // nud_W_Depth_SLA
      // 
      this.nud_W_Depth_SLA.Location = new System.Drawing.Point(273, 82);
      this.nud_W_Depth_SLA.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Depth_SLA.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Depth_SLA.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Depth_SLA.Name = "nud_W_Depth_SLA";
      this.nud_W_Depth_SLA.Size = new System.Drawing.Size(69, 23);
      this.nud_W_Depth_SLA.TabIndex = 33;
      this.nud_W_Depth_SLA.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // nud_W_Fugo_SLA
      // 
      this.nud_W_Fugo_SLA.Location = new System.Drawing.Point(273, 50);
      this.nud_W_Fugo_SLA.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Fugo_SLA.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Fugo_SLA.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Fugo_SLA.Name = "nud_W_Fugo_SLA";
      this.nud_W_Fugo_SLA.Size = new System.Drawing.Size(69, 23);
      this.nud_W_Fugo_SLA.TabIndex = 32;
      this.nud_W_Fugo_SLA.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // nud_H_Koumoku_SLA
      // 
      this.nud_H_Koumoku_SLA.Location = new System.Drawing.Point(273, 19);
      this.nud_H_Koumoku_SLA.Margin = new System.Windows.Forms.Padding(4);
      this.nud_H_Koumoku_SLA.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_H_Koumoku_SLA.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_H_Koumoku_SLA.Name = "nud_H_Koumoku_SLA";
      this.nud_H_Koumoku_SLA.Size = new System.Drawing.Size(69, 23);
      this.nud_H_Koumoku_SLA.TabIndex = 31;
      this.nud_H_Koumoku_SLA.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Bikou_SLA1
      // 
      this.lb_Bikou_SLA1.AutoSize = true;
      this.lb_Bikou_SLA1.Location = new System.Drawing.Point(19, 184);
      this.lb_Bikou_SLA1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Bikou_SLA1.Name = "lb_Bikou_SLA1";
      this.lb_Bikou_SLA1.Size = new System.Drawing.Size(31, 15);
      this.lb_Bikou_SLA1.TabIndex = 21;
      this.lb_Bikou_SLA1.Text = "備考";
      // 
      // lb_Rebar_SLA1
      // 
      this.lb_Rebar_SLA1.AutoSize = true;
      this.lb_Rebar_SLA1.Location = new System.Drawing.Point(19, 151);
      this.lb_Rebar_SLA1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Rebar_SLA1.Name = "lb_Rebar_SLA1";
      this.lb_Rebar_SLA1.Size = new System.Drawing.Size(31, 15);
      this.lb_Rebar_SLA1.TabIndex = 19;
      this.lb_Rebar_SLA1.Text = "配筋";
      // 
      // lb_Ichi_SLA1
      // 
      this.lb_Ichi_SLA1.AutoSize = true;
      this.lb_Ichi_SLA1.Location = new System.Drawing.Point(19, 119);
      this.lb_Ichi_SLA1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Ichi_SLA1.Name = "lb_Ichi_SLA1";
      this.lb_Ichi_SLA1.Size = new System.Drawing.Size(31, 15);
      this.lb_Ichi_SLA1.TabIndex = 17;
      this.lb_Ichi_SLA1.Text = "位置";
      // 
      // lb_Depth_SLA1
      // 
      this.lb_Depth_SLA1.AutoSize = true;
      this.lb_Depth_SLA1.Location = new System.Drawing.Point(19, 86);
      this.lb_Depth_SLA1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Depth_SLA1.Name = "lb_Depth_SLA1";
      this.lb_Depth_SLA1.Size = new System.Drawing.Size(27, 15);
      this.lb_Depth_SLA1.TabIndex = 15;
      this.lb_Depth_SLA1.Text = "厚さ";
      // 
      // lb_Fugo_SLA1
      // 
      this.lb_Fugo_SLA1.AutoSize = true;
      this.lb_Fugo_SLA1.Location = new System.Drawing.Point(19, 54);
      this.lb_Fugo_SLA1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Fugo_SLA1.Name = "lb_Fugo_SLA1";
      this.lb_Fugo_SLA1.Size = new System.Drawing.Size(31, 15);
      this.lb_Fugo_SLA1.TabIndex = 13;
      this.lb_Fugo_SLA1.Text = "符号";
      // 
      // lb_Koumoku_SLA1
      // 
      this.lb_Koumoku_SLA1.AutoSize = true;
      this.lb_Koumoku_SLA1.Location = new System.Drawing.Point(19, 21);
      this.lb_Koumoku_SLA1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Koumoku_SLA1.Name = "lb_Koumoku_SLA1";
      this.lb_Koumoku_SLA1.Size = new System.Drawing.Size(31, 15);
      this.lb_Koumoku_SLA1.TabIndex = 11;
      this.lb_Koumoku_SLA1.Text = "項目";
      // 
      // tabPageWWW
      // 
      this.tabPageWWW.Controls.Add(this.gb_ScaleDanmen_WWW);
      this.tabPageWWW.Controls.Add(this.gb_Title_WWW);
      this.tabPageWWW.Controls.Add(this.gb_Waku_WWW);
      this.tabPageWWW.Location = new System.Drawing.Point(4, 24);
      this.tabPageWWW.Margin = new System.Windows.Forms.Padding(4);
      this.tabPageWWW.Name = "tabPageWWW";
      this.tabPageWWW.Size = new System.Drawing.Size(794, 790);
      this.tabPageWWW.TabIndex = 9;
      this.tabPageWWW.Text = "壁";
      this.tabPageWWW.UseVisualStyleBackColor = true;
      // 
      // gb_ScaleDanmen_WWW
      // 
      this.gb_ScaleDanmen_WWW.Controls.Add(this.nud_ScaleDanmen_WWW);
      this.gb_ScaleDanmen_WWW.Controls.Add(this.label3);
      this.gb_ScaleDanmen_WWW.Location = new System.Drawing.Point(416, 4);
      this.gb_ScaleDanmen_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.gb_ScaleDanmen_WWW.Name = "gb_ScaleDanmen_WWW";
      this.gb_ScaleDanmen_WWW.Padding = new System.Windows.Forms.Padding(4);
      this.gb_ScaleDanmen_WWW.Size = new System.Drawing.Size(372, 52);
      this.gb_ScaleDanmen_WWW.TabIndex = 82;
      this.gb_ScaleDanmen_WWW.TabStop = false;
      this.gb_ScaleDanmen_WWW.Text = "断面図尺度";
      // 
      // nud_ScaleDanmen_WWW
      // 
      this.nud_ScaleDanmen_WWW.Location = new System.Drawing.Point(248, 21);
      this.nud_ScaleDanmen_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_ScaleDanmen_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_ScaleDanmen_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_ScaleDanmen_WWW.Name = "nud_ScaleDanmen_WWW";
      this.nud_ScaleDanmen_WWW.Size = new System.Drawing.Size(69, 23);
      this.nud_ScaleDanmen_WWW.TabIndex = 32;
      this.nud_ScaleDanmen_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // label3
      // 
      this.label3.AutoSize = true;
      this.label3.Location = new System.Drawing.Point(222, 24);
      this.label3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.label3.Name = "label3";
      this.label3.Size = new System.Drawing.Size(25, 15);
      this.label3.TabIndex = 0;
      this.label3.Text = "1：";
      // 
      // gb_Title_WWW
      // 
      this.gb_Title_WWW.Controls.Add(this.lb_Title_WWW2);
      this.gb_Title_WWW.Controls.Add(this.nud_W_Title_WWW);
      this.gb_Title_WWW.Controls.Add(this.lb_Title_WWW1);
      this.gb_Title_WWW.Controls.Add(this.lb_Title_WWW4);
      this.gb_Title_WWW.Controls.Add(this.nud_H_Title_WWW);
      this.gb_Title_WWW.Controls.Add(this.lb_Title_WWW3);
      this.gb_Title_WWW.Location = new System.Drawing.Point(4, 4);
      this.gb_Title_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.gb_Title_WWW.Name = "gb_Title_WWW";
      this.gb_Title_WWW.Padding = new System.Windows.Forms.Padding(4);
      this.gb_Title_WWW.Size = new System.Drawing.Size(406, 52);
      this.gb_Title_WWW.TabIndex = 81;
      this.gb_Title_WWW.TabStop = false;
      this.gb_Title_WWW.Text = "タイトル";
      // 
      // lb_Title_WWW2
      // 
      this.lb_Title_WWW2.AutoSize = true;
      this.lb_Title_WWW2.Location = new System.Drawing.Point(139, 26);
      this.lb_Title_WWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_WWW2.Name = "lb_Title_WWW2";
      this.lb_Title_WWW2.Size = new System.Drawing.Size(35, 15);
      this.lb_Title_WWW2.TabIndex = 31;
      this.lb_Title_WWW2.Text = "[mm]";
      // 
      // nud_W_Title_WWW
      // 
      this.nud_W_Title_WWW.Location = new System.Drawing.Point(76, 21);
      this.nud_W_Title_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Title_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Title_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Title_WWW.Name = "nud_W_Title_WWW";
      this.nud_W_Title_WWW.Size = new System.Drawing.Size(56, 23);
      this.nud_W_Title_WWW.TabIndex = 33;
      this.nud_W_Title_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Title_WWW1
      // 
      this.lb_Title_WWW1.AutoSize = true;
      this.lb_Title_WWW1.Location = new System.Drawing.Point(19, 26);
      this.lb_Title_WWW1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_WWW1.Name = "lb_Title_WWW1";
      this.lb_Title_WWW1.Size = new System.Drawing.Size(19, 15);
      this.lb_Title_WWW1.TabIndex = 32;
      this.lb_Title_WWW1.Text = "幅";
      // 
      // lb_Title_WWW4
      // 
      this.lb_Title_WWW4.AutoSize = true;
      this.lb_Title_WWW4.Location = new System.Drawing.Point(331, 26);
      this.lb_Title_WWW4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_WWW4.Name = "lb_Title_WWW4";
      this.lb_Title_WWW4.Size = new System.Drawing.Size(35, 15);
      this.lb_Title_WWW4.TabIndex = 16;
      this.lb_Title_WWW4.Text = "[mm]";
      // 
      // nud_H_Title_WWW
      // 
      this.nud_H_Title_WWW.Location = new System.Drawing.Point(268, 21);
      this.nud_H_Title_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_H_Title_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_H_Title_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_H_Title_WWW.Name = "nud_H_Title_WWW";
      this.nud_H_Title_WWW.Size = new System.Drawing.Size(56, 23);
      this.nud_H_Title_WWW.TabIndex = 30;
      this.nud_H_Title_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Title_WWW3
      // 
      this.lb_Title_WWW3.AutoSize = true;
      this.lb_Title_WWW3.Location = new System.Drawing.Point(226, 26);
      this.lb_Title_WWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_WWW3.Name = "lb_Title_WWW3";
      this.lb_Title_WWW3.Size = new System.Drawing.Size(27, 15);
      this.lb_Title_WWW3.TabIndex = 29;
      this.lb_Title_WWW3.Text = "高さ";
      // 
      // gb_Waku_WWW
      // 
      this.gb_Waku_WWW.Controls.Add(this.lb_Depth_WWW2);
      this.gb_Waku_WWW.Controls.Add(this.chb_Bikou_WWW);
      this.gb_Waku_WWW.Controls.Add(this.chb_Rebar_WWW);
      this.gb_Waku_WWW.Controls.Add(this.chb_Depth_WWW);
      this.gb_Waku_WWW.Controls.Add(this.chb_Fugo_WWW);
      this.gb_Waku_WWW.Controls.Add(this.chb_Koumoku_WWW);
      this.gb_Waku_WWW.Controls.Add(this.lb_Bikou_WWW3);
      this.gb_Waku_WWW.Controls.Add(this.lb_Rebar_WWW3);
      this.gb_Waku_WWW.Controls.Add(this.lb_Depth_WWW3);
      this.gb_Waku_WWW.Controls.Add(this.lb_Fugo_WWW3);
      this.gb_Waku_WWW.Controls.Add(this.lb_Koumoku_WWW3);
      this.gb_Waku_WWW.Controls.Add(this.lb_Bikou_WWW2);
      this.gb_Waku_WWW.Controls.Add(this.nud_W_Bikou_WWW);
      this.gb_Waku_WWW.Controls.Add(this.lb_Rebar_WWW2);
      this.gb_Waku_WWW.Controls.Add(this.nud_H_Rebar_WWW);
      this.gb_Waku_WWW.Controls.Add(this.lb_Fugo_WWW2);
      this.gb_Waku_WWW.Controls.Add(this.lb_Koumoku_WWW2);
      this.gb_Waku_WWW.Controls.Add(this.nud_W_Depth_WWW);
      this.gb_Waku_WWW.Controls.Add(this.nud_W_Fugo_WWW);
      this.gb_Waku_WWW.Controls.Add(this.nud_H_Koumoku_WWW);
      this.gb_Waku_WWW.Controls.Add(this.lb_Bikou_WWW1);
      this.gb_Waku_WWW.Controls.Add(this.lb_Rebar_WWW1);
      this.gb_Waku_WWW.Controls.Add(this.lb_Depth_WWW1);
      this.gb_Waku_WWW.Controls.Add(this.lb_Fugo_WWW1);
      this.gb_Waku_WWW.Controls.Add(this.lb_Koumoku_WWW1);
      this.gb_Waku_WWW.Location = new System.Drawing.Point(4, 64);
      this.gb_Waku_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.gb_Waku_WWW.Name = "gb_Waku_WWW";
      this.gb_Waku_WWW.Padding = new System.Windows.Forms.Padding(4);
      this.gb_Waku_WWW.Size = new System.Drawing.Size(406, 326);
      this.gb_Waku_WWW.TabIndex = 80;
      this.gb_Waku_WWW.TabStop = false;
      this.gb_Waku_WWW.Text = "枠";
      // 
      // lb_Depth_WWW2
      // 
      this.lb_Depth_WWW2.AutoSize = true;
      this.lb_Depth_WWW2.Location = new System.Drawing.Point(233, 88);
      this.lb_Depth_WWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Depth_WWW2.Name = "lb_Depth_WWW2";
      this.lb_Depth_WWW2.Size = new System.Drawing.Size(19, 15);
      this.lb_Depth_WWW2.TabIndex = 63;
      this.lb_Depth_WWW2.Text = "幅";
      // 
      // chb_Bikou_WWW
      // 
      this.chb_Bikou_WWW.AutoSize = true;
      this.chb_Bikou_WWW.Checked = true;
      this.chb_Bikou_WWW.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chb_Bikou_WWW.Location = new System.Drawing.Point(89, 151);
      this.chb_Bikou_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.chb_Bikou_WWW.Name = "chb_Bikou_WWW";
      this.chb_Bikou_WWW.Size = new System.Drawing.Size(50, 19);
      this.chb_Bikou_WWW.TabIndex = 62;
      this.chb_Bikou_WWW.Text = "表示";
      this.chb_Bikou_WWW.UseVisualStyleBackColor = true;
      // 
      // chb_Rebar_WWW
      // 
      this.chb_Rebar_WWW.AutoSize = true;
      this.chb_Rebar_WWW.Checked = true;
      this.chb_Rebar_WWW.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chb_Rebar_WWW.Location = new System.Drawing.Point(89, 119);
      this.chb_Rebar_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.chb_Rebar_WWW.Name = "chb_Rebar_WWW";
      this.chb_Rebar_WWW.Size = new System.Drawing.Size(50, 19);
      this.chb_Rebar_WWW.TabIndex = 61;
      this.chb_Rebar_WWW.Text = "表示";
      this.chb_Rebar_WWW.UseVisualStyleBackColor = true;
      // 
      // chb_Depth_WWW
      // 
      this.chb_Depth_WWW.AutoSize = true;
      this.chb_Depth_WWW.Checked = true;
      this.chb_Depth_WWW.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chb_Depth_WWW.Location = new System.Drawing.Point(89, 86);
      this.chb_Depth_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.chb_Depth_WWW.Name = "chb_Depth_WWW";
      this.chb_Depth_WWW.Size = new System.Drawing.Size(50, 19);
      this.chb_Depth_WWW.TabIndex = 59;
      this.chb_Depth_WWW.Text = "表示";
      this.chb_Depth_WWW.UseVisualStyleBackColor = true;
      // 
      // chb_Fugo_WWW
      // 
      this.chb_Fugo_WWW.AutoSize = true;
      this.chb_Fugo_WWW.Checked = true;
      this.chb_Fugo_WWW.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chb_Fugo_WWW.Location = new System.Drawing.Point(89, 54);
      this.chb_Fugo_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.chb_Fugo_WWW.Name = "chb_Fugo_WWW";
      this.chb_Fugo_WWW.Size = new System.Drawing.Size(50, 19);
      this.chb_Fugo_WWW.TabIndex = 58;
      this.chb_Fugo_WWW.Text = "表示";
      this.chb_Fugo_WWW.UseVisualStyleBackColor = true;
      // 
      // chb_Koumoku_WWW
      // 
      this.chb_Koumoku_WWW.AutoSize = true;
      this.chb_Koumoku_WWW.Checked = true;
      this.chb_Koumoku_WWW.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chb_Koumoku_WWW.Location = new System.Drawing.Point(89, 21);
      this.chb_Koumoku_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.chb_Koumoku_WWW.Name = "chb_Koumoku_WWW";
      this.chb_Koumoku_WWW.Size = new System.Drawing.Size(50, 19);
      this.chb_Koumoku_WWW.TabIndex = 29;
      this.chb_Koumoku_WWW.Text = "表示";
      this.chb_Koumoku_WWW.UseVisualStyleBackColor = true;
      // 
      // lb_Bikou_WWW3
      // 
      this.lb_Bikou_WWW3.AutoSize = true;
      this.lb_Bikou_WWW3.Location = new System.Drawing.Point(349, 154);
      this.lb_Bikou_WWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Bikou_WWW3.Name = "lb_Bikou_WWW3";
      this.lb_Bikou_WWW3.Size = new System.Drawing.Size(35, 15);
      this.lb_Bikou_WWW3.TabIndex = 54;
      this.lb_Bikou_WWW3.Text = "[mm]";
      // 
      // lb_Rebar_WWW3
      // 
      this.lb_Rebar_WWW3.AutoSize = true;
      this.lb_Rebar_WWW3.Location = new System.Drawing.Point(349, 121);
      this.lb_Rebar_WWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Rebar_WWW3.Name = "lb_Rebar_WWW3";
      this.lb_Rebar_WWW3.Size = new System.Drawing.Size(35, 15);
      this.lb_Rebar_WWW3.TabIndex = 53;
      this.lb_Rebar_WWW3.Text = "[mm]";
      // 
      // lb_Depth_WWW3
      // 
      this.lb_Depth_WWW3.AutoSize = true;
      this.lb_Depth_WWW3.Location = new System.Drawing.Point(349, 89);
      this.lb_Depth_WWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Depth_WWW3.Name = "lb_Depth_WWW3";
      this.lb_Depth_WWW3.Size = new System.Drawing.Size(35, 15);
      this.lb_Depth_WWW3.TabIndex = 51;
      this.lb_Depth_WWW3.Text = "[mm]";
      // 
      // lb_Fugo_WWW3
      // 
      this.lb_Fugo_WWW3.AutoSize = true;
      this.lb_Fugo_WWW3.Location = new System.Drawing.Point(349, 56);
      this.lb_Fugo_WWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Fugo_WWW3.Name = "lb_Fugo_WWW3";
      this.lb_Fugo_WWW3.Size = new System.Drawing.Size(35, 15);
      this.lb_Fugo_WWW3.TabIndex = 50;
      this.lb_Fugo_WWW3.Text = "[mm]";
      // 
      // lb_Koumoku_WWW3
      // 
      this.lb_Koumoku_WWW3.AutoSize = true;
      this.lb_Koumoku_WWW3.Location = new System.Drawing.Point(349, 24);
      this.lb_Koumoku_WWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Koumoku_WWW3.Name = "lb_Koumoku_WWW3";
      this.lb_Koumoku_WWW3.Size = new System.Drawing.Size(35, 15);
      this.lb_Koumoku_WWW3.TabIndex = 49;
      this.lb_Koumoku_WWW3.Text = "[mm]";
      // 
      // lb_Bikou_WWW2
      // 
      this.lb_Bikou_WWW2.AutoSize = true;
      this.lb_Bikou_WWW2.Location = new System.Drawing.Point(233, 154);
      this.lb_Bikou_WWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Bikou_WWW2.Name = "lb_Bikou_WWW2";
      this.lb_Bikou_WWW2.Size = new System.Drawing.Size(19, 15);
      this.lb_Bikou_WWW2.TabIndex = 42;
      this.lb_Bikou_WWW2.Text = "幅";
      // 
      // nud_W_Bikou_WWW
      // 
      this.nud_W_Bikou_WWW.Location = new System.Drawing.Point(273, 148);
      this.nud_W_Bikou_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Bikou_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Bikou_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Bikou_WWW.Name = "nud_W_Bikou_WWW";
      this.nud_W_Bikou_WWW.Size = new System.Drawing.Size(69, 23);
      this.nud_W_Bikou_WWW.TabIndex = 41;
      this.nud_W_Bikou_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Rebar_WWW2
      // 
      this.lb_Rebar_WWW2.AutoSize = true;
      this.lb_Rebar_WWW2.Location = new System.Drawing.Point(233, 121);
      this.lb_Rebar_WWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Rebar_WWW2.Name = "lb_Rebar_WWW2";
      this.lb_Rebar_WWW2.Size = new System.Drawing.Size(27, 15);
      this.lb_Rebar_WWW2.TabIndex = 40;
      this.lb_Rebar_WWW2.Text = "高さ";
      // 
      // nud_H_Rebar_WWW
      // 
      this.nud_H_Rebar_WWW.Location = new System.Drawing.Point(273, 115);
      this.nud_H_Rebar_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_H_Rebar_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_H_Rebar_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_H_Rebar_WWW.Name = "nud_H_Rebar_WWW";
      this.nud_H_Rebar_WWW.Size = new System.Drawing.Size(69, 23);
      this.nud_H_Rebar_WWW.TabIndex = 39;
      this.nud_H_Rebar_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Fugo_WWW2
      // 
      this.lb_Fugo_WWW2.AutoSize = true;
      this.lb_Fugo_WWW2.Location = new System.Drawing.Point(233, 56);
      this.lb_Fugo_WWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Fugo_WWW2.Name = "lb_Fugo_WWW2";
      this.lb_Fugo_WWW2.Size = new System.Drawing.Size(19, 15);
      this.lb_Fugo_WWW2.TabIndex = 35;
      this.lb_Fugo_WWW2.Text = "幅";
      // 
      // lb_Koumoku_WWW2
      // 
      this.lb_Koumoku_WWW2.AutoSize = true;
      this.lb_Koumoku_WWW2.Location = new System.Drawing.Point(233, 24);
      this.lb_Koumoku_WWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Koumoku_WWW2.Name = "lb_Koumoku_WWW2";
      this.lb_Koumoku_WWW2.Size = new System.Drawing.Size(27, 15);
      this.lb_Koumoku_WWW2.TabIndex = 34;
      this.lb_Koumoku_WWW2.Text = "高さ";
      // 
      // nud_W_Depth_WWW
      // 
      this.nud_W_Depth_WWW.Location = new System.Drawing.Point(273, 82);
      this.nud_W_Depth_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Depth_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Depth_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Depth_WWW.Name = "nud_W_Depth_WWW";
      this.nud_W_Depth_WWW.Size = new System.Drawing.Size(69, 23);
      this.nud_W_Depth_WWW.TabIndex = 33;
      this.nud_W_Depth_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // nud_W_Fugo_WWW
      // 
      this.nud_W_Fugo_WWW.Location = new System.Drawing.Point(273, 50);
      this.nud_W_Fugo_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Fugo_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Fugo_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Fugo_WWW.Name = "nud_W_Fugo_WWW";
      this.nud_W_Fugo_WWW.Size = new System.Drawing.Size(69, 23);
      this.nud_W_Fugo_WWW.TabIndex = 32;
      this.nud_W_Fugo_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // nud_H_Koumoku_WWW
      // 
      this.nud_H_Koumoku_WWW.Location = new System.Drawing.Point(273, 19);
      this.nud_H_Koumoku_WWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_H_Koumoku_WWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_H_Koumoku_WWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_H_Koumoku_WWW.Name = "nud_H_Koumoku_WWW";
      this.nud_H_Koumoku_WWW.Size = new System.Drawing.Size(69, 23);
      this.nud_H_Koumoku_WWW.TabIndex = 31;
      this.nud_H_Koumoku_WWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Bikou_WWW1
      // 
      this.lb_Bikou_WWW1.AutoSize = true;
      this.lb_Bikou_WWW1.Location = new System.Drawing.Point(19, 151);
      this.lb_Bikou_WWW1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Bikou_WWW1.Name = "lb_Bikou_WWW1";
      this.lb_Bikou_WWW1.Size = new System.Drawing.Size(31, 15);
      this.lb_Bikou_WWW1.TabIndex = 21;
      this.lb_Bikou_WWW1.Text = "備考";
      // 
      // lb_Rebar_WWW1
      // 
      this.lb_Rebar_WWW1.AutoSize = true;
      this.lb_Rebar_WWW1.Location = new System.Drawing.Point(19, 119);
      this.lb_Rebar_WWW1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Rebar_WWW1.Name = "lb_Rebar_WWW1";
      this.lb_Rebar_WWW1.Size = new System.Drawing.Size(31, 15);
      this.lb_Rebar_WWW1.TabIndex = 19;
      this.lb_Rebar_WWW1.Text = "配筋";
      // 
      // lb_Depth_WWW1
      // 
      this.lb_Depth_WWW1.AutoSize = true;
      this.lb_Depth_WWW1.Location = new System.Drawing.Point(19, 86);
      this.lb_Depth_WWW1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Depth_WWW1.Name = "lb_Depth_WWW1";
      this.lb_Depth_WWW1.Size = new System.Drawing.Size(27, 15);
      this.lb_Depth_WWW1.TabIndex = 15;
      this.lb_Depth_WWW1.Text = "厚さ";
      // 
      // lb_Fugo_WWW1
      // 
      this.lb_Fugo_WWW1.AutoSize = true;
      this.lb_Fugo_WWW1.Location = new System.Drawing.Point(19, 54);
      this.lb_Fugo_WWW1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Fugo_WWW1.Name = "lb_Fugo_WWW1";
      this.lb_Fugo_WWW1.Size = new System.Drawing.Size(31, 15);
      this.lb_Fugo_WWW1.TabIndex = 13;
      this.lb_Fugo_WWW1.Text = "符号";
      // 
      // lb_Koumoku_WWW1
      // 
      this.lb_Koumoku_WWW1.AutoSize = true;
      this.lb_Koumoku_WWW1.Location = new System.Drawing.Point(19, 21);
      this.lb_Koumoku_WWW1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Koumoku_WWW1.Name = "lb_Koumoku_WWW1";
      this.lb_Koumoku_WWW1.Size = new System.Drawing.Size(31, 15);
      this.lb_Koumoku_WWW1.TabIndex = 11;
      this.lb_Koumoku_WWW1.Text = "項目";
      // 
      // tabPageBWW
      // 
      this.tabPageBWW.Controls.Add(this.gb_Title_BWW);
      this.tabPageBWW.Controls.Add(this.gb_Waku_BWW);
      this.tabPageBWW.Location = new System.Drawing.Point(4, 24);
      this.tabPageBWW.Margin = new System.Windows.Forms.Padding(4);
      this.tabPageBWW.Name = "tabPageBWW";
      this.tabPageBWW.Size = new System.Drawing.Size(794, 790);
      this.tabPageBWW.TabIndex = 10;
      this.tabPageBWW.Text = "地下外壁";
      this.tabPageBWW.UseVisualStyleBackColor = true;
      // 
      // gb_Title_BWW
      // 
      this.gb_Title_BWW.Controls.Add(this.lb_Title_BWW2);
      this.gb_Title_BWW.Controls.Add(this.nud_W_Title_BWW);
      this.gb_Title_BWW.Controls.Add(this.lb_Title_BWW1);
      this.gb_Title_BWW.Controls.Add(this.lb_Title_BWW4);
      this.gb_Title_BWW.Controls.Add(this.nud_H_Title_BWW);
      this.gb_Title_BWW.Controls.Add(this.lb_Title_BWW3);
      this.gb_Title_BWW.Location = new System.Drawing.Point(4, 4);
      this.gb_Title_BWW.Margin = new System.Windows.Forms.Padding(4);
      this.gb_Title_BWW.Name = "gb_Title_BWW";
      this.gb_Title_BWW.Padding = new System.Windows.Forms.Padding(4);
      this.gb_Title_BWW.Size = new System.Drawing.Size(406, 52);
      this.gb_Title_BWW.TabIndex = 85;
      this.gb_Title_BWW.TabStop = false;
      this.gb_Title_BWW.Text = "タイトル";
      // 
      // lb_Title_BWW2
      // 
      this.lb_Title_BWW2.AutoSize = true;
      this.lb_Title_BWW2.Location = new System.Drawing.Point(139, 26);
      this.lb_Title_BWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_BWW2.Name = "lb_Title_BWW2";
      this.lb_Title_BWW2.Size = new System.Drawing.Size(35, 15);
      this.lb_Title_BWW2.TabIndex = 31;
      this.lb_Title_BWW2.Text = "[mm]";
      // 
      // nud_W_Title_BWW
      // 
      this.nud_W_Title_BWW.Location = new System.Drawing.Point(76, 21);
      this.nud_W_Title_BWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Title_BWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Title_BWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Title_BWW.Name = "nud_W_Title_BWW";
      this.nud_W_Title_BWW.Size = new System.Drawing.Size(56, 23);
      this.nud_W_Title_BWW.TabIndex = 33;
      this.nud_W_Title_BWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Title_BWW1
      // 
      this.lb_Title_BWW1.AutoSize = true;
      this.lb_Title_BWW1.Location = new System.Drawing.Point(19, 26);
      this.lb_Title_BWW1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_BWW1.Name = "lb_Title_BWW1";
      this.lb_Title_BWW1.Size = new System.Drawing.Size(19, 15);
      this.lb_Title_BWW1.TabIndex = 32;
      this.lb_Title_BWW1.Text = "幅";
      // 
      // lb_Title_BWW4
      // 
      this.lb_Title_BWW4.AutoSize = true;
      this.lb_Title_BWW4.Location = new System.Drawing.Point(331, 26);
      this.lb_Title_BWW4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_BWW4.Name = "lb_Title_BWW4";
      this.lb_Title_BWW4.Size = new System.Drawing.Size(35, 15);
      this.lb_Title_BWW4.TabIndex = 16;
      this.lb_Title_BWW4.Text = "[mm]";
      // 
      // nud_H_Title_BWW
      // 
      this.nud_H_Title_BWW.Location = new System.Drawing.Point(268, 21);
      this.nud_H_Title_BWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_H_Title_BWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_H_Title_BWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_H_Title_BWW.Name = "nud_H_Title_BWW";
      this.nud_H_Title_BWW.Size = new System.Drawing.Size(56, 23);
      this.nud_H_Title_BWW.TabIndex = 30;
      this.nud_H_Title_BWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Title_BWW3
      // 
      this.lb_Title_BWW3.AutoSize = true;
      this.lb_Title_BWW3.Location = new System.Drawing.Point(226, 26);
      this.lb_Title_BWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Title_BWW3.Name = "lb_Title_BWW3";
      this.lb_Title_BWW3.Size = new System.Drawing.Size(27, 15);
      this.lb_Title_BWW3.TabIndex = 29;
      this.lb_Title_BWW3.Text = "高さ";
      // 
      // gb_Waku_BWW
      // 
      this.gb_Waku_BWW.Controls.Add(this.lb_Ichi_BWW2);
      this.gb_Waku_BWW.Controls.Add(this.lb_Ichi_BWW3);
      this.gb_Waku_BWW.Controls.Add(this.nud_W_Ichi_BWW);
      this.gb_Waku_BWW.Controls.Add(this.lb_Depth_BWW2);
      this.gb_Waku_BWW.Controls.Add(this.chb_Bikou_BWW);
      this.gb_Waku_BWW.Controls.Add(this.chb_Rebar_BWW);
      this.gb_Waku_BWW.Controls.Add(this.chb_Ichi_BWW);
      this.gb_Waku_BWW.Controls.Add(this.chb_Depth_BWW);
      this.gb_Waku_BWW.Controls.Add(this.chb_Fugo_BWW);
      this.gb_Waku_BWW.Controls.Add(this.chb_Koumoku_BWW);
      this.gb_Waku_BWW.Controls.Add(this.lb_Bikou_BWW3);
      this.gb_Waku_BWW.Controls.Add(this.lb_Rebar_BWW3);
      this.gb_Waku_BWW.Controls.Add(this.lb_Depth_BWW3);
      this.gb_Waku_BWW.Controls.Add(this.lb_Fugo_BWW3);
      this.gb_Waku_BWW.Controls.Add(this.lb_Koumoku_BWW3);
      this.gb_Waku_BWW.Controls.Add(this.lb_Bikou_BWW2);
      this.gb_Waku_BWW.Controls.Add(this.nud_W_Bikou_BWW);
      this.gb_Waku_BWW.Controls.Add(this.lb_Rebar_BWW2);
      this.gb_Waku_BWW.Controls.Add(this.nud_H_Rebar_BWW);
      this.gb_Waku_BWW.Controls.Add(this.lb_Fugo_BWW2);
      this.gb_Waku_BWW.Controls.Add(this.lb_Koumoku_BWW2);
      this.gb_Waku_BWW.Controls.Add(this.nud_W_Depth_BWW);
      this.gb_Waku_BWW.Controls.Add(this.nud_W_Fugo_BWW);
      this.gb_Waku_BWW.Controls.Add(this.nud_H_Koumoku_BWW);
      this.gb_Waku_BWW.Controls.Add(this.lb_Bikou_BWW1);
      this.gb_Waku_BWW.Controls.Add(this.lb_Rebar_BWW1);
      this.gb_Waku_BWW.Controls.Add(this.lb_Ichi_BWW1);
      this.gb_Waku_BWW.Controls.Add(this.lb_Depth_BWW1);
      this.gb_Waku_BWW.Controls.Add(this.lb_Fugo_BWW1);
      this.gb_Waku_BWW.Controls.Add(this.lb_Koumoku_BWW1);
      this.gb_Waku_BWW.Location = new System.Drawing.Point(4, 64);
      this.gb_Waku_BWW.Margin = new System.Windows.Forms.Padding(4);
      this.gb_Waku_BWW.Name = "gb_Waku_BWW";
      this.gb_Waku_BWW.Padding = new System.Windows.Forms.Padding(4);
      this.gb_Waku_BWW.Size = new System.Drawing.Size(406, 326);
      this.gb_Waku_BWW.TabIndex = 84;
      this.gb_Waku_BWW.TabStop = false;
      this.gb_Waku_BWW.Text = "枠";
      // 
      // lb_Ichi_BWW2
      // 
      this.lb_Ichi_BWW2.AutoSize = true;
      this.lb_Ichi_BWW2.Location = new System.Drawing.Point(233, 120);
      this.lb_Ichi_BWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Ichi_BWW2.Name = "lb_Ichi_BWW2";
      this.lb_Ichi_BWW2.Size = new System.Drawing.Size(19, 15);
      this.lb_Ichi_BWW2.TabIndex = 66;
      this.lb_Ichi_BWW2.Text = "幅";
      // 
      // lb_Ichi_BWW3
      // 
      this.lb_Ichi_BWW3.AutoSize = true;
      this.lb_Ichi_BWW3.Location = new System.Drawing.Point(349, 121);
      this.lb_Ichi_BWW3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Ichi_BWW3.Name = "lb_Ichi_BWW3";
      this.lb_Ichi_BWW3.Size = new System.Drawing.Size(35, 15);
      this.lb_Ichi_BWW3.TabIndex = 65;
      this.lb_Ichi_BWW3.Text = "[mm]";
      // 
      // nud_W_Ichi_BWW
      // 
      this.nud_W_Ichi_BWW.Location = new System.Drawing.Point(273, 115);
      this.nud_W_Ichi_BWW.Margin = new System.Windows.Forms.Padding(4);
      this.nud_W_Ichi_BWW.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
      this.nud_W_Ichi_BWW.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
      this.nud_W_Ichi_BWW.Name = "nud_W_Ichi_BWW";
      this.nud_W_Ichi_BWW.Size = new System.Drawing.Size(69, 23);
      this.nud_W_Ichi_BWW.TabIndex = 64;
      this.nud_W_Ichi_BWW.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
      // 
      // lb_Depth_BWW2
      // 
      this.lb_Depth_BWW2.AutoSize = true;
      this.lb_Depth_BWW2.Location = new System.Drawing.Point(233, 88);
      this.lb_Depth_BWW2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
      this.lb_Depth_BWW2.Name = "lb_Depth_BWW2";
      this.lb_Depth_BWW2.Size = new System.Drawing.Size(19, 15);
      this.lb_Depth_BWW2.TabIndex = 63;
      this.lb_Depth_BWW2.Text = "幅";
      // 
      // chb_Bikou_BWW
      // 
      this.chb_Bikou_BWW.AutoSize = true;
      this.chb_Bikou_BWW.Checked = true;
      this.chb_Bikou_BWW.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chb_Bikou_BWW.Location = new System.Drawing.Point(89, 184);
      this.chb_Bikou_BWW.Margin = new System.Windows.Forms.Padding(4);
      this.chb_Bikou_BWW.Name = "chb_Bikou_BWW";
      this.chb_Bikou_BWW.Size = new System.Drawing.Size(50, 19);
      this.chb_Bikou_BWW.TabIndex = 62;
    }

    #endregion
  }
}
