using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace SectionListCommand;

public partial class MainForm2 : System.Windows.Forms.Form
{
	private void InitializeComponentPart5()
	{
		this.chb_Sute_FGG.Location = new Point(16, 86);
		this.chb_Sute_FGG.Margin = new Padding(4);
		this.chb_Sute_FGG.Name = "chb_Sute_FGG";
		this.chb_Sute_FGG.Size = new Size(64, 19);
		this.chb_Sute_FGG.TabIndex = 31;
		this.chb_Sute_FGG.Text = "捨てコン";
		this.chb_Sute_FGG.UseVisualStyleBackColor = true;
		this.chb_SlabT_FGG.AutoSize = true;
		this.chb_SlabT_FGG.Checked = true;
		this.chb_SlabT_FGG.CheckState = CheckState.Checked;
		this.chb_SlabT_FGG.Location = new Point(16, 22);
		this.chb_SlabT_FGG.Margin = new Padding(4);
		this.chb_SlabT_FGG.Name = "chb_SlabT_FGG";
		this.chb_SlabT_FGG.Size = new Size(64, 19);
		this.chb_SlabT_FGG.TabIndex = 30;
		this.chb_SlabT_FGG.Text = "スラブ上";
		this.chb_SlabT_FGG.UseVisualStyleBackColor = true;
		this.lb_Sute_FGG.AutoSize = true;
		this.lb_Sute_FGG.Location = new Point(136, 94);
		this.lb_Sute_FGG.Margin = new Padding(4, 0, 4, 0);
		this.lb_Sute_FGG.Name = "lb_Sute_FGG";
		this.lb_Sute_FGG.Size = new Size(35, 15);
		this.lb_Sute_FGG.TabIndex = 17;
		this.lb_Sute_FGG.Text = "[mm]";
		this.lb_SlabT_FGG.AutoSize = true;
		this.lb_SlabT_FGG.Location = new Point(136, 30);
		this.lb_SlabT_FGG.Margin = new Padding(4, 0, 4, 0);
		this.lb_SlabT_FGG.Name = "lb_SlabT_FGG";
		this.lb_SlabT_FGG.Size = new Size(35, 15);
		this.lb_SlabT_FGG.TabIndex = 16;
		this.lb_SlabT_FGG.Text = "[mm]";
		this.lb_Wari_FGG.AutoSize = true;
		this.lb_Wari_FGG.Location = new Point(136, 124);
		this.lb_Wari_FGG.Margin = new Padding(4, 0, 4, 0);
		this.lb_Wari_FGG.Name = "lb_Wari_FGG";
		this.lb_Wari_FGG.Size = new Size(35, 15);
		this.lb_Wari_FGG.TabIndex = 15;
		this.lb_Wari_FGG.Text = "[mm]";
		this.lb_SlabB_FGG.AutoSize = true;
		this.lb_SlabB_FGG.Location = new Point(136, 61);
		this.lb_SlabB_FGG.Margin = new Padding(4, 0, 4, 0);
		this.lb_SlabB_FGG.Name = "lb_SlabB_FGG";
		this.lb_SlabB_FGG.Size = new Size(35, 15);
		this.lb_SlabB_FGG.TabIndex = 15;
		this.lb_SlabB_FGG.Text = "[mm]";
		this.NUDWari_FGG.Location = new Point(91, 115);
		this.NUDWari_FGG.Margin = new Padding(4);
		this.NUDWari_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.NUDWari_FGG.Name = "NUDWari_FGG";
		this.NUDWari_FGG.Size = new Size(47, 23);
		this.NUDWari_FGG.TabIndex = 3;
		this.NUDWari_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.NUDSlabB_FGG.Location = new Point(91, 52);
		this.NUDSlabB_FGG.Margin = new Padding(4);
		this.NUDSlabB_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.NUDSlabB_FGG.Name = "NUDSlabB_FGG";
		this.NUDSlabB_FGG.Size = new Size(47, 23);
		this.NUDSlabB_FGG.TabIndex = 1;
		this.NUDSlabB_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.NUDSlabT_FGG.Location = new Point(91, 21);
		this.NUDSlabT_FGG.Margin = new Padding(4);
		this.NUDSlabT_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.NUDSlabT_FGG.Name = "NUDSlabT_FGG";
		this.NUDSlabT_FGG.Size = new Size(47, 23);
		this.NUDSlabT_FGG.TabIndex = 0;
		this.NUDSlabT_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.NUDSute_FGG.Location = new Point(91, 84);
		this.NUDSute_FGG.Margin = new Padding(4);
		this.NUDSute_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.NUDSute_FGG.Name = "NUDSute_FGG";
		this.NUDSute_FGG.Size = new Size(47, 23);
		this.NUDSute_FGG.TabIndex = 2;
		this.NUDSute_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.gb_Waku_FGG.Controls.Add(this.nud_H_BxD_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_BxD_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_BxD_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.chb_BxD_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_BxD_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.chb_Bikou_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_Hara_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_STP_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_Main_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_Tekkotsu_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_Danmen_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_Ichi_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_Fugo_FGG);
		this.gb_Waku_FGG.Controls.Add(this.chb_Koumoku_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_Bikou_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_Hara_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_STP_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_Main_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_Tekkotsu_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_Ichi_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_Fugo_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_Koumoku_FGG3);
		this.gb_Waku_FGG.Controls.Add(this.lb_Bikou_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.nud_H_Bikou_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_Hara_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.nud_H_Hara_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_STP_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.nud_H_STP_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_Main_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.nud_H_Main_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_Tekkotsu_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.nud_H_Tekkotsu_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_Ichi_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.lb_Fugo_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.lb_Koumoku_FGG2);
		this.gb_Waku_FGG.Controls.Add(this.nud_H_Ichi_FGG);
		this.gb_Waku_FGG.Controls.Add(this.nud_H_Fugo_FGG);
		this.gb_Waku_FGG.Controls.Add(this.nud_W_Koumoku_FGG);
		this.gb_Waku_FGG.Controls.Add(this.lb_Bikou_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_Hara_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_STP_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_Main_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_Tekkotsu_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_Danmen_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_Ichi_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_Fugo_FGG1);
		this.gb_Waku_FGG.Controls.Add(this.lb_Koumoku_FGG1);
		this.gb_Waku_FGG.Location = new Point(4, 64);
		this.gb_Waku_FGG.Margin = new Padding(4);
		this.gb_Waku_FGG.Name = "gb_Waku_FGG";
		this.gb_Waku_FGG.Padding = new Padding(4);
		this.gb_Waku_FGG.Size = new Size(373, 344);
		this.gb_Waku_FGG.TabIndex = 38;
		this.gb_Waku_FGG.TabStop = false;
		this.gb_Waku_FGG.Text = "枠";
		this.nud_H_BxD_FGG.Location = new Point(250, 150);
		this.nud_H_BxD_FGG.Margin = new Padding(4);
		this.nud_H_BxD_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_BxD_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_BxD_FGG.Name = "nud_H_BxD_FGG";
		this.nud_H_BxD_FGG.Size = new Size(69, 23);
		this.nud_H_BxD_FGG.TabIndex = 70;
		this.nud_H_BxD_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.lb_BxD_FGG3.AutoSize = true;
		this.lb_BxD_FGG3.Location = new Point(326, 159);
		this.lb_BxD_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_BxD_FGG3.Name = "lb_BxD_FGG3";
		this.lb_BxD_FGG3.Size = new Size(35, 15);
		this.lb_BxD_FGG3.TabIndex = 69;
		this.lb_BxD_FGG3.Text = "[mm]";
		this.lb_BxD_FGG2.AutoSize = true;
		this.lb_BxD_FGG2.Location = new Point(206, 154);
		this.lb_BxD_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_BxD_FGG2.Name = "lb_BxD_FGG2";
		this.lb_BxD_FGG2.Size = new Size(27, 15);
		this.lb_BxD_FGG2.TabIndex = 68;
		this.lb_BxD_FGG2.Text = "高さ";
		this.chb_BxD_FGG.AutoSize = true;
		this.chb_BxD_FGG.Checked = true;
		this.chb_BxD_FGG.CheckState = CheckState.Checked;
		this.chb_BxD_FGG.Location = new Point(77, 151);
		this.chb_BxD_FGG.Margin = new Padding(4);
		this.chb_BxD_FGG.Name = "chb_BxD_FGG";
		this.chb_BxD_FGG.Size = new Size(50, 19);
		this.chb_BxD_FGG.TabIndex = 67;
		this.chb_BxD_FGG.Text = "表示";
		this.chb_BxD_FGG.UseVisualStyleBackColor = true;
		this.lb_BxD_FGG1.AutoSize = true;
		this.lb_BxD_FGG1.Location = new Point(30, 154);
		this.lb_BxD_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_BxD_FGG1.Name = "lb_BxD_FGG1";
		this.lb_BxD_FGG1.Size = new Size(30, 15);
		this.lb_BxD_FGG1.TabIndex = 66;
		this.lb_BxD_FGG1.Text = "B×D";
		this.chb_Bikou_FGG.AutoSize = true;
		this.chb_Bikou_FGG.Checked = true;
		this.chb_Bikou_FGG.CheckState = CheckState.Checked;
		this.chb_Bikou_FGG.Location = new Point(77, 314);
		this.chb_Bikou_FGG.Margin = new Padding(4);
		this.chb_Bikou_FGG.Name = "chb_Bikou_FGG";
		this.chb_Bikou_FGG.Size = new Size(50, 19);
		this.chb_Bikou_FGG.TabIndex = 65;
		this.chb_Bikou_FGG.Text = "表示";
		this.chb_Bikou_FGG.UseVisualStyleBackColor = true;
		this.chb_Hara_FGG.AutoSize = true;
		this.chb_Hara_FGG.Checked = true;
		this.chb_Hara_FGG.CheckState = CheckState.Checked;
		this.chb_Hara_FGG.Location = new Point(77, 281);
		this.chb_Hara_FGG.Margin = new Padding(4);
		this.chb_Hara_FGG.Name = "chb_Hara_FGG";
		this.chb_Hara_FGG.Size = new Size(50, 19);
		this.chb_Hara_FGG.TabIndex = 64;
		this.chb_Hara_FGG.Text = "表示";
		this.chb_Hara_FGG.UseVisualStyleBackColor = true;
		this.chb_STP_FGG.AutoSize = true;
		this.chb_STP_FGG.Checked = true;
		this.chb_STP_FGG.CheckState = CheckState.Checked;
		this.chb_STP_FGG.Location = new Point(77, 249);
		this.chb_STP_FGG.Margin = new Padding(4);
		this.chb_STP_FGG.Name = "chb_STP_FGG";
		this.chb_STP_FGG.Size = new Size(50, 19);
		this.chb_STP_FGG.TabIndex = 63;
		this.chb_STP_FGG.Text = "表示";
		this.chb_STP_FGG.UseVisualStyleBackColor = true;
		this.chb_Main_FGG.AutoSize = true;
		this.chb_Main_FGG.Checked = true;
		this.chb_Main_FGG.CheckState = CheckState.Checked;
		this.chb_Main_FGG.Location = new Point(77, 216);
		this.chb_Main_FGG.Margin = new Padding(4);
		this.chb_Main_FGG.Name = "chb_Main_FGG";
		this.chb_Main_FGG.Size = new Size(50, 19);
		this.chb_Main_FGG.TabIndex = 62;
		this.chb_Main_FGG.Text = "表示";
		this.chb_Main_FGG.UseVisualStyleBackColor = true;
		this.chb_Tekkotsu_FGG.AutoSize = true;
		this.chb_Tekkotsu_FGG.Checked = true;
		this.chb_Tekkotsu_FGG.CheckState = CheckState.Checked;
		this.chb_Tekkotsu_FGG.Location = new Point(77, 184);
		this.chb_Tekkotsu_FGG.Margin = new Padding(4);
		this.chb_Tekkotsu_FGG.Name = "chb_Tekkotsu_FGG";
		this.chb_Tekkotsu_FGG.Size = new Size(50, 19);
		this.chb_Tekkotsu_FGG.TabIndex = 61;
		this.chb_Tekkotsu_FGG.Text = "表示";
		this.chb_Tekkotsu_FGG.UseVisualStyleBackColor = true;
		this.chb_Danmen_FGG.AutoSize = true;
		this.chb_Danmen_FGG.Checked = true;
		this.chb_Danmen_FGG.CheckState = CheckState.Checked;
		this.chb_Danmen_FGG.Location = new Point(77, 119);
		this.chb_Danmen_FGG.Margin = new Padding(4);
		this.chb_Danmen_FGG.Name = "chb_Danmen_FGG";
		this.chb_Danmen_FGG.Size = new Size(50, 19);
		this.chb_Danmen_FGG.TabIndex = 60;
		this.chb_Danmen_FGG.Text = "表示";
		this.chb_Danmen_FGG.UseVisualStyleBackColor = true;
		this.chb_Ichi_FGG.AutoSize = true;
		this.chb_Ichi_FGG.Checked = true;
		this.chb_Ichi_FGG.CheckState = CheckState.Checked;
		this.chb_Ichi_FGG.Location = new Point(77, 86);
		this.chb_Ichi_FGG.Margin = new Padding(4);
		this.chb_Ichi_FGG.Name = "chb_Ichi_FGG";
		this.chb_Ichi_FGG.Size = new Size(50, 19);
		this.chb_Ichi_FGG.TabIndex = 59;
		this.chb_Ichi_FGG.Text = "表示";
		this.chb_Ichi_FGG.UseVisualStyleBackColor = true;
		this.chb_Fugo_FGG.AutoSize = true;
		this.chb_Fugo_FGG.Checked = true;
		this.chb_Fugo_FGG.CheckState = CheckState.Checked;
		this.chb_Fugo_FGG.Location = new Point(77, 54);
		this.chb_Fugo_FGG.Margin = new Padding(4);
		this.chb_Fugo_FGG.Name = "chb_Fugo_FGG";
		this.chb_Fugo_FGG.Size = new Size(50, 19);
		this.chb_Fugo_FGG.TabIndex = 58;
		this.chb_Fugo_FGG.Text = "表示";
		this.chb_Fugo_FGG.UseVisualStyleBackColor = true;
		this.chb_Koumoku_FGG.AutoSize = true;
		this.chb_Koumoku_FGG.Checked = true;
		this.chb_Koumoku_FGG.CheckState = CheckState.Checked;
		this.chb_Koumoku_FGG.Location = new Point(77, 22);
		this.chb_Koumoku_FGG.Margin = new Padding(4);
		this.chb_Koumoku_FGG.Name = "chb_Koumoku_FGG";
		this.chb_Koumoku_FGG.Size = new Size(50, 19);
		this.chb_Koumoku_FGG.TabIndex = 29;
		this.chb_Koumoku_FGG.Text = "表示";
		this.chb_Koumoku_FGG.UseVisualStyleBackColor = true;
		this.lb_Bikou_FGG3.AutoSize = true;
		this.lb_Bikou_FGG3.Location = new Point(326, 321);
		this.lb_Bikou_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_Bikou_FGG3.Name = "lb_Bikou_FGG3";
		this.lb_Bikou_FGG3.Size = new Size(35, 15);
		this.lb_Bikou_FGG3.TabIndex = 57;
		this.lb_Bikou_FGG3.Text = "[mm]";
		this.lb_Hara_FGG3.AutoSize = true;
		this.lb_Hara_FGG3.Location = new Point(326, 289);
		this.lb_Hara_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_Hara_FGG3.Name = "lb_Hara_FGG3";
		this.lb_Hara_FGG3.Size = new Size(35, 15);
		this.lb_Hara_FGG3.TabIndex = 56;
		this.lb_Hara_FGG3.Text = "[mm]";
		this.lb_STP_FGG3.AutoSize = true;
		this.lb_STP_FGG3.Location = new Point(326, 256);
		this.lb_STP_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_STP_FGG3.Name = "lb_STP_FGG3";
		this.lb_STP_FGG3.Size = new Size(35, 15);
		this.lb_STP_FGG3.TabIndex = 55;
		this.lb_STP_FGG3.Text = "[mm]";
		this.lb_Main_FGG3.AutoSize = true;
		this.lb_Main_FGG3.Location = new Point(326, 224);
		this.lb_Main_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_Main_FGG3.Name = "lb_Main_FGG3";
		this.lb_Main_FGG3.Size = new Size(35, 15);
		this.lb_Main_FGG3.TabIndex = 54;
		this.lb_Main_FGG3.Text = "[mm]";
		this.lb_Tekkotsu_FGG3.AutoSize = true;
		this.lb_Tekkotsu_FGG3.Location = new Point(326, 191);
		this.lb_Tekkotsu_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_Tekkotsu_FGG3.Name = "lb_Tekkotsu_FGG3";
		this.lb_Tekkotsu_FGG3.Size = new Size(35, 15);
		this.lb_Tekkotsu_FGG3.TabIndex = 53;
		this.lb_Tekkotsu_FGG3.Text = "[mm]";
		this.lb_Ichi_FGG3.AutoSize = true;
		this.lb_Ichi_FGG3.Location = new Point(326, 94);
		this.lb_Ichi_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_Ichi_FGG3.Name = "lb_Ichi_FGG3";
		this.lb_Ichi_FGG3.Size = new Size(35, 15);
		this.lb_Ichi_FGG3.TabIndex = 51;
		this.lb_Ichi_FGG3.Text = "[mm]";
		this.lb_Fugo_FGG3.AutoSize = true;
		this.lb_Fugo_FGG3.Location = new Point(326, 61);
		this.lb_Fugo_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_Fugo_FGG3.Name = "lb_Fugo_FGG3";
		this.lb_Fugo_FGG3.Size = new Size(35, 15);
		this.lb_Fugo_FGG3.TabIndex = 50;
		this.lb_Fugo_FGG3.Text = "[mm]";
		this.lb_Koumoku_FGG3.AutoSize = true;
		this.lb_Koumoku_FGG3.Location = new Point(326, 30);
		this.lb_Koumoku_FGG3.Margin = new Padding(4, 0, 4, 0);
		this.lb_Koumoku_FGG3.Name = "lb_Koumoku_FGG3";
		this.lb_Koumoku_FGG3.Size = new Size(35, 15);
		this.lb_Koumoku_FGG3.TabIndex = 49;
		this.lb_Koumoku_FGG3.Text = "[mm]";
		this.lb_Bikou_FGG2.AutoSize = true;
		this.lb_Bikou_FGG2.Location = new Point(206, 316);
		this.lb_Bikou_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_Bikou_FGG2.Name = "lb_Bikou_FGG2";
		this.lb_Bikou_FGG2.Size = new Size(27, 15);
		this.lb_Bikou_FGG2.TabIndex = 48;
		this.lb_Bikou_FGG2.Text = "高さ";
		this.nud_H_Bikou_FGG.Location = new Point(250, 312);
		this.nud_H_Bikou_FGG.Margin = new Padding(4);
		this.nud_H_Bikou_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_Bikou_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_Bikou_FGG.Name = "nud_H_Bikou_FGG";
		this.nud_H_Bikou_FGG.Size = new Size(69, 23);
		this.nud_H_Bikou_FGG.TabIndex = 47;
		this.nud_H_Bikou_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.lb_Hara_FGG2.AutoSize = true;
		this.lb_Hara_FGG2.Location = new Point(206, 284);
		this.lb_Hara_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_Hara_FGG2.Name = "lb_Hara_FGG2";
		this.lb_Hara_FGG2.Size = new Size(27, 15);
		this.lb_Hara_FGG2.TabIndex = 46;
		this.lb_Hara_FGG2.Text = "高さ";
		this.nud_H_Hara_FGG.Location = new Point(250, 280);
		this.nud_H_Hara_FGG.Margin = new Padding(4);
		this.nud_H_Hara_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_Hara_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_Hara_FGG.Name = "nud_H_Hara_FGG";
		this.nud_H_Hara_FGG.Size = new Size(69, 23);
		this.nud_H_Hara_FGG.TabIndex = 45;
		this.nud_H_Hara_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.lb_STP_FGG2.AutoSize = true;
		this.lb_STP_FGG2.Location = new Point(206, 251);
		this.lb_STP_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_STP_FGG2.Name = "lb_STP_FGG2";
		this.lb_STP_FGG2.Size = new Size(27, 15);
		this.lb_STP_FGG2.TabIndex = 44;
		this.lb_STP_FGG2.Text = "高さ";
		this.nud_H_STP_FGG.Location = new Point(250, 248);
		this.nud_H_STP_FGG.Margin = new Padding(4);
		this.nud_H_STP_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_STP_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_STP_FGG.Name = "nud_H_STP_FGG";
		this.nud_H_STP_FGG.Size = new Size(69, 23);
		this.nud_H_STP_FGG.TabIndex = 43;
		this.nud_H_STP_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.lb_Main_FGG2.AutoSize = true;
		this.lb_Main_FGG2.Location = new Point(206, 219);
		this.lb_Main_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_Main_FGG2.Name = "lb_Main_FGG2";
		this.lb_Main_FGG2.Size = new Size(27, 15);
		this.lb_Main_FGG2.TabIndex = 42;
		this.lb_Main_FGG2.Text = "高さ";
		this.nud_H_Main_FGG.Location = new Point(250, 215);
		this.nud_H_Main_FGG.Margin = new Padding(4);
		this.nud_H_Main_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_Main_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_Main_FGG.Name = "nud_H_Main_FGG";
		this.nud_H_Main_FGG.Size = new Size(69, 23);
		this.nud_H_Main_FGG.TabIndex = 41;
		this.nud_H_Main_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.lb_Tekkotsu_FGG2.AutoSize = true;
		this.lb_Tekkotsu_FGG2.Location = new Point(206, 186);
		this.lb_Tekkotsu_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_Tekkotsu_FGG2.Name = "lb_Tekkotsu_FGG2";
		this.lb_Tekkotsu_FGG2.Size = new Size(27, 15);
		this.lb_Tekkotsu_FGG2.TabIndex = 40;
		this.lb_Tekkotsu_FGG2.Text = "高さ";
		this.nud_H_Tekkotsu_FGG.Location = new Point(250, 182);
		this.nud_H_Tekkotsu_FGG.Margin = new Padding(4);
		this.nud_H_Tekkotsu_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_Tekkotsu_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_Tekkotsu_FGG.Name = "nud_H_Tekkotsu_FGG";
		this.nud_H_Tekkotsu_FGG.Size = new Size(69, 23);
		this.nud_H_Tekkotsu_FGG.TabIndex = 39;
		this.nud_H_Tekkotsu_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.lb_Ichi_FGG2.AutoSize = true;
		this.lb_Ichi_FGG2.Location = new Point(206, 89);
		this.lb_Ichi_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_Ichi_FGG2.Name = "lb_Ichi_FGG2";
		this.lb_Ichi_FGG2.Size = new Size(27, 15);
		this.lb_Ichi_FGG2.TabIndex = 36;
		this.lb_Ichi_FGG2.Text = "高さ";
		this.lb_Fugo_FGG2.AutoSize = true;
		this.lb_Fugo_FGG2.Location = new Point(206, 56);
		this.lb_Fugo_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_Fugo_FGG2.Name = "lb_Fugo_FGG2";
		this.lb_Fugo_FGG2.Size = new Size(27, 15);
		this.lb_Fugo_FGG2.TabIndex = 35;
		this.lb_Fugo_FGG2.Text = "高さ";
		this.lb_Koumoku_FGG2.AutoSize = true;
		this.lb_Koumoku_FGG2.Location = new Point(216, 25);
		this.lb_Koumoku_FGG2.Margin = new Padding(4, 0, 4, 0);
		this.lb_Koumoku_FGG2.Name = "lb_Koumoku_FGG2";
		this.lb_Koumoku_FGG2.Size = new Size(19, 15);
		this.lb_Koumoku_FGG2.TabIndex = 34;
		this.lb_Koumoku_FGG2.Text = "幅";
		this.nud_H_Ichi_FGG.Location = new Point(250, 85);
		this.nud_H_Ichi_FGG.Margin = new Padding(4);
		this.nud_H_Ichi_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_Ichi_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_Ichi_FGG.Name = "nud_H_Ichi_FGG";
		this.nud_H_Ichi_FGG.Size = new Size(69, 23);
		this.nud_H_Ichi_FGG.TabIndex = 33;
		this.nud_H_Ichi_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.nud_H_Fugo_FGG.Location = new Point(250, 52);
		this.nud_H_Fugo_FGG.Margin = new Padding(4);
		this.nud_H_Fugo_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_H_Fugo_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_H_Fugo_FGG.Name = "nud_H_Fugo_FGG";
		this.nud_H_Fugo_FGG.Size = new Size(69, 23);
		this.nud_H_Fugo_FGG.TabIndex = 32;
		this.nud_H_Fugo_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.nud_W_Koumoku_FGG.Location = new Point(250, 21);
		this.nud_W_Koumoku_FGG.Margin = new Padding(4);
		this.nud_W_Koumoku_FGG.Maximum = new decimal(new int[]
		{
			999,
			0,
			0,
			0
		});
		this.nud_W_Koumoku_FGG.Minimum = new decimal(new int[]
		{
			1,
			0,
			0,
			0
		});
		this.nud_W_Koumoku_FGG.Name = "nud_W_Koumoku_FGG";
		this.nud_W_Koumoku_FGG.Size = new Size(69, 23);
		this.nud_W_Koumoku_FGG.TabIndex = 31;
		this.nud_W_Koumoku_FGG.Value = new decimal(new int[]
		{
			10,
			0,
			0,
			0
		});
		this.lb_Bikou_FGG1.AutoSize = true;
		this.lb_Bikou_FGG1.Location = new Point(30, 316);
		this.lb_Bikou_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Bikou_FGG1.Name = "lb_Bikou_FGG1";
		this.lb_Bikou_FGG1.Size = new Size(31, 15);
		this.lb_Bikou_FGG1.TabIndex = 27;
		this.lb_Bikou_FGG1.Text = "備考";
		this.lb_Hara_FGG1.AutoSize = true;
		this.lb_Hara_FGG1.Location = new Point(30, 284);
		this.lb_Hara_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Hara_FGG1.Name = "lb_Hara_FGG1";
		this.lb_Hara_FGG1.Size = new Size(31, 15);
		this.lb_Hara_FGG1.TabIndex = 25;
		this.lb_Hara_FGG1.Text = "腹筋";
		this.lb_STP_FGG1.AutoSize = true;
		this.lb_STP_FGG1.Location = new Point(12, 251);
		this.lb_STP_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_STP_FGG1.Name = "lb_STP_FGG1";
		this.lb_STP_FGG1.Size = new Size(48, 15);
		this.lb_STP_FGG1.TabIndex = 23;
		this.lb_STP_FGG1.Text = "あばら筋";
		this.lb_Main_FGG1.AutoSize = true;
		this.lb_Main_FGG1.Location = new Point(30, 219);
		this.lb_Main_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Main_FGG1.Name = "lb_Main_FGG1";
		this.lb_Main_FGG1.Size = new Size(31, 15);
		this.lb_Main_FGG1.TabIndex = 21;
		this.lb_Main_FGG1.Text = "主筋";
		this.lb_Tekkotsu_FGG1.AutoSize = true;
		this.lb_Tekkotsu_FGG1.Location = new Point(30, 186);
		this.lb_Tekkotsu_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Tekkotsu_FGG1.Name = "lb_Tekkotsu_FGG1";
		this.lb_Tekkotsu_FGG1.Size = new Size(31, 15);
		this.lb_Tekkotsu_FGG1.TabIndex = 19;
		this.lb_Tekkotsu_FGG1.Text = "鉄骨";
		this.lb_Danmen_FGG1.AutoSize = true;
		this.lb_Danmen_FGG1.Location = new Point(30, 121);
		this.lb_Danmen_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Danmen_FGG1.Name = "lb_Danmen_FGG1";
		this.lb_Danmen_FGG1.Size = new Size(31, 15);
		this.lb_Danmen_FGG1.TabIndex = 17;
		this.lb_Danmen_FGG1.Text = "断面";
		this.lb_Ichi_FGG1.AutoSize = true;
		this.lb_Ichi_FGG1.Location = new Point(30, 89);
		this.lb_Ichi_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Ichi_FGG1.Name = "lb_Ichi_FGG1";
		this.lb_Ichi_FGG1.Size = new Size(31, 15);
		this.lb_Ichi_FGG1.TabIndex = 15;
		this.lb_Ichi_FGG1.Text = "位置";
		this.lb_Fugo_FGG1.AutoSize = true;
		this.lb_Fugo_FGG1.Location = new Point(30, 56);
		this.lb_Fugo_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Fugo_FGG1.Name = "lb_Fugo_FGG1";
		this.lb_Fugo_FGG1.Size = new Size(31, 15);
		this.lb_Fugo_FGG1.TabIndex = 13;
		this.lb_Fugo_FGG1.Text = "符号";
		this.lb_Koumoku_FGG1.AutoSize = true;
		this.lb_Koumoku_FGG1.Location = new Point(30, 25);
		this.lb_Koumoku_FGG1.Margin = new Padding(4, 0, 4, 0);
		this.lb_Koumoku_FGG1.Name = "lb_Koumoku_FGG1";
		this.lb_Koumoku_FGG1.Size = new Size(31, 15);
		this.lb_Koumoku_FGG1.TabIndex = 11;
		this.lb_Koumoku_FGG1.Text = "項目";
		this.tabPageFBB.Controls.Add(this.gb_Layout_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Sendan_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Option_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Conc_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Sunpo_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Title_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Waku_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Scale_FBB);
		this.tabPageFBB.Controls.Add(this.gb_Hara_FBB);
		this.tabPageFBB.Location = new Point(4, 24);
		this.tabPageFBB.Margin = new Padding(4);
		this.tabPageFBB.Name = "tabPageFBB";
		this.tabPageFBB.Padding = new Padding(4);
		this.tabPageFBB.Size = new Size(794, 790);
		this.tabPageFBB.TabIndex = 1;
		this.tabPageFBB.Text = "基礎小梁";
		this.tabPageFBB.UseVisualStyleBackColor = true;
		this.gb_Layout_FBB.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left);
		this.gb_Layout_FBB.Controls.Add(this.lb_TopOffset_FBB);
		this.gb_Layout_FBB.Controls.Add(this.cmb_TopOffset_FBB);
		this.gb_Layout_FBB.Controls.Add(this.rb_Layout_FBB_Standard);
		this.gb_Layout_FBB.Controls.Add(this.rb_Layout_FBB_SC);
		this.gb_Layout_FBB.Location = new Point(416, 412);
		this.gb_Layout_FBB.Margin = new Padding(4);
		this.gb_Layout_FBB.Name = "gb_Layout_FBB";
		this.gb_Layout_FBB.Padding = new Padding(4);
		this.gb_Layout_FBB.Size = new Size(387, 118);
		this.gb_Layout_FBB.TabIndex = 81;
		this.gb_Layout_FBB.TabStop = false;
		this.gb_Layout_FBB.Text = "作図レイアウト";
		this.lb_TopOffset_FBB.AutoSize = true;
		this.lb_TopOffset_FBB.Location = new Point(14, 88);
		this.lb_TopOffset_FBB.Margin = new Padding(4, 0, 4, 0);
		this.lb_TopOffset_FBB.Name = "lb_TopOffset_FBB";
		this.lb_TopOffset_FBB.Size = new Size(88, 15);
		this.lb_TopOffset_FBB.TabIndex = 38;
		this.lb_TopOffset_FBB.Text = "梁の下がりレベル";
		this.cmb_TopOffset_FBB.DropDownStyle = ComboBoxStyle.DropDownList;
		this.cmb_TopOffset_FBB.FormattingEnabled = true;
		this.cmb_TopOffset_FBB.Items.AddRange(new object[]
		{
			"部材の配置による",
			"両側",
			"片側のみ（左）",
			"片側のみ（右）"
		});
		this.cmb_TopOffset_FBB.Location = new Point(139, 81);
		this.cmb_TopOffset_FBB.Margin = new Padding(4);
		this.cmb_TopOffset_FBB.Name = "cmb_TopOffset_FBB";
		this.cmb_TopOffset_FBB.Size = new Size(226, 23);
		this.cmb_TopOffset_FBB.TabIndex = 37;
		this.rb_Layout_FBB_Standard.AutoSize = true;
		this.rb_Layout_FBB_Standard.Location = new Point(16, 52);
		this.rb_Layout_FBB_Standard.Margin = new Padding(4);
		this.rb_Layout_FBB_Standard.Name = "rb_Layout_FBB_Standard";
		this.rb_Layout_FBB_Standard.Size = new Size(116, 19);
		this.rb_Layout_FBB_Standard.TabIndex = 7;
		this.rb_Layout_FBB_Standard.Text = "SLM標準レイアウト";
		this.rb_Layout_FBB_Standard.UseVisualStyleBackColor = true;
		this.rb_Layout_FBB_SC.AutoSize = true;
		this.rb_Layout_FBB_SC.Checked = true;
		this.rb_Layout_FBB_SC.Location = new Point(16, 25);
		this.rb_Layout_FBB_SC.Margin = new Padding(4);
		this.rb_Layout_FBB_SC.Name = "rb_Layout_FBB_SC";
		this.rb_Layout_FBB_SC.Size = new Size(106, 19);
		this.rb_Layout_FBB_SC.TabIndex = 6;
		this.rb_Layout_FBB_SC.TabStop = true;
		this.rb_Layout_FBB_SC.Text = "SC仕様レイアウト";
		this.rb_Layout_FBB_SC.UseVisualStyleBackColor = true;
		this.gb_Sendan_FBB.Anchor = (AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left);
		this.gb_Sendan_FBB.Controls.Add(this.rb_Sendan2_FBB);
		this.gb_Sendan_FBB.Controls.Add(this.rb_Sendan0_FBB);
		this.gb_Sendan_FBB.Controls.Add(this.rb_Sendan1_FBB);
		this.gb_Sendan_FBB.Location = new Point(416, 350);
		this.gb_Sendan_FBB.Margin = new Padding(4);
		this.gb_Sendan_FBB.Name = "gb_Sendan_FBB";
		this.gb_Sendan_FBB.Padding = new Padding(4);
		this.gb_Sendan_FBB.Size = new Size(366, 52);
		this.gb_Sendan_FBB.TabIndex = 79;
		this.gb_Sendan_FBB.TabStop = false;
		this.gb_Sendan_FBB.Text = "剪断補強本数表記";
		this.rb_Sendan2_FBB.AutoSize = true;
		this.rb_Sendan2_FBB.Location = new Point(233, 22);
		this.rb_Sendan2_FBB.Margin = new Padding(4);
		this.rb_Sendan2_FBB.Name = "rb_Sendan2_FBB";
		this.rb_Sendan2_FBB.Size = new Size(87, 19);
		this.rb_Sendan2_FBB.TabIndex = 80;
		this.rb_Sendan2_FBB.Text = "記号 + 数字";
		this.rb_Sendan2_FBB.UseVisualStyleBackColor = true;
		this.rb_Sendan0_FBB.AutoSize = true;
		this.rb_Sendan0_FBB.Location = new Point(16, 22);
		this.rb_Sendan0_FBB.Margin = new Padding(4);
		this.rb_Sendan0_FBB.Name = "rb_Sendan0_FBB";
		this.rb_Sendan0_FBB.Size = new Size(49, 19);
		this.rb_Sendan0_FBB.TabIndex = 2;
		this.rb_Sendan0_FBB.Text = "数字";
		this.rb_Sendan0_FBB.UseVisualStyleBackColor = true;
		this.rb_Sendan1_FBB.AutoSize = true;
		this.rb_Sendan1_FBB.Checked = true;
		this.rb_Sendan1_FBB.Location = new Point(128, 22);
		this.rb_Sendan1_FBB.Margin = new Padding(4);
		this.rb_Sendan1_FBB.Name = "rb_Sendan1_FBB";
		this.rb_Sendan1_FBB.Size = new Size(49, 19);
		this.rb_Sendan1_FBB.TabIndex = 0;
		this.rb_Sendan1_FBB.TabStop = true;
		this.rb_Sendan1_FBB.Text = "記号";
		this.rb_Sendan1_FBB.UseVisualStyleBackColor = true;
		this.gb_Option_FBB.Controls.Add(this.chb_JointType_FBB);
		this.gb_Option_FBB.Controls.Add(this.lb_JointType_FBB);
		this.gb_Option_FBB.Controls.Add(this.NUDJointType_FBB);
		this.gb_Option_FBB.Location = new Point(416, 288);
		this.gb_Option_FBB.Margin = new Padding(4);
		this.gb_Option_FBB.Name = "gb_Option_FBB";
		this.gb_Option_FBB.Padding = new Padding(4);
		this.gb_Option_FBB.Size = new Size(366, 56);
		this.gb_Option_FBB.TabIndex = 51;
		this.gb_Option_FBB.TabStop = false;
		this.gb_Option_FBB.Text = "オプション";
		this.chb_JointType_FBB.AutoSize = true;
		this.chb_JointType_FBB.Checked = true;
		this.chb_JointType_FBB.CheckState = CheckState.Checked;
		this.chb_JointType_FBB.Location = new Point(16, 22);
		this.chb_JointType_FBB.Margin = new Padding(4);
		this.chb_JointType_FBB.Name = "chb_JointType_FBB";
		this.chb_JointType_FBB.Size = new Size(84, 19);
		this.chb_JointType_FBB.TabIndex = 30;
		this.chb_JointType_FBB.Text = "JOINTタイプ";
		this.chb_JointType_FBB.UseVisualStyleBackColor = true;
		this.lb_JointType_FBB.AutoSize = true;
	}
}
