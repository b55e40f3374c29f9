using Autodesk.Revit.Attributes;
using Autodesk.Revit.UI;
using Autodesk.Revit.DB;
using System;
using System.Drawing;
using System.Windows.Forms;

namespace SectionListCommand {
    #region 断面リスト作成②
    #region MainForm2クラス
    public partial class MainForm2 : System.Windows.Forms.Form {
        #region InitializeComponent_part10
        /// <summary>
        /// Numeric fields here accept 1 to 999 (web-bar diameter 1 to 99) and default to 10.
        /// </summary>
        private void InitializeComponentPart10() {
            this.lb_Fugo_BBB3.Name = "lb_Fugo_BBB3";
            this.lb_Fugo_BBB3.Size = new System.Drawing.Size(35, 15);
            this.lb_Fugo_BBB3.TabIndex = 50;
            this.lb_Fugo_BBB3.Text = "[mm]";
            //
            // lb_Koumoku_BBB3
            //
            this.lb_Koumoku_BBB3.AutoSize = true;
            this.lb_Koumoku_BBB3.Location = new System.Drawing.Point(349, 24);
            this.lb_Koumoku_BBB3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku_BBB3.Name = "lb_Koumoku_BBB3";
            this.lb_Koumoku_BBB3.Size = new System.Drawing.Size(35, 15);
            this.lb_Koumoku_BBB3.TabIndex = 49;
            this.lb_Koumoku_BBB3.Text = "[mm]";
            //
            // lb_Bikou_BBB2
            //
            this.lb_Bikou_BBB2.AutoSize = true;
            this.lb_Bikou_BBB2.Location = new System.Drawing.Point(230, 316);
            this.lb_Bikou_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou_BBB2.Name = "lb_Bikou_BBB2";
            this.lb_Bikou_BBB2.Size = new System.Drawing.Size(27, 15);
            this.lb_Bikou_BBB2.TabIndex = 48;
            this.lb_Bikou_BBB2.Text = "高さ";
            //
            // nud_H_Bikou_BBB
            //
            this.nud_H_Bikou_BBB.Location = new System.Drawing.Point(273, 310);
            this.nud_H_Bikou_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Bikou_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Bikou_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Bikou_BBB.Name = "nud_H_Bikou_BBB";
            this.nud_H_Bikou_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Bikou_BBB.TabIndex = 47;
            this.nud_H_Bikou_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_Hara_BBB2
            //
            this.lb_Hara_BBB2.AutoSize = true;
            this.lb_Hara_BBB2.Location = new System.Drawing.Point(230, 284);
            this.lb_Hara_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Hara_BBB2.Name = "lb_Hara_BBB2";
            this.lb_Hara_BBB2.Size = new System.Drawing.Size(27, 15);
            this.lb_Hara_BBB2.TabIndex = 46;
            this.lb_Hara_BBB2.Text = "高さ";
            //
            // nud_H_Hara_BBB
            //
            this.nud_H_Hara_BBB.Location = new System.Drawing.Point(273, 278);
            this.nud_H_Hara_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Hara_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Hara_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Hara_BBB.Name = "nud_H_Hara_BBB";
            this.nud_H_Hara_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Hara_BBB.TabIndex = 45;
            this.nud_H_Hara_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_STP_BBB2
            //
            this.lb_STP_BBB2.AutoSize = true;
            this.lb_STP_BBB2.Location = new System.Drawing.Point(230, 251);
            this.lb_STP_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_STP_BBB2.Name = "lb_STP_BBB2";
            this.lb_STP_BBB2.Size = new System.Drawing.Size(27, 15);
            this.lb_STP_BBB2.TabIndex = 44;
            this.lb_STP_BBB2.Text = "高さ";
            //
            // nud_H_STP_BBB
            //
            this.nud_H_STP_BBB.Location = new System.Drawing.Point(273, 245);
            this.nud_H_STP_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_STP_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_STP_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_STP_BBB.Name = "nud_H_STP_BBB";
            this.nud_H_STP_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_H_STP_BBB.TabIndex = 43;
            this.nud_H_STP_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_Main_BBB2
            //
            this.lb_Main_BBB2.AutoSize = true;
            this.lb_Main_BBB2.Location = new System.Drawing.Point(230, 219);
            this.lb_Main_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Main_BBB2.Name = "lb_Main_BBB2";
            this.lb_Main_BBB2.Size = new System.Drawing.Size(27, 15);
            this.lb_Main_BBB2.TabIndex = 42;
            this.lb_Main_BBB2.Text = "高さ";
            //
            // nud_H_Main_BBB
            //
            this.nud_H_Main_BBB.Location = new System.Drawing.Point(273, 212);
            this.nud_H_Main_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Main_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Main_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Main_BBB.Name = "nud_H_Main_BBB";
            this.nud_H_Main_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Main_BBB.TabIndex = 41;
            this.nud_H_Main_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_Tekkotsu_BBB2
            //
            this.lb_Tekkotsu_BBB2.AutoSize = true;
            this.lb_Tekkotsu_BBB2.Location = new System.Drawing.Point(230, 186);
            this.lb_Tekkotsu_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tekkotsu_BBB2.Name = "lb_Tekkotsu_BBB2";
            this.lb_Tekkotsu_BBB2.Size = new System.Drawing.Size(27, 15);
            this.lb_Tekkotsu_BBB2.TabIndex = 40;
            this.lb_Tekkotsu_BBB2.Text = "高さ";
            //
            // nud_H_Tekkotsu_BBB
            //
            this.nud_H_Tekkotsu_BBB.Location = new System.Drawing.Point(273, 180);
            this.nud_H_Tekkotsu_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Tekkotsu_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Tekkotsu_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Tekkotsu_BBB.Name = "nud_H_Tekkotsu_BBB";
            this.nud_H_Tekkotsu_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Tekkotsu_BBB.TabIndex = 39;
            this.nud_H_Tekkotsu_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_Ichi_BBB2
            //
            this.lb_Ichi_BBB2.AutoSize = true;
            this.lb_Ichi_BBB2.Location = new System.Drawing.Point(230, 89);
            this.lb_Ichi_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi_BBB2.Name = "lb_Ichi_BBB2";
            this.lb_Ichi_BBB2.Size = new System.Drawing.Size(27, 15);
            this.lb_Ichi_BBB2.TabIndex = 36;
            this.lb_Ichi_BBB2.Text = "高さ";
            //
            // lb_Fugo_BBB2
            //
            this.lb_Fugo_BBB2.AutoSize = true;
            this.lb_Fugo_BBB2.Location = new System.Drawing.Point(230, 56);
            this.lb_Fugo_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Fugo_BBB2.Name = "lb_Fugo_BBB2";
            this.lb_Fugo_BBB2.Size = new System.Drawing.Size(27, 15);
            this.lb_Fugo_BBB2.TabIndex = 35;
            this.lb_Fugo_BBB2.Text = "高さ";
            //
            // lb_Koumoku_BBB2
            //
            this.lb_Koumoku_BBB2.AutoSize = true;
            this.lb_Koumoku_BBB2.Location = new System.Drawing.Point(233, 24);
            this.lb_Koumoku_BBB2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku_BBB2.Name = "lb_Koumoku_BBB2";
            this.lb_Koumoku_BBB2.Size = new System.Drawing.Size(19, 15);
            this.lb_Koumoku_BBB2.TabIndex = 34;
            this.lb_Koumoku_BBB2.Text = "幅";
            //
            // nud_H_Ichi_BBB
            //
            this.nud_H_Ichi_BBB.Location = new System.Drawing.Point(273, 82);
            this.nud_H_Ichi_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Ichi_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Ichi_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Ichi_BBB.Name = "nud_H_Ichi_BBB";
            this.nud_H_Ichi_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Ichi_BBB.TabIndex = 33;
            this.nud_H_Ichi_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // nud_H_Fugo_BBB
            //
            this.nud_H_Fugo_BBB.Location = new System.Drawing.Point(273, 50);
            this.nud_H_Fugo_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Fugo_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Fugo_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Fugo_BBB.Name = "nud_H_Fugo_BBB";
            this.nud_H_Fugo_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Fugo_BBB.TabIndex = 32;
            this.nud_H_Fugo_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // nud_W_Koumoku_BBB
            //
            this.nud_W_Koumoku_BBB.Location = new System.Drawing.Point(273, 19);
            this.nud_W_Koumoku_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Koumoku_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Koumoku_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Koumoku_BBB.Name = "nud_W_Koumoku_BBB";
            this.nud_W_Koumoku_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_W_Koumoku_BBB.TabIndex = 31;
            this.nud_W_Koumoku_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_Bikou_BBB1
            //
            this.lb_Bikou_BBB1.AutoSize = true;
            this.lb_Bikou_BBB1.Location = new System.Drawing.Point(19, 314);
            this.lb_Bikou_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou_BBB1.Name = "lb_Bikou_BBB1";
            this.lb_Bikou_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Bikou_BBB1.TabIndex = 27;
            this.lb_Bikou_BBB1.Text = "備考";
            //
            // lb_Hara_BBB1
            //
            this.lb_Hara_BBB1.AutoSize = true;
            this.lb_Hara_BBB1.Location = new System.Drawing.Point(19, 281);
            this.lb_Hara_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Hara_BBB1.Name = "lb_Hara_BBB1";
            this.lb_Hara_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Hara_BBB1.TabIndex = 25;
            this.lb_Hara_BBB1.Text = "腹筋";
            //
            // lb_STP_BBB1
            //
            this.lb_STP_BBB1.AutoSize = true;
            this.lb_STP_BBB1.Location = new System.Drawing.Point(9, 249);
            this.lb_STP_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_STP_BBB1.Name = "lb_STP_BBB1";
            this.lb_STP_BBB1.Size = new System.Drawing.Size(48, 15);
            this.lb_STP_BBB1.TabIndex = 23;
            this.lb_STP_BBB1.Text = "あばら筋";
            //
            // lb_Main_BBB1
            //
            this.lb_Main_BBB1.AutoSize = true;
            this.lb_Main_BBB1.Location = new System.Drawing.Point(19, 216);
            this.lb_Main_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Main_BBB1.Name = "lb_Main_BBB1";
            this.lb_Main_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Main_BBB1.TabIndex = 21;
            this.lb_Main_BBB1.Text = "主筋";
            //
            // lb_Tekkotsu_BBB1
            //
            this.lb_Tekkotsu_BBB1.AutoSize = true;
            this.lb_Tekkotsu_BBB1.Location = new System.Drawing.Point(19, 184);
            this.lb_Tekkotsu_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tekkotsu_BBB1.Name = "lb_Tekkotsu_BBB1";
            this.lb_Tekkotsu_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Tekkotsu_BBB1.TabIndex = 19;
            this.lb_Tekkotsu_BBB1.Text = "鉄骨";
            //
            // lb_Danmen_BBB1
            //
            this.lb_Danmen_BBB1.AutoSize = true;
            this.lb_Danmen_BBB1.Location = new System.Drawing.Point(19, 119);
            this.lb_Danmen_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Danmen_BBB1.Name = "lb_Danmen_BBB1";
            this.lb_Danmen_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Danmen_BBB1.TabIndex = 17;
            this.lb_Danmen_BBB1.Text = "断面";
            //
            // lb_Ichi_BBB1
            //
            this.lb_Ichi_BBB1.AutoSize = true;
            this.lb_Ichi_BBB1.Location = new System.Drawing.Point(19, 86);
            this.lb_Ichi_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi_BBB1.Name = "lb_Ichi_BBB1";
            this.lb_Ichi_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Ichi_BBB1.TabIndex = 15;
            this.lb_Ichi_BBB1.Text = "位置";
            //
            // lb_Fugo_BBB1
            //
            this.lb_Fugo_BBB1.AutoSize = true;
            this.lb_Fugo_BBB1.Location = new System.Drawing.Point(19, 54);
            this.lb_Fugo_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Fugo_BBB1.Name = "lb_Fugo_BBB1";
            this.lb_Fugo_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Fugo_BBB1.TabIndex = 13;
            this.lb_Fugo_BBB1.Text = "符号";
            //
            // lb_Koumoku_BBB1
            //
            this.lb_Koumoku_BBB1.AutoSize = true;
            this.lb_Koumoku_BBB1.Location = new System.Drawing.Point(19, 21);
            this.lb_Koumoku_BBB1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku_BBB1.Name = "lb_Koumoku_BBB1";
            this.lb_Koumoku_BBB1.Size = new System.Drawing.Size(31, 15);
            this.lb_Koumoku_BBB1.TabIndex = 11;
            this.lb_Koumoku_BBB1.Text = "項目";
            //
            // gb_Scale_BBB
            //
            this.gb_Scale_BBB.Controls.Add(this.nud_Scale_BBB);
            this.gb_Scale_BBB.Controls.Add(this.lb_Scale_BBB);
            this.gb_Scale_BBB.Location = new System.Drawing.Point(416, 4);
            this.gb_Scale_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Scale_BBB.Name = "gb_Scale_BBB";
            this.gb_Scale_BBB.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Scale_BBB.Size = new System.Drawing.Size(387, 52);
            this.gb_Scale_BBB.TabIndex = 57;
            this.gb_Scale_BBB.TabStop = false;
            this.gb_Scale_BBB.Text = "断面図尺度";
            //
            // nud_Scale_BBB
            //
            this.nud_Scale_BBB.Location = new System.Drawing.Point(280, 20);
            this.nud_Scale_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_Scale_BBB.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_Scale_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_Scale_BBB.Name = "nud_Scale_BBB";
            this.nud_Scale_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_Scale_BBB.TabIndex = 32;
            this.nud_Scale_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_Scale_BBB
            //
            this.lb_Scale_BBB.AutoSize = true;
            this.lb_Scale_BBB.Location = new System.Drawing.Point(222, 24);
            this.lb_Scale_BBB.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Scale_BBB.Name = "lb_Scale_BBB";
            this.lb_Scale_BBB.Size = new System.Drawing.Size(25, 15);
            this.lb_Scale_BBB.TabIndex = 0;
            this.lb_Scale_BBB.Text = "1：";
            //
            // gb_Hara_BBB
            //
            this.gb_Hara_BBB.Controls.Add(this.rb_Hara3_BBB);
            this.gb_Hara_BBB.Controls.Add(this.nud_Kei_Hara_BBB);
            this.gb_Hara_BBB.Controls.Add(this.label186);
            this.gb_Hara_BBB.Controls.Add(this.rb_Hara2_BBB);
            this.gb_Hara_BBB.Controls.Add(this.rb_Hara1_BBB);
            this.gb_Hara_BBB.Location = new System.Drawing.Point(416, 64);
            this.gb_Hara_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Hara_BBB.Name = "gb_Hara_BBB";
            this.gb_Hara_BBB.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Hara_BBB.Size = new System.Drawing.Size(349, 52);
            this.gb_Hara_BBB.TabIndex = 58;
            this.gb_Hara_BBB.TabStop = false;
            this.gb_Hara_BBB.Text = "腹筋";
            //
            // rb_Hara3_BBB
            //
            this.rb_Hara3_BBB.AutoSize = true;
            this.rb_Hara3_BBB.Location = new System.Drawing.Point(292, 24);
            this.rb_Hara3_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Hara3_BBB.Name = "rb_Hara3_BBB";
            this.rb_Hara3_BBB.Size = new System.Drawing.Size(183, 19);
            this.rb_Hara3_BBB.TabIndex = 34;
            this.rb_Hara3_BBB.Text = "パラメータの値を使用して作図する";
            this.rb_Hara3_BBB.UseVisualStyleBackColor = true;
            this.rb_Hara3_BBB.CheckedChanged += new System.EventHandler(radioButton_CheckedChanged);
            //
            // nud_Kei_Hara_BBB
            //
            this.nud_Kei_Hara_BBB.Location = new System.Drawing.Point(126, 21);
            this.nud_Kei_Hara_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.nud_Kei_Hara_BBB.Maximum = new decimal(new int[] {
            99,
            0,
            0,
            0});
            this.nud_Kei_Hara_BBB.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_Kei_Hara_BBB.Name = "nud_Kei_Hara_BBB";
            this.nud_Kei_Hara_BBB.Size = new System.Drawing.Size(69, 23);
            this.nud_Kei_Hara_BBB.TabIndex = 33;
            this.nud_Kei_Hara_BBB.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // label186
            //
            this.label186.AutoSize = true;
            this.label186.Location = new System.Drawing.Point(99, 25);
            this.label186.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.label186.Name = "label186";
            this.label186.Size = new System.Drawing.Size(19, 15);
            this.label186.TabIndex = 4;
            this.label186.Text = "径";
            //
            // rb_Hara2_BBB
            //
            this.rb_Hara2_BBB.AutoSize = true;
            this.rb_Hara2_BBB.Location = new System.Drawing.Point(226, 22);
            this.rb_Hara2_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Hara2_BBB.Name = "rb_Hara2_BBB";
            this.rb_Hara2_BBB.Size = new System.Drawing.Size(77, 19);
            this.rb_Hara2_BBB.TabIndex = 2;
            this.rb_Hara2_BBB.Text = "作図しない";
            this.rb_Hara2_BBB.UseVisualStyleBackColor = true;
            this.rb_Hara2_BBB.CheckedChanged += new System.EventHandler(radioButton_CheckedChanged);
            //
            // rb_Hara1_BBB
            //
            this.rb_Hara1_BBB.AutoSize = true;
            this.rb_Hara1_BBB.Checked = true;
            this.rb_Hara1_BBB.Location = new System.Drawing.Point(7, 22);
            this.rb_Hara1_BBB.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Hara1_BBB.Name = "rb_Hara1_BBB";
            this.rb_Hara1_BBB.Size = new System.Drawing.Size(68, 19);
            this.rb_Hara1_BBB.TabIndex = 0;
            this.rb_Hara1_BBB.TabStop = true;
            this.rb_Hara1_BBB.Text = "作図する";
            this.rb_Hara1_BBB.UseVisualStyleBackColor = true;
            this.rb_Hara1_BBB.CheckedChanged += new System.EventHandler(radioButton_CheckedChanged);
            //
            // tabPageCCC
            //
            this.tabPageCCC.Controls.Add(this.gb_Tekkothu_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Sendan_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Option_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Yose_CCC);
            this.tabPageCCC.Controls.Add(this.gb_NoData_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Same_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Sunpo_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Title_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Waku_CCC);
            this.tabPageCCC.Controls.Add(this.gb_Scale_CCC);
            this.tabPageCCC.Location = new System.Drawing.Point(4, 24);
            this.tabPageCCC.Margin = new System.Windows.Forms.Padding(4);
            this.tabPageCCC.Name = "tabPageCCC";
            this.tabPageCCC.Size = new System.Drawing.Size(794, 790);
            this.tabPageCCC.TabIndex = 4;
            this.tabPageCCC.Text = "柱";
            this.tabPageCCC.UseVisualStyleBackColor = true;
            //
            // gb_Tekkothu_CCC
            //
            this.gb_Tekkothu_CCC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right))));
            this.gb_Tekkothu_CCC.Controls.Add(this.rb_Tekkothu2_CCC);
            this.gb_Tekkothu_CCC.Controls.Add(this.rb_Tekkothu1_CCC);
            this.gb_Tekkothu_CCC.Location = new System.Drawing.Point(416, 366);
            this.gb_Tekkothu_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Tekkothu_CCC.Name = "gb_Tekkothu_CCC";
            this.gb_Tekkothu_CCC.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Tekkothu_CCC.Size = new System.Drawing.Size(368, 52);
            this.gb_Tekkothu_CCC.TabIndex = 61;
            this.gb_Tekkothu_CCC.TabStop = false;
            this.gb_Tekkothu_CCC.Text = "鉄骨鋼材表記";
            //
            // rb_Tekkothu2_CCC
            //
            this.rb_Tekkothu2_CCC.AutoSize = true;
            this.rb_Tekkothu2_CCC.Location = new System.Drawing.Point(226, 22);
            this.rb_Tekkothu2_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Tekkothu2_CCC.Name = "rb_Tekkothu2_CCC";
            this.rb_Tekkothu2_CCC.Size = new System.Drawing.Size(72, 19);
            this.rb_Tekkothu2_CCC.TabIndex = 2;
            this.rb_Tekkothu2_CCC.Text = "記号 (□)";
            this.rb_Tekkothu2_CCC.UseVisualStyleBackColor = true;
            //
            // rb_Tekkothu1_CCC
            //
            this.rb_Tekkothu1_CCC.AutoSize = true;
            this.rb_Tekkothu1_CCC.Checked = true;
            this.rb_Tekkothu1_CCC.Location = new System.Drawing.Point(7, 22);
            this.rb_Tekkothu1_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Tekkothu1_CCC.Name = "rb_Tekkothu1_CCC";
            this.rb_Tekkothu1_CCC.Size = new System.Drawing.Size(74, 19);
            this.rb_Tekkothu1_CCC.TabIndex = 0;
            this.rb_Tekkothu1_CCC.TabStop = true;
            this.rb_Tekkothu1_CCC.Text = "文字 (BX)";
            this.rb_Tekkothu1_CCC.UseVisualStyleBackColor = true;
            //
            // gb_Sendan_CCC
            //
            this.gb_Sendan_CCC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right))));
            this.gb_Sendan_CCC.Controls.Add(this.rb_Sendan2_CCC);
            this.gb_Sendan_CCC.Controls.Add(this.rb_Sendan0_CCC);
            this.gb_Sendan_CCC.Controls.Add(this.rb_Sendan1_CCC);
            this.gb_Sendan_CCC.Location = new System.Drawing.Point(416, 306);
            this.gb_Sendan_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Sendan_CCC.Name = "gb_Sendan_CCC";
            this.gb_Sendan_CCC.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Sendan_CCC.Size = new System.Drawing.Size(372, 52);
            this.gb_Sendan_CCC.TabIndex = 8;
            this.gb_Sendan_CCC.TabStop = false;
            this.gb_Sendan_CCC.Text = "剪断補強本数表記";
            //
            // rb_Sendan2_CCC
            //
            this.rb_Sendan2_CCC.AutoSize = true;
            this.rb_Sendan2_CCC.Location = new System.Drawing.Point(233, 22);
            this.rb_Sendan2_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Sendan2_CCC.Name = "rb_Sendan2_CCC";
            this.rb_Sendan2_CCC.Size = new System.Drawing.Size(87, 19);
            this.rb_Sendan2_CCC.TabIndex = 3;
            this.rb_Sendan2_CCC.Text = "記号 + 数字";
            this.rb_Sendan2_CCC.UseVisualStyleBackColor = true;
            //
            // rb_Sendan0_CCC
            //
            this.rb_Sendan0_CCC.AutoSize = true;
            this.rb_Sendan0_CCC.Location = new System.Drawing.Point(16, 22);
            this.rb_Sendan0_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Sendan0_CCC.Name = "rb_Sendan0_CCC";
            this.rb_Sendan0_CCC.Size = new System.Drawing.Size(49, 19);
            this.rb_Sendan0_CCC.TabIndex = 2;
            this.rb_Sendan0_CCC.Text = "数字";
            this.rb_Sendan0_CCC.UseVisualStyleBackColor = true;
            //
            // rb_Sendan1_CCC
            //
            this.rb_Sendan1_CCC.AutoSize = true;
            this.rb_Sendan1_CCC.Checked = true;
            this.rb_Sendan1_CCC.Location = new System.Drawing.Point(128, 22);
            this.rb_Sendan1_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Sendan1_CCC.Name = "rb_Sendan1_CCC";
            this.rb_Sendan1_CCC.Size = new System.Drawing.Size(49, 19);
            this.rb_Sendan1_CCC.TabIndex = 0;
            this.rb_Sendan1_CCC.TabStop = true;
            this.rb_Sendan1_CCC.Text = "記号";
            this.rb_Sendan1_CCC.UseVisualStyleBackColor = true;
            //
            // gb_Option_CCC
            //
            this.gb_Option_CCC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right))));
            this.gb_Option_CCC.Controls.Add(this.chb_Panel_CCC);
            this.gb_Option_CCC.Controls.Add(this.lb_Panel_CCC3);
            this.gb_Option_CCC.Controls.Add(this.lb_Panel_CCC2);
            this.gb_Option_CCC.Controls.Add(this.nud_H_Panel_CCC);
            this.gb_Option_CCC.Controls.Add(this.lb_Panel_CCC1);
            this.gb_Option_CCC.Location = new System.Drawing.Point(416, 244);
            this.gb_Option_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Option_CCC.Name = "gb_Option_CCC";
            this.gb_Option_CCC.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Option_CCC.Size = new System.Drawing.Size(372, 52);
            this.gb_Option_CCC.TabIndex = 7;
            this.gb_Option_CCC.TabStop = false;
            this.gb_Option_CCC.Text = "オプション";
            //
            // chb_Panel_CCC
            //
            this.chb_Panel_CCC.AutoSize = true;
            this.chb_Panel_CCC.Checked = true;
            this.chb_Panel_CCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Panel_CCC.Location = new System.Drawing.Point(77, 25);
            this.chb_Panel_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Panel_CCC.Name = "chb_Panel_CCC";
            this.chb_Panel_CCC.Size = new System.Drawing.Size(50, 19);
            this.chb_Panel_CCC.TabIndex = 51;
            this.chb_Panel_CCC.Text = "表示";
            this.chb_Panel_CCC.UseVisualStyleBackColor = true;
            //
            // lb_Panel_CCC3
            //
            this.lb_Panel_CCC3.AutoSize = true;
            this.lb_Panel_CCC3.Location = new System.Drawing.Point(337, 28);
            this.lb_Panel_CCC3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Panel_CCC3.Name = "lb_Panel_CCC3";
            this.lb_Panel_CCC3.Size = new System.Drawing.Size(35, 15);
            this.lb_Panel_CCC3.TabIndex = 54;
            this.lb_Panel_CCC3.Text = "[mm]";
            //
            // lb_Panel_CCC2
            //
            this.lb_Panel_CCC2.AutoSize = true;
            this.lb_Panel_CCC2.Location = new System.Drawing.Point(222, 28);
            this.lb_Panel_CCC2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Panel_CCC2.Name = "lb_Panel_CCC2";
            this.lb_Panel_CCC2.Size = new System.Drawing.Size(27, 15);
            this.lb_Panel_CCC2.TabIndex = 53;
            this.lb_Panel_CCC2.Text = "高さ";
            //
            // nud_H_Panel_CCC
            //
            this.nud_H_Panel_CCC.Location = new System.Drawing.Point(261, 22);
            this.nud_H_Panel_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Panel_CCC.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Panel_CCC.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Panel_CCC.Name = "nud_H_Panel_CCC";
            this.nud_H_Panel_CCC.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Panel_CCC.TabIndex = 52;
            this.nud_H_Panel_CCC.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_Panel_CCC1
            //
            this.lb_Panel_CCC1.AutoSize = true;
            this.lb_Panel_CCC1.Location = new System.Drawing.Point(7, 25);
            this.lb_Panel_CCC1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Panel_CCC1.Name = "lb_Panel_CCC1";
            this.lb_Panel_CCC1.Size = new System.Drawing.Size(31, 15);
            this.lb_Panel_CCC1.TabIndex = 50;
            this.lb_Panel_CCC1.Text = "仕口";
            //
            // gb_Yose_CCC
            //
            this.gb_Yose_CCC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right))));
            this.gb_Yose_CCC.Controls.Add(this.rb_Yose2_CCC);
            this.gb_Yose_CCC.Controls.Add(this.rb_Yose1_CCC);
            this.gb_Yose_CCC.Location = new System.Drawing.Point(416, 184);
            this.gb_Yose_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Yose_CCC.Name = "gb_Yose_CCC";
            this.gb_Yose_CCC.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Yose_CCC.Size = new System.Drawing.Size(372, 52);
            this.gb_Yose_CCC.TabIndex = 6;
            this.gb_Yose_CCC.TabStop = false;
            this.gb_Yose_CCC.Text = "寄筋マーク";
            //
            // rb_Yose2_CCC
            //
            this.rb_Yose2_CCC.AutoSize = true;
            this.rb_Yose2_CCC.Location = new System.Drawing.Point(226, 22);
            this.rb_Yose2_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Yose2_CCC.Name = "rb_Yose2_CCC";
            this.rb_Yose2_CCC.Size = new System.Drawing.Size(77, 19);
            this.rb_Yose2_CCC.TabIndex = 2;
            this.rb_Yose2_CCC.Text = "表示しない";
            this.rb_Yose2_CCC.UseVisualStyleBackColor = true;
            //
            // rb_Yose1_CCC
            //
            this.rb_Yose1_CCC.AutoSize = true;
            this.rb_Yose1_CCC.Checked = true;
            this.rb_Yose1_CCC.Location = new System.Drawing.Point(7, 22);
            this.rb_Yose1_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Yose1_CCC.Name = "rb_Yose1_CCC";
            this.rb_Yose1_CCC.Size = new System.Drawing.Size(68, 19);
            this.rb_Yose1_CCC.TabIndex = 0;
            this.rb_Yose1_CCC.TabStop = true;
            this.rb_Yose1_CCC.Text = "表示する";
            this.rb_Yose1_CCC.UseVisualStyleBackColor = true;
            //
            // gb_NoData_CCC
            //
            this.gb_NoData_CCC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right))));
            this.gb_NoData_CCC.Controls.Add(this.rb_NoData3_CCC);
            this.gb_NoData_CCC.Controls.Add(this.rb_NoData4_CCC);
            this.gb_NoData_CCC.Controls.Add(this.rb_NoData2_CCC);
            this.gb_NoData_CCC.Controls.Add(this.rb_NoData1_CCC);
            this.gb_NoData_CCC.Location = new System.Drawing.Point(416, 124);
            this.gb_NoData_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.gb_NoData_CCC.Name = "gb_NoData_CCC";
            this.gb_NoData_CCC.Padding = new System.Windows.Forms.Padding(4);
            this.gb_NoData_CCC.Size = new System.Drawing.Size(380, 52);
            this.gb_NoData_CCC.TabIndex = 5;
            this.gb_NoData_CCC.TabStop = false;
            this.gb_NoData_CCC.Text = "データ無し";
            //
            // rb_NoData3_CCC
            //
            this.rb_NoData3_CCC.AutoSize = true;
            this.rb_NoData3_CCC.Location = new System.Drawing.Point(195, 22);
            this.rb_NoData3_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData3_CCC.Name = "rb_NoData3_CCC";
            this.rb_NoData3_CCC.Size = new System.Drawing.Size(99, 19);
            this.rb_NoData3_CCC.TabIndex = 3;
            this.rb_NoData3_CCC.Text = "斜線(右上がり)";
            this.rb_NoData3_CCC.UseVisualStyleBackColor = true;
            //
            // rb_NoData4_CCC
            //
            this.rb_NoData4_CCC.AutoSize = true;
            this.rb_NoData4_CCC.Location = new System.Drawing.Point(313, 22);
            this.rb_NoData4_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData4_CCC.Name = "rb_NoData4_CCC";
            this.rb_NoData4_CCC.Size = new System.Drawing.Size(49, 19);
            this.rb_NoData4_CCC.TabIndex = 2;
            this.rb_NoData4_CCC.Text = "横線";
            this.rb_NoData4_CCC.UseVisualStyleBackColor = true;
            //
            // rb_NoData2_CCC
            //
            this.rb_NoData2_CCC.AutoSize = true;
            this.rb_NoData2_CCC.Location = new System.Drawing.Point(77, 22);
            this.rb_NoData2_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData2_CCC.Name = "rb_NoData2_CCC";
            this.rb_NoData2_CCC.Size = new System.Drawing.Size(99, 19);
            this.rb_NoData2_CCC.TabIndex = 1;
            this.rb_NoData2_CCC.Text = "斜線(右下がり)";
            this.rb_NoData2_CCC.UseVisualStyleBackColor = true;
            //
            // rb_NoData1_CCC
            //
            this.rb_NoData1_CCC.AutoSize = true;
            this.rb_NoData1_CCC.Checked = true;
            this.rb_NoData1_CCC.Location = new System.Drawing.Point(7, 22);
            this.rb_NoData1_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_NoData1_CCC.Name = "rb_NoData1_CCC";
            this.rb_NoData1_CCC.Size = new System.Drawing.Size(60, 19);
            this.rb_NoData1_CCC.TabIndex = 0;
            this.rb_NoData1_CCC.TabStop = true;
            this.rb_NoData1_CCC.Text = "ブランク";
            this.rb_NoData1_CCC.UseVisualStyleBackColor = true;
            //
            // gb_Same_CCC
            //
            this.gb_Same_CCC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right))));
            this.gb_Same_CCC.Controls.Add(this.tb_Same_CCC);
            this.gb_Same_CCC.Controls.Add(this.rb_Same3_CCC);
            this.gb_Same_CCC.Controls.Add(this.rb_Same2_CCC);
            this.gb_Same_CCC.Controls.Add(this.rb_Same1_CCC);
            this.gb_Same_CCC.Location = new System.Drawing.Point(416, 64);
            this.gb_Same_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Same_CCC.Name = "gb_Same_CCC";
            this.gb_Same_CCC.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Same_CCC.Size = new System.Drawing.Size(479, 52);
            this.gb_Same_CCC.TabIndex = 4;
            this.gb_Same_CCC.TabStop = false;
            this.gb_Same_CCC.Text = "上階と同じ場合";
            //
            // tb_Same_CCC
            //
            this.tb_Same_CCC.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right))));
            this.tb_Same_CCC.Location = new System.Drawing.Point(330, 19);
            this.tb_Same_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.tb_Same_CCC.Name = "tb_Same_CCC";
            this.tb_Same_CCC.Size = new System.Drawing.Size(68, 23);
            this.tb_Same_CCC.TabIndex = 3;
            this.tb_Same_CCC.Text = "↑";
            //
            // rb_Same3_CCC
            //
            this.rb_Same3_CCC.AutoSize = true;
            this.rb_Same3_CCC.Location = new System.Drawing.Point(226, 22);
            this.rb_Same3_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Same3_CCC.Name = "rb_Same3_CCC";
            this.rb_Same3_CCC.Size = new System.Drawing.Size(85, 19);
            this.rb_Same3_CCC.TabIndex = 2;
            this.rb_Same3_CCC.Text = "断面枠記号";
            this.rb_Same3_CCC.UseVisualStyleBackColor = true;
            this.rb_Same3_CCC.CheckedChanged += new System.EventHandler(radioButton_CheckedChanged);
            //
            // rb_Same2_CCC
            //
            this.rb_Same2_CCC.AutoSize = true;
            this.rb_Same2_CCC.Location = new System.Drawing.Point(103, 22);
            this.rb_Same2_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Same2_CCC.Name = "rb_Same2_CCC";
            this.rb_Same2_CCC.Size = new System.Drawing.Size(102, 19);
            this.rb_Same2_CCC.TabIndex = 1;
            this.rb_Same2_CCC.Text = "同上で省略する";
            this.rb_Same2_CCC.UseVisualStyleBackColor = true;
            //
            // rb_Same1_CCC
            //
            this.rb_Same1_CCC.AutoSize = true;
            this.rb_Same1_CCC.Checked = true;
            this.rb_Same1_CCC.Location = new System.Drawing.Point(7, 22);
            this.rb_Same1_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.rb_Same1_CCC.Name = "rb_Same1_CCC";
            this.rb_Same1_CCC.Size = new System.Drawing.Size(77, 19);
            this.rb_Same1_CCC.TabIndex = 0;
            this.rb_Same1_CCC.TabStop = true;
            this.rb_Same1_CCC.Text = "省略しない";
            this.rb_Same1_CCC.UseVisualStyleBackColor = true;
            //
            // gb_Sunpo_CCC
            //
            this.gb_Sunpo_CCC.Controls.Add(this.chb_R_Aki_CCC);
            this.gb_Sunpo_CCC.Controls.Add(this.chb_L_Aki_CCC);
            this.gb_Sunpo_CCC.Controls.Add(this.chb_D_Aki_CCC);
            this.gb_Sunpo_CCC.Controls.Add(this.chb_U_Aki_CCC);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_LR_Aki_CCC2);
            this.gb_Sunpo_CCC.Controls.Add(this.nud_LR_Aki_CCC);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_LR_Aki_CCC1);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_R_Aki_CCC1);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_L_Aki_CCC1);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_D_Aki_CCC1);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_UD_Aki_CCC2);
            this.gb_Sunpo_CCC.Controls.Add(this.nud_UD_Aki_CCC);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_UD_Aki_CCC1);
            this.gb_Sunpo_CCC.Controls.Add(this.lb_U_Aki_CCC1);
            this.gb_Sunpo_CCC.Location = new System.Drawing.Point(4, 475);
            this.gb_Sunpo_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Sunpo_CCC.Name = "gb_Sunpo_CCC";
            this.gb_Sunpo_CCC.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Sunpo_CCC.Size = new System.Drawing.Size(406, 159);
            this.gb_Sunpo_CCC.TabIndex = 2;
            this.gb_Sunpo_CCC.TabStop = false;
            this.gb_Sunpo_CCC.Text = "寸法線";
            //
            // chb_R_Aki_CCC
            //
            this.chb_R_Aki_CCC.AutoSize = true;
            this.chb_R_Aki_CCC.Checked = true;
            this.chb_R_Aki_CCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_R_Aki_CCC.Location = new System.Drawing.Point(89, 121);
            this.chb_R_Aki_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_R_Aki_CCC.Name = "chb_R_Aki_CCC";
            this.chb_R_Aki_CCC.Size = new System.Drawing.Size(50, 19);
            this.chb_R_Aki_CCC.TabIndex = 69;
            this.chb_R_Aki_CCC.Text = "表示";
            this.chb_R_Aki_CCC.UseVisualStyleBackColor = true;
            //
            // chb_L_Aki_CCC
            //
            this.chb_L_Aki_CCC.AutoSize = true;
            this.chb_L_Aki_CCC.Checked = true;
            this.chb_L_Aki_CCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_L_Aki_CCC.Location = new System.Drawing.Point(89, 89);
            this.chb_L_Aki_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_L_Aki_CCC.Name = "chb_L_Aki_CCC";
            this.chb_L_Aki_CCC.Size = new System.Drawing.Size(50, 19);
            this.chb_L_Aki_CCC.TabIndex = 68;
            this.chb_L_Aki_CCC.Text = "表示";
            this.chb_L_Aki_CCC.UseVisualStyleBackColor = true;
            //
            // chb_D_Aki_CCC
            //
            this.chb_D_Aki_CCC.AutoSize = true;
            this.chb_D_Aki_CCC.Checked = true;
            this.chb_D_Aki_CCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_D_Aki_CCC.Location = new System.Drawing.Point(89, 56);
            this.chb_D_Aki_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_D_Aki_CCC.Name = "chb_D_Aki_CCC";
            this.chb_D_Aki_CCC.Size = new System.Drawing.Size(50, 19);
            this.chb_D_Aki_CCC.TabIndex = 67;
            this.chb_D_Aki_CCC.Text = "表示";
            this.chb_D_Aki_CCC.UseVisualStyleBackColor = true;
            //
            // chb_U_Aki_CCC
            //
            this.chb_U_Aki_CCC.AutoSize = true;
            this.chb_U_Aki_CCC.Checked = true;
            this.chb_U_Aki_CCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_U_Aki_CCC.Location = new System.Drawing.Point(89, 24);
            this.chb_U_Aki_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.chb_U_Aki_CCC.Name = "chb_U_Aki_CCC";
            this.chb_U_Aki_CCC.Size = new System.Drawing.Size(50, 19);
            this.chb_U_Aki_CCC.TabIndex = 66;
            this.chb_U_Aki_CCC.Text = "表示";
            this.chb_U_Aki_CCC.UseVisualStyleBackColor = true;
            //
            // lb_LR_Aki_CCC2
            //
            this.lb_LR_Aki_CCC2.AutoSize = true;
            this.lb_LR_Aki_CCC2.Location = new System.Drawing.Point(364, 55);
            this.lb_LR_Aki_CCC2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_LR_Aki_CCC2.Name = "lb_LR_Aki_CCC2";
            this.lb_LR_Aki_CCC2.Size = new System.Drawing.Size(35, 15);
            this.lb_LR_Aki_CCC2.TabIndex = 37;
            this.lb_LR_Aki_CCC2.Text = "[mm]";
            //
            // nud_LR_Aki_CCC
            //
            this.nud_LR_Aki_CCC.Location = new System.Drawing.Point(301, 50);
            this.nud_LR_Aki_CCC.Margin = new System.Windows.Forms.Padding(4);
            this.nud_LR_Aki_CCC.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_LR_Aki_CCC.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_LR_Aki_CCC.Name = "nud_LR_Aki_CCC";
            this.nud_LR_Aki_CCC.Size = new System.Drawing.Size(56, 23);
            this.nud_LR_Aki_CCC.TabIndex = 39;
            this.nud_LR_Aki_CCC.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            //
            // lb_LR_Aki_CCC1
            //
            this.lb_LR_Aki_CCC1.AutoSize = true;
            this.lb_LR_Aki_CCC1.Location = new System.Drawing.Point(226, 55);
            this.lb_LR_Aki_CCC1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_LR_Aki_CCC1.Name = "lb_LR_Aki_CCC1";
            this.lb_LR_Aki_CCC1.Size = new System.Drawing.Size(57, 15);
            this.lb_LR_Aki_CCC1.TabIndex = 38;
            this.lb_LR_Aki_CCC1.Text = "アキ(左右)";
            //
            // lb_R_Aki_CCC1
            //
            this.lb_R_Aki_CCC1.AutoSize = true;
            this.lb_R_Aki_CCC1.Location = new System.Drawing.Point(19, 121);
            this.lb_R_Aki_CCC1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_R_Aki_CCC1.Name = "lb_R_Aki_CCC1";
        }
        #endregion
    }
    #endregion
    #endregion
}
