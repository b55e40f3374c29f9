using System;
using System.Drawing;
using System.Windows.Forms;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.ExtensibleStorage;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;
using Autodesk.Revit.DB.Structure;  // 構造躯体に関するクラスを使用するために必要
using System.Drawing.Printing;
using System.Diagnostics.Eventing.Reader;//イベントログ書き込み
using System.Timers;//スタックタイマー


namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form  // Formクラスを継承
    {

        //パーツ12
        private void InitializeComponentPart12()
        {
            this.gb_Layout_SGG.Controls.Add(this.lb_WebHogo_SGG1);
            this.gb_Layout_SGG.Location = new System.Drawing.Point(415, 265);
            this.gb_Layout_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Layout_SGG.Name = "gb_Layout_SGG";
            this.gb_Layout_SGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Layout_SGG.Size = new System.Drawing.Size(368, 400);
            this.gb_Layout_SGG.TabIndex = 73;
            this.gb_Layout_SGG.TabStop = false;
            this.gb_Layout_SGG.Text = "作図レイアウト";
            // 
            // lb_Lj_SGG1
            // 
            this.lb_Lj_SGG1.AutoSize = true;
            this.lb_Lj_SGG1.Location = new System.Drawing.Point(6, 268);
            this.lb_Lj_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Lj_SGG1.Name = "lb_Lj_SGG1";
            this.lb_Lj_SGG1.Size = new System.Drawing.Size(16, 15);
            this.lb_Lj_SGG1.TabIndex = 84;
            this.lb_Lj_SGG1.Text = "Lj";
            // 
            // chb_Lj_SGG
            // 
            this.chb_Lj_SGG.AutoSize = true;
            this.chb_Lj_SGG.Checked = true;
            this.chb_Lj_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Lj_SGG.Location = new System.Drawing.Point(104, 265);
            this.chb_Lj_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Lj_SGG.Name = "chb_Lj_SGG";
            this.chb_Lj_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_Lj_SGG.TabIndex = 85;
            this.chb_Lj_SGG.Text = "表示";
            this.chb_Lj_SGG.UseVisualStyleBackColor = true;
            // 
            // nud_W_Lj_SGG
            // 
            this.nud_W_Lj_SGG.Location = new System.Drawing.Point(233, 262);
            this.nud_W_Lj_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Lj_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Lj_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Lj_SGG.Name = "nud_W_Lj_SGG";
            this.nud_W_Lj_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_W_Lj_SGG.TabIndex = 86;
            this.nud_W_Lj_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_Lj_SGG3
            // 
            this.lb_Lj_SGG3.AutoSize = true;
            this.lb_Lj_SGG3.Location = new System.Drawing.Point(309, 268);
            this.lb_Lj_SGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Lj_SGG3.Name = "lb_Lj_SGG3";
            this.lb_Lj_SGG3.Size = new System.Drawing.Size(35, 15);
            this.lb_Lj_SGG3.TabIndex = 88;
            this.lb_Lj_SGG3.Text = "[mm]";
            // 
            // lb_Lj_SGG2
            // 
            this.lb_Lj_SGG2.AutoSize = true;
            this.lb_Lj_SGG2.Location = new System.Drawing.Point(197, 268);
            this.lb_Lj_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Lj_SGG2.Name = "lb_Lj_SGG2";
            this.lb_Lj_SGG2.Size = new System.Drawing.Size(19, 15);
            this.lb_Lj_SGG2.TabIndex = 87;
            this.lb_Lj_SGG2.Text = "幅";
            // 
            // lb_Tanbu_SGG1
            // 
            this.lb_Tanbu_SGG1.AutoSize = true;
            this.lb_Tanbu_SGG1.Location = new System.Drawing.Point(7, 236);
            this.lb_Tanbu_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tanbu_SGG1.Name = "lb_Tanbu_SGG1";
            this.lb_Tanbu_SGG1.Size = new System.Drawing.Size(81, 15);
            this.lb_Tanbu_SGG1.TabIndex = 79;
            this.lb_Tanbu_SGG1.Text = "端部形状TYPE";
            // 
            // chb_Tanbu_SGG
            // 
            this.chb_Tanbu_SGG.AutoSize = true;
            this.chb_Tanbu_SGG.Checked = true;
            this.chb_Tanbu_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Tanbu_SGG.Location = new System.Drawing.Point(105, 234);
            this.chb_Tanbu_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Tanbu_SGG.Name = "chb_Tanbu_SGG";
            this.chb_Tanbu_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_Tanbu_SGG.TabIndex = 80;
            this.chb_Tanbu_SGG.Text = "表示";
            this.chb_Tanbu_SGG.UseVisualStyleBackColor = true;
            // 
            // nud_W_Tanbu_SGG
            // 
            this.nud_W_Tanbu_SGG.Location = new System.Drawing.Point(234, 231);
            this.nud_W_Tanbu_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Tanbu_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Tanbu_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Tanbu_SGG.Name = "nud_W_Tanbu_SGG";
            this.nud_W_Tanbu_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_W_Tanbu_SGG.TabIndex = 81;
            this.nud_W_Tanbu_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_Tanbu_SGG3
            // 
            this.lb_Tanbu_SGG3.AutoSize = true;
            this.lb_Tanbu_SGG3.Location = new System.Drawing.Point(310, 236);
            this.lb_Tanbu_SGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tanbu_SGG3.Name = "lb_Tanbu_SGG3";
            this.lb_Tanbu_SGG3.Size = new System.Drawing.Size(35, 15);
            this.lb_Tanbu_SGG3.TabIndex = 83;
            this.lb_Tanbu_SGG3.Text = "[mm]";
            // 
            // lb_Tanbu_SGG2
            // 
            this.lb_Tanbu_SGG2.AutoSize = true;
            this.lb_Tanbu_SGG2.Location = new System.Drawing.Point(198, 236);
            this.lb_Tanbu_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tanbu_SGG2.Name = "lb_Tanbu_SGG2";
            this.lb_Tanbu_SGG2.Size = new System.Drawing.Size(19, 15);
            this.lb_Tanbu_SGG2.TabIndex = 82;
            this.lb_Tanbu_SGG2.Text = "幅";
            // 
            // chb_Koumoku2_SGG
            // 
            this.chb_Koumoku2_SGG.AutoSize = true;
            this.chb_Koumoku2_SGG.Checked = true;
            this.chb_Koumoku2_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Koumoku2_SGG.Location = new System.Drawing.Point(105, 172);
            this.chb_Koumoku2_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Koumoku2_SGG.Name = "chb_Koumoku2_SGG";
            this.chb_Koumoku2_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_Koumoku2_SGG.TabIndex = 78;
            this.chb_Koumoku2_SGG.Text = "表示";
            this.chb_Koumoku2_SGG.UseVisualStyleBackColor = true;
            // 
            // lb_Koumoku2_SGG3
            // 
            this.lb_Koumoku2_SGG3.AutoSize = true;
            this.lb_Koumoku2_SGG3.Location = new System.Drawing.Point(309, 175);
            this.lb_Koumoku2_SGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku2_SGG3.Name = "lb_Koumoku2_SGG3";
            this.lb_Koumoku2_SGG3.Size = new System.Drawing.Size(35, 15);
            this.lb_Koumoku2_SGG3.TabIndex = 77;
            this.lb_Koumoku2_SGG3.Text = "[mm]";
            // 
            // lb_Koumoku2_SGG2
            // 
            this.lb_Koumoku2_SGG2.AutoSize = true;
            this.lb_Koumoku2_SGG2.Location = new System.Drawing.Point(190, 175);
            this.lb_Koumoku2_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku2_SGG2.Name = "lb_Koumoku2_SGG2";
            this.lb_Koumoku2_SGG2.Size = new System.Drawing.Size(27, 15);
            this.lb_Koumoku2_SGG2.TabIndex = 76;
            this.lb_Koumoku2_SGG2.Text = "高さ";
            // 
            // nud_H_Koumoku2_SGG
            // 
            this.nud_H_Koumoku2_SGG.Location = new System.Drawing.Point(233, 169);
            this.nud_H_Koumoku2_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Koumoku2_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Koumoku2_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Koumoku2_SGG.Name = "nud_H_Koumoku2_SGG";
            this.nud_H_Koumoku2_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Koumoku2_SGG.TabIndex = 75;
            this.nud_H_Koumoku2_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_Koumoku2_SGG1
            // 
            this.lb_Koumoku2_SGG1.AutoSize = true;
            this.lb_Koumoku2_SGG1.Location = new System.Drawing.Point(7, 172);
            this.lb_Koumoku2_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku2_SGG1.Name = "lb_Koumoku2_SGG1";
            this.lb_Koumoku2_SGG1.Size = new System.Drawing.Size(37, 15);
            this.lb_Koumoku2_SGG1.TabIndex = 74;
            this.lb_Koumoku2_SGG1.Text = "項目2";
            // 
            // lb_Bikou2_SGG1
            // 
            this.lb_Bikou2_SGG1.AutoSize = true;
            this.lb_Bikou2_SGG1.Location = new System.Drawing.Point(6, 361);
            this.lb_Bikou2_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou2_SGG1.Name = "lb_Bikou2_SGG1";
            this.lb_Bikou2_SGG1.Size = new System.Drawing.Size(31, 15);
            this.lb_Bikou2_SGG1.TabIndex = 70;
            this.lb_Bikou2_SGG1.Text = "備考";
            // 
            // nud_W_Bikou_SGG
            // 
            this.nud_W_Bikou_SGG.Location = new System.Drawing.Point(233, 356);
            this.nud_W_Bikou_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Bikou_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Bikou_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Bikou_SGG.Name = "nud_W_Bikou_SGG";
            this.nud_W_Bikou_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_W_Bikou_SGG.TabIndex = 71;
            this.nud_W_Bikou_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_Bikou2_SGG3
            // 
            this.lb_Bikou2_SGG3.AutoSize = true;
            this.lb_Bikou2_SGG3.Location = new System.Drawing.Point(309, 361);
            this.lb_Bikou2_SGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou2_SGG3.Name = "lb_Bikou2_SGG3";
            this.lb_Bikou2_SGG3.Size = new System.Drawing.Size(35, 15);
            this.lb_Bikou2_SGG3.TabIndex = 73;
            this.lb_Bikou2_SGG3.Text = "[mm]";
            // 
            // nud_W_Ichi2_SGG
            // 
            this.nud_W_Ichi2_SGG.Location = new System.Drawing.Point(233, 325);
            this.nud_W_Ichi2_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Ichi2_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Ichi2_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Ichi2_SGG.Name = "nud_W_Ichi2_SGG";
            this.nud_W_Ichi2_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_W_Ichi2_SGG.TabIndex = 63;
            this.nud_W_Ichi2_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_Ichi2_SGG2
            // 
            this.lb_Ichi2_SGG2.AutoSize = true;
            this.lb_Ichi2_SGG2.Location = new System.Drawing.Point(197, 330);
            this.lb_Ichi2_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi2_SGG2.Name = "lb_Ichi2_SGG2";
            this.lb_Ichi2_SGG2.Size = new System.Drawing.Size(19, 15);
            this.lb_Ichi2_SGG2.TabIndex = 64;
            this.lb_Ichi2_SGG2.Text = "幅";
            // 
            // lb_Bikou2_SGG2
            // 
            this.lb_Bikou2_SGG2.AutoSize = true;
            this.lb_Bikou2_SGG2.Location = new System.Drawing.Point(197, 361);
            this.lb_Bikou2_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou2_SGG2.Name = "lb_Bikou2_SGG2";
            this.lb_Bikou2_SGG2.Size = new System.Drawing.Size(19, 15);
            this.lb_Bikou2_SGG2.TabIndex = 72;
            this.lb_Bikou2_SGG2.Text = "幅";
            // 
            // lb_Ichi2_SGG3
            // 
            this.lb_Ichi2_SGG3.AutoSize = true;
            this.lb_Ichi2_SGG3.Location = new System.Drawing.Point(309, 330);
            this.lb_Ichi2_SGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi2_SGG3.Name = "lb_Ichi2_SGG3";
            this.lb_Ichi2_SGG3.Size = new System.Drawing.Size(35, 15);
            this.lb_Ichi2_SGG3.TabIndex = 65;
            this.lb_Ichi2_SGG3.Text = "[mm]";
            // 
            // chb_border_SGG
            // 
            this.chb_border_SGG.AutoSize = true;
            this.chb_border_SGG.Checked = true;
            this.chb_border_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_border_SGG.Location = new System.Drawing.Point(9, 105);
            this.chb_border_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_border_SGG.Name = "chb_border_SGG";
            this.chb_border_SGG.Size = new System.Drawing.Size(86, 19);
            this.chb_border_SGG.TabIndex = 61;
            this.chb_border_SGG.Text = "境界線表示";
            this.chb_border_SGG.UseVisualStyleBackColor = true;
            // 
            // lb_Ichi2_SGG1
            // 
            this.lb_Ichi2_SGG1.AutoSize = true;
            this.lb_Ichi2_SGG1.Location = new System.Drawing.Point(6, 330);
            this.lb_Ichi2_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi2_SGG1.Name = "lb_Ichi2_SGG1";
            this.lb_Ichi2_SGG1.Size = new System.Drawing.Size(31, 15);
            this.lb_Ichi2_SGG1.TabIndex = 62;
            this.lb_Ichi2_SGG1.Text = "位置";
            // 
            // lb_Scale_SGG1
            // 
            this.lb_Scale_SGG1.AutoSize = true;
            this.lb_Scale_SGG1.Location = new System.Drawing.Point(7, 140);
            this.lb_Scale_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Scale_SGG1.Name = "lb_Scale_SGG1";
            this.lb_Scale_SGG1.Size = new System.Drawing.Size(31, 15);
            this.lb_Scale_SGG1.TabIndex = 60;
            this.lb_Scale_SGG1.Text = "縮尺";
            // 
            // rb_Layout_SGG_Standard
            // 
            this.rb_Layout_SGG_Standard.AutoSize = true;
            this.rb_Layout_SGG_Standard.Location = new System.Drawing.Point(7, 78);
            this.rb_Layout_SGG_Standard.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Layout_SGG_Standard.Name = "rb_Layout_SGG_Standard";
            this.rb_Layout_SGG_Standard.Size = new System.Drawing.Size(116, 19);
            this.rb_Layout_SGG_Standard.TabIndex = 5;
            this.rb_Layout_SGG_Standard.Text = "SLM標準レイアウト";
            this.rb_Layout_SGG_Standard.UseVisualStyleBackColor = true;
            this.rb_Layout_SGG_Standard.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // rb_Layout_SGG_B
            // 
            this.rb_Layout_SGG_B.AutoSize = true;
            this.rb_Layout_SGG_B.Location = new System.Drawing.Point(7, 50);
            this.rb_Layout_SGG_B.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Layout_SGG_B.Name = "rb_Layout_SGG_B";
            this.rb_Layout_SGG_B.Size = new System.Drawing.Size(238, 19);
            this.rb_Layout_SGG_B.TabIndex = 4;
            this.rb_Layout_SGG_B.Text = "作図レイアウトB (SC仕様：切替部表現あり)";
            this.rb_Layout_SGG_B.UseVisualStyleBackColor = true;
            this.rb_Layout_SGG_B.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // lb_WebHogo_SGG3
            // 
            this.lb_WebHogo_SGG3.AutoSize = true;
            this.lb_WebHogo_SGG3.Location = new System.Drawing.Point(309, 299);
            this.lb_WebHogo_SGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_WebHogo_SGG3.Name = "lb_WebHogo_SGG3";
            this.lb_WebHogo_SGG3.Size = new System.Drawing.Size(35, 15);
            this.lb_WebHogo_SGG3.TabIndex = 57;
            this.lb_WebHogo_SGG3.Text = "[mm]";
            // 
            // nud_Scale_SGG
            // 
            this.nud_Scale_SGG.Location = new System.Drawing.Point(234, 138);
            this.nud_Scale_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_Scale_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_Scale_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_Scale_SGG.Name = "nud_Scale_SGG";
            this.nud_Scale_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_Scale_SGG.TabIndex = 59;
            this.nud_Scale_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // rb_Layout_SGG_A
            // 
            this.rb_Layout_SGG_A.AutoSize = true;
            this.rb_Layout_SGG_A.Location = new System.Drawing.Point(7, 22);
            this.rb_Layout_SGG_A.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Layout_SGG_A.Name = "rb_Layout_SGG_A";
            this.rb_Layout_SGG_A.Size = new System.Drawing.Size(198, 19);
            this.rb_Layout_SGG_A.TabIndex = 3;
            this.rb_Layout_SGG_A.Text = "作図レイアウトA (SC仕様：シンプル)";
            this.rb_Layout_SGG_A.UseVisualStyleBackColor = true;
            this.rb_Layout_SGG_A.CheckedChanged += new System.EventHandler(this.radioButton_CheckedChanged);
            // 
            // lb_WebHogo_SGG2
            // 
            this.lb_WebHogo_SGG2.AutoSize = true;
            this.lb_WebHogo_SGG2.Location = new System.Drawing.Point(197, 299);
            this.lb_WebHogo_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_WebHogo_SGG2.Name = "lb_WebHogo_SGG2";
            this.lb_WebHogo_SGG2.Size = new System.Drawing.Size(19, 15);
            this.lb_WebHogo_SGG2.TabIndex = 56;
            this.lb_WebHogo_SGG2.Text = "幅";
            // 
            // lb_Joint_SGG1
            // 
            this.lb_Joint_SGG1.AutoSize = true;
            this.lb_Joint_SGG1.Location = new System.Drawing.Point(7, 205);
            this.lb_Joint_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Joint_SGG1.Name = "lb_Joint_SGG1";
            this.lb_Joint_SGG1.Size = new System.Drawing.Size(31, 15);
            this.lb_Joint_SGG1.TabIndex = 30;
            this.lb_Joint_SGG1.Text = "継手";
            // 
            // lb_Scale_SGG2
            // 
            this.lb_Scale_SGG2.AutoSize = true;
            this.lb_Scale_SGG2.Location = new System.Drawing.Point(198, 141);
            this.lb_Scale_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Scale_SGG2.Name = "lb_Scale_SGG2";
            this.lb_Scale_SGG2.Size = new System.Drawing.Size(25, 15);
            this.lb_Scale_SGG2.TabIndex = 58;
            this.lb_Scale_SGG2.Text = "1：";
            // 
            // nud_W_WebHogo_SGG
            // 
            this.nud_W_WebHogo_SGG.Location = new System.Drawing.Point(233, 294);
            this.nud_W_WebHogo_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_WebHogo_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_WebHogo_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_WebHogo_SGG.Name = "nud_W_WebHogo_SGG";
            this.nud_W_WebHogo_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_W_WebHogo_SGG.TabIndex = 55;
            this.nud_W_WebHogo_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // chb_Joint_SGG2
            // 
            this.chb_Joint_SGG2.AutoSize = true;
            this.chb_Joint_SGG2.Checked = true;
            this.chb_Joint_SGG2.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Joint_SGG2.Location = new System.Drawing.Point(105, 202);
            this.chb_Joint_SGG2.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Joint_SGG2.Name = "chb_Joint_SGG2";
            this.chb_Joint_SGG2.Size = new System.Drawing.Size(50, 19);
            this.chb_Joint_SGG2.TabIndex = 31;
            this.chb_Joint_SGG2.Text = "表示";
            this.chb_Joint_SGG2.UseVisualStyleBackColor = true;
            // 
            // nud_W_Joint_SGG
            // 
            this.nud_W_Joint_SGG.Location = new System.Drawing.Point(234, 200);
            this.nud_W_Joint_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Joint_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Joint_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Joint_SGG.Name = "nud_W_Joint_SGG";
            this.nud_W_Joint_SGG.Size = new System.Drawing.Size(69, 23);
            this.nud_W_Joint_SGG.TabIndex = 50;
            this.nud_W_Joint_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // chb_WebHogo_SGG
            // 
            this.chb_WebHogo_SGG.AutoSize = true;
            this.chb_WebHogo_SGG.Checked = true;
            this.chb_WebHogo_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_WebHogo_SGG.Location = new System.Drawing.Point(104, 296);
            this.chb_WebHogo_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_WebHogo_SGG.Name = "chb_WebHogo_SGG";
            this.chb_WebHogo_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_WebHogo_SGG.TabIndex = 54;
            this.chb_WebHogo_SGG.Text = "表示";
            this.chb_WebHogo_SGG.UseVisualStyleBackColor = true;
            // 
            // lb_Joint_SGG3
            // 
            this.lb_Joint_SGG3.AutoSize = true;
            this.lb_Joint_SGG3.Location = new System.Drawing.Point(310, 205);
            this.lb_Joint_SGG3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Joint_SGG3.Name = "lb_Joint_SGG3";
            this.lb_Joint_SGG3.Size = new System.Drawing.Size(35, 15);
            this.lb_Joint_SGG3.TabIndex = 52;
            this.lb_Joint_SGG3.Text = "[mm]";
            // 
            // lb_Joint_SGG2
            // 
            this.lb_Joint_SGG2.AutoSize = true;
            this.lb_Joint_SGG2.Location = new System.Drawing.Point(198, 205);
            this.lb_Joint_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Joint_SGG2.Name = "lb_Joint_SGG2";
            this.lb_Joint_SGG2.Size = new System.Drawing.Size(19, 15);
            this.lb_Joint_SGG2.TabIndex = 51;
            this.lb_Joint_SGG2.Text = "幅";
            // 
            // lb_WebHogo_SGG1
            // 
            this.lb_WebHogo_SGG1.AutoSize = true;
            this.lb_WebHogo_SGG1.Location = new System.Drawing.Point(6, 299);
            this.lb_WebHogo_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_WebHogo_SGG1.Name = "lb_WebHogo_SGG1";
            this.lb_WebHogo_SGG1.Size = new System.Drawing.Size(80, 15);
            this.lb_WebHogo_SGG1.TabIndex = 53;
            this.lb_WebHogo_SGG1.Text = "端部ウェブ補剛";
            // 
            // gb_Tekkothu_SGG
            // 
            this.gb_Tekkothu_SGG.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.gb_Tekkothu_SGG.Controls.Add(this.rb_Tekkothu2_SGG);
            this.gb_Tekkothu_SGG.Controls.Add(this.rb_Tekkothu1_SGG);
            this.gb_Tekkothu_SGG.Location = new System.Drawing.Point(415, 188);
            this.gb_Tekkothu_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Tekkothu_SGG.Name = "gb_Tekkothu_SGG";
            this.gb_Tekkothu_SGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Tekkothu_SGG.Size = new System.Drawing.Size(317, 52);
            this.gb_Tekkothu_SGG.TabIndex = 72;
            this.gb_Tekkothu_SGG.TabStop = false;
            this.gb_Tekkothu_SGG.Text = "鉄骨鋼材表記";
            // 
            // rb_Tekkothu2_SGG
            // 
            this.rb_Tekkothu2_SGG.AutoSize = true;
            this.rb_Tekkothu2_SGG.Location = new System.Drawing.Point(226, 22);
            this.rb_Tekkothu2_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Tekkothu2_SGG.Name = "rb_Tekkothu2_SGG";
            this.rb_Tekkothu2_SGG.Size = new System.Drawing.Size(72, 19);
            this.rb_Tekkothu2_SGG.TabIndex = 2;
            this.rb_Tekkothu2_SGG.Text = "記号 (□)";
            this.rb_Tekkothu2_SGG.UseVisualStyleBackColor = true;
            // 
            // rb_Tekkothu1_SGG
            // 
            this.rb_Tekkothu1_SGG.AutoSize = true;
            this.rb_Tekkothu1_SGG.Checked = true;
            this.rb_Tekkothu1_SGG.Location = new System.Drawing.Point(7, 22);
            this.rb_Tekkothu1_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Tekkothu1_SGG.Name = "rb_Tekkothu1_SGG";
            this.rb_Tekkothu1_SGG.Size = new System.Drawing.Size(74, 19);
            this.rb_Tekkothu1_SGG.TabIndex = 0;
            this.rb_Tekkothu1_SGG.TabStop = true;
            this.rb_Tekkothu1_SGG.Text = "文字 (BX)";
            this.rb_Tekkothu1_SGG.UseVisualStyleBackColor = true;
            // 
            // gb_Option_SGG
            // 
            this.gb_Option_SGG.Controls.Add(this.chb_Joint_SGG);
            this.gb_Option_SGG.Controls.Add(this.lb_Joint_SGG);
            this.gb_Option_SGG.Location = new System.Drawing.Point(415, 124);
            this.gb_Option_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Option_SGG.Name = "gb_Option_SGG";
            this.gb_Option_SGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Option_SGG.Size = new System.Drawing.Size(368, 52);
            this.gb_Option_SGG.TabIndex = 71;
            this.gb_Option_SGG.TabStop = false;
            this.gb_Option_SGG.Text = "オプション";
            // 
            // chb_Joint_SGG
            // 
            this.chb_Joint_SGG.AutoSize = true;
            this.chb_Joint_SGG.Checked = true;
            this.chb_Joint_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Joint_SGG.Location = new System.Drawing.Point(190, 21);
            this.chb_Joint_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Joint_SGG.Name = "chb_Joint_SGG";
            this.chb_Joint_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_Joint_SGG.TabIndex = 68;
            this.chb_Joint_SGG.Text = "表示";
            this.chb_Joint_SGG.UseVisualStyleBackColor = true;
            // 
            // lb_Joint_SGG
            // 
            this.lb_Joint_SGG.AutoSize = true;
            this.lb_Joint_SGG.Location = new System.Drawing.Point(7, 24);
            this.lb_Joint_SGG.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Joint_SGG.Name = "lb_Joint_SGG";
            this.lb_Joint_SGG.Size = new System.Drawing.Size(128, 15);
            this.lb_Joint_SGG.TabIndex = 67;
            this.lb_Joint_SGG.Text = "継手端部、Lj、継手符号";
            // 
            // gb_NoData_SGG
            // 
            this.gb_NoData_SGG.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.gb_NoData_SGG.Controls.Add(this.rb_NoData3_SGG);
            this.gb_NoData_SGG.Controls.Add(this.rb_NoData4_SGG);
            this.gb_NoData_SGG.Controls.Add(this.rb_NoData2_SGG);
            this.gb_NoData_SGG.Controls.Add(this.rb_NoData1_SGG);
            this.gb_NoData_SGG.Location = new System.Drawing.Point(416, 64);
            this.gb_NoData_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_NoData_SGG.Name = "gb_NoData_SGG";
            this.gb_NoData_SGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_NoData_SGG.Size = new System.Drawing.Size(372, 52);
            this.gb_NoData_SGG.TabIndex = 70;
            this.gb_NoData_SGG.TabStop = false;
            this.gb_NoData_SGG.Text = "データ無し";
            // 
            // rb_NoData3_SGG
            // 
            this.rb_NoData3_SGG.AutoSize = true;
            this.rb_NoData3_SGG.Location = new System.Drawing.Point(195, 22);
            this.rb_NoData3_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData3_SGG.Name = "rb_NoData3_SGG";
            this.rb_NoData3_SGG.Size = new System.Drawing.Size(99, 19);
            this.rb_NoData3_SGG.TabIndex = 3;
            this.rb_NoData3_SGG.Text = "斜線(右上がり)";
            this.rb_NoData3_SGG.UseVisualStyleBackColor = true;
            // 
            // rb_NoData4_SGG
            // 
            this.rb_NoData4_SGG.AutoSize = true;
            this.rb_NoData4_SGG.Location = new System.Drawing.Point(313, 22);
            this.rb_NoData4_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData4_SGG.Name = "rb_NoData4_SGG";
            this.rb_NoData4_SGG.Size = new System.Drawing.Size(49, 19);
            this.rb_NoData4_SGG.TabIndex = 2;
            this.rb_NoData4_SGG.Text = "横線";
            this.rb_NoData4_SGG.UseVisualStyleBackColor = true;
            // 
            // rb_NoData2_SGG
            // 
            this.rb_NoData2_SGG.AutoSize = true;
            this.rb_NoData2_SGG.Location = new System.Drawing.Point(77, 22);
            this.rb_NoData2_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData2_SGG.Name = "rb_NoData2_SGG";
            this.rb_NoData2_SGG.Size = new System.Drawing.Size(99, 19);
            this.rb_NoData2_SGG.TabIndex = 1;
            this.rb_NoData2_SGG.Text = "斜線(右下がり)";
            this.rb_NoData2_SGG.UseVisualStyleBackColor = true;
            // 
            // rb_NoData1_SGG
            // 
            this.rb_NoData1_SGG.AutoSize = true;
            this.rb_NoData1_SGG.Checked = true;
            this.rb_NoData1_SGG.Location = new System.Drawing.Point(7, 22);
            this.rb_NoData1_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData1_SGG.Name = "rb_NoData1_SGG";
            this.rb_NoData1_SGG.Size = new System.Drawing.Size(60, 19);
            this.rb_NoData1_SGG.TabIndex = 0;
            this.rb_NoData1_SGG.TabStop = true;
            this.rb_NoData1_SGG.Text = "ブランク";
            this.rb_NoData1_SGG.UseVisualStyleBackColor = true;
            // 
            // gb_Same_SGG
            // 
            this.gb_Same_SGG.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.gb_Same_SGG.Controls.Add(this.rb_Same2_SGG);
            this.gb_Same_SGG.Controls.Add(this.rb_Same1_SGG);
            this.gb_Same_SGG.Location = new System.Drawing.Point(416, 4);
            this.gb_Same_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Same_SGG.Name = "gb_Same_SGG";
            this.gb_Same_SGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Same_SGG.Size = new System.Drawing.Size(307, 52);
            this.gb_Same_SGG.TabIndex = 69;
            this.gb_Same_SGG.TabStop = false;
            this.gb_Same_SGG.Text = "上階と同じ場合";
            // 
            // rb_Same2_SGG
            // 
            this.rb_Same2_SGG.AutoSize = true;
            this.rb_Same2_SGG.Location = new System.Drawing.Point(226, 25);
            this.rb_Same2_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Same2_SGG.Name = "rb_Same2_SGG";
            this.rb_Same2_SGG.Size = new System.Drawing.Size(68, 19);
            this.rb_Same2_SGG.TabIndex = 1;
            this.rb_Same2_SGG.Text = "省略する";
            this.rb_Same2_SGG.UseVisualStyleBackColor = true;
            // 
            // rb_Same1_SGG
            // 
            this.rb_Same1_SGG.AutoSize = true;
            this.rb_Same1_SGG.Checked = true;
            this.rb_Same1_SGG.Location = new System.Drawing.Point(7, 22);
            this.rb_Same1_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Same1_SGG.Name = "rb_Same1_SGG";
            this.rb_Same1_SGG.Size = new System.Drawing.Size(77, 19);
            this.rb_Same1_SGG.TabIndex = 0;
            this.rb_Same1_SGG.TabStop = true;
            this.rb_Same1_SGG.Text = "省略しない";
            this.rb_Same1_SGG.UseVisualStyleBackColor = true;
            // 
            // gb_Sunpo_SGG
            // 
            this.gb_Sunpo_SGG.Controls.Add(this.chb_R_Aki_SGG);
            this.gb_Sunpo_SGG.Controls.Add(this.chb_L_Aki_SGG);
            this.gb_Sunpo_SGG.Controls.Add(this.chb_D_Aki_SGG);
            this.gb_Sunpo_SGG.Controls.Add(this.chb_U_Aki_SGG);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_LR_Aki_SGG2);
            this.gb_Sunpo_SGG.Controls.Add(this.nud_LR_Aki_SGG);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_LR_Aki_SGG1);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_R_Aki_SGG1);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_L_Aki_SGG1);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_D_Aki_SGG1);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_UD_Aki_SGG2);
            this.gb_Sunpo_SGG.Controls.Add(this.nud_UD_Aki_SGG);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_UD_Aki_SGG1);
            this.gb_Sunpo_SGG.Controls.Add(this.lb_U_Aki_SGG1);
            this.gb_Sunpo_SGG.Location = new System.Drawing.Point(4, 398);
            this.gb_Sunpo_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Sunpo_SGG.Name = "gb_Sunpo_SGG";
            this.gb_Sunpo_SGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Sunpo_SGG.Size = new System.Drawing.Size(406, 159);
            this.gb_Sunpo_SGG.TabIndex = 68;
            this.gb_Sunpo_SGG.TabStop = false;
            this.gb_Sunpo_SGG.Text = "寸法線";
            // 
            // chb_R_Aki_SGG
            // 
            this.chb_R_Aki_SGG.AutoSize = true;
            this.chb_R_Aki_SGG.Checked = true;
            this.chb_R_Aki_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_R_Aki_SGG.Location = new System.Drawing.Point(89, 121);
            this.chb_R_Aki_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_R_Aki_SGG.Name = "chb_R_Aki_SGG";
            this.chb_R_Aki_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_R_Aki_SGG.TabIndex = 69;
            this.chb_R_Aki_SGG.Text = "表示";
            this.chb_R_Aki_SGG.UseVisualStyleBackColor = true;
            // 
            // chb_L_Aki_SGG
            // 
            this.chb_L_Aki_SGG.AutoSize = true;
            this.chb_L_Aki_SGG.Checked = true;
            this.chb_L_Aki_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_L_Aki_SGG.Location = new System.Drawing.Point(89, 89);
            this.chb_L_Aki_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_L_Aki_SGG.Name = "chb_L_Aki_SGG";
            this.chb_L_Aki_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_L_Aki_SGG.TabIndex = 68;
            this.chb_L_Aki_SGG.Text = "表示";
            this.chb_L_Aki_SGG.UseVisualStyleBackColor = true;
            // 
            // chb_D_Aki_SGG
            // 
            this.chb_D_Aki_SGG.AutoSize = true;
            this.chb_D_Aki_SGG.Checked = true;
            this.chb_D_Aki_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_D_Aki_SGG.Location = new System.Drawing.Point(89, 56);
            this.chb_D_Aki_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_D_Aki_SGG.Name = "chb_D_Aki_SGG";
            this.chb_D_Aki_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_D_Aki_SGG.TabIndex = 67;
            this.chb_D_Aki_SGG.Text = "表示";
            this.chb_D_Aki_SGG.UseVisualStyleBackColor = true;
            // 
            // chb_U_Aki_SGG
            // 
            this.chb_U_Aki_SGG.AutoSize = true;
            this.chb_U_Aki_SGG.Checked = true;
            this.chb_U_Aki_SGG.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_U_Aki_SGG.Location = new System.Drawing.Point(89, 24);
            this.chb_U_Aki_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.chb_U_Aki_SGG.Name = "chb_U_Aki_SGG";
            this.chb_U_Aki_SGG.Size = new System.Drawing.Size(50, 19);
            this.chb_U_Aki_SGG.TabIndex = 66;
            this.chb_U_Aki_SGG.Text = "表示";
            this.chb_U_Aki_SGG.UseVisualStyleBackColor = true;
            // 
            // lb_LR_Aki_SGG2
            // 
            this.lb_LR_Aki_SGG2.AutoSize = true;
            this.lb_LR_Aki_SGG2.Location = new System.Drawing.Point(364, 55);
            this.lb_LR_Aki_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_LR_Aki_SGG2.Name = "lb_LR_Aki_SGG2";
            this.lb_LR_Aki_SGG2.Size = new System.Drawing.Size(35, 15);
            this.lb_LR_Aki_SGG2.TabIndex = 37;
            this.lb_LR_Aki_SGG2.Text = "[mm]";
            // 
            // nud_LR_Aki_SGG
            // 
            this.nud_LR_Aki_SGG.Location = new System.Drawing.Point(301, 50);
            this.nud_LR_Aki_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_LR_Aki_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_LR_Aki_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_LR_Aki_SGG.Name = "nud_LR_Aki_SGG";
            this.nud_LR_Aki_SGG.Size = new System.Drawing.Size(56, 23);
            this.nud_LR_Aki_SGG.TabIndex = 39;
            this.nud_LR_Aki_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_LR_Aki_SGG1
            // 
            this.lb_LR_Aki_SGG1.AutoSize = true;
            this.lb_LR_Aki_SGG1.Location = new System.Drawing.Point(226, 55);
            this.lb_LR_Aki_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_LR_Aki_SGG1.Name = "lb_LR_Aki_SGG1";
            this.lb_LR_Aki_SGG1.Size = new System.Drawing.Size(57, 15);
            this.lb_LR_Aki_SGG1.TabIndex = 38;
            this.lb_LR_Aki_SGG1.Text = "アキ(左右)";
            // 
            // lb_R_Aki_SGG1
            // 
            this.lb_R_Aki_SGG1.AutoSize = true;
            this.lb_R_Aki_SGG1.Location = new System.Drawing.Point(19, 121);
            this.lb_R_Aki_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_R_Aki_SGG1.Name = "lb_R_Aki_SGG1";
            this.lb_R_Aki_SGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_R_Aki_SGG1.TabIndex = 36;
            this.lb_R_Aki_SGG1.Text = "表示(右)";
            // 
            // lb_L_Aki_SGG1
            // 
            this.lb_L_Aki_SGG1.AutoSize = true;
            this.lb_L_Aki_SGG1.Location = new System.Drawing.Point(19, 89);
            this.lb_L_Aki_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_L_Aki_SGG1.Name = "lb_L_Aki_SGG1";
            this.lb_L_Aki_SGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_L_Aki_SGG1.TabIndex = 34;
            this.lb_L_Aki_SGG1.Text = "表示(左)";
            // 
            // lb_D_Aki_SGG1
            // 
            this.lb_D_Aki_SGG1.AutoSize = true;
            this.lb_D_Aki_SGG1.Location = new System.Drawing.Point(19, 56);
            this.lb_D_Aki_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_D_Aki_SGG1.Name = "lb_D_Aki_SGG1";
            this.lb_D_Aki_SGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_D_Aki_SGG1.TabIndex = 32;
            this.lb_D_Aki_SGG1.Text = "表示(下)";
            // 
            // lb_UD_Aki_SGG2
            // 
            this.lb_UD_Aki_SGG2.AutoSize = true;
            this.lb_UD_Aki_SGG2.Location = new System.Drawing.Point(364, 24);
            this.lb_UD_Aki_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_UD_Aki_SGG2.Name = "lb_UD_Aki_SGG2";
            this.lb_UD_Aki_SGG2.Size = new System.Drawing.Size(35, 15);
            this.lb_UD_Aki_SGG2.TabIndex = 16;
            this.lb_UD_Aki_SGG2.Text = "[mm]";
            // 
            // nud_UD_Aki_SGG
            // 
            this.nud_UD_Aki_SGG.Location = new System.Drawing.Point(301, 19);
            this.nud_UD_Aki_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_UD_Aki_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_UD_Aki_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_UD_Aki_SGG.Name = "nud_UD_Aki_SGG";
            this.nud_UD_Aki_SGG.Size = new System.Drawing.Size(56, 23);
            this.nud_UD_Aki_SGG.TabIndex = 30;
            this.nud_UD_Aki_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_UD_Aki_SGG1
            // 
            this.lb_UD_Aki_SGG1.AutoSize = true;
            this.lb_UD_Aki_SGG1.Location = new System.Drawing.Point(226, 24);
            this.lb_UD_Aki_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_UD_Aki_SGG1.Name = "lb_UD_Aki_SGG1";
            this.lb_UD_Aki_SGG1.Size = new System.Drawing.Size(57, 15);
            this.lb_UD_Aki_SGG1.TabIndex = 29;
            this.lb_UD_Aki_SGG1.Text = "アキ(上下)";
            // 
            // lb_U_Aki_SGG1
            // 
            this.lb_U_Aki_SGG1.AutoSize = true;
            this.lb_U_Aki_SGG1.Location = new System.Drawing.Point(19, 24);
            this.lb_U_Aki_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_U_Aki_SGG1.Name = "lb_U_Aki_SGG1";
            this.lb_U_Aki_SGG1.Size = new System.Drawing.Size(51, 15);
            this.lb_U_Aki_SGG1.TabIndex = 11;
            this.lb_U_Aki_SGG1.Text = "表示(上)";
            // 
            // gb_Title_SGG
            // 
            this.gb_Title_SGG.Controls.Add(this.lb_Title_SGG2);
            this.gb_Title_SGG.Controls.Add(this.nud_W_Title_SGG);
            this.gb_Title_SGG.Controls.Add(this.lb_Title_SGG1);
            this.gb_Title_SGG.Controls.Add(this.lb_Title_SGG4);
            this.gb_Title_SGG.Controls.Add(this.nud_H_Title_SGG);
            this.gb_Title_SGG.Controls.Add(this.lb_Title_SGG3);
            this.gb_Title_SGG.Location = new System.Drawing.Point(4, 4);
            this.gb_Title_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Title_SGG.Name = "gb_Title_SGG";
            this.gb_Title_SGG.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Title_SGG.Size = new System.Drawing.Size(406, 52);
            this.gb_Title_SGG.TabIndex = 67;
            this.gb_Title_SGG.TabStop = false;
            this.gb_Title_SGG.Text = "タイトル";
            // 
            // lb_Title_SGG2
            // 
            this.lb_Title_SGG2.AutoSize = true;
            this.lb_Title_SGG2.Location = new System.Drawing.Point(139, 26);
            this.lb_Title_SGG2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_SGG2.Name = "lb_Title_SGG2";
            this.lb_Title_SGG2.Size = new System.Drawing.Size(35, 15);
            this.lb_Title_SGG2.TabIndex = 31;
            this.lb_Title_SGG2.Text = "[mm]";
            // 
            // nud_W_Title_SGG
            // 
            this.nud_W_Title_SGG.Location = new System.Drawing.Point(76, 21);
            this.nud_W_Title_SGG.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Title_SGG.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Title_SGG.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Title_SGG.Name = "nud_W_Title_SGG";
            this.nud_W_Title_SGG.Size = new System.Drawing.Size(56, 23);
            this.nud_W_Title_SGG.TabIndex = 33;
            this.nud_W_Title_SGG.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            // 
            // lb_Title_SGG1
            // 
            this.lb_Title_SGG1.AutoSize = true;
            this.lb_Title_SGG1.Location = new System.Drawing.Point(19, 26);
            this.lb_Title_SGG1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_SGG1.Name = "lb_Title_SGG1";
            this.lb_Title_SGG1.Size = new System.Drawing.Size(19, 15);
            this.lb_Title_SGG1.TabIndex = 32;
            this.lb_Title_SGG1.Text = "幅";
            // 
            // lb_Title_SGG4
            // 
            this.lb_Title_SGG4.AutoSize = true;
            this.lb_Title_SGG4.Location = new System.Drawing.Point(331, 26);
        }
    }
}
