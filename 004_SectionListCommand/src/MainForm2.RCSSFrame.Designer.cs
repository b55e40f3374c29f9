using System.Drawing;
using System.Windows.Forms;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Electrical;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Every spin box here accepts 1 to 999 mm and defaults to 10.
        /// </summary>
        private void InitializeComponentPart20()
        {
            this.lb_L_Aki_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_L_Aki_RCSS1.Name = "lb_L_Aki_RCSS1";
            this.lb_L_Aki_RCSS1.Size = new System.Drawing.Size(51, 15);
            this.lb_L_Aki_RCSS1.TabIndex = 34;
            this.lb_L_Aki_RCSS1.Text = "表示(左)";
            this.lb_D_Aki_RCSS1.AutoSize = true;
            this.lb_D_Aki_RCSS1.Location = new System.Drawing.Point(19, 56);
            this.lb_D_Aki_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_D_Aki_RCSS1.Name = "lb_D_Aki_RCSS1";
            this.lb_D_Aki_RCSS1.Size = new System.Drawing.Size(51, 15);
            this.lb_D_Aki_RCSS1.TabIndex = 32;
            this.lb_D_Aki_RCSS1.Text = "表示(下)";
            this.lb_UD_Aki_RCSS2.AutoSize = true;
            this.lb_UD_Aki_RCSS2.Location = new System.Drawing.Point(364, 24);
            this.lb_UD_Aki_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_UD_Aki_RCSS2.Name = "lb_UD_Aki_RCSS2";
            this.lb_UD_Aki_RCSS2.Size = new System.Drawing.Size(35, 15);
            this.lb_UD_Aki_RCSS2.TabIndex = 16;
            this.lb_UD_Aki_RCSS2.Text = "[mm]";
            this.nud_UD_Aki_RCSS.Location = new System.Drawing.Point(301, 19);
            this.nud_UD_Aki_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_UD_Aki_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_UD_Aki_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_UD_Aki_RCSS.Name = "nud_UD_Aki_RCSS";
            this.nud_UD_Aki_RCSS.Size = new System.Drawing.Size(56, 23);
            this.nud_UD_Aki_RCSS.TabIndex = 30;
            this.nud_UD_Aki_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_UD_Aki_RCSS1.AutoSize = true;
            this.lb_UD_Aki_RCSS1.Location = new System.Drawing.Point(226, 24);
            this.lb_UD_Aki_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_UD_Aki_RCSS1.Name = "lb_UD_Aki_RCSS1";
            this.lb_UD_Aki_RCSS1.Size = new System.Drawing.Size(57, 15);
            this.lb_UD_Aki_RCSS1.TabIndex = 29;
            this.lb_UD_Aki_RCSS1.Text = "アキ(上下)";
            this.lb_U_Aki_RCSS1.AutoSize = true;
            this.lb_U_Aki_RCSS1.Location = new System.Drawing.Point(19, 24);
            this.lb_U_Aki_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_U_Aki_RCSS1.Name = "lb_U_Aki_RCSS1";
            this.lb_U_Aki_RCSS1.Size = new System.Drawing.Size(51, 15);
            this.lb_U_Aki_RCSS1.TabIndex = 11;
            this.lb_U_Aki_RCSS1.Text = "表示(上)";
            this.gb_Waku_RCSS.Controls.Add(this.lb_Husagi_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Husagi_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Husagi_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Husagi_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_HojoTethu_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_HojoTethu_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_HojoTethu_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.chb_HojoTethu_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Husagi_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_HojoTethu_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_BxD_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_BxD_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_BxD_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.chb_BxD_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_BxD_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Bikou_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Hojo_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_HOOP_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Main_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Tekkotsu_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Danmen_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Ichi_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Fugo_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.chb_Koumoku_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Bikou_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Hojo_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_HOOP_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Main_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Tekkotsu_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Ichi_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Fugo_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Koumoku_RCSS3);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Bikou_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Bikou_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Hojo_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Hojo_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_HOOP_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_HOOP_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Main_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Main_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Tekkotsu_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Tekkotsu_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Ichi_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Fugo_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Koumoku_RCSS2);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Ichi_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Fugo_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.nud_H_Koumoku_RCSS);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Bikou_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Hojo_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_HOOP_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Main_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Tekkotsu_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Danmen_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Ichi_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Fugo_RCSS1);
            this.gb_Waku_RCSS.Controls.Add(this.lb_Koumoku_RCSS1);
            this.gb_Waku_RCSS.Location = new System.Drawing.Point(4, 64);
            this.gb_Waku_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Waku_RCSS.Name = "gb_Waku_RCSS";
            this.gb_Waku_RCSS.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Waku_RCSS.Size = new System.Drawing.Size(406, 406);
            this.gb_Waku_RCSS.TabIndex = 2;
            this.gb_Waku_RCSS.TabStop = false;
            this.gb_Waku_RCSS.Text = "枠";
            this.lb_Husagi_RCSS3.AutoSize = true;
            this.lb_Husagi_RCSS3.Location = new System.Drawing.Point(349, 349);
            this.lb_Husagi_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Husagi_RCSS3.Name = "lb_Husagi_RCSS3";
            this.lb_Husagi_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Husagi_RCSS3.TabIndex = 80;
            this.lb_Husagi_RCSS3.Text = "[mm]";
            this.nud_H_Husagi_RCSS.Location = new System.Drawing.Point(273, 341);
            this.nud_H_Husagi_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Husagi_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Husagi_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Husagi_RCSS.Name = "nud_H_Husagi_RCSS";
            this.nud_H_Husagi_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Husagi_RCSS.TabIndex = 79;
            this.nud_H_Husagi_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Husagi_RCSS2.AutoSize = true;
            this.lb_Husagi_RCSS2.Location = new System.Drawing.Point(230, 349);
            this.lb_Husagi_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Husagi_RCSS2.Name = "lb_Husagi_RCSS2";
            this.lb_Husagi_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_Husagi_RCSS2.TabIndex = 78;
            this.lb_Husagi_RCSS2.Text = "高さ";
            this.chb_Husagi_RCSS.AutoSize = true;
            this.chb_Husagi_RCSS.Checked = true;
            this.chb_Husagi_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Husagi_RCSS.Location = new System.Drawing.Point(89, 346);
            this.chb_Husagi_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Husagi_RCSS.Name = "chb_Husagi_RCSS";
            this.chb_Husagi_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Husagi_RCSS.TabIndex = 77;
            this.chb_Husagi_RCSS.Text = "表示";
            this.chb_Husagi_RCSS.UseVisualStyleBackColor = true;
            this.lb_HojoTethu_RCSS3.AutoSize = true;
            this.lb_HojoTethu_RCSS3.Location = new System.Drawing.Point(349, 316);
            this.lb_HojoTethu_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HojoTethu_RCSS3.Name = "lb_HojoTethu_RCSS3";
            this.lb_HojoTethu_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_HojoTethu_RCSS3.TabIndex = 76;
            this.lb_HojoTethu_RCSS3.Text = "[mm]";
            this.nud_H_HojoTethu_RCSS.Location = new System.Drawing.Point(273, 309);
            this.nud_H_HojoTethu_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_HojoTethu_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_HojoTethu_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_HojoTethu_RCSS.Name = "nud_H_HojoTethu_RCSS";
            this.nud_H_HojoTethu_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_HojoTethu_RCSS.TabIndex = 75;
            this.nud_H_HojoTethu_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_HojoTethu_RCSS2.AutoSize = true;
            this.lb_HojoTethu_RCSS2.Location = new System.Drawing.Point(230, 316);
            this.lb_HojoTethu_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HojoTethu_RCSS2.Name = "lb_HojoTethu_RCSS2";
            this.lb_HojoTethu_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_HojoTethu_RCSS2.TabIndex = 74;
            this.lb_HojoTethu_RCSS2.Text = "高さ";
            this.chb_HojoTethu_RCSS.AutoSize = true;
            this.chb_HojoTethu_RCSS.Checked = true;
            this.chb_HojoTethu_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_HojoTethu_RCSS.Location = new System.Drawing.Point(89, 314);
            this.chb_HojoTethu_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_HojoTethu_RCSS.Name = "chb_HojoTethu_RCSS";
            this.chb_HojoTethu_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_HojoTethu_RCSS.TabIndex = 73;
            this.chb_HojoTethu_RCSS.Text = "表示";
            this.chb_HojoTethu_RCSS.UseVisualStyleBackColor = true;
            this.lb_Husagi_RCSS1.AutoSize = true;
            this.lb_Husagi_RCSS1.Location = new System.Drawing.Point(9, 346);
            this.lb_Husagi_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Husagi_RCSS1.Name = "lb_Husagi_RCSS1";
            this.lb_Husagi_RCSS1.Size = new System.Drawing.Size(47, 15);
            this.lb_Husagi_RCSS1.TabIndex = 72;
            this.lb_Husagi_RCSS1.Text = "ふさぎ板";
            this.lb_HojoTethu_RCSS1.AutoSize = true;
            this.lb_HojoTethu_RCSS1.Location = new System.Drawing.Point(9, 314);
            this.lb_HojoTethu_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HojoTethu_RCSS1.Name = "lb_HojoTethu_RCSS1";
            this.lb_HojoTethu_RCSS1.Size = new System.Drawing.Size(55, 15);
            this.lb_HojoTethu_RCSS1.TabIndex = 71;
            this.lb_HojoTethu_RCSS1.Text = "補助鉄筋";
            this.lb_BxD_RCSS3.AutoSize = true;
            this.lb_BxD_RCSS3.Location = new System.Drawing.Point(349, 154);
            this.lb_BxD_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_BxD_RCSS3.Name = "lb_BxD_RCSS3";
            this.lb_BxD_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_BxD_RCSS3.TabIndex = 70;
            this.lb_BxD_RCSS3.Text = "[mm]";
            this.nud_H_BxD_RCSS.Location = new System.Drawing.Point(273, 146);
            this.nud_H_BxD_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_BxD_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_BxD_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_BxD_RCSS.Name = "nud_H_BxD_RCSS";
            this.nud_H_BxD_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_BxD_RCSS.TabIndex = 69;
            this.nud_H_BxD_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_BxD_RCSS2.AutoSize = true;
            this.lb_BxD_RCSS2.Location = new System.Drawing.Point(230, 151);
            this.lb_BxD_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_BxD_RCSS2.Name = "lb_BxD_RCSS2";
            this.lb_BxD_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_BxD_RCSS2.TabIndex = 68;
            this.lb_BxD_RCSS2.Text = "高さ";
            this.chb_BxD_RCSS.AutoSize = true;
            this.chb_BxD_RCSS.Checked = true;
            this.chb_BxD_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BxD_RCSS.Location = new System.Drawing.Point(89, 151);
            this.chb_BxD_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_BxD_RCSS.Name = "chb_BxD_RCSS";
            this.chb_BxD_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_BxD_RCSS.TabIndex = 67;
            this.chb_BxD_RCSS.Text = "表示";
            this.chb_BxD_RCSS.UseVisualStyleBackColor = true;
            this.lb_BxD_RCSS1.AutoSize = true;
            this.lb_BxD_RCSS1.Location = new System.Drawing.Point(19, 151);
            this.lb_BxD_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_BxD_RCSS1.Name = "lb_BxD_RCSS1";
            this.lb_BxD_RCSS1.Size = new System.Drawing.Size(30, 15);
            this.lb_BxD_RCSS1.TabIndex = 66;
            this.lb_BxD_RCSS1.Text = "B×D";
            this.chb_Bikou_RCSS.AutoSize = true;
            this.chb_Bikou_RCSS.Checked = true;
            this.chb_Bikou_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Bikou_RCSS.Location = new System.Drawing.Point(89, 379);
            this.chb_Bikou_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Bikou_RCSS.Name = "chb_Bikou_RCSS";
            this.chb_Bikou_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Bikou_RCSS.TabIndex = 65;
            this.chb_Bikou_RCSS.Text = "表示";
            this.chb_Bikou_RCSS.UseVisualStyleBackColor = true;
            this.chb_Hojo_RCSS.AutoSize = true;
            this.chb_Hojo_RCSS.Checked = true;
            this.chb_Hojo_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Hojo_RCSS.Location = new System.Drawing.Point(89, 281);
            this.chb_Hojo_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Hojo_RCSS.Name = "chb_Hojo_RCSS";
            this.chb_Hojo_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Hojo_RCSS.TabIndex = 64;
            this.chb_Hojo_RCSS.Text = "表示";
            this.chb_Hojo_RCSS.UseVisualStyleBackColor = true;
            this.chb_HOOP_RCSS.AutoSize = true;
            this.chb_HOOP_RCSS.Checked = true;
            this.chb_HOOP_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_HOOP_RCSS.Location = new System.Drawing.Point(89, 249);
            this.chb_HOOP_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_HOOP_RCSS.Name = "chb_HOOP_RCSS";
            this.chb_HOOP_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_HOOP_RCSS.TabIndex = 63;
            this.chb_HOOP_RCSS.Text = "表示";
            this.chb_HOOP_RCSS.UseVisualStyleBackColor = true;
            this.chb_Main_RCSS.AutoSize = true;
            this.chb_Main_RCSS.Checked = true;
            this.chb_Main_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Main_RCSS.Location = new System.Drawing.Point(89, 216);
            this.chb_Main_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Main_RCSS.Name = "chb_Main_RCSS";
            this.chb_Main_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Main_RCSS.TabIndex = 62;
            this.chb_Main_RCSS.Text = "表示";
            this.chb_Main_RCSS.UseVisualStyleBackColor = true;
            this.chb_Tekkotsu_RCSS.AutoSize = true;
            this.chb_Tekkotsu_RCSS.Checked = true;
            this.chb_Tekkotsu_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Tekkotsu_RCSS.Location = new System.Drawing.Point(89, 184);
            this.chb_Tekkotsu_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Tekkotsu_RCSS.Name = "chb_Tekkotsu_RCSS";
            this.chb_Tekkotsu_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Tekkotsu_RCSS.TabIndex = 61;
            this.chb_Tekkotsu_RCSS.Text = "表示";
            this.chb_Tekkotsu_RCSS.UseVisualStyleBackColor = true;
            this.chb_Danmen_RCSS.AutoSize = true;
            this.chb_Danmen_RCSS.Checked = true;
            this.chb_Danmen_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Danmen_RCSS.Location = new System.Drawing.Point(89, 119);
            this.chb_Danmen_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Danmen_RCSS.Name = "chb_Danmen_RCSS";
            this.chb_Danmen_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Danmen_RCSS.TabIndex = 60;
            this.chb_Danmen_RCSS.Text = "表示";
            this.chb_Danmen_RCSS.UseVisualStyleBackColor = true;
            this.chb_Ichi_RCSS.AutoSize = true;
            this.chb_Ichi_RCSS.Checked = true;
            this.chb_Ichi_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Ichi_RCSS.Location = new System.Drawing.Point(89, 86);
            this.chb_Ichi_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Ichi_RCSS.Name = "chb_Ichi_RCSS";
            this.chb_Ichi_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Ichi_RCSS.TabIndex = 59;
            this.chb_Ichi_RCSS.Text = "表示";
            this.chb_Ichi_RCSS.UseVisualStyleBackColor = true;
            this.chb_Fugo_RCSS.AutoSize = true;
            this.chb_Fugo_RCSS.Checked = true;
            this.chb_Fugo_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Fugo_RCSS.Location = new System.Drawing.Point(89, 54);
            this.chb_Fugo_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Fugo_RCSS.Name = "chb_Fugo_RCSS";
            this.chb_Fugo_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Fugo_RCSS.TabIndex = 58;
            this.chb_Fugo_RCSS.Text = "表示";
            this.chb_Fugo_RCSS.UseVisualStyleBackColor = true;
            this.chb_Koumoku_RCSS.AutoSize = true;
            this.chb_Koumoku_RCSS.Checked = true;
            this.chb_Koumoku_RCSS.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Koumoku_RCSS.Location = new System.Drawing.Point(89, 21);
            this.chb_Koumoku_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.chb_Koumoku_RCSS.Name = "chb_Koumoku_RCSS";
            this.chb_Koumoku_RCSS.Size = new System.Drawing.Size(50, 19);
            this.chb_Koumoku_RCSS.TabIndex = 29;
            this.chb_Koumoku_RCSS.Text = "表示";
            this.chb_Koumoku_RCSS.UseVisualStyleBackColor = true;
            this.lb_Bikou_RCSS3.AutoSize = true;
            this.lb_Bikou_RCSS3.Location = new System.Drawing.Point(349, 381);
            this.lb_Bikou_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou_RCSS3.Name = "lb_Bikou_RCSS3";
            this.lb_Bikou_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Bikou_RCSS3.TabIndex = 57;
            this.lb_Bikou_RCSS3.Text = "[mm]";
            this.lb_Hojo_RCSS3.AutoSize = true;
            this.lb_Hojo_RCSS3.Location = new System.Drawing.Point(349, 284);
            this.lb_Hojo_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Hojo_RCSS3.Name = "lb_Hojo_RCSS3";
            this.lb_Hojo_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Hojo_RCSS3.TabIndex = 56;
            this.lb_Hojo_RCSS3.Text = "[mm]";
            this.lb_HOOP_RCSS3.AutoSize = true;
            this.lb_HOOP_RCSS3.Location = new System.Drawing.Point(349, 251);
            this.lb_HOOP_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HOOP_RCSS3.Name = "lb_HOOP_RCSS3";
            this.lb_HOOP_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_HOOP_RCSS3.TabIndex = 55;
            this.lb_HOOP_RCSS3.Text = "[mm]";
            this.lb_Main_RCSS3.AutoSize = true;
            this.lb_Main_RCSS3.Location = new System.Drawing.Point(349, 219);
            this.lb_Main_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Main_RCSS3.Name = "lb_Main_RCSS3";
            this.lb_Main_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Main_RCSS3.TabIndex = 54;
            this.lb_Main_RCSS3.Text = "[mm]";
            this.lb_Tekkotsu_RCSS3.AutoSize = true;
            this.lb_Tekkotsu_RCSS3.Location = new System.Drawing.Point(349, 186);
            this.lb_Tekkotsu_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tekkotsu_RCSS3.Name = "lb_Tekkotsu_RCSS3";
            this.lb_Tekkotsu_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Tekkotsu_RCSS3.TabIndex = 53;
            this.lb_Tekkotsu_RCSS3.Text = "[mm]";
            this.lb_Ichi_RCSS3.AutoSize = true;
            this.lb_Ichi_RCSS3.Location = new System.Drawing.Point(349, 89);
            this.lb_Ichi_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi_RCSS3.Name = "lb_Ichi_RCSS3";
            this.lb_Ichi_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Ichi_RCSS3.TabIndex = 51;
            this.lb_Ichi_RCSS3.Text = "[mm]";
            this.lb_Fugo_RCSS3.AutoSize = true;
            this.lb_Fugo_RCSS3.Location = new System.Drawing.Point(349, 56);
            this.lb_Fugo_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Fugo_RCSS3.Name = "lb_Fugo_RCSS3";
            this.lb_Fugo_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Fugo_RCSS3.TabIndex = 50;
            this.lb_Fugo_RCSS3.Text = "[mm]";
            this.lb_Koumoku_RCSS3.AutoSize = true;
            this.lb_Koumoku_RCSS3.Location = new System.Drawing.Point(349, 24);
            this.lb_Koumoku_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku_RCSS3.Name = "lb_Koumoku_RCSS3";
            this.lb_Koumoku_RCSS3.Size = new System.Drawing.Size(35, 15);
            this.lb_Koumoku_RCSS3.TabIndex = 49;
            this.lb_Koumoku_RCSS3.Text = "[mm]";
            this.lb_Bikou_RCSS2.AutoSize = true;
            this.lb_Bikou_RCSS2.Location = new System.Drawing.Point(230, 381);
            this.lb_Bikou_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou_RCSS2.Name = "lb_Bikou_RCSS2";
            this.lb_Bikou_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_Bikou_RCSS2.TabIndex = 48;
            this.lb_Bikou_RCSS2.Text = "高さ";
            this.nud_H_Bikou_RCSS.Location = new System.Drawing.Point(273, 375);
            this.nud_H_Bikou_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Bikou_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Bikou_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Bikou_RCSS.Name = "nud_H_Bikou_RCSS";
            this.nud_H_Bikou_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Bikou_RCSS.TabIndex = 47;
            this.nud_H_Bikou_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Hojo_RCSS2.AutoSize = true;
            this.lb_Hojo_RCSS2.Location = new System.Drawing.Point(230, 284);
            this.lb_Hojo_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Hojo_RCSS2.Name = "lb_Hojo_RCSS2";
            this.lb_Hojo_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_Hojo_RCSS2.TabIndex = 46;
            this.lb_Hojo_RCSS2.Text = "高さ";
            this.nud_H_Hojo_RCSS.Location = new System.Drawing.Point(273, 276);
            this.nud_H_Hojo_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Hojo_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Hojo_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Hojo_RCSS.Name = "nud_H_Hojo_RCSS";
            this.nud_H_Hojo_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Hojo_RCSS.TabIndex = 45;
            this.nud_H_Hojo_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_HOOP_RCSS2.AutoSize = true;
            this.lb_HOOP_RCSS2.Location = new System.Drawing.Point(230, 251);
            this.lb_HOOP_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HOOP_RCSS2.Name = "lb_HOOP_RCSS2";
            this.lb_HOOP_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_HOOP_RCSS2.TabIndex = 44;
            this.lb_HOOP_RCSS2.Text = "高さ";
            this.nud_H_HOOP_RCSS.Location = new System.Drawing.Point(273, 244);
            this.nud_H_HOOP_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_HOOP_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_HOOP_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_HOOP_RCSS.Name = "nud_H_HOOP_RCSS";
            this.nud_H_HOOP_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_HOOP_RCSS.TabIndex = 43;
            this.nud_H_HOOP_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Main_RCSS2.AutoSize = true;
            this.lb_Main_RCSS2.Location = new System.Drawing.Point(230, 219);
            this.lb_Main_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Main_RCSS2.Name = "lb_Main_RCSS2";
            this.lb_Main_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_Main_RCSS2.TabIndex = 42;
            this.lb_Main_RCSS2.Text = "高さ";
            this.nud_H_Main_RCSS.Location = new System.Drawing.Point(273, 211);
            this.nud_H_Main_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Main_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Main_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Main_RCSS.Name = "nud_H_Main_RCSS";
            this.nud_H_Main_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Main_RCSS.TabIndex = 41;
            this.nud_H_Main_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Tekkotsu_RCSS2.AutoSize = true;
            this.lb_Tekkotsu_RCSS2.Location = new System.Drawing.Point(230, 186);
            this.lb_Tekkotsu_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tekkotsu_RCSS2.Name = "lb_Tekkotsu_RCSS2";
            this.lb_Tekkotsu_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_Tekkotsu_RCSS2.TabIndex = 40;
            this.lb_Tekkotsu_RCSS2.Text = "高さ";
            this.nud_H_Tekkotsu_RCSS.Location = new System.Drawing.Point(273, 179);
            this.nud_H_Tekkotsu_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Tekkotsu_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Tekkotsu_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Tekkotsu_RCSS.Name = "nud_H_Tekkotsu_RCSS";
            this.nud_H_Tekkotsu_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Tekkotsu_RCSS.TabIndex = 39;
            this.nud_H_Tekkotsu_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Ichi_RCSS2.AutoSize = true;
            this.lb_Ichi_RCSS2.Location = new System.Drawing.Point(230, 89);
            this.lb_Ichi_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi_RCSS2.Name = "lb_Ichi_RCSS2";
            this.lb_Ichi_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_Ichi_RCSS2.TabIndex = 36;
            this.lb_Ichi_RCSS2.Text = "高さ";
            this.lb_Fugo_RCSS2.AutoSize = true;
            this.lb_Fugo_RCSS2.Location = new System.Drawing.Point(230, 56);
            this.lb_Fugo_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Fugo_RCSS2.Name = "lb_Fugo_RCSS2";
            this.lb_Fugo_RCSS2.Size = new System.Drawing.Size(27, 15);
            this.lb_Fugo_RCSS2.TabIndex = 35;
            this.lb_Fugo_RCSS2.Text = "高さ";
            this.lb_Koumoku_RCSS2.AutoSize = true;
            this.lb_Koumoku_RCSS2.Location = new System.Drawing.Point(233, 24);
            this.lb_Koumoku_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku_RCSS2.Name = "lb_Koumoku_RCSS2";
            this.lb_Koumoku_RCSS2.Size = new System.Drawing.Size(19, 15);
            this.lb_Koumoku_RCSS2.TabIndex = 34;
            this.lb_Koumoku_RCSS2.Text = "幅";
            this.nud_H_Ichi_RCSS.Location = new System.Drawing.Point(273, 82);
            this.nud_H_Ichi_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Ichi_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Ichi_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Ichi_RCSS.Name = "nud_H_Ichi_RCSS";
            this.nud_H_Ichi_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Ichi_RCSS.TabIndex = 33;
            this.nud_H_Ichi_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.nud_H_Fugo_RCSS.Location = new System.Drawing.Point(273, 50);
            this.nud_H_Fugo_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Fugo_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Fugo_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Fugo_RCSS.Name = "nud_H_Fugo_RCSS";
            this.nud_H_Fugo_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Fugo_RCSS.TabIndex = 32;
            this.nud_H_Fugo_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.nud_H_Koumoku_RCSS.Location = new System.Drawing.Point(273, 19);
            this.nud_H_Koumoku_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Koumoku_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Koumoku_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Koumoku_RCSS.Name = "nud_H_Koumoku_RCSS";
            this.nud_H_Koumoku_RCSS.Size = new System.Drawing.Size(69, 23);
            this.nud_H_Koumoku_RCSS.TabIndex = 31;
            this.nud_H_Koumoku_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Bikou_RCSS1.AutoSize = true;
            this.lb_Bikou_RCSS1.Location = new System.Drawing.Point(19, 379);
            this.lb_Bikou_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Bikou_RCSS1.Name = "lb_Bikou_RCSS1";
            this.lb_Bikou_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_Bikou_RCSS1.TabIndex = 27;
            this.lb_Bikou_RCSS1.Text = "備考";
            this.lb_Hojo_RCSS1.AutoSize = true;
            this.lb_Hojo_RCSS1.Location = new System.Drawing.Point(9, 281);
            this.lb_Hojo_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Hojo_RCSS1.Name = "lb_Hojo_RCSS1";
            this.lb_Hojo_RCSS1.Size = new System.Drawing.Size(43, 15);
            this.lb_Hojo_RCSS1.TabIndex = 25;
            this.lb_Hojo_RCSS1.Text = "補助筋";
            this.lb_HOOP_RCSS1.AutoSize = true;
            this.lb_HOOP_RCSS1.Location = new System.Drawing.Point(19, 249);
            this.lb_HOOP_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HOOP_RCSS1.Name = "lb_HOOP_RCSS1";
            this.lb_HOOP_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_HOOP_RCSS1.TabIndex = 23;
            this.lb_HOOP_RCSS1.Text = "帯筋";
            this.lb_Main_RCSS1.AutoSize = true;
            this.lb_Main_RCSS1.Location = new System.Drawing.Point(19, 216);
            this.lb_Main_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Main_RCSS1.Name = "lb_Main_RCSS1";
            this.lb_Main_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_Main_RCSS1.TabIndex = 21;
            this.lb_Main_RCSS1.Text = "主筋";
            this.lb_Tekkotsu_RCSS1.AutoSize = true;
            this.lb_Tekkotsu_RCSS1.Location = new System.Drawing.Point(19, 184);
            this.lb_Tekkotsu_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Tekkotsu_RCSS1.Name = "lb_Tekkotsu_RCSS1";
            this.lb_Tekkotsu_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_Tekkotsu_RCSS1.TabIndex = 19;
            this.lb_Tekkotsu_RCSS1.Text = "鉄骨";
            this.lb_Danmen_RCSS1.AutoSize = true;
            this.lb_Danmen_RCSS1.Location = new System.Drawing.Point(19, 119);
            this.lb_Danmen_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Danmen_RCSS1.Name = "lb_Danmen_RCSS1";
            this.lb_Danmen_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_Danmen_RCSS1.TabIndex = 17;
            this.lb_Danmen_RCSS1.Text = "断面";
            this.lb_Ichi_RCSS1.AutoSize = true;
            this.lb_Ichi_RCSS1.Location = new System.Drawing.Point(19, 86);
            this.lb_Ichi_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Ichi_RCSS1.Name = "lb_Ichi_RCSS1";
            this.lb_Ichi_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_Ichi_RCSS1.TabIndex = 15;
            this.lb_Ichi_RCSS1.Text = "位置";
            this.lb_Fugo_RCSS1.AutoSize = true;
            this.lb_Fugo_RCSS1.Location = new System.Drawing.Point(19, 54);
            this.lb_Fugo_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Fugo_RCSS1.Name = "lb_Fugo_RCSS1";
            this.lb_Fugo_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_Fugo_RCSS1.TabIndex = 13;
            this.lb_Fugo_RCSS1.Text = "符号";
            this.lb_Koumoku_RCSS1.AutoSize = true;
            this.lb_Koumoku_RCSS1.Location = new System.Drawing.Point(19, 21);
            this.lb_Koumoku_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Koumoku_RCSS1.Name = "lb_Koumoku_RCSS1";
            this.lb_Koumoku_RCSS1.Size = new System.Drawing.Size(31, 15);
            this.lb_Koumoku_RCSS1.TabIndex = 11;
            this.lb_Koumoku_RCSS1.Text = "項目";
            this.gb_Title_RCSS.Controls.Add(this.lb_Title_RCSS2);
            this.gb_Title_RCSS.Controls.Add(this.nud_W_Title_RCSS);
            this.gb_Title_RCSS.Controls.Add(this.lb_Title_RCSS1);
            this.gb_Title_RCSS.Controls.Add(this.lb_Title_RCSS4);
            this.gb_Title_RCSS.Controls.Add(this.nud_H_Title_RCSS);
            this.gb_Title_RCSS.Controls.Add(this.lb_Title_RCSS3);
            this.gb_Title_RCSS.Location = new System.Drawing.Point(4, 4);
            this.gb_Title_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.gb_Title_RCSS.Name = "gb_Title_RCSS";
            this.gb_Title_RCSS.Padding = new System.Windows.Forms.Padding(4);
            this.gb_Title_RCSS.Size = new System.Drawing.Size(406, 52);
            this.gb_Title_RCSS.TabIndex = 1;
            this.gb_Title_RCSS.TabStop = false;
            this.gb_Title_RCSS.Text = "タイトル";
            this.lb_Title_RCSS2.AutoSize = true;
            this.lb_Title_RCSS2.Location = new System.Drawing.Point(139, 26);
            this.lb_Title_RCSS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_RCSS2.Name = "lb_Title_RCSS2";
            this.lb_Title_RCSS2.Size = new System.Drawing.Size(35, 15);
            this.lb_Title_RCSS2.TabIndex = 31;
            this.lb_Title_RCSS2.Text = "[mm]";
            this.nud_W_Title_RCSS.Location = new System.Drawing.Point(76, 21);
            this.nud_W_Title_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_W_Title_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Title_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Title_RCSS.Name = "nud_W_Title_RCSS";
            this.nud_W_Title_RCSS.Size = new System.Drawing.Size(56, 23);
            this.nud_W_Title_RCSS.TabIndex = 33;
            this.nud_W_Title_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Title_RCSS1.AutoSize = true;
            this.lb_Title_RCSS1.Location = new System.Drawing.Point(19, 26);
            this.lb_Title_RCSS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_RCSS1.Name = "lb_Title_RCSS1";
            this.lb_Title_RCSS1.Size = new System.Drawing.Size(19, 15);
            this.lb_Title_RCSS1.TabIndex = 32;
            this.lb_Title_RCSS1.Text = "幅";
            this.lb_Title_RCSS4.AutoSize = true;
            this.lb_Title_RCSS4.Location = new System.Drawing.Point(331, 26);
            this.lb_Title_RCSS4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_RCSS4.Name = "lb_Title_RCSS4";
            this.lb_Title_RCSS4.Size = new System.Drawing.Size(35, 15);
            this.lb_Title_RCSS4.TabIndex = 16;
            this.lb_Title_RCSS4.Text = "[mm]";
            this.nud_H_Title_RCSS.Location = new System.Drawing.Point(268, 21);
            this.nud_H_Title_RCSS.Margin = new System.Windows.Forms.Padding(4);
            this.nud_H_Title_RCSS.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Title_RCSS.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Title_RCSS.Name = "nud_H_Title_RCSS";
            this.nud_H_Title_RCSS.Size = new System.Drawing.Size(56, 23);
            this.nud_H_Title_RCSS.TabIndex = 30;
            this.nud_H_Title_RCSS.Value = new decimal(new int[] {
            10,
            0,
            0,
            0});
            this.lb_Title_RCSS3.AutoSize = true;
            this.lb_Title_RCSS3.Location = new System.Drawing.Point(226, 26);
            this.lb_Title_RCSS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Title_RCSS3.Name = "lb_Title_RCSS3";
        }
    }
}
