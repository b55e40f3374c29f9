using System.Drawing;
using System.Windows.Forms;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Spacing and pile-head bar fields accept zero; cover, thickness, pile length and scale
        /// start at one.
        /// </summary>
        private void InitializeComponentPart18(){
            gb_Kaburi_FFF.Controls.Add(this.lb_Kab_FFF6);
            gb_Kaburi_FFF.Controls.Add(this.lb_Kab_FFF2);
            gb_Kaburi_FFF.Controls.Add(this.nud_KabU_FFF);
            gb_Kaburi_FFF.Controls.Add(this.lb_Kab_FFF3);
            gb_Kaburi_FFF.Controls.Add(this.lb_Kab_FFF1);
            gb_Kaburi_FFF.Location = new System.Drawing.Point(4, 260);
            gb_Kaburi_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Kaburi_FFF.Name = "gb_Kaburi_FFF";
            gb_Kaburi_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Kaburi_FFF.Size = new System.Drawing.Size(373, 92);
            gb_Kaburi_FFF.TabIndex = 4;
            gb_Kaburi_FFF.TabStop = false;
            gb_Kaburi_FFF.Text = "鉄筋かぶり厚";
            // 
            // lb_Kab_FFF8
            // 
            this.lb_Kab_FFF8.AutoSize = true;
            this.lb_Kab_FFF8.Location = new System.Drawing.Point(326, 61);
            this.lb_Kab_FFF8.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF8.Name = "lb_Kab_FFF8";
            this.lb_Kab_FFF8.Size = new System.Drawing.Size(35, 15);
            this.lb_Kab_FFF8.TabIndex = 11;
            this.lb_Kab_FFF8.Text = "[mm]";
            // 
            // nud_KabK_FFF
            // 
            nud_KabK_FFF.Location = new System.Drawing.Point(250, 52);
            nud_KabK_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_KabK_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_KabK_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_KabK_FFF.Name = "nud_KabK_FFF";
            nud_KabK_FFF.Size = new System.Drawing.Size(69, 23);
            nud_KabK_FFF.TabIndex = 10;
            nud_KabK_FFF.Value = new decimal(new int[] { 100, 0, 0, 0 });
            // 
            // lb_Kab_FFF7
            // 
            this.lb_Kab_FFF7.AutoSize = true;
            this.lb_Kab_FFF7.Location = new System.Drawing.Point(202, 56);
            this.lb_Kab_FFF7.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF7.Name = "lb_Kab_FFF7";
            this.lb_Kab_FFF7.Size = new System.Drawing.Size(31, 15);
            this.lb_Kab_FFF7.TabIndex = 9;
            this.lb_Kab_FFF7.Text = "杭頭";
            // 
            // lb_Kab_FFF5
            // 
            this.lb_Kab_FFF5.AutoSize = true;
            this.lb_Kab_FFF5.Location = new System.Drawing.Point(216, 25);
            this.lb_Kab_FFF5.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF5.Name = "lb_Kab_FFF5";
            this.lb_Kab_FFF5.Size = new System.Drawing.Size(19, 15);
            this.lb_Kab_FFF5.TabIndex = 3;
            this.lb_Kab_FFF5.Text = "横";
            // 
            // nud_KabY_FFF
            // 
            nud_KabY_FFF.Location = new System.Drawing.Point(250, 21);
            nud_KabY_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_KabY_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_KabY_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_KabY_FFF.Name = "nud_KabY_FFF";
            nud_KabY_FFF.Size = new System.Drawing.Size(69, 23);
            nud_KabY_FFF.TabIndex = 4;
            nud_KabY_FFF.Value = new decimal(new int[] { 70, 0, 0, 0 });
            // 
            // nud_KabD_FFF
            // 
            nud_KabD_FFF.Location = new System.Drawing.Point(76, 52);
            nud_KabD_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_KabD_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_KabD_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_KabD_FFF.Name = "nud_KabD_FFF";
            nud_KabD_FFF.Size = new System.Drawing.Size(69, 23);
            nud_KabD_FFF.TabIndex = 7;
            nud_KabD_FFF.Value = new decimal(new int[] { 70, 0, 0, 0 });
            // 
            // lb_Kab_FFF4
            // 
            this.lb_Kab_FFF4.AutoSize = true;
            this.lb_Kab_FFF4.Location = new System.Drawing.Point(152, 61);
            this.lb_Kab_FFF4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF4.Name = "lb_Kab_FFF4";
            this.lb_Kab_FFF4.Size = new System.Drawing.Size(35, 15);
            this.lb_Kab_FFF4.TabIndex = 8;
            this.lb_Kab_FFF4.Text = "[mm]";
            // 
            // lb_Kab_FFF6
            // 
            this.lb_Kab_FFF6.AutoSize = true;
            this.lb_Kab_FFF6.Location = new System.Drawing.Point(326, 30);
            this.lb_Kab_FFF6.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF6.Name = "lb_Kab_FFF6";
            this.lb_Kab_FFF6.Size = new System.Drawing.Size(35, 15);
            this.lb_Kab_FFF6.TabIndex = 5;
            this.lb_Kab_FFF6.Text = "[mm]";
            // 
            // lb_Kab_FFF2
            // 
            this.lb_Kab_FFF2.AutoSize = true;
            this.lb_Kab_FFF2.Location = new System.Drawing.Point(152, 30);
            this.lb_Kab_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF2.Name = "lb_Kab_FFF2";
            this.lb_Kab_FFF2.Size = new System.Drawing.Size(35, 15);
            this.lb_Kab_FFF2.TabIndex = 2;
            this.lb_Kab_FFF2.Text = "[mm]";
            // 
            // nud_KabU_FFF
            // 
            nud_KabU_FFF.Location = new System.Drawing.Point(76, 21);
            nud_KabU_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_KabU_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_KabU_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_KabU_FFF.Name = "nud_KabU_FFF";
            nud_KabU_FFF.Size = new System.Drawing.Size(69, 23);
            nud_KabU_FFF.TabIndex = 1;
            nud_KabU_FFF.Value = new decimal(new int[] { 70, 0, 0, 0 });
            // 
            // lb_Kab_FFF3
            // 
            this.lb_Kab_FFF3.AutoSize = true;
            this.lb_Kab_FFF3.Location = new System.Drawing.Point(30, 56);
            this.lb_Kab_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF3.Name = "lb_Kab_FFF3";
            this.lb_Kab_FFF3.Size = new System.Drawing.Size(31, 15);
            this.lb_Kab_FFF3.TabIndex = 6;
            this.lb_Kab_FFF3.Text = "下部";
            // 
            // lb_Kab_FFF1
            // 
            this.lb_Kab_FFF1.AutoSize = true;
            this.lb_Kab_FFF1.Location = new System.Drawing.Point(30, 25);
            this.lb_Kab_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kab_FFF1.Name = "lb_Kab_FFF1";
            this.lb_Kab_FFF1.Size = new System.Drawing.Size(31, 15);
            this.lb_Kab_FFF1.TabIndex = 0;
            this.lb_Kab_FFF1.Text = "上部";
            // 
            // gb_SunpoHei_FFF
            // 
            this.gb_SunpoHei_FFF.Controls.Add(this.lb_SunH_FFF6);
            this.gb_SunpoHei_FFF.Controls.Add(this.nud_SunH_FFF2);
            this.gb_SunpoHei_FFF.Controls.Add(this.lb_SunH_FFF5);
            this.gb_SunpoHei_FFF.Controls.Add(this.chb_SunH_FFF3);
            this.gb_SunpoHei_FFF.Controls.Add(this.chb_SunH_FFF2);
            this.gb_SunpoHei_FFF.Controls.Add(this.chb_SunH_FFF1);
            this.gb_SunpoHei_FFF.Controls.Add(this.lb_SunH_FFF9);
            this.gb_SunpoHei_FFF.Controls.Add(this.nud_SunH_FFF3);
            this.gb_SunpoHei_FFF.Controls.Add(this.lb_SunH_FFF8);
            this.gb_SunpoHei_FFF.Controls.Add(this.lb_SunH_FFF3);
            this.gb_SunpoHei_FFF.Controls.Add(this.nud_SunH_FFF1);
            this.gb_SunpoHei_FFF.Controls.Add(this.lb_SunH_FFF2);
            this.gb_SunpoHei_FFF.Location = new System.Drawing.Point(384, 362);
            this.gb_SunpoHei_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.gb_SunpoHei_FFF.Name = "gb_SunpoHei_FFF";
            this.gb_SunpoHei_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.gb_SunpoHei_FFF.Size = new System.Drawing.Size(386, 191);
            this.gb_SunpoHei_FFF.TabIndex = 8;
            this.gb_SunpoHei_FFF.TabStop = false;
            this.gb_SunpoHei_FFF.Text = "平面図表示";
            // 
            // lb_SunH_FFF6
            // 
            this.lb_SunH_FFF6.AutoSize = true;
            this.lb_SunH_FFF6.Location = new System.Drawing.Point(326, 94);
            this.lb_SunH_FFF6.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunH_FFF6.Name = "lb_SunH_FFF6";
            this.lb_SunH_FFF6.Size = new System.Drawing.Size(35, 15);
            this.lb_SunH_FFF6.TabIndex = 11;
            this.lb_SunH_FFF6.Text = "[mm]";
            // 
            // nud_SunH_FFF2
            // 
            nud_SunH_FFF2.Location = new System.Drawing.Point(250, 85);
            nud_SunH_FFF2.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunH_FFF2.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_SunH_FFF2.Name = "nud_SunH_FFF2";
            nud_SunH_FFF2.Size = new System.Drawing.Size(69, 23);
            nud_SunH_FFF2.TabIndex = 10;
            nud_SunH_FFF2.Value = new decimal(new int[] { 6, 0, 0, 0 });
            // 
            // lb_SunH_FFF5
            // 
            this.lb_SunH_FFF5.AutoSize = true;
            this.lb_SunH_FFF5.Location = new System.Drawing.Point(215, 89);
            this.lb_SunH_FFF5.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunH_FFF5.Name = "lb_SunH_FFF5";
            this.lb_SunH_FFF5.Size = new System.Drawing.Size(25, 15);
            this.lb_SunH_FFF5.TabIndex = 9;
            this.lb_SunH_FFF5.Text = "アキ";
            // 
            // chb_SunH_FFF3
            // 
            this.chb_SunH_FFF3.AutoSize = true;
            this.chb_SunH_FFF3.Checked = true;
            this.chb_SunH_FFF3.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_SunH_FFF3.Location = new System.Drawing.Point(16, 54);
            this.chb_SunH_FFF3.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_SunH_FFF3.Name = "chb_SunH_FFF3";
            this.chb_SunH_FFF3.Size = new System.Drawing.Size(62, 19);
            this.chb_SunH_FFF3.TabIndex = 4;
            this.chb_SunH_FFF3.Text = "定着長";
            this.chb_SunH_FFF3.UseVisualStyleBackColor = true;
            // 
            // chb_SunH_FFF2
            // 
            this.chb_SunH_FFF2.AutoSize = true;
            this.chb_SunH_FFF2.Checked = true;
            this.chb_SunH_FFF2.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_SunH_FFF2.Location = new System.Drawing.Point(16, 86);
            this.chb_SunH_FFF2.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_SunH_FFF2.Name = "chb_SunH_FFF2";
            this.chb_SunH_FFF2.Size = new System.Drawing.Size(74, 19);
            this.chb_SunH_FFF2.TabIndex = 8;
            this.chb_SunH_FFF2.Text = "配筋情報";
            this.chb_SunH_FFF2.UseVisualStyleBackColor = true;
            // 
            // chb_SunH_FFF1
            // 
            this.chb_SunH_FFF1.AutoSize = true;
            this.chb_SunH_FFF1.Checked = true;
            this.chb_SunH_FFF1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_SunH_FFF1.Location = new System.Drawing.Point(16, 22);
            this.chb_SunH_FFF1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_SunH_FFF1.Name = "chb_SunH_FFF1";
            this.chb_SunH_FFF1.Size = new System.Drawing.Size(104, 19);
            this.chb_SunH_FFF1.TabIndex = 0;
            this.chb_SunH_FFF1.Text = "幅・杭芯寸法線";
            this.chb_SunH_FFF1.UseVisualStyleBackColor = true;
            // 
            // lb_SunH_FFF9
            // 
            this.lb_SunH_FFF9.AutoSize = true;
            this.lb_SunH_FFF9.Location = new System.Drawing.Point(326, 61);
            this.lb_SunH_FFF9.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunH_FFF9.Name = "lb_SunH_FFF9";
            this.lb_SunH_FFF9.Size = new System.Drawing.Size(35, 15);
            this.lb_SunH_FFF9.TabIndex = 7;
            this.lb_SunH_FFF9.Text = "[mm]";
            // 
            // nud_SunH_FFF3
            // 
            nud_SunH_FFF3.Location = new System.Drawing.Point(250, 52);
            nud_SunH_FFF3.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunH_FFF3.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_SunH_FFF3.Name = "nud_SunH_FFF3";
            nud_SunH_FFF3.Size = new System.Drawing.Size(69, 23);
            nud_SunH_FFF3.TabIndex = 6;
            nud_SunH_FFF3.Value = new decimal(new int[] { 3, 0, 0, 0 });
            // 
            // lb_SunH_FFF8
            // 
            this.lb_SunH_FFF8.AutoSize = true;
            this.lb_SunH_FFF8.Location = new System.Drawing.Point(215, 56);
            this.lb_SunH_FFF8.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunH_FFF8.Name = "lb_SunH_FFF8";
            this.lb_SunH_FFF8.Size = new System.Drawing.Size(25, 15);
            this.lb_SunH_FFF8.TabIndex = 5;
            this.lb_SunH_FFF8.Text = "アキ";
            // 
            // lb_SunH_FFF3
            // 
            this.lb_SunH_FFF3.AutoSize = true;
            this.lb_SunH_FFF3.Location = new System.Drawing.Point(326, 30);
            this.lb_SunH_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunH_FFF3.Name = "lb_SunH_FFF3";
            this.lb_SunH_FFF3.Size = new System.Drawing.Size(35, 15);
            this.lb_SunH_FFF3.TabIndex = 3;
            this.lb_SunH_FFF3.Text = "[mm]";
            // 
            // nud_SunH_FFF1
            // 
            nud_SunH_FFF1.Location = new System.Drawing.Point(250, 21);
            nud_SunH_FFF1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunH_FFF1.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_SunH_FFF1.Name = "nud_SunH_FFF1";
            nud_SunH_FFF1.Size = new System.Drawing.Size(69, 23);
            nud_SunH_FFF1.TabIndex = 2;
            nud_SunH_FFF1.Value = new decimal(new int[] { 3, 0, 0, 0 });
            // 
            // lb_SunH_FFF2
            // 
            this.lb_SunH_FFF2.AutoSize = true;
            this.lb_SunH_FFF2.Location = new System.Drawing.Point(215, 25);
            this.lb_SunH_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunH_FFF2.Name = "lb_SunH_FFF2";
            this.lb_SunH_FFF2.Size = new System.Drawing.Size(25, 15);
            this.lb_SunH_FFF2.TabIndex = 1;
            this.lb_SunH_FFF2.Text = "アキ";
            // 
            // gb_SunpoRitu_FFF
            // 
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF13);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF12);
            this.gb_SunpoRitu_FFF.Controls.Add(this.nud_SunR_FFF5);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF10);
            this.gb_SunpoRitu_FFF.Controls.Add(this.nud_SunR_FFF4);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF7);
            this.gb_SunpoRitu_FFF.Controls.Add(this.nud_SunR_FFF3);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF6);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF8);
            this.gb_SunpoRitu_FFF.Controls.Add(this.chb_SunR_FFF4);
            this.gb_SunpoRitu_FFF.Controls.Add(this.chb_SunR_FFF3);
            this.gb_SunpoRitu_FFF.Controls.Add(this.chb_SunR_FFF2);
            this.gb_SunpoRitu_FFF.Controls.Add(this.chb_SunR_FFF1);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF5);
            this.gb_SunpoRitu_FFF.Controls.Add(this.nud_SunR_FFF2);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF4);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF3);
            this.gb_SunpoRitu_FFF.Controls.Add(this.nud_SunR_FFF1);
            this.gb_SunpoRitu_FFF.Controls.Add(this.lb_SunR_FFF2);
            this.gb_SunpoRitu_FFF.Location = new System.Drawing.Point(4, 362);
            this.gb_SunpoRitu_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.gb_SunpoRitu_FFF.Name = "gb_SunpoRitu_FFF";
            this.gb_SunpoRitu_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.gb_SunpoRitu_FFF.Size = new System.Drawing.Size(373, 191);
            this.gb_SunpoRitu_FFF.TabIndex = 6;
            this.gb_SunpoRitu_FFF.TabStop = false;
            this.gb_SunpoRitu_FFF.Text = "立断面図表示";
            // 
            // lb_SunR_FFF13
            // 
            this.lb_SunR_FFF13.AutoSize = true;
            this.lb_SunR_FFF13.Location = new System.Drawing.Point(326, 159);
            this.lb_SunR_FFF13.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF13.Name = "lb_SunR_FFF13";
            this.lb_SunR_FFF13.Size = new System.Drawing.Size(35, 15);
            this.lb_SunR_FFF13.TabIndex = 18;
            this.lb_SunR_FFF13.Text = "[mm]";
            // 
            // lb_SunR_FFF12
            // 
            this.lb_SunR_FFF12.AutoSize = true;
            this.lb_SunR_FFF12.Location = new System.Drawing.Point(206, 154);
            this.lb_SunR_FFF12.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF12.Name = "lb_SunR_FFF12";
            this.lb_SunR_FFF12.Size = new System.Drawing.Size(25, 15);
            this.lb_SunR_FFF12.TabIndex = 16;
            this.lb_SunR_FFF12.Text = "アキ";
            // 
            // nud_SunR_FFF5
            // 
            nud_SunR_FFF5.Location = new System.Drawing.Point(250, 150);
            nud_SunR_FFF5.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunR_FFF5.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_SunR_FFF5.Name = "nud_SunR_FFF5";
            nud_SunR_FFF5.Size = new System.Drawing.Size(69, 23);
            nud_SunR_FFF5.TabIndex = 17;
            nud_SunR_FFF5.Value = new decimal(new int[] { 3, 0, 0, 0 });
            // 
            // lb_SunR_FFF10
            // 
            this.lb_SunR_FFF10.AutoSize = true;
            this.lb_SunR_FFF10.Location = new System.Drawing.Point(326, 30);
            this.lb_SunR_FFF10.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF10.Name = "lb_SunR_FFF10";
            this.lb_SunR_FFF10.Size = new System.Drawing.Size(35, 15);
            this.lb_SunR_FFF10.TabIndex = 2;
            this.lb_SunR_FFF10.Text = "[mm]";
            // 
            // nud_SunR_FFF4
            // 
            nud_SunR_FFF4.Location = new System.Drawing.Point(250, 21);
            nud_SunR_FFF4.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunR_FFF4.Maximum = new decimal(new int[] { 9999, 0, 0, 0 });
            nud_SunR_FFF4.Name = "nud_SunR_FFF4";
            nud_SunR_FFF4.Size = new System.Drawing.Size(69, 23);
            nud_SunR_FFF4.TabIndex = 1;
            nud_SunR_FFF4.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_SunR_FFF7
            // 
            this.lb_SunR_FFF7.AutoSize = true;
            this.lb_SunR_FFF7.Location = new System.Drawing.Point(326, 126);
            this.lb_SunR_FFF7.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF7.Name = "lb_SunR_FFF7";
            this.lb_SunR_FFF7.Size = new System.Drawing.Size(35, 15);
            this.lb_SunR_FFF7.TabIndex = 14;
            this.lb_SunR_FFF7.Text = "[mm]";
            // 
            // nud_SunR_FFF3
            // 
            nud_SunR_FFF3.Location = new System.Drawing.Point(250, 118);
            nud_SunR_FFF3.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunR_FFF3.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_SunR_FFF3.Name = "nud_SunR_FFF3";
            nud_SunR_FFF3.Size = new System.Drawing.Size(69, 23);
            nud_SunR_FFF3.TabIndex = 13;
            nud_SunR_FFF3.Value = new decimal(new int[] { 3, 0, 0, 0 });
            // 
            // lb_SunR_FFF6
            // 
            this.lb_SunR_FFF6.AutoSize = true;
            this.lb_SunR_FFF6.Location = new System.Drawing.Point(206, 121);
            this.lb_SunR_FFF6.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF6.Name = "lb_SunR_FFF6";
            this.lb_SunR_FFF6.Size = new System.Drawing.Size(25, 15);
            this.lb_SunR_FFF6.TabIndex = 12;
            this.lb_SunR_FFF6.Text = "アキ";
            // 
            // lb_SunR_FFF8
            // 
            this.lb_SunR_FFF8.AutoSize = true;
            this.lb_SunR_FFF8.Location = new System.Drawing.Point(14, 22);
            this.lb_SunR_FFF8.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF8.Name = "lb_SunR_FFF8";
            this.lb_SunR_FFF8.Size = new System.Drawing.Size(139, 15);
            this.lb_SunR_FFF8.TabIndex = 0;
            this.lb_SunR_FFF8.Text = "基礎天端からFLまでの距離";
            // 
            // chb_SunR_FFF4
            // 
            this.chb_SunR_FFF4.AutoSize = true;
            this.chb_SunR_FFF4.Location = new System.Drawing.Point(16, 151);
            this.chb_SunR_FFF4.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_SunR_FFF4.Name = "chb_SunR_FFF4";
            this.chb_SunR_FFF4.Size = new System.Drawing.Size(74, 19);
            this.chb_SunR_FFF4.TabIndex = 15;
            this.chb_SunR_FFF4.Text = "配筋情報";
            this.chb_SunR_FFF4.UseVisualStyleBackColor = true;
            // 
            // chb_SunR_FFF3
            // 
            this.chb_SunR_FFF3.AutoSize = true;
            this.chb_SunR_FFF3.Checked = true;
            this.chb_SunR_FFF3.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_SunR_FFF3.Location = new System.Drawing.Point(16, 119);
            this.chb_SunR_FFF3.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_SunR_FFF3.Name = "chb_SunR_FFF3";
            this.chb_SunR_FFF3.Size = new System.Drawing.Size(50, 19);
            this.chb_SunR_FFF3.TabIndex = 11;
            this.chb_SunR_FFF3.Text = "地業";
            this.chb_SunR_FFF3.UseVisualStyleBackColor = true;
            // 
            // chb_SunR_FFF2
            // 
            this.chb_SunR_FFF2.AutoSize = true;
            this.chb_SunR_FFF2.Checked = true;
            this.chb_SunR_FFF2.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_SunR_FFF2.Location = new System.Drawing.Point(16, 86);
            this.chb_SunR_FFF2.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_SunR_FFF2.Name = "chb_SunR_FFF2";
            this.chb_SunR_FFF2.Size = new System.Drawing.Size(62, 19);
            this.chb_SunR_FFF2.TabIndex = 7;
            this.chb_SunR_FFF2.Text = "定着長";
            this.chb_SunR_FFF2.UseVisualStyleBackColor = true;
            // 
            // chb_SunR_FFF1
            // 
            this.chb_SunR_FFF1.AutoSize = true;
            this.chb_SunR_FFF1.Checked = true;
            this.chb_SunR_FFF1.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_SunR_FFF1.Location = new System.Drawing.Point(16, 54);
            this.chb_SunR_FFF1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_SunR_FFF1.Name = "chb_SunR_FFF1";
            this.chb_SunR_FFF1.Size = new System.Drawing.Size(67, 19);
            this.chb_SunR_FFF1.TabIndex = 3;
            this.chb_SunR_FFF1.Text = "レベル線";
            this.chb_SunR_FFF1.UseVisualStyleBackColor = true;
            // 
            // lb_SunR_FFF5
            // 
            this.lb_SunR_FFF5.AutoSize = true;
            this.lb_SunR_FFF5.Location = new System.Drawing.Point(326, 94);
            this.lb_SunR_FFF5.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF5.Name = "lb_SunR_FFF5";
            this.lb_SunR_FFF5.Size = new System.Drawing.Size(35, 15);
            this.lb_SunR_FFF5.TabIndex = 10;
            this.lb_SunR_FFF5.Text = "[mm]";
            // 
            // nud_SunR_FFF2
            // 
            nud_SunR_FFF2.Location = new System.Drawing.Point(250, 85);
            nud_SunR_FFF2.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunR_FFF2.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_SunR_FFF2.Name = "nud_SunR_FFF2";
            nud_SunR_FFF2.Size = new System.Drawing.Size(69, 23);
            nud_SunR_FFF2.TabIndex = 9;
            nud_SunR_FFF2.Value = new decimal(new int[] { 1, 0, 0, 0 });
            // 
            // lb_SunR_FFF4
            // 
            this.lb_SunR_FFF4.AutoSize = true;
            this.lb_SunR_FFF4.Location = new System.Drawing.Point(206, 89);
            this.lb_SunR_FFF4.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF4.Name = "lb_SunR_FFF4";
            this.lb_SunR_FFF4.Size = new System.Drawing.Size(25, 15);
            this.lb_SunR_FFF4.TabIndex = 8;
            this.lb_SunR_FFF4.Text = "アキ";
            // 
            // lb_SunR_FFF3
            // 
            this.lb_SunR_FFF3.AutoSize = true;
            this.lb_SunR_FFF3.Location = new System.Drawing.Point(326, 61);
            this.lb_SunR_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF3.Name = "lb_SunR_FFF3";
            this.lb_SunR_FFF3.Size = new System.Drawing.Size(35, 15);
            this.lb_SunR_FFF3.TabIndex = 6;
            this.lb_SunR_FFF3.Text = "[mm]";
            // 
            // nud_SunR_FFF1
            // 
            nud_SunR_FFF1.Location = new System.Drawing.Point(250, 52);
            nud_SunR_FFF1.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_SunR_FFF1.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_SunR_FFF1.Name = "nud_SunR_FFF1";
            nud_SunR_FFF1.Size = new System.Drawing.Size(69, 23);
            nud_SunR_FFF1.TabIndex = 5;
            nud_SunR_FFF1.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_SunR_FFF2
            // 
            this.lb_SunR_FFF2.AutoSize = true;
            this.lb_SunR_FFF2.Location = new System.Drawing.Point(208, 56);
            this.lb_SunR_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_SunR_FFF2.Name = "lb_SunR_FFF2";
            this.lb_SunR_FFF2.Size = new System.Drawing.Size(25, 15);
            this.lb_SunR_FFF2.TabIndex = 4;
            this.lb_SunR_FFF2.Text = "アキ";
            // 
            // gb_Hige_FFF
            // 
            gb_Hige_FFF.Controls.Add(this.lb_HigeD_FFF1);
            gb_Hige_FFF.Controls.Add(this.lb_HigeU_FFF1);
            gb_Hige_FFF.Controls.Add(this.lb_HigeU_FFF2);
            gb_Hige_FFF.Controls.Add(this.lb_HigeD_FFF2);
            gb_Hige_FFF.Controls.Add(this.NUDHigeD_FFF);
            gb_Hige_FFF.Controls.Add(this.NUDHigeU_FFF);
            gb_Hige_FFF.Location = new System.Drawing.Point(384, 228);
            gb_Hige_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Hige_FFF.Name = "gb_Hige_FFF";
            gb_Hige_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Hige_FFF.Size = new System.Drawing.Size(387, 92);
            gb_Hige_FFF.TabIndex = 7;
            gb_Hige_FFF.TabStop = false;
            gb_Hige_FFF.Text = "杭頭補強筋";
            // 
            // lb_HigeD_FFF1
            // 
            this.lb_HigeD_FFF1.AutoSize = true;
            this.lb_HigeD_FFF1.Location = new System.Drawing.Point(14, 56);
            this.lb_HigeD_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HigeD_FFF1.Name = "lb_HigeD_FFF1";
            this.lb_HigeD_FFF1.Size = new System.Drawing.Size(96, 15);
            this.lb_HigeD_FFF1.TabIndex = 3;
            this.lb_HigeD_FFF1.Text = "基礎底からの距離";
            // 
            // lb_HigeU_FFF1
            // 
            this.lb_HigeU_FFF1.AutoSize = true;
            this.lb_HigeU_FFF1.Location = new System.Drawing.Point(14, 25);
            this.lb_HigeU_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HigeU_FFF1.Name = "lb_HigeU_FFF1";
            this.lb_HigeU_FFF1.Size = new System.Drawing.Size(108, 15);
            this.lb_HigeU_FFF1.TabIndex = 0;
            this.lb_HigeU_FFF1.Text = "基礎天端からの距離";
            // 
            // lb_HigeU_FFF2
            // 
            this.lb_HigeU_FFF2.AutoSize = true;
            this.lb_HigeU_FFF2.Location = new System.Drawing.Point(279, 30);
            this.lb_HigeU_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HigeU_FFF2.Name = "lb_HigeU_FFF2";
            this.lb_HigeU_FFF2.Size = new System.Drawing.Size(35, 15);
            this.lb_HigeU_FFF2.TabIndex = 2;
            this.lb_HigeU_FFF2.Text = "[mm]";
            // 
            // lb_HigeD_FFF2
            // 
            this.lb_HigeD_FFF2.AutoSize = true;
            this.lb_HigeD_FFF2.Location = new System.Drawing.Point(279, 61);
            this.lb_HigeD_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_HigeD_FFF2.Name = "lb_HigeD_FFF2";
            this.lb_HigeD_FFF2.Size = new System.Drawing.Size(35, 15);
            this.lb_HigeD_FFF2.TabIndex = 5;
            this.lb_HigeD_FFF2.Text = "[mm]";
            // 
            // NUDHigeD_FFF
            // 
            NUDHigeD_FFF.Location = new System.Drawing.Point(224, 52);
            NUDHigeD_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            NUDHigeD_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            NUDHigeD_FFF.Name = "NUDHigeD_FFF";
            NUDHigeD_FFF.Size = new System.Drawing.Size(47, 23);
            NUDHigeD_FFF.TabIndex = 4;
            NUDHigeD_FFF.Value = new decimal(new int[] { 100, 0, 0, 0 });
            // 
            // NUDHigeU_FFF
            // 
            NUDHigeU_FFF.Location = new System.Drawing.Point(224, 21);
            NUDHigeU_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            NUDHigeU_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            NUDHigeU_FFF.Name = "NUDHigeU_FFF";
            NUDHigeU_FFF.Size = new System.Drawing.Size(47, 23);
            NUDHigeU_FFF.TabIndex = 1;
            NUDHigeU_FFF.Value = new decimal(new int[] { 100, 0, 0, 0 });
            // 
            // gb_Kui_FFF
            // 
            gb_Kui_FFF.Controls.Add(this.lb_Kui_FFF2);
            gb_Kui_FFF.Controls.Add(this.lb_Kui_FFF1);
            gb_Kui_FFF.Controls.Add(this.lb_Kui_FFF3);
            gb_Kui_FFF.Controls.Add(this.NUDKui_FFF);
            gb_Kui_FFF.Location = new System.Drawing.Point(384, 164);
            gb_Kui_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Kui_FFF.Name = "gb_Kui_FFF";
            gb_Kui_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Kui_FFF.Size = new System.Drawing.Size(387, 56);
            gb_Kui_FFF.TabIndex = 5;
            gb_Kui_FFF.TabStop = false;
            gb_Kui_FFF.Text = "杭";
            // 
            // lb_Kui_FFF2
            // 
            this.lb_Kui_FFF2.AutoSize = true;
            this.lb_Kui_FFF2.Location = new System.Drawing.Point(122, 25);
            this.lb_Kui_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kui_FFF2.Name = "lb_Kui_FFF2";
            this.lb_Kui_FFF2.Size = new System.Drawing.Size(96, 15);
            this.lb_Kui_FFF2.TabIndex = 1;
            this.lb_Kui_FFF2.Text = "（砕石下端より）";
            // 
            // lb_Kui_FFF1
            // 
            this.lb_Kui_FFF1.AutoSize = true;
            this.lb_Kui_FFF1.Location = new System.Drawing.Point(14, 25);
            this.lb_Kui_FFF1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kui_FFF1.Name = "lb_Kui_FFF1";
            this.lb_Kui_FFF1.Size = new System.Drawing.Size(51, 15);
            this.lb_Kui_FFF1.TabIndex = 0;
            this.lb_Kui_FFF1.Text = "作図長さ";
            // 
            // lb_Kui_FFF3
            // 
            this.lb_Kui_FFF3.AutoSize = true;
            this.lb_Kui_FFF3.Location = new System.Drawing.Point(279, 30);
            this.lb_Kui_FFF3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Kui_FFF3.Name = "lb_Kui_FFF3";
            this.lb_Kui_FFF3.Size = new System.Drawing.Size(35, 15);
            this.lb_Kui_FFF3.TabIndex = 3;
            this.lb_Kui_FFF3.Text = "[mm]";
            // 
            // NUDKui_FFF
            // 
            NUDKui_FFF.Location = new System.Drawing.Point(224, 21);
            NUDKui_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            NUDKui_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            NUDKui_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            NUDKui_FFF.Name = "NUDKui_FFF";
            NUDKui_FFF.Size = new System.Drawing.Size(47, 23);
            NUDKui_FFF.TabIndex = 2;
            NUDKui_FFF.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // gb_Conc_FFF
            // 
            gb_Conc_FFF.Controls.Add(this.lb_Wari_FFF2);
            gb_Conc_FFF.Controls.Add(this.lb_Sute_FFF2);
            gb_Conc_FFF.Controls.Add(this.chb_Wari_FFF);
            gb_Conc_FFF.Controls.Add(this.chb_Sute_FFF);
            gb_Conc_FFF.Controls.Add(this.lb_Sute_FFF);
            gb_Conc_FFF.Controls.Add(this.lb_Wari_FFF);
            gb_Conc_FFF.Controls.Add(this.NUDWari_FFF);
            gb_Conc_FFF.Controls.Add(this.NUDSute_FFF);
            gb_Conc_FFF.Location = new System.Drawing.Point(383, 64);
            gb_Conc_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Conc_FFF.Name = "gb_Conc_FFF";
            gb_Conc_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Conc_FFF.Size = new System.Drawing.Size(387, 92);
            gb_Conc_FFF.TabIndex = 3;
            gb_Conc_FFF.TabStop = false;
            gb_Conc_FFF.Text = "捨てコン・砕石";
            // 
            // lb_Wari_FFF2
            // 
            this.lb_Wari_FFF2.AutoSize = true;
            this.lb_Wari_FFF2.Location = new System.Drawing.Point(189, 56);
            this.lb_Wari_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Wari_FFF2.Name = "lb_Wari_FFF2";
            this.lb_Wari_FFF2.Size = new System.Drawing.Size(27, 15);
            this.lb_Wari_FFF2.TabIndex = 5;
            this.lb_Wari_FFF2.Text = "厚さ";
            // 
            // lb_Sute_FFF2
            // 
            this.lb_Sute_FFF2.AutoSize = true;
            this.lb_Sute_FFF2.Location = new System.Drawing.Point(189, 25);
            this.lb_Sute_FFF2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Sute_FFF2.Name = "lb_Sute_FFF2";
            this.lb_Sute_FFF2.Size = new System.Drawing.Size(27, 15);
            this.lb_Sute_FFF2.TabIndex = 1;
            this.lb_Sute_FFF2.Text = "厚さ";
            // 
            // chb_Wari_FFF
            // 
            this.chb_Wari_FFF.AutoSize = true;
            this.chb_Wari_FFF.Checked = true;
            this.chb_Wari_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Wari_FFF.Location = new System.Drawing.Point(16, 54);
            this.chb_Wari_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_Wari_FFF.Name = "chb_Wari_FFF";
            this.chb_Wari_FFF.Size = new System.Drawing.Size(50, 19);
            this.chb_Wari_FFF.TabIndex = 4;
            this.chb_Wari_FFF.Text = "砕石";
            this.chb_Wari_FFF.UseVisualStyleBackColor = true;
            // 
            // chb_Sute_FFF
            // 
            this.chb_Sute_FFF.AutoSize = true;
            this.chb_Sute_FFF.Checked = true;
            this.chb_Sute_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Sute_FFF.Location = new System.Drawing.Point(16, 22);
            this.chb_Sute_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.chb_Sute_FFF.Name = "chb_Sute_FFF";
            this.chb_Sute_FFF.Size = new System.Drawing.Size(64, 19);
            this.chb_Sute_FFF.TabIndex = 0;
            this.chb_Sute_FFF.Text = "捨てコン";
            this.chb_Sute_FFF.UseVisualStyleBackColor = true;
            // 
            // lb_Sute_FFF
            // 
            this.lb_Sute_FFF.AutoSize = true;
            this.lb_Sute_FFF.Location = new System.Drawing.Point(279, 30);
            this.lb_Sute_FFF.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Sute_FFF.Name = "lb_Sute_FFF";
            this.lb_Sute_FFF.Size = new System.Drawing.Size(35, 15);
            this.lb_Sute_FFF.TabIndex = 3;
            this.lb_Sute_FFF.Text = "[mm]";
            // 
            // lb_Wari_FFF
            // 
            this.lb_Wari_FFF.AutoSize = true;
            this.lb_Wari_FFF.Location = new System.Drawing.Point(279, 61);
            this.lb_Wari_FFF.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Wari_FFF.Name = "lb_Wari_FFF";
            this.lb_Wari_FFF.Size = new System.Drawing.Size(35, 15);
            this.lb_Wari_FFF.TabIndex = 7;
            this.lb_Wari_FFF.Text = "[mm]";
            // 
            // NUDWari_FFF
            // 
            NUDWari_FFF.Location = new System.Drawing.Point(224, 52);
            NUDWari_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            NUDWari_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            NUDWari_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            NUDWari_FFF.Name = "NUDWari_FFF";
            NUDWari_FFF.Size = new System.Drawing.Size(47, 23);
            NUDWari_FFF.TabIndex = 6;
            NUDWari_FFF.Value = new decimal(new int[] { 60, 0, 0, 0 });
            // 
            // NUDSute_FFF
            // 
            NUDSute_FFF.Location = new System.Drawing.Point(224, 21);
            NUDSute_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            NUDSute_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            NUDSute_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            NUDSute_FFF.Name = "NUDSute_FFF";
            NUDSute_FFF.Size = new System.Drawing.Size(47, 23);
            NUDSute_FFF.TabIndex = 2;
            NUDSute_FFF.Value = new decimal(new int[] { 50, 0, 0, 0 });
            // 
            // gb_Scale_FFF
            // 
            this.gb_Scale_FFF.Controls.Add(this.nud_Scale_FFF);
            this.gb_Scale_FFF.Controls.Add(this.lb_Scale_FFF);
            this.gb_Scale_FFF.Location = new System.Drawing.Point(384, 4);
            this.gb_Scale_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.gb_Scale_FFF.Name = "gb_Scale_FFF";
            this.gb_Scale_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            this.gb_Scale_FFF.Size = new System.Drawing.Size(387, 52);
            this.gb_Scale_FFF.TabIndex = 1;
            this.gb_Scale_FFF.TabStop = false;
            this.gb_Scale_FFF.Text = "断面図尺度";
            // 
            // nud_Scale_FFF
            // 
            nud_Scale_FFF.Location = new System.Drawing.Point(224, 21);
            nud_Scale_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            nud_Scale_FFF.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            nud_Scale_FFF.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            nud_Scale_FFF.Name = "nud_Scale_FFF";
            nud_Scale_FFF.Size = new System.Drawing.Size(69, 23);
            nud_Scale_FFF.TabIndex = 0;
            nud_Scale_FFF.Value = new decimal(new int[] { 40, 0, 0, 0 });
            // 
            // lb_Scale_FFF
            // 
            this.lb_Scale_FFF.AutoSize = true;
            this.lb_Scale_FFF.Location = new System.Drawing.Point(197, 25);
            this.lb_Scale_FFF.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
            this.lb_Scale_FFF.Name = "lb_Scale_FFF";
            this.lb_Scale_FFF.Size = new System.Drawing.Size(25, 15);
            this.lb_Scale_FFF.TabIndex = 1;
            this.lb_Scale_FFF.Text = "1：";
            // 
            // gb_Waku_FFF
            // 
            gb_Waku_FFF.Controls.Add(this.chb_Hokyo2_FFF);
            gb_Waku_FFF.Controls.Add(this.chb_Hokyo1_FFF);
            gb_Waku_FFF.Controls.Add(this.chb_Hei_FFF);
            gb_Waku_FFF.Controls.Add(this.chb_Ritu_FFF);
            gb_Waku_FFF.Controls.Add(this.chb_Fugo_FFF);
            gb_Waku_FFF.Controls.Add(this.lb_Hokyo2_FFF4);
            gb_Waku_FFF.Controls.Add(this.lb_Hokyo1_FFF4);
            gb_Waku_FFF.Controls.Add(this.lb_Hei_FFF3);
            gb_Waku_FFF.Controls.Add(this.lb_Ritu_FFF3);
            gb_Waku_FFF.Controls.Add(this.lb_Fugo_FFF3);
            gb_Waku_FFF.Controls.Add(this.lb_Hokyo2_FFF3);
            gb_Waku_FFF.Controls.Add(this.nud_H_Hokyo2_FFF);
            gb_Waku_FFF.Controls.Add(this.lb_Hokyo1_FFF3);
            gb_Waku_FFF.Controls.Add(this.nud_H_Hokyo1_FFF);
            gb_Waku_FFF.Controls.Add(this.lb_Hei_FFF2);
            gb_Waku_FFF.Controls.Add(this.lb_Ritu_FFF2);
            gb_Waku_FFF.Controls.Add(this.lb_Fugo_FFF2);
            gb_Waku_FFF.Controls.Add(this.nud_H_Hei_FFF);
            gb_Waku_FFF.Controls.Add(this.nud_H_Ritu_FFF);
            gb_Waku_FFF.Controls.Add(this.nud_H_Fugo_FFF);
            gb_Waku_FFF.Controls.Add(this.lb_Hokyo2_FFF1);
            gb_Waku_FFF.Controls.Add(this.lb_Hokyo1_FFF1);
            gb_Waku_FFF.Controls.Add(this.lb_Hei_FFF1);
            gb_Waku_FFF.Controls.Add(this.lb_Ritu_FFF1);
            gb_Waku_FFF.Controls.Add(this.lb_Fugo_FFF1);
            gb_Waku_FFF.Location = new System.Drawing.Point(4, 64);
            gb_Waku_FFF.Margin = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Waku_FFF.Name = "gb_Waku_FFF";
            gb_Waku_FFF.Padding = new System.Windows.Forms.Padding(4, 4, 4, 4);
            gb_Waku_FFF.Size = new System.Drawing.Size(373, 189);
            gb_Waku_FFF.TabIndex = 2;
        }

    }
}
