#nullable disable
using System;
using System.Drawing;
using System.Windows.Forms;

namespace SectionListCommand;

public partial class MainForm2 : System.Windows.Forms.Form
{
    /// <summary>
    /// Every spin box here accepts 1 to 999 and starts at 10.
    /// </summary>
    private void InitializeComponentPart11()
    {
      ((Control) this.lb_R_Aki_CCC1).Size = new Size(51, 15);
      ((Control) this.lb_R_Aki_CCC1).TabIndex = 36;
      ((Control) this.lb_R_Aki_CCC1).Text = "表示(右)";
      ((Control) this.lb_L_Aki_CCC1).AutoSize = true;
      ((Control) this.lb_L_Aki_CCC1).Location = new Point(19, 89);
      ((Control) this.lb_L_Aki_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_L_Aki_CCC1).Name = "lb_L_Aki_CCC1";
      ((Control) this.lb_L_Aki_CCC1).Size = new Size(51, 15);
      ((Control) this.lb_L_Aki_CCC1).TabIndex = 34;
      ((Control) this.lb_L_Aki_CCC1).Text = "表示(左)";
      ((Control) this.lb_D_Aki_CCC1).AutoSize = true;
      ((Control) this.lb_D_Aki_CCC1).Location = new Point(19, 56);
      ((Control) this.lb_D_Aki_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_D_Aki_CCC1).Name = "lb_D_Aki_CCC1";
      ((Control) this.lb_D_Aki_CCC1).Size = new Size(51, 15);
      ((Control) this.lb_D_Aki_CCC1).TabIndex = 32;
      ((Control) this.lb_D_Aki_CCC1).Text = "表示(下)";
      ((Control) this.lb_UD_Aki_CCC2).AutoSize = true;
      ((Control) this.lb_UD_Aki_CCC2).Location = new Point(364, 24);
      ((Control) this.lb_UD_Aki_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_UD_Aki_CCC2).Name = "lb_UD_Aki_CCC2";
      ((Control) this.lb_UD_Aki_CCC2).Size = new Size(35, 15);
      ((Control) this.lb_UD_Aki_CCC2).TabIndex = 16;
      ((Control) this.lb_UD_Aki_CCC2).Text = "[mm]";
      ((Control) this.nud_UD_Aki_CCC).Location = new Point(301, 19);
      ((Control) this.nud_UD_Aki_CCC).Margin = new Padding(4);
      this.nud_UD_Aki_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_UD_Aki_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_UD_Aki_CCC).Name = "nud_UD_Aki_CCC";
      ((Control) this.nud_UD_Aki_CCC).Size = new Size(56, 23);
      ((Control) this.nud_UD_Aki_CCC).TabIndex = 30;
      this.nud_UD_Aki_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_UD_Aki_CCC1).AutoSize = true;
      ((Control) this.lb_UD_Aki_CCC1).Location = new Point(226, 24);
      ((Control) this.lb_UD_Aki_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_UD_Aki_CCC1).Name = "lb_UD_Aki_CCC1";
      ((Control) this.lb_UD_Aki_CCC1).Size = new Size(57, 15);
      ((Control) this.lb_UD_Aki_CCC1).TabIndex = 29;
      ((Control) this.lb_UD_Aki_CCC1).Text = "アキ(上下)";
      ((Control) this.lb_U_Aki_CCC1).AutoSize = true;
      ((Control) this.lb_U_Aki_CCC1).Location = new Point(19, 24);
      ((Control) this.lb_U_Aki_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_U_Aki_CCC1).Name = "lb_U_Aki_CCC1";
      ((Control) this.lb_U_Aki_CCC1).Size = new Size(51, 15);
      ((Control) this.lb_U_Aki_CCC1).TabIndex = 11;
      ((Control) this.lb_U_Aki_CCC1).Text = "表示(上)";
      ((Control) this.gb_Title_CCC).Controls.Add((Control) this.lb_Title_CCC2);
      ((Control) this.gb_Title_CCC).Controls.Add((Control) this.nud_W_Title_CCC);
      ((Control) this.gb_Title_CCC).Controls.Add((Control) this.lb_Title_CCC1);
      ((Control) this.gb_Title_CCC).Controls.Add((Control) this.lb_Title_CCC4);
      ((Control) this.gb_Title_CCC).Controls.Add((Control) this.nud_H_Title_CCC);
      ((Control) this.gb_Title_CCC).Controls.Add((Control) this.lb_Title_CCC3);
      ((Control) this.gb_Title_CCC).Location = new Point(4, 4);
      ((Control) this.gb_Title_CCC).Margin = new Padding(4);
      ((Control) this.gb_Title_CCC).Name = "gb_Title_CCC";
      ((Control) this.gb_Title_CCC).Padding = new Padding(4);
      ((Control) this.gb_Title_CCC).Size = new Size(406, 52);
      ((Control) this.gb_Title_CCC).TabIndex = 0;
      this.gb_Title_CCC.TabStop = false;
      ((Control) this.gb_Title_CCC).Text = "タイトル";
      ((Control) this.lb_Title_CCC2).AutoSize = true;
      ((Control) this.lb_Title_CCC2).Location = new Point(139, 26);
      ((Control) this.lb_Title_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Title_CCC2).Name = "lb_Title_CCC2";
      ((Control) this.lb_Title_CCC2).Size = new Size(35, 15);
      ((Control) this.lb_Title_CCC2).TabIndex = 31;
      ((Control) this.lb_Title_CCC2).Text = "[mm]";
      ((Control) this.nud_W_Title_CCC).Location = new Point(76, 21);
      ((Control) this.nud_W_Title_CCC).Margin = new Padding(4);
      this.nud_W_Title_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_W_Title_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_W_Title_CCC).Name = "nud_W_Title_CCC";
      ((Control) this.nud_W_Title_CCC).Size = new Size(56, 23);
      ((Control) this.nud_W_Title_CCC).TabIndex = 33;
      this.nud_W_Title_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Title_CCC1).AutoSize = true;
      ((Control) this.lb_Title_CCC1).Location = new Point(19, 26);
      ((Control) this.lb_Title_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Title_CCC1).Name = "lb_Title_CCC1";
      ((Control) this.lb_Title_CCC1).Size = new Size(19, 15);
      ((Control) this.lb_Title_CCC1).TabIndex = 32;
      ((Control) this.lb_Title_CCC1).Text = "幅";
      ((Control) this.lb_Title_CCC4).AutoSize = true;
      ((Control) this.lb_Title_CCC4).Location = new Point(331, 26);
      ((Control) this.lb_Title_CCC4).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Title_CCC4).Name = "lb_Title_CCC4";
      ((Control) this.lb_Title_CCC4).Size = new Size(35, 15);
      ((Control) this.lb_Title_CCC4).TabIndex = 16;
      ((Control) this.lb_Title_CCC4).Text = "[mm]";
      ((Control) this.nud_H_Title_CCC).Location = new Point(268, 21);
      ((Control) this.nud_H_Title_CCC).Margin = new Padding(4);
      this.nud_H_Title_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Title_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Title_CCC).Name = "nud_H_Title_CCC";
      ((Control) this.nud_H_Title_CCC).Size = new Size(56, 23);
      ((Control) this.nud_H_Title_CCC).TabIndex = 30;
      this.nud_H_Title_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Title_CCC3).AutoSize = true;
      ((Control) this.lb_Title_CCC3).Location = new Point(226, 26);
      ((Control) this.lb_Title_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Title_CCC3).Name = "lb_Title_CCC3";
      ((Control) this.lb_Title_CCC3).Size = new Size(27, 15);
      ((Control) this.lb_Title_CCC3).TabIndex = 29;
      ((Control) this.lb_Title_CCC3).Text = "高さ";
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_BxD_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_BxD_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_BxD_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_BxD_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_BxD_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Bikou_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Hojo_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_HOOP_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Main_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Tekkotsu_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Danmen_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Ichi_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Fugo_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.chb_Koumoku_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Bikou_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Hojo_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_HOOP_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Main_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Tekkotsu_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Ichi_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Fugo_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Koumoku_CCC3);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Bikou_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_Bikou_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Hojo_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_Hojo_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_HOOP_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_HOOP_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Main_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_Main_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Tekkotsu_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_Tekkotsu_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Ichi_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Fugo_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Koumoku_CCC2);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_Ichi_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_Fugo_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.nud_H_Koumoku_CCC);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Bikou_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Hojo_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_HOOP_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Main_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Tekkotsu_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Danmen_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Ichi_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Fugo_CCC1);
      ((Control) this.gb_Waku_CCC).Controls.Add((Control) this.lb_Koumoku_CCC1);
      ((Control) this.gb_Waku_CCC).Location = new Point(4, 64);
      ((Control) this.gb_Waku_CCC).Margin = new Padding(4);
      ((Control) this.gb_Waku_CCC).Name = "gb_Waku_CCC";
      ((Control) this.gb_Waku_CCC).Padding = new Padding(4);
      ((Control) this.gb_Waku_CCC).Size = new Size(406, 400);
      ((Control) this.gb_Waku_CCC).TabIndex = 1;
      this.gb_Waku_CCC.TabStop = false;
      ((Control) this.gb_Waku_CCC).Text = "枠";
      ((Control) this.lb_BxD_CCC3).AutoSize = true;
      ((Control) this.lb_BxD_CCC3).Location = new Point(349, 154);
      ((Control) this.lb_BxD_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_BxD_CCC3).Name = "lb_BxD_CCC3";
      ((Control) this.lb_BxD_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_BxD_CCC3).TabIndex = 70;
      ((Control) this.lb_BxD_CCC3).Text = "[mm]";
      ((Control) this.nud_H_BxD_CCC).Location = new Point(273, 146);
      ((Control) this.nud_H_BxD_CCC).Margin = new Padding(4);
      this.nud_H_BxD_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_BxD_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_BxD_CCC).Name = "nud_H_BxD_CCC";
      ((Control) this.nud_H_BxD_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_BxD_CCC).TabIndex = 69;
      this.nud_H_BxD_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_BxD_CCC2).AutoSize = true;
      ((Control) this.lb_BxD_CCC2).Location = new Point(230, 151);
      ((Control) this.lb_BxD_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_BxD_CCC2).Name = "lb_BxD_CCC2";
      ((Control) this.lb_BxD_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_BxD_CCC2).TabIndex = 68;
      ((Control) this.lb_BxD_CCC2).Text = "高さ";
      this.chb_BxD_CCC.AutoSize = true;
      this.chb_BxD_CCC.Checked = true;
      this.chb_BxD_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_BxD_CCC).Location = new Point(89, 151);
      ((Control) this.chb_BxD_CCC).Margin = new Padding(4);
      ((Control) this.chb_BxD_CCC).Name = "chb_BxD_CCC";
      ((Control) this.chb_BxD_CCC).Size = new Size(50, 19);
      ((Control) this.chb_BxD_CCC).TabIndex = 67;
      ((Control) this.chb_BxD_CCC).Text = "表示";
      this.chb_BxD_CCC.UseVisualStyleBackColor = true;
      ((Control) this.lb_BxD_CCC1).AutoSize = true;
      ((Control) this.lb_BxD_CCC1).Location = new Point(19, 151);
      ((Control) this.lb_BxD_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_BxD_CCC1).Name = "lb_BxD_CCC1";
      ((Control) this.lb_BxD_CCC1).Size = new Size(30, 15);
      ((Control) this.lb_BxD_CCC1).TabIndex = 66;
      ((Control) this.lb_BxD_CCC1).Text = "B×D";
      this.chb_Bikou_CCC.AutoSize = true;
      this.chb_Bikou_CCC.Checked = true;
      this.chb_Bikou_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Bikou_CCC).Location = new Point(89, 379);
      ((Control) this.chb_Bikou_CCC).Margin = new Padding(4);
      ((Control) this.chb_Bikou_CCC).Name = "chb_Bikou_CCC";
      ((Control) this.chb_Bikou_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Bikou_CCC).TabIndex = 65;
      ((Control) this.chb_Bikou_CCC).Text = "表示";
      this.chb_Bikou_CCC.UseVisualStyleBackColor = true;
      this.chb_Hojo_CCC.AutoSize = true;
      this.chb_Hojo_CCC.Checked = true;
      this.chb_Hojo_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Hojo_CCC).Location = new Point(89, 281);
      ((Control) this.chb_Hojo_CCC).Margin = new Padding(4);
      ((Control) this.chb_Hojo_CCC).Name = "chb_Hojo_CCC";
      ((Control) this.chb_Hojo_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Hojo_CCC).TabIndex = 64;
      ((Control) this.chb_Hojo_CCC).Text = "表示";
      this.chb_Hojo_CCC.UseVisualStyleBackColor = true;
      this.chb_HOOP_CCC.AutoSize = true;
      this.chb_HOOP_CCC.Checked = true;
      this.chb_HOOP_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_HOOP_CCC).Location = new Point(89, 249);
      ((Control) this.chb_HOOP_CCC).Margin = new Padding(4);
      ((Control) this.chb_HOOP_CCC).Name = "chb_HOOP_CCC";
      ((Control) this.chb_HOOP_CCC).Size = new Size(50, 19);
      ((Control) this.chb_HOOP_CCC).TabIndex = 63;
      ((Control) this.chb_HOOP_CCC).Text = "表示";
      this.chb_HOOP_CCC.UseVisualStyleBackColor = true;
      this.chb_Main_CCC.AutoSize = true;
      this.chb_Main_CCC.Checked = true;
      this.chb_Main_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Main_CCC).Location = new Point(89, 216);
      ((Control) this.chb_Main_CCC).Margin = new Padding(4);
      ((Control) this.chb_Main_CCC).Name = "chb_Main_CCC";
      ((Control) this.chb_Main_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Main_CCC).TabIndex = 62;
      ((Control) this.chb_Main_CCC).Text = "表示";
      this.chb_Main_CCC.UseVisualStyleBackColor = true;
      this.chb_Tekkotsu_CCC.AutoSize = true;
      this.chb_Tekkotsu_CCC.Checked = true;
      this.chb_Tekkotsu_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Tekkotsu_CCC).Location = new Point(89, 184);
      ((Control) this.chb_Tekkotsu_CCC).Margin = new Padding(4);
      ((Control) this.chb_Tekkotsu_CCC).Name = "chb_Tekkotsu_CCC";
      ((Control) this.chb_Tekkotsu_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Tekkotsu_CCC).TabIndex = 61;
      ((Control) this.chb_Tekkotsu_CCC).Text = "表示";
      this.chb_Tekkotsu_CCC.UseVisualStyleBackColor = true;
      this.chb_Danmen_CCC.AutoSize = true;
      this.chb_Danmen_CCC.Checked = true;
      this.chb_Danmen_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Danmen_CCC).Location = new Point(89, 119);
      ((Control) this.chb_Danmen_CCC).Margin = new Padding(4);
      ((Control) this.chb_Danmen_CCC).Name = "chb_Danmen_CCC";
      ((Control) this.chb_Danmen_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Danmen_CCC).TabIndex = 60;
      ((Control) this.chb_Danmen_CCC).Text = "表示";
      this.chb_Danmen_CCC.UseVisualStyleBackColor = true;
      this.chb_Ichi_CCC.AutoSize = true;
      this.chb_Ichi_CCC.Checked = true;
      this.chb_Ichi_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Ichi_CCC).Location = new Point(89, 86);
      ((Control) this.chb_Ichi_CCC).Margin = new Padding(4);
      ((Control) this.chb_Ichi_CCC).Name = "chb_Ichi_CCC";
      ((Control) this.chb_Ichi_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Ichi_CCC).TabIndex = 59;
      ((Control) this.chb_Ichi_CCC).Text = "表示";
      this.chb_Ichi_CCC.UseVisualStyleBackColor = true;
      this.chb_Fugo_CCC.AutoSize = true;
      this.chb_Fugo_CCC.Checked = true;
      this.chb_Fugo_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Fugo_CCC).Location = new Point(89, 54);
      ((Control) this.chb_Fugo_CCC).Margin = new Padding(4);
      ((Control) this.chb_Fugo_CCC).Name = "chb_Fugo_CCC";
      ((Control) this.chb_Fugo_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Fugo_CCC).TabIndex = 58;
      ((Control) this.chb_Fugo_CCC).Text = "表示";
      this.chb_Fugo_CCC.UseVisualStyleBackColor = true;
      this.chb_Koumoku_CCC.AutoSize = true;
      this.chb_Koumoku_CCC.Checked = true;
      this.chb_Koumoku_CCC.CheckState = CheckState.Checked;
      ((Control) this.chb_Koumoku_CCC).Location = new Point(89, 21);
      ((Control) this.chb_Koumoku_CCC).Margin = new Padding(4);
      ((Control) this.chb_Koumoku_CCC).Name = "chb_Koumoku_CCC";
      ((Control) this.chb_Koumoku_CCC).Size = new Size(50, 19);
      ((Control) this.chb_Koumoku_CCC).TabIndex = 29;
      ((Control) this.chb_Koumoku_CCC).Text = "表示";
      this.chb_Koumoku_CCC.UseVisualStyleBackColor = true;
      ((Control) this.lb_Bikou_CCC3).AutoSize = true;
      ((Control) this.lb_Bikou_CCC3).Location = new Point(349, 381);
      ((Control) this.lb_Bikou_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Bikou_CCC3).Name = "lb_Bikou_CCC3";
      ((Control) this.lb_Bikou_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_Bikou_CCC3).TabIndex = 57;
      ((Control) this.lb_Bikou_CCC3).Text = "[mm]";
      ((Control) this.lb_Hojo_CCC3).AutoSize = true;
      ((Control) this.lb_Hojo_CCC3).Location = new Point(349, 284);
      ((Control) this.lb_Hojo_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Hojo_CCC3).Name = "lb_Hojo_CCC3";
      ((Control) this.lb_Hojo_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_Hojo_CCC3).TabIndex = 56;
      ((Control) this.lb_Hojo_CCC3).Text = "[mm]";
      ((Control) this.lb_HOOP_CCC3).AutoSize = true;
      ((Control) this.lb_HOOP_CCC3).Location = new Point(349, 251);
      ((Control) this.lb_HOOP_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_HOOP_CCC3).Name = "lb_HOOP_CCC3";
      ((Control) this.lb_HOOP_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_HOOP_CCC3).TabIndex = 55;
      ((Control) this.lb_HOOP_CCC3).Text = "[mm]";
      ((Control) this.lb_Main_CCC3).AutoSize = true;
      ((Control) this.lb_Main_CCC3).Location = new Point(349, 219);
      ((Control) this.lb_Main_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Main_CCC3).Name = "lb_Main_CCC3";
      ((Control) this.lb_Main_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_Main_CCC3).TabIndex = 54;
      ((Control) this.lb_Main_CCC3).Text = "[mm]";
      ((Control) this.lb_Tekkotsu_CCC3).AutoSize = true;
      ((Control) this.lb_Tekkotsu_CCC3).Location = new Point(349, 186);
      ((Control) this.lb_Tekkotsu_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Tekkotsu_CCC3).Name = "lb_Tekkotsu_CCC3";
      ((Control) this.lb_Tekkotsu_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_Tekkotsu_CCC3).TabIndex = 53;
      ((Control) this.lb_Tekkotsu_CCC3).Text = "[mm]";
      ((Control) this.lb_Ichi_CCC3).AutoSize = true;
      ((Control) this.lb_Ichi_CCC3).Location = new Point(349, 89);
      ((Control) this.lb_Ichi_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Ichi_CCC3).Name = "lb_Ichi_CCC3";
      ((Control) this.lb_Ichi_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_Ichi_CCC3).TabIndex = 51;
      ((Control) this.lb_Ichi_CCC3).Text = "[mm]";
      ((Control) this.lb_Fugo_CCC3).AutoSize = true;
      ((Control) this.lb_Fugo_CCC3).Location = new Point(349, 56);
      ((Control) this.lb_Fugo_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Fugo_CCC3).Name = "lb_Fugo_CCC3";
      ((Control) this.lb_Fugo_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_Fugo_CCC3).TabIndex = 50;
      ((Control) this.lb_Fugo_CCC3).Text = "[mm]";
      ((Control) this.lb_Koumoku_CCC3).AutoSize = true;
      ((Control) this.lb_Koumoku_CCC3).Location = new Point(349, 24);
      ((Control) this.lb_Koumoku_CCC3).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Koumoku_CCC3).Name = "lb_Koumoku_CCC3";
      ((Control) this.lb_Koumoku_CCC3).Size = new Size(35, 15);
      ((Control) this.lb_Koumoku_CCC3).TabIndex = 49;
      ((Control) this.lb_Koumoku_CCC3).Text = "[mm]";
      ((Control) this.lb_Bikou_CCC2).AutoSize = true;
      ((Control) this.lb_Bikou_CCC2).Location = new Point(230, 381);
      ((Control) this.lb_Bikou_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Bikou_CCC2).Name = "lb_Bikou_CCC2";
      ((Control) this.lb_Bikou_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_Bikou_CCC2).TabIndex = 48;
      ((Control) this.lb_Bikou_CCC2).Text = "高さ";
      ((Control) this.nud_H_Bikou_CCC).Location = new Point(273, 375);
      ((Control) this.nud_H_Bikou_CCC).Margin = new Padding(4);
      this.nud_H_Bikou_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Bikou_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Bikou_CCC).Name = "nud_H_Bikou_CCC";
      ((Control) this.nud_H_Bikou_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_Bikou_CCC).TabIndex = 47;
      this.nud_H_Bikou_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Hojo_CCC2).AutoSize = true;
      ((Control) this.lb_Hojo_CCC2).Location = new Point(230, 284);
      ((Control) this.lb_Hojo_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Hojo_CCC2).Name = "lb_Hojo_CCC2";
      ((Control) this.lb_Hojo_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_Hojo_CCC2).TabIndex = 46;
      ((Control) this.lb_Hojo_CCC2).Text = "高さ";
      ((Control) this.nud_H_Hojo_CCC).Location = new Point(273, 276);
      ((Control) this.nud_H_Hojo_CCC).Margin = new Padding(4);
      this.nud_H_Hojo_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Hojo_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Hojo_CCC).Name = "nud_H_Hojo_CCC";
      ((Control) this.nud_H_Hojo_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_Hojo_CCC).TabIndex = 45;
      this.nud_H_Hojo_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_HOOP_CCC2).AutoSize = true;
      ((Control) this.lb_HOOP_CCC2).Location = new Point(230, 251);
      ((Control) this.lb_HOOP_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_HOOP_CCC2).Name = "lb_HOOP_CCC2";
      ((Control) this.lb_HOOP_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_HOOP_CCC2).TabIndex = 44;
      ((Control) this.lb_HOOP_CCC2).Text = "高さ";
      ((Control) this.nud_H_HOOP_CCC).Location = new Point(273, 244);
      ((Control) this.nud_H_HOOP_CCC).Margin = new Padding(4);
      this.nud_H_HOOP_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_HOOP_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_HOOP_CCC).Name = "nud_H_HOOP_CCC";
      ((Control) this.nud_H_HOOP_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_HOOP_CCC).TabIndex = 43;
      this.nud_H_HOOP_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Main_CCC2).AutoSize = true;
      ((Control) this.lb_Main_CCC2).Location = new Point(230, 219);
      ((Control) this.lb_Main_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Main_CCC2).Name = "lb_Main_CCC2";
      ((Control) this.lb_Main_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_Main_CCC2).TabIndex = 42;
      ((Control) this.lb_Main_CCC2).Text = "高さ";
      ((Control) this.nud_H_Main_CCC).Location = new Point(273, 211);
      ((Control) this.nud_H_Main_CCC).Margin = new Padding(4);
      this.nud_H_Main_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Main_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Main_CCC).Name = "nud_H_Main_CCC";
      ((Control) this.nud_H_Main_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_Main_CCC).TabIndex = 41;
      this.nud_H_Main_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Tekkotsu_CCC2).AutoSize = true;
      ((Control) this.lb_Tekkotsu_CCC2).Location = new Point(230, 186);
      ((Control) this.lb_Tekkotsu_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Tekkotsu_CCC2).Name = "lb_Tekkotsu_CCC2";
      ((Control) this.lb_Tekkotsu_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_Tekkotsu_CCC2).TabIndex = 40;
      ((Control) this.lb_Tekkotsu_CCC2).Text = "高さ";
      ((Control) this.nud_H_Tekkotsu_CCC).Location = new Point(273, 179);
      ((Control) this.nud_H_Tekkotsu_CCC).Margin = new Padding(4);
      this.nud_H_Tekkotsu_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Tekkotsu_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Tekkotsu_CCC).Name = "nud_H_Tekkotsu_CCC";
      ((Control) this.nud_H_Tekkotsu_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_Tekkotsu_CCC).TabIndex = 39;
      this.nud_H_Tekkotsu_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Ichi_CCC2).AutoSize = true;
      ((Control) this.lb_Ichi_CCC2).Location = new Point(230, 89);
      ((Control) this.lb_Ichi_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Ichi_CCC2).Name = "lb_Ichi_CCC2";
      ((Control) this.lb_Ichi_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_Ichi_CCC2).TabIndex = 36;
      ((Control) this.lb_Ichi_CCC2).Text = "高さ";
      ((Control) this.lb_Fugo_CCC2).AutoSize = true;
      ((Control) this.lb_Fugo_CCC2).Location = new Point(230, 56);
      ((Control) this.lb_Fugo_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Fugo_CCC2).Name = "lb_Fugo_CCC2";
      ((Control) this.lb_Fugo_CCC2).Size = new Size(27, 15);
      ((Control) this.lb_Fugo_CCC2).TabIndex = 35;
      ((Control) this.lb_Fugo_CCC2).Text = "高さ";
      ((Control) this.lb_Koumoku_CCC2).AutoSize = true;
      ((Control) this.lb_Koumoku_CCC2).Location = new Point(233, 24);
      ((Control) this.lb_Koumoku_CCC2).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Koumoku_CCC2).Name = "lb_Koumoku_CCC2";
      ((Control) this.lb_Koumoku_CCC2).Size = new Size(19, 15);
      ((Control) this.lb_Koumoku_CCC2).TabIndex = 34;
      ((Control) this.lb_Koumoku_CCC2).Text = "幅";
      ((Control) this.nud_H_Ichi_CCC).Location = new Point(273, 82);
      ((Control) this.nud_H_Ichi_CCC).Margin = new Padding(4);
      this.nud_H_Ichi_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Ichi_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Ichi_CCC).Name = "nud_H_Ichi_CCC";
      ((Control) this.nud_H_Ichi_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_Ichi_CCC).TabIndex = 33;
      this.nud_H_Ichi_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Fugo_CCC).Location = new Point(273, 50);
      ((Control) this.nud_H_Fugo_CCC).Margin = new Padding(4);
      this.nud_H_Fugo_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Fugo_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Fugo_CCC).Name = "nud_H_Fugo_CCC";
      ((Control) this.nud_H_Fugo_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_Fugo_CCC).TabIndex = 32;
      this.nud_H_Fugo_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Koumoku_CCC).Location = new Point(273, 19);
      ((Control) this.nud_H_Koumoku_CCC).Margin = new Padding(4);
      this.nud_H_Koumoku_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_H_Koumoku_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_H_Koumoku_CCC).Name = "nud_H_Koumoku_CCC";
      ((Control) this.nud_H_Koumoku_CCC).Size = new Size(69, 23);
      ((Control) this.nud_H_Koumoku_CCC).TabIndex = 31;
      this.nud_H_Koumoku_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Bikou_CCC1).AutoSize = true;
      ((Control) this.lb_Bikou_CCC1).Location = new Point(19, 379);
      ((Control) this.lb_Bikou_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Bikou_CCC1).Name = "lb_Bikou_CCC1";
      ((Control) this.lb_Bikou_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_Bikou_CCC1).TabIndex = 27;
      ((Control) this.lb_Bikou_CCC1).Text = "備考";
      ((Control) this.lb_Hojo_CCC1).AutoSize = true;
      ((Control) this.lb_Hojo_CCC1).Location = new Point(9, 281);
      ((Control) this.lb_Hojo_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Hojo_CCC1).Name = "lb_Hojo_CCC1";
      ((Control) this.lb_Hojo_CCC1).Size = new Size(43, 15);
      ((Control) this.lb_Hojo_CCC1).TabIndex = 25;
      ((Control) this.lb_Hojo_CCC1).Text = "補助筋";
      ((Control) this.lb_HOOP_CCC1).AutoSize = true;
      ((Control) this.lb_HOOP_CCC1).Location = new Point(19, 249);
      ((Control) this.lb_HOOP_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_HOOP_CCC1).Name = "lb_HOOP_CCC1";
      ((Control) this.lb_HOOP_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_HOOP_CCC1).TabIndex = 23;
      ((Control) this.lb_HOOP_CCC1).Text = "帯筋";
      ((Control) this.lb_Main_CCC1).AutoSize = true;
      ((Control) this.lb_Main_CCC1).Location = new Point(19, 216);
      ((Control) this.lb_Main_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Main_CCC1).Name = "lb_Main_CCC1";
      ((Control) this.lb_Main_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_Main_CCC1).TabIndex = 21;
      ((Control) this.lb_Main_CCC1).Text = "主筋";
      ((Control) this.lb_Tekkotsu_CCC1).AutoSize = true;
      ((Control) this.lb_Tekkotsu_CCC1).Location = new Point(19, 184);
      ((Control) this.lb_Tekkotsu_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Tekkotsu_CCC1).Name = "lb_Tekkotsu_CCC1";
      ((Control) this.lb_Tekkotsu_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_Tekkotsu_CCC1).TabIndex = 19;
      ((Control) this.lb_Tekkotsu_CCC1).Text = "鉄骨";
      ((Control) this.lb_Danmen_CCC1).AutoSize = true;
      ((Control) this.lb_Danmen_CCC1).Location = new Point(19, 119);
      ((Control) this.lb_Danmen_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Danmen_CCC1).Name = "lb_Danmen_CCC1";
      ((Control) this.lb_Danmen_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_Danmen_CCC1).TabIndex = 17;
      ((Control) this.lb_Danmen_CCC1).Text = "断面";
      ((Control) this.lb_Ichi_CCC1).AutoSize = true;
      ((Control) this.lb_Ichi_CCC1).Location = new Point(19, 86);
      ((Control) this.lb_Ichi_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Ichi_CCC1).Name = "lb_Ichi_CCC1";
      ((Control) this.lb_Ichi_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_Ichi_CCC1).TabIndex = 15;
      ((Control) this.lb_Ichi_CCC1).Text = "位置";
      ((Control) this.lb_Fugo_CCC1).AutoSize = true;
      ((Control) this.lb_Fugo_CCC1).Location = new Point(19, 54);
      ((Control) this.lb_Fugo_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Fugo_CCC1).Name = "lb_Fugo_CCC1";
      ((Control) this.lb_Fugo_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_Fugo_CCC1).TabIndex = 13;
      ((Control) this.lb_Fugo_CCC1).Text = "符号";
      ((Control) this.lb_Koumoku_CCC1).AutoSize = true;
      ((Control) this.lb_Koumoku_CCC1).Location = new Point(19, 21);
      ((Control) this.lb_Koumoku_CCC1).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Koumoku_CCC1).Name = "lb_Koumoku_CCC1";
      ((Control) this.lb_Koumoku_CCC1).Size = new Size(31, 15);
      ((Control) this.lb_Koumoku_CCC1).TabIndex = 11;
      ((Control) this.lb_Koumoku_CCC1).Text = "項目";
      ((Control) this.gb_Scale_CCC).Controls.Add((Control) this.nud_Scale_CCC);
      ((Control) this.gb_Scale_CCC).Controls.Add((Control) this.lb_Scale_CCC);
      ((Control) this.gb_Scale_CCC).Location = new Point(416, 4);
      ((Control) this.gb_Scale_CCC).Margin = new Padding(4);
      ((Control) this.gb_Scale_CCC).Name = "gb_Scale_CCC";
      ((Control) this.gb_Scale_CCC).Padding = new Padding(4);
      ((Control) this.gb_Scale_CCC).Size = new Size(387, 52);
      ((Control) this.gb_Scale_CCC).TabIndex = 3;
      this.gb_Scale_CCC.TabStop = false;
      ((Control) this.gb_Scale_CCC).Text = "断面図尺度";
      ((Control) this.nud_Scale_CCC).Location = new Point(280, 20);
      ((Control) this.nud_Scale_CCC).Margin = new Padding(4);
      this.nud_Scale_CCC.Maximum = new Decimal(new int[4]
      {
        999,
        0,
        0,
        0
      });
      this.nud_Scale_CCC.Minimum = new Decimal(new int[4]
      {
        1,
        0,
        0,
        0
      });
      ((Control) this.nud_Scale_CCC).Name = "nud_Scale_CCC";
      ((Control) this.nud_Scale_CCC).Size = new Size(69, 23);
      ((Control) this.nud_Scale_CCC).TabIndex = 32;
      this.nud_Scale_CCC.Value = new Decimal(new int[4]
      {
        10,
        0,
        0,
        0
      });
      ((Control) this.lb_Scale_CCC).AutoSize = true;
      ((Control) this.lb_Scale_CCC).Location = new Point(222, 24);
      ((Control) this.lb_Scale_CCC).Margin = new Padding(4, 0, 4, 0);
      ((Control) this.lb_Scale_CCC).Name = "lb_Scale_CCC";
      ((Control) this.lb_Scale_CCC).Size = new Size(25, 15);
      ((Control) this.lb_Scale_CCC).TabIndex = 0;
      ((Control) this.lb_Scale_CCC).Text = "1：";
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_Layout_SGG);
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_Tekkothu_SGG);
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_Option_SGG);
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_NoData_SGG);
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_Same_SGG);
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_Sunpo_SGG);
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_Title_SGG);
      ((Control) this.tabPageSGG).Controls.Add((Control) this.gb_Waku_SGG);
      this.tabPageSGG.Location = new Point(4, 24);
      ((Control) this.tabPageSGG).Margin = new Padding(4);
      ((Control) this.tabPageSGG).Name = "tabPageSGG";
      ((Control) this.tabPageSGG).Size = new Size(794, 790);
      this.tabPageSGG.TabIndex = 5;
      ((Control) this.tabPageSGG).Text = "鉄骨大梁";
      this.tabPageSGG.UseVisualStyleBackColor = true;
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Lj_SGG1);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.chb_Lj_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_W_Lj_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Lj_SGG3);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Lj_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Tanbu_SGG1);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.chb_Tanbu_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_W_Tanbu_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Tanbu_SGG3);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Tanbu_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.chb_Koumoku2_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Koumoku2_SGG3);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Koumoku2_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_H_Koumoku2_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Koumoku2_SGG1);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Bikou2_SGG1);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_W_Bikou_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Bikou2_SGG3);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_W_Ichi2_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Ichi2_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Bikou2_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Ichi2_SGG3);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.chb_border_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Ichi2_SGG1);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Scale_SGG1);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.rb_Layout_SGG_Standard);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.rb_Layout_SGG_B);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_WebHogo_SGG3);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_Scale_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.rb_Layout_SGG_A);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_WebHogo_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Joint_SGG1);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Scale_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_W_WebHogo_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.chb_Joint_SGG2);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.nud_W_Joint_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.chb_WebHogo_SGG);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Joint_SGG3);
      ((Control) this.gb_Layout_SGG).Controls.Add((Control) this.lb_Joint_SGG2);
    }
}
