using Autodesk.Revit.UI;
using Microsoft.Win32;
using System.Drawing;
using System.Windows.Forms;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Lays out girder frame rows and the steel-beam tab; most sizes range 1–999 mm.
        /// </summary>
        private void InitializeComponentPart13()
        {
            lb_Title_SGG4.Margin = new Padding(4, 0, 4, 0);
            lb_Title_SGG4.Name = "lb_Title_SGG4";
            lb_Title_SGG4.Size = new Size(35, 15);
            lb_Title_SGG4.TabIndex = 16;
            lb_Title_SGG4.Text = "[mm]";

            nud_H_Title_SGG.Location = new Point(268, 21);
            nud_H_Title_SGG.Margin = new Padding(4);
            nud_H_Title_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Title_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_H_Title_SGG.Name = "nud_H_Title_SGG";
            nud_H_Title_SGG.Size = new Size(56, 23);
            nud_H_Title_SGG.TabIndex = 30;
            nud_H_Title_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_Title_SGG3.AutoSize = true;
            lb_Title_SGG3.Location = new Point(226, 26);
            lb_Title_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_Title_SGG3.Name = "lb_Title_SGG3";
            lb_Title_SGG3.Size = new Size(27, 15);
            lb_Title_SGG3.TabIndex = 29;
            lb_Title_SGG3.Text = "高さ";

            gb_Waku_SGG.Controls.Add(nud_W_Ichi3_SGG);
            gb_Waku_SGG.Controls.Add(lb_Joint2_SGG1);
            gb_Waku_SGG.Controls.Add(chb_Joint2_SGG);
            gb_Waku_SGG.Controls.Add(nud_W_Joint2_SGG);
            gb_Waku_SGG.Controls.Add(lb_Joint2_SGG3);
            gb_Waku_SGG.Controls.Add(lb_Joint2_SGG2);
            gb_Waku_SGG.Controls.Add(chb_A_SGG);
            gb_Waku_SGG.Controls.Add(lb_A_SGG3);
            gb_Waku_SGG.Controls.Add(lb_A_SGG2);
            gb_Waku_SGG.Controls.Add(nud_W_A_SGG);
            gb_Waku_SGG.Controls.Add(lb_A_SGG1);
            gb_Waku_SGG.Controls.Add(lb_BxD_SGG1);
            gb_Waku_SGG.Controls.Add(chb_BxD_SGG);
            gb_Waku_SGG.Controls.Add(lb_BxD_SGG2);
            gb_Waku_SGG.Controls.Add(nud_H_BxD_SGG);
            gb_Waku_SGG.Controls.Add(lb_BxD_SGG3);
            gb_Waku_SGG.Controls.Add(chb_Bikou_SGG);
            gb_Waku_SGG.Controls.Add(chb_Sunpo_SGG);
            gb_Waku_SGG.Controls.Add(chb_Danmen_SGG);
            gb_Waku_SGG.Controls.Add(chb_Ichi_SGG);
            gb_Waku_SGG.Controls.Add(chb_Fugo_SGG);
            gb_Waku_SGG.Controls.Add(chb_Koumoku_SGG);
            gb_Waku_SGG.Controls.Add(lb_Bikou_SGG3);
            gb_Waku_SGG.Controls.Add(lb_Sunpo_SGG3);
            gb_Waku_SGG.Controls.Add(lb_Ichi_SGG3);
            gb_Waku_SGG.Controls.Add(lb_Fugo_SGG3);
            gb_Waku_SGG.Controls.Add(lb_Koumoku_SGG3);
            gb_Waku_SGG.Controls.Add(lb_Bikou_SGG2);
            gb_Waku_SGG.Controls.Add(nud_H_Bikou_SGG);
            gb_Waku_SGG.Controls.Add(lb_Sunpo_SGG2);
            gb_Waku_SGG.Controls.Add(nud_H_Sunpo_SGG);
            gb_Waku_SGG.Controls.Add(lb_Ichi_SGG2);
            gb_Waku_SGG.Controls.Add(lb_Fugo_SGG2);
            gb_Waku_SGG.Controls.Add(lb_Koumoku_SGG2);
            gb_Waku_SGG.Controls.Add(nud_W_Ichi_SGG);
            gb_Waku_SGG.Controls.Add(nud_H_Fugo_SGG);
            gb_Waku_SGG.Controls.Add(nud_W_Koumoku_SGG);
            gb_Waku_SGG.Controls.Add(lb_Bikou_SGG1);
            gb_Waku_SGG.Controls.Add(lb_Sunpo_SGG1);
            gb_Waku_SGG.Controls.Add(lb_Danmen_SGG1);
            gb_Waku_SGG.Controls.Add(lb_Ichi_SGG1);
            gb_Waku_SGG.Controls.Add(lb_Fugo_SGG1);
            gb_Waku_SGG.Controls.Add(lb_Koumoku_SGG1);
            gb_Waku_SGG.Location = new Point(4, 64);
            gb_Waku_SGG.Margin = new Padding(4);
            gb_Waku_SGG.Name = "gb_Waku_SGG";
            gb_Waku_SGG.Padding = new Padding(4);
            gb_Waku_SGG.Size = new Size(406, 326);
            gb_Waku_SGG.TabIndex = 66;
            gb_Waku_SGG.TabStop = false;
            gb_Waku_SGG.Text = "枠";

            nud_W_Ichi3_SGG.Location = new Point(288, 108);
            nud_W_Ichi3_SGG.Margin = new Padding(4);
            nud_W_Ichi3_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Ichi3_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_W_Ichi3_SGG.Name = "nud_W_Ichi3_SGG";
            nud_W_Ichi3_SGG.Size = new Size(69, 23);
            nud_W_Ichi3_SGG.TabIndex = 78;
            nud_W_Ichi3_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_Joint2_SGG1.AutoSize = true;
            lb_Joint2_SGG1.Location = new Point(19, 280);
            lb_Joint2_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_Joint2_SGG1.Name = "lb_Joint2_SGG1";
            lb_Joint2_SGG1.Size = new Size(31, 15);
            lb_Joint2_SGG1.TabIndex = 73;
            lb_Joint2_SGG1.Text = "継手";

            chb_Joint2_SGG.AutoSize = true;
            chb_Joint2_SGG.Checked = true;
            chb_Joint2_SGG.CheckState = CheckState.Checked;
            chb_Joint2_SGG.Location = new Point(89, 278);
            chb_Joint2_SGG.Margin = new Padding(4);
            chb_Joint2_SGG.Name = "chb_Joint2_SGG";
            chb_Joint2_SGG.Size = new Size(50, 19);
            chb_Joint2_SGG.TabIndex = 74;
            chb_Joint2_SGG.Text = "表示";
            chb_Joint2_SGG.UseVisualStyleBackColor = true;

            nud_W_Joint2_SGG.Location = new Point(273, 275);
            nud_W_Joint2_SGG.Margin = new Padding(4);
            nud_W_Joint2_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Joint2_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_W_Joint2_SGG.Name = "nud_W_Joint2_SGG";
            nud_W_Joint2_SGG.Size = new Size(69, 23);
            nud_W_Joint2_SGG.TabIndex = 75;
            nud_W_Joint2_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_Joint2_SGG3.AutoSize = true;
            lb_Joint2_SGG3.Location = new Point(349, 280);
            lb_Joint2_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_Joint2_SGG3.Name = "lb_Joint2_SGG3";
            lb_Joint2_SGG3.Size = new Size(35, 15);
            lb_Joint2_SGG3.TabIndex = 77;
            lb_Joint2_SGG3.Text = "[mm]";

            lb_Joint2_SGG2.AutoSize = true;
            lb_Joint2_SGG2.Location = new Point(233, 280);
            lb_Joint2_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_Joint2_SGG2.Name = "lb_Joint2_SGG2";
            lb_Joint2_SGG2.Size = new Size(19, 15);
            lb_Joint2_SGG2.TabIndex = 76;
            lb_Joint2_SGG2.Text = "幅";

            chb_A_SGG.AutoSize = true;
            chb_A_SGG.Checked = true;
            chb_A_SGG.CheckState = CheckState.Checked;
            chb_A_SGG.Location = new Point(89, 248);
            chb_A_SGG.Margin = new Padding(4);
            chb_A_SGG.Name = "chb_A_SGG";
            chb_A_SGG.Size = new Size(50, 19);
            chb_A_SGG.TabIndex = 72;
            chb_A_SGG.Text = "表示";
            chb_A_SGG.UseVisualStyleBackColor = true;

            lb_A_SGG3.AutoSize = true;
            lb_A_SGG3.Location = new Point(349, 250);
            lb_A_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_A_SGG3.Name = "lb_A_SGG3";
            lb_A_SGG3.Size = new Size(35, 15);
            lb_A_SGG3.TabIndex = 71;
            lb_A_SGG3.Text = "[mm]";

            lb_A_SGG2.AutoSize = true;
            lb_A_SGG2.Location = new Point(233, 250);
            lb_A_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_A_SGG2.Name = "lb_A_SGG2";
            lb_A_SGG2.Size = new Size(19, 15);
            lb_A_SGG2.TabIndex = 70;
            lb_A_SGG2.Text = "幅";

            nud_W_A_SGG.Location = new Point(273, 244);
            nud_W_A_SGG.Margin = new Padding(4);
            nud_W_A_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_A_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_W_A_SGG.Name = "nud_W_A_SGG";
            nud_W_A_SGG.Size = new Size(69, 23);
            nud_W_A_SGG.TabIndex = 69;
            nud_W_A_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_A_SGG1.AutoSize = true;
            lb_A_SGG1.Location = new Point(19, 248);
            lb_A_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_A_SGG1.Name = "lb_A_SGG1";
            lb_A_SGG1.Size = new Size(15, 15);
            lb_A_SGG1.TabIndex = 68;
            lb_A_SGG1.Text = "A";

            lb_BxD_SGG1.AutoSize = true;
            lb_BxD_SGG1.Enabled = false;
            lb_BxD_SGG1.Location = new Point(19, 151);
            lb_BxD_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_BxD_SGG1.Name = "lb_BxD_SGG1";
            lb_BxD_SGG1.Size = new Size(30, 15);
            lb_BxD_SGG1.TabIndex = 67;
            lb_BxD_SGG1.Text = "B×D";
            lb_BxD_SGG1.Visible = false;

            chb_BxD_SGG.AutoSize = true;
            chb_BxD_SGG.Checked = true;
            chb_BxD_SGG.CheckState = CheckState.Checked;
            chb_BxD_SGG.Enabled = false;
            chb_BxD_SGG.Location = new Point(89, 151);
            chb_BxD_SGG.Margin = new Padding(4);
            chb_BxD_SGG.Name = "chb_BxD_SGG";
            chb_BxD_SGG.Size = new Size(50, 19);
            chb_BxD_SGG.TabIndex = 66;
            chb_BxD_SGG.Text = "表示";
            chb_BxD_SGG.UseVisualStyleBackColor = true;
            chb_BxD_SGG.Visible = false;

            lb_BxD_SGG2.AutoSize = true;
            lb_BxD_SGG2.Enabled = false;
            lb_BxD_SGG2.Location = new Point(230, 154);
            lb_BxD_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_BxD_SGG2.Name = "lb_BxD_SGG2";
            lb_BxD_SGG2.Size = new Size(27, 15);
            lb_BxD_SGG2.TabIndex = 65;
            lb_BxD_SGG2.Text = "高さ";
            lb_BxD_SGG2.Visible = false;

            nud_H_BxD_SGG.Enabled = false;
            nud_H_BxD_SGG.Location = new Point(273, 148);
            nud_H_BxD_SGG.Margin = new Padding(4);
            nud_H_BxD_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_BxD_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_H_BxD_SGG.Name = "nud_H_BxD_SGG";
            nud_H_BxD_SGG.Size = new Size(69, 23);
            nud_H_BxD_SGG.TabIndex = 64;
            nud_H_BxD_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });
            nud_H_BxD_SGG.Visible = false;

            lb_BxD_SGG3.AutoSize = true;
            lb_BxD_SGG3.Enabled = false;
            lb_BxD_SGG3.Location = new Point(349, 154);
            lb_BxD_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_BxD_SGG3.Name = "lb_BxD_SGG3";
            lb_BxD_SGG3.Size = new Size(35, 15);
            lb_BxD_SGG3.TabIndex = 63;
            lb_BxD_SGG3.Text = "[mm]";
            lb_BxD_SGG3.Visible = false;

            chb_Bikou_SGG.AutoSize = true;
            chb_Bikou_SGG.Checked = true;
            chb_Bikou_SGG.CheckState = CheckState.Checked;
            chb_Bikou_SGG.Location = new Point(89, 216);
            chb_Bikou_SGG.Margin = new Padding(4);
            chb_Bikou_SGG.Name = "chb_Bikou_SGG";
            chb_Bikou_SGG.Size = new Size(50, 19);
            chb_Bikou_SGG.TabIndex = 62;
            chb_Bikou_SGG.Text = "表示";
            chb_Bikou_SGG.UseVisualStyleBackColor = true;

            chb_Sunpo_SGG.AutoSize = true;
            chb_Sunpo_SGG.Checked = true;
            chb_Sunpo_SGG.CheckState = CheckState.Checked;
            chb_Sunpo_SGG.Location = new Point(89, 184);
            chb_Sunpo_SGG.Margin = new Padding(4);
            chb_Sunpo_SGG.Name = "chb_Sunpo_SGG";
            chb_Sunpo_SGG.Size = new Size(50, 19);
            chb_Sunpo_SGG.TabIndex = 61;
            chb_Sunpo_SGG.Text = "表示";
            chb_Sunpo_SGG.UseVisualStyleBackColor = true;

            chb_Danmen_SGG.AutoSize = true;
            chb_Danmen_SGG.Checked = true;
            chb_Danmen_SGG.CheckState = CheckState.Checked;
            chb_Danmen_SGG.Location = new Point(89, 119);
            chb_Danmen_SGG.Margin = new Padding(4);
            chb_Danmen_SGG.Name = "chb_Danmen_SGG";
            chb_Danmen_SGG.Size = new Size(50, 19);
            chb_Danmen_SGG.TabIndex = 60;
            chb_Danmen_SGG.Text = "表示";
            chb_Danmen_SGG.UseVisualStyleBackColor = true;

            chb_Ichi_SGG.AutoSize = true;
            chb_Ichi_SGG.Checked = true;
            chb_Ichi_SGG.CheckState = CheckState.Checked;
            chb_Ichi_SGG.Location = new Point(89, 86);
            chb_Ichi_SGG.Margin = new Padding(4);
            chb_Ichi_SGG.Name = "chb_Ichi_SGG";
            chb_Ichi_SGG.Size = new Size(50, 19);
            chb_Ichi_SGG.TabIndex = 59;
            chb_Ichi_SGG.Text = "表示";
            chb_Ichi_SGG.UseVisualStyleBackColor = true;

            chb_Fugo_SGG.AutoSize = true;
            chb_Fugo_SGG.Checked = true;
            chb_Fugo_SGG.CheckState = CheckState.Checked;
            chb_Fugo_SGG.Location = new Point(89, 54);
            chb_Fugo_SGG.Margin = new Padding(4);
            chb_Fugo_SGG.Name = "chb_Fugo_SGG";
            chb_Fugo_SGG.Size = new Size(50, 19);
            chb_Fugo_SGG.TabIndex = 58;
            chb_Fugo_SGG.Text = "表示";
            chb_Fugo_SGG.UseVisualStyleBackColor = true;

            chb_Koumoku_SGG.AutoSize = true;
            chb_Koumoku_SGG.Checked = true;
            chb_Koumoku_SGG.CheckState = CheckState.Checked;
            chb_Koumoku_SGG.Location = new Point(89, 21);
            chb_Koumoku_SGG.Margin = new Padding(4);
            chb_Koumoku_SGG.Name = "chb_Koumoku_SGG";
            chb_Koumoku_SGG.Size = new Size(50, 19);
            chb_Koumoku_SGG.TabIndex = 29;
            chb_Koumoku_SGG.Text = "表示";
            chb_Koumoku_SGG.UseVisualStyleBackColor = true;

            lb_Bikou_SGG3.AutoSize = true;
            lb_Bikou_SGG3.Location = new Point(349, 219);
            lb_Bikou_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_Bikou_SGG3.Name = "lb_Bikou_SGG3";
            lb_Bikou_SGG3.Size = new Size(35, 15);
            lb_Bikou_SGG3.TabIndex = 54;
            lb_Bikou_SGG3.Text = "[mm]";

            lb_Sunpo_SGG3.AutoSize = true;
            lb_Sunpo_SGG3.Location = new Point(349, 186);
            lb_Sunpo_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_Sunpo_SGG3.Name = "lb_Sunpo_SGG3";
            lb_Sunpo_SGG3.Size = new Size(35, 15);
            lb_Sunpo_SGG3.TabIndex = 53;
            lb_Sunpo_SGG3.Text = "[mm]";

            lb_Ichi_SGG3.AutoSize = true;
            lb_Ichi_SGG3.Location = new Point(349, 89);
            lb_Ichi_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_Ichi_SGG3.Name = "lb_Ichi_SGG3";
            lb_Ichi_SGG3.Size = new Size(35, 15);
            lb_Ichi_SGG3.TabIndex = 51;
            lb_Ichi_SGG3.Text = "[mm]";

            lb_Fugo_SGG3.AutoSize = true;
            lb_Fugo_SGG3.Location = new Point(349, 56);
            lb_Fugo_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_Fugo_SGG3.Name = "lb_Fugo_SGG3";
            lb_Fugo_SGG3.Size = new Size(35, 15);
            lb_Fugo_SGG3.TabIndex = 50;
            lb_Fugo_SGG3.Text = "[mm]";

            lb_Koumoku_SGG3.AutoSize = true;
            lb_Koumoku_SGG3.Location = new Point(349, 24);
            lb_Koumoku_SGG3.Margin = new Padding(4, 0, 4, 0);
            lb_Koumoku_SGG3.Name = "lb_Koumoku_SGG3";
            lb_Koumoku_SGG3.Size = new Size(35, 15);
            lb_Koumoku_SGG3.TabIndex = 49;
            lb_Koumoku_SGG3.Text = "[mm]";

            lb_Bikou_SGG2.AutoSize = true;
            lb_Bikou_SGG2.Location = new Point(230, 219);
            lb_Bikou_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_Bikou_SGG2.Name = "lb_Bikou_SGG2";
            lb_Bikou_SGG2.Size = new Size(27, 15);
            lb_Bikou_SGG2.TabIndex = 42;
            lb_Bikou_SGG2.Text = "高さ";

            nud_H_Bikou_SGG.Location = new Point(273, 212);
            nud_H_Bikou_SGG.Margin = new Padding(4);
            nud_H_Bikou_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Bikou_SGG.Name = "nud_H_Bikou_SGG";
            nud_H_Bikou_SGG.Size = new Size(69, 23);
            nud_H_Bikou_SGG.TabIndex = 41;
            nud_H_Bikou_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_Sunpo_SGG2.AutoSize = true;
            lb_Sunpo_SGG2.Location = new Point(230, 186);
            lb_Sunpo_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_Sunpo_SGG2.Name = "lb_Sunpo_SGG2";
            lb_Sunpo_SGG2.Size = new Size(27, 15);
            lb_Sunpo_SGG2.TabIndex = 40;
            lb_Sunpo_SGG2.Text = "高さ";

            nud_H_Sunpo_SGG.Location = new Point(273, 180);
            nud_H_Sunpo_SGG.Margin = new Padding(4);
            nud_H_Sunpo_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Sunpo_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_H_Sunpo_SGG.Name = "nud_H_Sunpo_SGG";
            nud_H_Sunpo_SGG.Size = new Size(69, 23);
            nud_H_Sunpo_SGG.TabIndex = 39;
            nud_H_Sunpo_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_Ichi_SGG2.AutoSize = true;
            lb_Ichi_SGG2.Location = new Point(230, 89);
            lb_Ichi_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_Ichi_SGG2.Name = "lb_Ichi_SGG2";
            lb_Ichi_SGG2.Size = new Size(27, 15);
            lb_Ichi_SGG2.TabIndex = 36;
            lb_Ichi_SGG2.Text = "高さ";

            lb_Fugo_SGG2.AutoSize = true;
            lb_Fugo_SGG2.Location = new Point(230, 56);
            lb_Fugo_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_Fugo_SGG2.Name = "lb_Fugo_SGG2";
            lb_Fugo_SGG2.Size = new Size(27, 15);
            lb_Fugo_SGG2.TabIndex = 35;
            lb_Fugo_SGG2.Text = "高さ";

            lb_Koumoku_SGG2.AutoSize = true;
            lb_Koumoku_SGG2.Location = new Point(233, 24);
            lb_Koumoku_SGG2.Margin = new Padding(4, 0, 4, 0);
            lb_Koumoku_SGG2.Name = "lb_Koumoku_SGG2";
            lb_Koumoku_SGG2.Size = new Size(19, 15);
            lb_Koumoku_SGG2.TabIndex = 34;
            lb_Koumoku_SGG2.Text = "幅";

            nud_W_Ichi_SGG.Location = new Point(273, 82);
            nud_W_Ichi_SGG.Margin = new Padding(4);
            nud_W_Ichi_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Ichi_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_W_Ichi_SGG.Name = "nud_W_Ichi_SGG";
            nud_W_Ichi_SGG.Size = new Size(69, 23);
            nud_W_Ichi_SGG.TabIndex = 33;
            nud_W_Ichi_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            nud_H_Fugo_SGG.Location = new Point(273, 50);
            nud_H_Fugo_SGG.Margin = new Padding(4);
            nud_H_Fugo_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_H_Fugo_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_H_Fugo_SGG.Name = "nud_H_Fugo_SGG";
            nud_H_Fugo_SGG.Size = new Size(69, 23);
            nud_H_Fugo_SGG.TabIndex = 32;
            nud_H_Fugo_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            nud_W_Koumoku_SGG.Location = new Point(273, 19);
            nud_W_Koumoku_SGG.Margin = new Padding(4);
            nud_W_Koumoku_SGG.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Koumoku_SGG.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_W_Koumoku_SGG.Name = "nud_W_Koumoku_SGG";
            nud_W_Koumoku_SGG.Size = new Size(69, 23);
            nud_W_Koumoku_SGG.TabIndex = 31;
            nud_W_Koumoku_SGG.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_Bikou_SGG1.AutoSize = true;
            lb_Bikou_SGG1.Location = new Point(19, 216);
            lb_Bikou_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_Bikou_SGG1.Name = "lb_Bikou_SGG1";
            lb_Bikou_SGG1.Size = new Size(31, 15);
            lb_Bikou_SGG1.TabIndex = 21;
            lb_Bikou_SGG1.Text = "備考";

            lb_Sunpo_SGG1.AutoSize = true;
            lb_Sunpo_SGG1.Location = new Point(19, 184);
            lb_Sunpo_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_Sunpo_SGG1.Name = "lb_Sunpo_SGG1";
            lb_Sunpo_SGG1.Size = new Size(31, 15);
            lb_Sunpo_SGG1.TabIndex = 19;
            lb_Sunpo_SGG1.Text = "寸法";

            lb_Danmen_SGG1.AutoSize = true;
            lb_Danmen_SGG1.Location = new Point(19, 119);
            lb_Danmen_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_Danmen_SGG1.Name = "lb_Danmen_SGG1";
            lb_Danmen_SGG1.Size = new Size(31, 15);
            lb_Danmen_SGG1.TabIndex = 17;
            lb_Danmen_SGG1.Text = "断面";

            lb_Ichi_SGG1.AutoSize = true;
            lb_Ichi_SGG1.Location = new Point(19, 86);
            lb_Ichi_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_Ichi_SGG1.Name = "lb_Ichi_SGG1";
            lb_Ichi_SGG1.Size = new Size(31, 15);
            lb_Ichi_SGG1.TabIndex = 15;
            lb_Ichi_SGG1.Text = "位置";

            lb_Fugo_SGG1.AutoSize = true;
            lb_Fugo_SGG1.Location = new Point(19, 54);
            lb_Fugo_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_Fugo_SGG1.Name = "lb_Fugo_SGG1";
            lb_Fugo_SGG1.Size = new Size(31, 15);
            lb_Fugo_SGG1.TabIndex = 13;
            lb_Fugo_SGG1.Text = "符号";

            lb_Koumoku_SGG1.AutoSize = true;
            lb_Koumoku_SGG1.Location = new Point(19, 21);
            lb_Koumoku_SGG1.Margin = new Padding(4, 0, 4, 0);
            lb_Koumoku_SGG1.Name = "lb_Koumoku_SGG1";
            lb_Koumoku_SGG1.Size = new Size(31, 15);
            lb_Koumoku_SGG1.TabIndex = 11;
            lb_Koumoku_SGG1.Text = "項目";

            tabPageSBB.Controls.Add(gb_Tekkothu_SBB);
            tabPageSBB.Controls.Add(gb_Sunpo_SBB);
            tabPageSBB.Controls.Add(gb_Title_SBB);
            tabPageSBB.Controls.Add(gb_Waku_SBB);
            tabPageSBB.Location = new Point(4, 24);
            tabPageSBB.Margin = new Padding(4);
            tabPageSBB.Name = "tabPageSBB";
            tabPageSBB.Size = new Size(794, 790);
            tabPageSBB.TabIndex = 6;
            tabPageSBB.Text = "鉄骨小梁";
            tabPageSBB.UseVisualStyleBackColor = true;

            gb_Tekkothu_SBB.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right));
            gb_Tekkothu_SBB.Controls.Add(rb_Tekkothu2_SBB);
            gb_Tekkothu_SBB.Controls.Add(rb_Tekkothu1_SBB);
            gb_Tekkothu_SBB.Location = new Point(462, 4);
            gb_Tekkothu_SBB.Margin = new Padding(4);
            gb_Tekkothu_SBB.Name = "gb_Tekkothu_SBB";
            gb_Tekkothu_SBB.Padding = new Padding(4);
            gb_Tekkothu_SBB.Size = new Size(317, 52);
            gb_Tekkothu_SBB.TabIndex = 79;
            gb_Tekkothu_SBB.TabStop = false;
            gb_Tekkothu_SBB.Text = "鉄骨鋼材表記";

            rb_Tekkothu2_SBB.AutoSize = true;
            rb_Tekkothu2_SBB.Location = new Point(226, 22);
            rb_Tekkothu2_SBB.Margin = new Padding(4);
            rb_Tekkothu2_SBB.Name = "rb_Tekkothu2_SBB";
            rb_Tekkothu2_SBB.Size = new Size(72, 19);
            rb_Tekkothu2_SBB.TabIndex = 2;
            rb_Tekkothu2_SBB.Text = "記号 (□)";
            rb_Tekkothu2_SBB.UseVisualStyleBackColor = true;

            rb_Tekkothu1_SBB.AutoSize = true;
            rb_Tekkothu1_SBB.Checked = true;
            rb_Tekkothu1_SBB.Location = new Point(7, 22);
            rb_Tekkothu1_SBB.Margin = new Padding(4);
            rb_Tekkothu1_SBB.Name = "rb_Tekkothu1_SBB";
            rb_Tekkothu1_SBB.Size = new Size(74, 19);
            rb_Tekkothu1_SBB.TabIndex = 0;
            rb_Tekkothu1_SBB.TabStop = true;
            rb_Tekkothu1_SBB.Text = "文字 (BX)";
            rb_Tekkothu1_SBB.UseVisualStyleBackColor = true;

            gb_Sunpo_SBB.Controls.Add(chb_R_Aki_SBB);
            gb_Sunpo_SBB.Controls.Add(chb_L_Aki_SBB);
            gb_Sunpo_SBB.Controls.Add(chb_D_Aki_SBB);
            gb_Sunpo_SBB.Controls.Add(chb_U_Aki_SBB);
            gb_Sunpo_SBB.Controls.Add(lb_LR_Aki_SBB2);
            gb_Sunpo_SBB.Controls.Add(nud_LR_Aki_SBB);
            gb_Sunpo_SBB.Controls.Add(lb_LR_Aki_SBB1);
            gb_Sunpo_SBB.Controls.Add(lb_R_Aki_SBB1);
            gb_Sunpo_SBB.Controls.Add(lb_L_Aki_SBB1);
            gb_Sunpo_SBB.Controls.Add(lb_D_Aki_SBB1);
            gb_Sunpo_SBB.Controls.Add(lb_UD_Aki_SBB2);
            gb_Sunpo_SBB.Controls.Add(nud_UD_Aki_SBB);
            gb_Sunpo_SBB.Controls.Add(lb_UD_Aki_SBB1);
            gb_Sunpo_SBB.Controls.Add(lb_U_Aki_SBB1);
            gb_Sunpo_SBB.Location = new Point(4, 398);
            gb_Sunpo_SBB.Margin = new Padding(4);
            gb_Sunpo_SBB.Name = "gb_Sunpo_SBB";
            gb_Sunpo_SBB.Padding = new Padding(4);
            gb_Sunpo_SBB.Size = new Size(406, 159);
            gb_Sunpo_SBB.TabIndex = 77;
            gb_Sunpo_SBB.TabStop = false;
            gb_Sunpo_SBB.Text = "寸法線";

            chb_R_Aki_SBB.AutoSize = true;
            chb_R_Aki_SBB.Checked = true;
            chb_R_Aki_SBB.CheckState = CheckState.Checked;
            chb_R_Aki_SBB.Location = new Point(89, 121);
            chb_R_Aki_SBB.Margin = new Padding(4);
            chb_R_Aki_SBB.Name = "chb_R_Aki_SBB";
            chb_R_Aki_SBB.Size = new Size(50, 19);
            chb_R_Aki_SBB.TabIndex = 69;
            chb_R_Aki_SBB.Text = "表示";
            chb_R_Aki_SBB.UseVisualStyleBackColor = true;

            chb_L_Aki_SBB.AutoSize = true;
            chb_L_Aki_SBB.Checked = true;
            chb_L_Aki_SBB.CheckState = CheckState.Checked;
            chb_L_Aki_SBB.Location = new Point(89, 89);
            chb_L_Aki_SBB.Margin = new Padding(4);
            chb_L_Aki_SBB.Name = "chb_L_Aki_SBB";
            chb_L_Aki_SBB.Size = new Size(50, 19);
            chb_L_Aki_SBB.TabIndex = 68;
            chb_L_Aki_SBB.Text = "表示";
            chb_L_Aki_SBB.UseVisualStyleBackColor = true;

            chb_D_Aki_SBB.AutoSize = true;
            chb_D_Aki_SBB.Checked = true;
            chb_D_Aki_SBB.CheckState = CheckState.Checked;
            chb_D_Aki_SBB.Location = new Point(89, 56);
            chb_D_Aki_SBB.Margin = new Padding(4);
            chb_D_Aki_SBB.Name = "chb_D_Aki_SBB";
            chb_D_Aki_SBB.Size = new Size(50, 19);
            chb_D_Aki_SBB.TabIndex = 67;
            chb_D_Aki_SBB.Text = "表示";
            chb_D_Aki_SBB.UseVisualStyleBackColor = true;

            chb_U_Aki_SBB.AutoSize = true;
            chb_U_Aki_SBB.Checked = true;
            chb_U_Aki_SBB.CheckState = CheckState.Checked;
            chb_U_Aki_SBB.Location = new Point(89, 24);
            chb_U_Aki_SBB.Margin = new Padding(4);
            chb_U_Aki_SBB.Name = "chb_U_Aki_SBB";
            chb_U_Aki_SBB.Size = new Size(50, 19);
            chb_U_Aki_SBB.TabIndex = 66;
            chb_U_Aki_SBB.Text = "表示";
            chb_U_Aki_SBB.UseVisualStyleBackColor = true;

            lb_LR_Aki_SBB2.AutoSize = true;
            lb_LR_Aki_SBB2.Location = new Point(364, 55);
            lb_LR_Aki_SBB2.Margin = new Padding(4, 0, 4, 0);
            lb_LR_Aki_SBB2.Name = "lb_LR_Aki_SBB2";
            lb_LR_Aki_SBB2.Size = new Size(35, 15);
            lb_LR_Aki_SBB2.TabIndex = 37;
            lb_LR_Aki_SBB2.Text = "[mm]";

            nud_LR_Aki_SBB.Location = new Point(301, 50);
            nud_LR_Aki_SBB.Margin = new Padding(4);
            nud_LR_Aki_SBB.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_LR_Aki_SBB.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_LR_Aki_SBB.Name = "nud_LR_Aki_SBB";
            nud_LR_Aki_SBB.Size = new Size(56, 23);
            nud_LR_Aki_SBB.TabIndex = 39;
            nud_LR_Aki_SBB.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_LR_Aki_SBB1.AutoSize = true;
            lb_LR_Aki_SBB1.Location = new Point(226, 55);
            lb_LR_Aki_SBB1.Margin = new Padding(4, 0, 4, 0);
            lb_LR_Aki_SBB1.Name = "lb_LR_Aki_SBB1";
            lb_LR_Aki_SBB1.Size = new Size(57, 15);
            lb_LR_Aki_SBB1.TabIndex = 38;
            lb_LR_Aki_SBB1.Text = "アキ(左右)";

            lb_R_Aki_SBB1.AutoSize = true;
            lb_R_Aki_SBB1.Location = new Point(19, 121);
            lb_R_Aki_SBB1.Margin = new Padding(4, 0, 4, 0);
            lb_R_Aki_SBB1.Name = "lb_R_Aki_SBB1";
            lb_R_Aki_SBB1.Size = new Size(51, 15);
            lb_R_Aki_SBB1.TabIndex = 36;
            lb_R_Aki_SBB1.Text = "表示(右)";

            lb_L_Aki_SBB1.AutoSize = true;
            lb_L_Aki_SBB1.Location = new Point(19, 89);
            lb_L_Aki_SBB1.Margin = new Padding(4, 0, 4, 0);
            lb_L_Aki_SBB1.Name = "lb_L_Aki_SBB1";
            lb_L_Aki_SBB1.Size = new Size(51, 15);
            lb_L_Aki_SBB1.TabIndex = 34;
            lb_L_Aki_SBB1.Text = "表示(左)";

            lb_D_Aki_SBB1.AutoSize = true;
            lb_D_Aki_SBB1.Location = new Point(19, 56);
            lb_D_Aki_SBB1.Margin = new Padding(4, 0, 4, 0);
            lb_D_Aki_SBB1.Name = "lb_D_Aki_SBB1";
            lb_D_Aki_SBB1.Size = new Size(51, 15);
            lb_D_Aki_SBB1.TabIndex = 32;
            lb_D_Aki_SBB1.Text = "表示(下)";

            lb_UD_Aki_SBB2.AutoSize = true;
            lb_UD_Aki_SBB2.Location = new Point(364, 24);
            lb_UD_Aki_SBB2.Margin = new Padding(4, 0, 4, 0);
            lb_UD_Aki_SBB2.Name = "lb_UD_Aki_SBB2";
            lb_UD_Aki_SBB2.Size = new Size(35, 15);
            lb_UD_Aki_SBB2.TabIndex = 16;
            lb_UD_Aki_SBB2.Text = "[mm]";

            nud_UD_Aki_SBB.Location = new Point(301, 19);
            nud_UD_Aki_SBB.Margin = new Padding(4);
            nud_UD_Aki_SBB.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_UD_Aki_SBB.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_UD_Aki_SBB.Name = "nud_UD_Aki_SBB";
            nud_UD_Aki_SBB.Size = new Size(56, 23);
            nud_UD_Aki_SBB.TabIndex = 30;
            nud_UD_Aki_SBB.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_UD_Aki_SBB1.AutoSize = true;
            lb_UD_Aki_SBB1.Location = new Point(226, 24);
            lb_UD_Aki_SBB1.Margin = new Padding(4, 0, 4, 0);
            lb_UD_Aki_SBB1.Name = "lb_UD_Aki_SBB1";
            lb_UD_Aki_SBB1.Size = new Size(57, 15);
            lb_UD_Aki_SBB1.TabIndex = 29;
            lb_UD_Aki_SBB1.Text = "アキ(上下)";

            lb_U_Aki_SBB1.AutoSize = true;
            lb_U_Aki_SBB1.Location = new Point(19, 24);
            lb_U_Aki_SBB1.Margin = new Padding(4, 0, 4, 0);
            lb_U_Aki_SBB1.Name = "lb_U_Aki_SBB1";
            lb_U_Aki_SBB1.Size = new Size(51, 15);
            lb_U_Aki_SBB1.TabIndex = 11;
            lb_U_Aki_SBB1.Text = "表示(上)";

            gb_Title_SBB.Controls.Add(lb_Title_SBB2);
            gb_Title_SBB.Controls.Add(nud_W_Title_SBB);
            gb_Title_SBB.Controls.Add(lb_Title_SBB1);
            gb_Title_SBB.Controls.Add(lb_Title_SBB4);
            gb_Title_SBB.Controls.Add(nud_H_Title_SBB);
            gb_Title_SBB.Controls.Add(lb_Title_SBB3);
            gb_Title_SBB.Location = new Point(4, 4);
            gb_Title_SBB.Margin = new Padding(4);
            gb_Title_SBB.Name = "gb_Title_SBB";
            gb_Title_SBB.Padding = new Padding(4);
            gb_Title_SBB.Size = new Size(406, 52);
            gb_Title_SBB.TabIndex = 76;
            gb_Title_SBB.TabStop = false;
            gb_Title_SBB.Text = "タイトル";

            lb_Title_SBB2.AutoSize = true;
            lb_Title_SBB2.Location = new Point(139, 26);
            lb_Title_SBB2.Margin = new Padding(4, 0, 4, 0);
            lb_Title_SBB2.Name = "lb_Title_SBB2";
            lb_Title_SBB2.Size = new Size(35, 15);
            lb_Title_SBB2.TabIndex = 31;
            lb_Title_SBB2.Text = "[mm]";

            nud_W_Title_SBB.Location = new Point(76, 21);
            nud_W_Title_SBB.Margin = new Padding(4);
            nud_W_Title_SBB.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_W_Title_SBB.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_W_Title_SBB.Name = "nud_W_Title_SBB";
            nud_W_Title_SBB.Size = new Size(56, 23);
            nud_W_Title_SBB.TabIndex = 33;
            nud_W_Title_SBB.Value = new decimal(new int[] { 10, 0, 0, 0 });

            lb_Title_SBB1.AutoSize = true;
            lb_Title_SBB1.Location = new Point(19, 26);
        }
    }
}
