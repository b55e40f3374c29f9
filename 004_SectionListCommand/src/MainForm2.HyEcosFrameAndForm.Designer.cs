namespace SectionListCommand
{
public partial class MainForm2 : System.Windows.Forms.Form
{
    /// <summary>
    /// Ends init and resumes layout, so parts that suspend them must run first.
    /// </summary>
    private void InitializeComponentPart22()
    {
        System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm2));
        // 
        // lb_Hokyo_HECOS3
        // 
        this.lb_Hokyo_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Hokyo_HECOS3.Name = "lb_Hokyo_HECOS3";
        this.lb_Hokyo_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Hokyo_HECOS3.TabIndex = 75;
        this.lb_Hokyo_HECOS3.Text = "[mm]";
        // 
        // lb_ABOLT_HECOS2
        // 
        this.lb_ABOLT_HECOS2.AutoSize = true;
        this.lb_ABOLT_HECOS2.Location = new System.Drawing.Point(230, 346);
        this.lb_ABOLT_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_ABOLT_HECOS2.Name = "lb_ABOLT_HECOS2";
        this.lb_ABOLT_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_ABOLT_HECOS2.TabIndex = 74;
        this.lb_ABOLT_HECOS2.Text = "高さ";
        // 
        // nud_H_ABOLT_HECOS
        // 
        this.nud_H_ABOLT_HECOS.Location = new System.Drawing.Point(273, 342);
        this.nud_H_ABOLT_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_ABOLT_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_ABOLT_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_ABOLT_HECOS.Name = "nud_H_ABOLT_HECOS";
        this.nud_H_ABOLT_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_ABOLT_HECOS.TabIndex = 73;
        this.nud_H_ABOLT_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Rib_HECOS2
        // 
        this.lb_Rib_HECOS2.AutoSize = true;
        this.lb_Rib_HECOS2.Location = new System.Drawing.Point(230, 314);
        this.lb_Rib_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Rib_HECOS2.Name = "lb_Rib_HECOS2";
        this.lb_Rib_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Rib_HECOS2.TabIndex = 72;
        this.lb_Rib_HECOS2.Text = "高さ";
        // 
        // nud_H_Rib_HECOS
        // 
        this.nud_H_Rib_HECOS.Location = new System.Drawing.Point(273, 310);
        this.nud_H_Rib_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Rib_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Rib_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Rib_HECOS.Name = "nud_H_Rib_HECOS";
        this.nud_H_Rib_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Rib_HECOS.TabIndex = 71;
        this.nud_H_Rib_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Hokyo_HECOS2
        // 
        this.lb_Hokyo_HECOS2.AutoSize = true;
        this.lb_Hokyo_HECOS2.Location = new System.Drawing.Point(230, 281);
        this.lb_Hokyo_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Hokyo_HECOS2.Name = "lb_Hokyo_HECOS2";
        this.lb_Hokyo_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Hokyo_HECOS2.TabIndex = 70;
        this.lb_Hokyo_HECOS2.Text = "高さ";
        // 
        // nud_H_Hokyo_HECOS
        // 
        this.nud_H_Hokyo_HECOS.Location = new System.Drawing.Point(273, 279);
        this.nud_H_Hokyo_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Hokyo_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Hokyo_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Hokyo_HECOS.Name = "nud_H_Hokyo_HECOS";
        this.nud_H_Hokyo_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Hokyo_HECOS.TabIndex = 69;
        this.nud_H_Hokyo_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_ABOLT_HECOS1
        // 
        this.lb_ABOLT_HECOS1.AutoSize = true;
        this.lb_ABOLT_HECOS1.Location = new System.Drawing.Point(10, 346);
        this.lb_ABOLT_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_ABOLT_HECOS1.Name = "lb_ABOLT_HECOS1";
        this.lb_ABOLT_HECOS1.Size = new System.Drawing.Size(46, 15);
        this.lb_ABOLT_HECOS1.TabIndex = 68;
        this.lb_ABOLT_HECOS1.Text = "A.BOLT";
        // 
        // lb_Rib_HECOS1
        // 
        this.lb_Rib_HECOS1.AutoSize = true;
        this.lb_Rib_HECOS1.Location = new System.Drawing.Point(8, 314);
        this.lb_Rib_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Rib_HECOS1.Name = "lb_Rib_HECOS1";
        this.lb_Rib_HECOS1.Size = new System.Drawing.Size(48, 15);
        this.lb_Rib_HECOS1.TabIndex = 67;
        this.lb_Rib_HECOS1.Text = "補強Rib";
        // 
        // lb_Hokyo_HECOS1
        // 
        this.lb_Hokyo_HECOS1.AutoSize = true;
        this.lb_Hokyo_HECOS1.Location = new System.Drawing.Point(14, 281);
        this.lb_Hokyo_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Hokyo_HECOS1.Name = "lb_Hokyo_HECOS1";
        this.lb_Hokyo_HECOS1.Size = new System.Drawing.Size(43, 15);
        this.lb_Hokyo_HECOS1.TabIndex = 66;
        this.lb_Hokyo_HECOS1.Text = "補強筋";
        // 
        // chb_Bikou_HECOS
        // 
        this.chb_Bikou_HECOS.AutoSize = true;
        this.chb_Bikou_HECOS.Checked = true;
        this.chb_Bikou_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Bikou_HECOS.Location = new System.Drawing.Point(89, 411);
        this.chb_Bikou_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Bikou_HECOS.Name = "chb_Bikou_HECOS";
        this.chb_Bikou_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Bikou_HECOS.TabIndex = 65;
        this.chb_Bikou_HECOS.Text = "表示";
        this.chb_Bikou_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_Hara_HECOS
        // 
        this.chb_Hara_HECOS.AutoSize = true;
        this.chb_Hara_HECOS.Checked = true;
        this.chb_Hara_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Hara_HECOS.Location = new System.Drawing.Point(89, 379);
        this.chb_Hara_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Hara_HECOS.Name = "chb_Hara_HECOS";
        this.chb_Hara_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Hara_HECOS.TabIndex = 64;
        this.chb_Hara_HECOS.Text = "表示";
        this.chb_Hara_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_STP_HECOS
        // 
        this.chb_STP_HECOS.AutoSize = true;
        this.chb_STP_HECOS.Checked = true;
        this.chb_STP_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_STP_HECOS.Location = new System.Drawing.Point(89, 249);
        this.chb_STP_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_STP_HECOS.Name = "chb_STP_HECOS";
        this.chb_STP_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_STP_HECOS.TabIndex = 63;
        this.chb_STP_HECOS.Text = "表示";
        this.chb_STP_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_Main_HECOS
        // 
        this.chb_Main_HECOS.AutoSize = true;
        this.chb_Main_HECOS.Checked = true;
        this.chb_Main_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Main_HECOS.Location = new System.Drawing.Point(89, 216);
        this.chb_Main_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Main_HECOS.Name = "chb_Main_HECOS";
        this.chb_Main_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Main_HECOS.TabIndex = 62;
        this.chb_Main_HECOS.Text = "表示";
        this.chb_Main_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_Tekkotsu_HECOS
        // 
        this.chb_Tekkotsu_HECOS.AutoSize = true;
        this.chb_Tekkotsu_HECOS.Checked = true;
        this.chb_Tekkotsu_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Tekkotsu_HECOS.Location = new System.Drawing.Point(89, 184);
        this.chb_Tekkotsu_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Tekkotsu_HECOS.Name = "chb_Tekkotsu_HECOS";
        this.chb_Tekkotsu_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Tekkotsu_HECOS.TabIndex = 61;
        this.chb_Tekkotsu_HECOS.Text = "表示";
        this.chb_Tekkotsu_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_Danmen_HECOS
        // 
        this.chb_Danmen_HECOS.AutoSize = true;
        this.chb_Danmen_HECOS.Checked = true;
        this.chb_Danmen_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Danmen_HECOS.Location = new System.Drawing.Point(89, 119);
        this.chb_Danmen_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Danmen_HECOS.Name = "chb_Danmen_HECOS";
        this.chb_Danmen_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Danmen_HECOS.TabIndex = 60;
        this.chb_Danmen_HECOS.Text = "表示";
        this.chb_Danmen_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_Ichi_HECOS
        // 
        this.chb_Ichi_HECOS.AutoSize = true;
        this.chb_Ichi_HECOS.Checked = true;
        this.chb_Ichi_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Ichi_HECOS.Location = new System.Drawing.Point(89, 86);
        this.chb_Ichi_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Ichi_HECOS.Name = "chb_Ichi_HECOS";
        this.chb_Ichi_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Ichi_HECOS.TabIndex = 59;
        this.chb_Ichi_HECOS.Text = "表示";
        this.chb_Ichi_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_Fugo_HECOS
        // 
        this.chb_Fugo_HECOS.AutoSize = true;
        this.chb_Fugo_HECOS.Checked = true;
        this.chb_Fugo_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Fugo_HECOS.Location = new System.Drawing.Point(89, 54);
        this.chb_Fugo_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Fugo_HECOS.Name = "chb_Fugo_HECOS";
        this.chb_Fugo_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Fugo_HECOS.TabIndex = 58;
        this.chb_Fugo_HECOS.Text = "表示";
        this.chb_Fugo_HECOS.UseVisualStyleBackColor = true;
        // 
        // chb_Koumoku_HECOS
        // 
        this.chb_Koumoku_HECOS.AutoSize = true;
        this.chb_Koumoku_HECOS.Checked = true;
        this.chb_Koumoku_HECOS.CheckState = System.Windows.Forms.CheckState.Checked;
        this.chb_Koumoku_HECOS.Location = new System.Drawing.Point(89, 21);
        this.chb_Koumoku_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.chb_Koumoku_HECOS.Name = "chb_Koumoku_HECOS";
        this.chb_Koumoku_HECOS.Size = new System.Drawing.Size(50, 19);
        this.chb_Koumoku_HECOS.TabIndex = 29;
        this.chb_Koumoku_HECOS.Text = "表示";
        this.chb_Koumoku_HECOS.UseVisualStyleBackColor = true;
        // 
        // lb_Bikou_HECOS3
        // 
        this.lb_Bikou_HECOS3.AutoSize = true;
        this.lb_Bikou_HECOS3.Location = new System.Drawing.Point(349, 411);
        this.lb_Bikou_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Bikou_HECOS3.Name = "lb_Bikou_HECOS3";
        this.lb_Bikou_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Bikou_HECOS3.TabIndex = 57;
        this.lb_Bikou_HECOS3.Text = "[mm]";
        // 
        // lb_Hara_HECOS3
        // 
        this.lb_Hara_HECOS3.AutoSize = true;
        this.lb_Hara_HECOS3.Location = new System.Drawing.Point(349, 379);
        this.lb_Hara_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Hara_HECOS3.Name = "lb_Hara_HECOS3";
        this.lb_Hara_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Hara_HECOS3.TabIndex = 56;
        this.lb_Hara_HECOS3.Text = "[mm]";
        // 
        // lb_STP_HECOS3
        // 
        this.lb_STP_HECOS3.AutoSize = true;
        this.lb_STP_HECOS3.Location = new System.Drawing.Point(349, 249);
        this.lb_STP_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_STP_HECOS3.Name = "lb_STP_HECOS3";
        this.lb_STP_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_STP_HECOS3.TabIndex = 55;
        this.lb_STP_HECOS3.Text = "[mm]";
        // 
        // lb_Main_HECOS3
        // 
        this.lb_Main_HECOS3.AutoSize = true;
        this.lb_Main_HECOS3.Location = new System.Drawing.Point(349, 216);
        this.lb_Main_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Main_HECOS3.Name = "lb_Main_HECOS3";
        this.lb_Main_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Main_HECOS3.TabIndex = 54;
        this.lb_Main_HECOS3.Text = "[mm]";
        // 
        // lb_Tekkotsu_HECOS3
        // 
        this.lb_Tekkotsu_HECOS3.AutoSize = true;
        this.lb_Tekkotsu_HECOS3.Location = new System.Drawing.Point(349, 184);
        this.lb_Tekkotsu_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Tekkotsu_HECOS3.Name = "lb_Tekkotsu_HECOS3";
        this.lb_Tekkotsu_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Tekkotsu_HECOS3.TabIndex = 53;
        this.lb_Tekkotsu_HECOS3.Text = "[mm]";
        // 
        // lb_Ichi_HECOS3
        // 
        this.lb_Ichi_HECOS3.AutoSize = true;
        this.lb_Ichi_HECOS3.Location = new System.Drawing.Point(349, 89);
        this.lb_Ichi_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Ichi_HECOS3.Name = "lb_Ichi_HECOS3";
        this.lb_Ichi_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Ichi_HECOS3.TabIndex = 51;
        this.lb_Ichi_HECOS3.Text = "[mm]";
        // 
        // lb_Fugo_HECOS3
        // 
        this.lb_Fugo_HECOS3.AutoSize = true;
        this.lb_Fugo_HECOS3.Location = new System.Drawing.Point(349, 56);
        this.lb_Fugo_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Fugo_HECOS3.Name = "lb_Fugo_HECOS3";
        this.lb_Fugo_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Fugo_HECOS3.TabIndex = 50;
        this.lb_Fugo_HECOS3.Text = "[mm]";
        // 
        // lb_Koumoku_HECOS3
        // 
        this.lb_Koumoku_HECOS3.AutoSize = true;
        this.lb_Koumoku_HECOS3.Location = new System.Drawing.Point(349, 24);
        this.lb_Koumoku_HECOS3.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Koumoku_HECOS3.Name = "lb_Koumoku_HECOS3";
        this.lb_Koumoku_HECOS3.Size = new System.Drawing.Size(35, 15);
        this.lb_Koumoku_HECOS3.TabIndex = 49;
        this.lb_Koumoku_HECOS3.Text = "[mm]";
        // 
        // lb_Bikou_HECOS2
        // 
        this.lb_Bikou_HECOS2.AutoSize = true;
        this.lb_Bikou_HECOS2.Location = new System.Drawing.Point(230, 411);
        this.lb_Bikou_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Bikou_HECOS2.Name = "lb_Bikou_HECOS2";
        this.lb_Bikou_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Bikou_HECOS2.TabIndex = 48;
        this.lb_Bikou_HECOS2.Text = "高さ";
        // 
        // nud_H_Bikou_HECOS
        // 
        this.nud_H_Bikou_HECOS.Location = new System.Drawing.Point(273, 408);
        this.nud_H_Bikou_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Bikou_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Bikou_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Bikou_HECOS.Name = "nud_H_Bikou_HECOS";
        this.nud_H_Bikou_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Bikou_HECOS.TabIndex = 47;
        this.nud_H_Bikou_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Hara_HECOS2
        // 
        this.lb_Hara_HECOS2.AutoSize = true;
        this.lb_Hara_HECOS2.Location = new System.Drawing.Point(230, 379);
        this.lb_Hara_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Hara_HECOS2.Name = "lb_Hara_HECOS2";
        this.lb_Hara_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Hara_HECOS2.TabIndex = 46;
        this.lb_Hara_HECOS2.Text = "高さ";
        // 
        // nud_H_Hara_HECOS
        // 
        this.nud_H_Hara_HECOS.Location = new System.Drawing.Point(273, 375);
        this.nud_H_Hara_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Hara_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Hara_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Hara_HECOS.Name = "nud_H_Hara_HECOS";
        this.nud_H_Hara_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Hara_HECOS.TabIndex = 45;
        this.nud_H_Hara_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_STP_HECOS2
        // 
        this.lb_STP_HECOS2.AutoSize = true;
        this.lb_STP_HECOS2.Location = new System.Drawing.Point(230, 249);
        this.lb_STP_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_STP_HECOS2.Name = "lb_STP_HECOS2";
        this.lb_STP_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_STP_HECOS2.TabIndex = 44;
        this.lb_STP_HECOS2.Text = "高さ";
        // 
        // nud_H_STP_HECOS
        // 
        this.nud_H_STP_HECOS.Location = new System.Drawing.Point(273, 245);
        this.nud_H_STP_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_STP_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_STP_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_STP_HECOS.Name = "nud_H_STP_HECOS";
        this.nud_H_STP_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_STP_HECOS.TabIndex = 43;
        this.nud_H_STP_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Main_HECOS2
        // 
        this.lb_Main_HECOS2.AutoSize = true;
        this.lb_Main_HECOS2.Location = new System.Drawing.Point(230, 216);
        this.lb_Main_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Main_HECOS2.Name = "lb_Main_HECOS2";
        this.lb_Main_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Main_HECOS2.TabIndex = 42;
        this.lb_Main_HECOS2.Text = "高さ";
        // 
        // nud_H_Main_HECOS
        // 
        this.nud_H_Main_HECOS.Location = new System.Drawing.Point(273, 212);
        this.nud_H_Main_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Main_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Main_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Main_HECOS.Name = "nud_H_Main_HECOS";
        this.nud_H_Main_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Main_HECOS.TabIndex = 41;
        this.nud_H_Main_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Tekkotsu_HECOS2
        // 
        this.lb_Tekkotsu_HECOS2.AutoSize = true;
        this.lb_Tekkotsu_HECOS2.Location = new System.Drawing.Point(230, 184);
        this.lb_Tekkotsu_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Tekkotsu_HECOS2.Name = "lb_Tekkotsu_HECOS2";
        this.lb_Tekkotsu_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Tekkotsu_HECOS2.TabIndex = 40;
        this.lb_Tekkotsu_HECOS2.Text = "高さ";
        // 
        // nud_H_Tekkotsu_HECOS
        // 
        this.nud_H_Tekkotsu_HECOS.Location = new System.Drawing.Point(273, 180);
        this.nud_H_Tekkotsu_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Tekkotsu_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Tekkotsu_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Tekkotsu_HECOS.Name = "nud_H_Tekkotsu_HECOS";
        this.nud_H_Tekkotsu_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Tekkotsu_HECOS.TabIndex = 39;
        this.nud_H_Tekkotsu_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Ichi_HECOS2
        // 
        this.lb_Ichi_HECOS2.AutoSize = true;
        this.lb_Ichi_HECOS2.Location = new System.Drawing.Point(230, 89);
        this.lb_Ichi_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Ichi_HECOS2.Name = "lb_Ichi_HECOS2";
        this.lb_Ichi_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Ichi_HECOS2.TabIndex = 36;
        this.lb_Ichi_HECOS2.Text = "高さ";
        // 
        // lb_Fugo_HECOS2
        // 
        this.lb_Fugo_HECOS2.AutoSize = true;
        this.lb_Fugo_HECOS2.Location = new System.Drawing.Point(230, 56);
        this.lb_Fugo_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Fugo_HECOS2.Name = "lb_Fugo_HECOS2";
        this.lb_Fugo_HECOS2.Size = new System.Drawing.Size(27, 15);
        this.lb_Fugo_HECOS2.TabIndex = 35;
        this.lb_Fugo_HECOS2.Text = "高さ";
        // 
        // lb_Koumoku_HECOS2
        // 
        this.lb_Koumoku_HECOS2.AutoSize = true;
        this.lb_Koumoku_HECOS2.Location = new System.Drawing.Point(233, 24);
        this.lb_Koumoku_HECOS2.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Koumoku_HECOS2.Name = "lb_Koumoku_HECOS2";
        this.lb_Koumoku_HECOS2.Size = new System.Drawing.Size(19, 15);
        this.lb_Koumoku_HECOS2.TabIndex = 34;
        this.lb_Koumoku_HECOS2.Text = "幅";
        // 
        // nud_H_Ichi_HECOS
        // 
        this.nud_H_Ichi_HECOS.Location = new System.Drawing.Point(273, 82);
        this.nud_H_Ichi_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Ichi_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Ichi_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Ichi_HECOS.Name = "nud_H_Ichi_HECOS";
        this.nud_H_Ichi_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Ichi_HECOS.TabIndex = 33;
        this.nud_H_Ichi_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // nud_H_Fugo_HECOS
        // 
        this.nud_H_Fugo_HECOS.Location = new System.Drawing.Point(273, 50);
        this.nud_H_Fugo_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_H_Fugo_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_H_Fugo_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_H_Fugo_HECOS.Name = "nud_H_Fugo_HECOS";
        this.nud_H_Fugo_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_H_Fugo_HECOS.TabIndex = 32;
        this.nud_H_Fugo_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // nud_W_Koumoku_HECOS
        // 
        this.nud_W_Koumoku_HECOS.Location = new System.Drawing.Point(273, 19);
        this.nud_W_Koumoku_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_W_Koumoku_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_W_Koumoku_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_W_Koumoku_HECOS.Name = "nud_W_Koumoku_HECOS";
        this.nud_W_Koumoku_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_W_Koumoku_HECOS.TabIndex = 31;
        this.nud_W_Koumoku_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Bikou_HECOS1
        // 
        this.lb_Bikou_HECOS1.AutoSize = true;
        this.lb_Bikou_HECOS1.Location = new System.Drawing.Point(19, 411);
        this.lb_Bikou_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Bikou_HECOS1.Name = "lb_Bikou_HECOS1";
        this.lb_Bikou_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Bikou_HECOS1.TabIndex = 27;
        this.lb_Bikou_HECOS1.Text = "備考";
        // 
        // lb_Hara_HECOS1
        // 
        this.lb_Hara_HECOS1.AutoSize = true;
        this.lb_Hara_HECOS1.Location = new System.Drawing.Point(19, 379);
        this.lb_Hara_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Hara_HECOS1.Name = "lb_Hara_HECOS1";
        this.lb_Hara_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Hara_HECOS1.TabIndex = 25;
        this.lb_Hara_HECOS1.Text = "腹筋";
        // 
        // lb_STP_HECOS1
        // 
        this.lb_STP_HECOS1.AutoSize = true;
        this.lb_STP_HECOS1.Location = new System.Drawing.Point(9, 249);
        this.lb_STP_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_STP_HECOS1.Name = "lb_STP_HECOS1";
        this.lb_STP_HECOS1.Size = new System.Drawing.Size(48, 15);
        this.lb_STP_HECOS1.TabIndex = 23;
        this.lb_STP_HECOS1.Text = "あばら筋";
        // 
        // lb_Main_HECOS1
        // 
        this.lb_Main_HECOS1.AutoSize = true;
        this.lb_Main_HECOS1.Location = new System.Drawing.Point(19, 216);
        this.lb_Main_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Main_HECOS1.Name = "lb_Main_HECOS1";
        this.lb_Main_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Main_HECOS1.TabIndex = 21;
        this.lb_Main_HECOS1.Text = "主筋";
        // 
        // lb_Tekkotsu_HECOS1
        // 
        this.lb_Tekkotsu_HECOS1.AutoSize = true;
        this.lb_Tekkotsu_HECOS1.Location = new System.Drawing.Point(19, 184);
        this.lb_Tekkotsu_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Tekkotsu_HECOS1.Name = "lb_Tekkotsu_HECOS1";
        this.lb_Tekkotsu_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Tekkotsu_HECOS1.TabIndex = 19;
        this.lb_Tekkotsu_HECOS1.Text = "鉄骨";
        // 
        // lb_Danmen_HECOS1
        // 
        this.lb_Danmen_HECOS1.AutoSize = true;
        this.lb_Danmen_HECOS1.Location = new System.Drawing.Point(19, 119);
        this.lb_Danmen_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Danmen_HECOS1.Name = "lb_Danmen_HECOS1";
        this.lb_Danmen_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Danmen_HECOS1.TabIndex = 17;
        this.lb_Danmen_HECOS1.Text = "断面";
        // 
        // lb_Ichi_HECOS1
        // 
        this.lb_Ichi_HECOS1.AutoSize = true;
        this.lb_Ichi_HECOS1.Location = new System.Drawing.Point(19, 86);
        this.lb_Ichi_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Ichi_HECOS1.Name = "lb_Ichi_HECOS1";
        this.lb_Ichi_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Ichi_HECOS1.TabIndex = 15;
        this.lb_Ichi_HECOS1.Text = "位置";
        // 
        // lb_Fugo_HECOS1
        // 
        this.lb_Fugo_HECOS1.AutoSize = true;
        this.lb_Fugo_HECOS1.Location = new System.Drawing.Point(19, 54);
        this.lb_Fugo_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Fugo_HECOS1.Name = "lb_Fugo_HECOS1";
        this.lb_Fugo_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Fugo_HECOS1.TabIndex = 13;
        this.lb_Fugo_HECOS1.Text = "符号";
        // 
        // lb_Koumoku_HECOS1
        // 
        this.lb_Koumoku_HECOS1.AutoSize = true;
        this.lb_Koumoku_HECOS1.Location = new System.Drawing.Point(19, 21);
        this.lb_Koumoku_HECOS1.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Koumoku_HECOS1.Name = "lb_Koumoku_HECOS1";
        this.lb_Koumoku_HECOS1.Size = new System.Drawing.Size(31, 15);
        this.lb_Koumoku_HECOS1.TabIndex = 11;
        this.lb_Koumoku_HECOS1.Text = "項目";
        // 
        // gb_Scale_HECOS
        // 
        this.gb_Scale_HECOS.Controls.Add(this.nud_Scale_HECOS);
        this.gb_Scale_HECOS.Controls.Add(this.lb_Scale_HECOS);
        this.gb_Scale_HECOS.Location = new System.Drawing.Point(416, 4);
        this.gb_Scale_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.gb_Scale_HECOS.Name = "gb_Scale_HECOS";
        this.gb_Scale_HECOS.Padding = new System.Windows.Forms.Padding(4);
        this.gb_Scale_HECOS.Size = new System.Drawing.Size(383, 52);
        this.gb_Scale_HECOS.TabIndex = 68;
        this.gb_Scale_HECOS.TabStop = false;
        this.gb_Scale_HECOS.Text = "断面図尺度";
        // 
        // nud_Scale_HECOS
        // 
        this.nud_Scale_HECOS.Location = new System.Drawing.Point(280, 20);
        this.nud_Scale_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_Scale_HECOS.Maximum = new decimal(new int[] {
        999,
        0,
        0,
        0});
        this.nud_Scale_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_Scale_HECOS.Name = "nud_Scale_HECOS";
        this.nud_Scale_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_Scale_HECOS.TabIndex = 32;
        this.nud_Scale_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // lb_Scale_HECOS
        // 
        this.lb_Scale_HECOS.AutoSize = true;
        this.lb_Scale_HECOS.Location = new System.Drawing.Point(222, 24);
        this.lb_Scale_HECOS.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.lb_Scale_HECOS.Name = "lb_Scale_HECOS";
        this.lb_Scale_HECOS.Size = new System.Drawing.Size(25, 15);
        this.lb_Scale_HECOS.TabIndex = 0;
        this.lb_Scale_HECOS.Text = "1：";
        // 
        // gb_Hara_HECOS
        // 
        this.gb_Hara_HECOS.Controls.Add(this.rb_Hara3_HECOS);
        this.gb_Hara_HECOS.Controls.Add(this.nud_Kei_Hara_HECOS);
        this.gb_Hara_HECOS.Controls.Add(this.label46);
        this.gb_Hara_HECOS.Controls.Add(this.rb_Hara2_HECOS);
        this.gb_Hara_HECOS.Controls.Add(this.rb_Hara1_HECOS);
        this.gb_Hara_HECOS.Location = new System.Drawing.Point(416, 64);
        this.gb_Hara_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.gb_Hara_HECOS.Name = "gb_Hara_HECOS";
        this.gb_Hara_HECOS.Padding = new System.Windows.Forms.Padding(4);
        this.gb_Hara_HECOS.Size = new System.Drawing.Size(387, 52);
        this.gb_Hara_HECOS.TabIndex = 69;
        this.gb_Hara_HECOS.TabStop = false;
        this.gb_Hara_HECOS.Text = "腹筋";
        // 
        // rb_Hara3_HECOS
        // 
        this.rb_Hara3_HECOS.AutoSize = true;
        this.rb_Hara3_HECOS.Location = new System.Drawing.Point(284, 22);
        this.rb_Hara3_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.rb_Hara3_HECOS.Name = "rb_Hara3_HECOS";
        this.rb_Hara3_HECOS.Size = new System.Drawing.Size(183, 19);
        this.rb_Hara3_HECOS.TabIndex = 34;
        this.rb_Hara3_HECOS.Text = "パラメータの値を使用して作図する";
        this.rb_Hara3_HECOS.UseVisualStyleBackColor = true;
        // 
        // nud_Kei_Hara_HECOS
        // 
        this.nud_Kei_Hara_HECOS.Location = new System.Drawing.Point(120, 21);
        this.nud_Kei_Hara_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.nud_Kei_Hara_HECOS.Maximum = new decimal(new int[] {
        99,
        0,
        0,
        0});
        this.nud_Kei_Hara_HECOS.Minimum = new decimal(new int[] {
        1,
        0,
        0,
        0});
        this.nud_Kei_Hara_HECOS.Name = "nud_Kei_Hara_HECOS";
        this.nud_Kei_Hara_HECOS.Size = new System.Drawing.Size(69, 23);
        this.nud_Kei_Hara_HECOS.TabIndex = 33;
        this.nud_Kei_Hara_HECOS.Value = new decimal(new int[] {
        10,
        0,
        0,
        0});
        // 
        // label46
        // 
        this.label46.AutoSize = true;
        this.label46.Location = new System.Drawing.Point(93, 25);
        this.label46.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.label46.Name = "label46";
        this.label46.Size = new System.Drawing.Size(19, 15);
        this.label46.TabIndex = 4;
        this.label46.Text = "径";
        // 
        // rb_Hara2_HECOS
        // 
        this.rb_Hara2_HECOS.AutoSize = true;
        this.rb_Hara2_HECOS.Location = new System.Drawing.Point(200, 22);
        this.rb_Hara2_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.rb_Hara2_HECOS.Name = "rb_Hara2_HECOS";
        this.rb_Hara2_HECOS.Size = new System.Drawing.Size(77, 19);
        this.rb_Hara2_HECOS.TabIndex = 2;
        this.rb_Hara2_HECOS.Text = "作図しない";
        this.rb_Hara2_HECOS.UseVisualStyleBackColor = true;
        // 
        // rb_Hara1_HECOS
        // 
        this.rb_Hara1_HECOS.AutoSize = true;
        this.rb_Hara1_HECOS.Checked = true;
        this.rb_Hara1_HECOS.Location = new System.Drawing.Point(7, 22);
        this.rb_Hara1_HECOS.Margin = new System.Windows.Forms.Padding(4);
        this.rb_Hara1_HECOS.Name = "rb_Hara1_HECOS";
        this.rb_Hara1_HECOS.Size = new System.Drawing.Size(68, 19);
        this.rb_Hara1_HECOS.TabIndex = 0;
        this.rb_Hara1_HECOS.TabStop = true;
        this.rb_Hara1_HECOS.Text = "作図する";
        this.rb_Hara1_HECOS.UseVisualStyleBackColor = true;
        // 
        // MainForm2
        // 
        this.AcceptButton = this.bt_Draw_Auto;
        this.AutoScaleDimensions = new System.Drawing.SizeF(7F, 15F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        this.ClientSize = new System.Drawing.Size(827, 800);
        this.Controls.Add(this.tab_Main);
        this.Controls.Add(this.menuStrip1);
        this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
        this.Margin = new System.Windows.Forms.Padding(4);
        this.MaximizeBox = false;
        this.MinimizeBox = false;
        this.Name = "MainForm2";
        this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
        this.Text = "断面表自動作図プログラム(SLM for Revit Structure)";
        this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainForm2_FormClosing);
        this.Load += new System.EventHandler(this.MainForm2_Load);
        this.menuStrip1.ResumeLayout(false);
        this.menuStrip1.PerformLayout();
        this.tab_Main.ResumeLayout(false);
        this.tabPageAuto.ResumeLayout(false);
        this.tabPageAuto.PerformLayout();
        this.groupBox15.ResumeLayout(false);
        this.groupBox4.ResumeLayout(false);
        this.groupBox4.PerformLayout();
        this.groupBox3.ResumeLayout(false);
        this.groupBox3.PerformLayout();
        this.groupBox1.ResumeLayout(false);
        this.groupBox1.PerformLayout();
        this.groupBox13.ResumeLayout(false);
        this.groupBox13.PerformLayout();
        this.groupBox12.ResumeLayout(false);
        this.groupBox12.PerformLayout();
        this.groupBox2.ResumeLayout(false);
        this.groupBox2.PerformLayout();
        this.tabPageSheet.ResumeLayout(false);
        this.tabPageSheet.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.DGV_Layout)).EndInit();
        this.tabPageSetting.ResumeLayout(false);
        this.lb_TopOffset_BBB.ResumeLayout(false);
        this.tabPageFGG.ResumeLayout(false);
        this.gb_Layout_FGG.ResumeLayout(false);
        this.gb_Layout_FGG.PerformLayout();
        this.gb_Sendan_FGG.ResumeLayout(false);
        this.gb_Sendan_FGG.PerformLayout();
        this.gb_Option_FGG.ResumeLayout(false);
        this.gb_Option_FGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.NUDJointType_FGG)).EndInit();
        this.gb_Sunpo_FGG.ResumeLayout(false);
        this.gb_Sunpo_FGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_LR_Aki_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_UD_Aki_FGG)).EndInit();
        this.gb_Title_FGG.ResumeLayout(false);
        this.gb_Title_FGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_W_Title_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Title_FGG)).EndInit();
        this.gb_Scale_FGG.ResumeLayout(false);
        this.gb_Scale_FGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_Scale_FGG)).EndInit();
        this.gb_Hara_FGG.ResumeLayout(false);
        this.gb_Hara_FGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_Kei_Hara_FGG)).EndInit();
        this.gb_Conc_FGG.ResumeLayout(false);
        this.gb_Conc_FGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.NUDWari_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSlabB_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSlabT_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSute_FGG)).EndInit();
        this.gb_Waku_FGG.ResumeLayout(false);
        this.gb_Waku_FGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_BxD_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Bikou_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hara_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_STP_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Main_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Tekkotsu_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Ichi_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Fugo_FGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_W_Koumoku_FGG)).EndInit();
        this.tabPageFBB.ResumeLayout(false);
        this.gb_Layout_FBB.ResumeLayout(false);
        this.gb_Layout_FBB.PerformLayout();
        this.gb_Sendan_FBB.ResumeLayout(false);
        this.gb_Sendan_FBB.PerformLayout();
        this.gb_Option_FBB.ResumeLayout(false);
        this.gb_Option_FBB.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.NUDJointType_FBB)).EndInit();
        this.gb_Conc_FBB.ResumeLayout(false);
        this.gb_Conc_FBB.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.NUDWari_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSlabB_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSute_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSlabT_FBB)).EndInit();
        this.gb_Sunpo_FBB.ResumeLayout(false);
        this.gb_Sunpo_FBB.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_LR_Aki_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_UD_Aki_FBB)).EndInit();
        this.gb_Title_FBB.ResumeLayout(false);
        this.gb_Title_FBB.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_W_Title_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Title_FBB)).EndInit();
        this.gb_Waku_FBB.ResumeLayout(false);
        this.gb_Waku_FBB.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_BxD_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Bikou_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hara_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_STP_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Main_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Tekkotsu_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Ichi_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Fugo_FBB)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_W_Koumoku_FBB)).EndInit();
        this.gb_Scale_FBB.ResumeLayout(false);
        this.gb_Scale_FBB.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_Scale_FBB)).EndInit();
        this.gb_Hara_FBB.ResumeLayout(false);
        this.gb_Hara_FBB.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_Kei_Hara_FBB)).EndInit();
        this.tabPageGGG.ResumeLayout(false);
        this.gb_Tekkothu_GGG.ResumeLayout(false);
        this.gb_Tekkothu_GGG.PerformLayout();
        this.gb_Sendan_GGG.ResumeLayout(false);
        this.gb_Sendan_GGG.PerformLayout();
        this.gb_Option_GGG.ResumeLayout(false);
        this.gb_Option_GGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.NUDJointType_GGG)).EndInit();
        this.gb_Conc_GGG.ResumeLayout(false);
        this.gb_Conc_GGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSlabB_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.NUDSlabT_GGG)).EndInit();
        this.gb_NoData_GGG.ResumeLayout(false);
        this.gb_NoData_GGG.PerformLayout();
        this.gb_Same_GGG.ResumeLayout(false);
        this.gb_Same_GGG.PerformLayout();
        this.gb_Sunpo_GGG.ResumeLayout(false);
        this.gb_Sunpo_GGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_LR_Aki_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_UD_Aki_GGG)).EndInit();
        this.gb_Title_GGG.ResumeLayout(false);
        this.gb_Title_GGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_W_Title_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Title_GGG)).EndInit();
        this.gb_Waku_GGG.ResumeLayout(false);
        this.gb_Waku_GGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_BxD_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Bikou_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Hara_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_STP_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Main_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Tekkotsu_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Ichi_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_H_Fugo_GGG)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.nud_W_Koumoku_GGG)).EndInit();
        this.gb_Scale_GGG.ResumeLayout(false);
        this.gb_Scale_GGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_Scale_GGG)).EndInit();
        this.gb_Hara_GGG.ResumeLayout(false);
        this.gb_Hara_GGG.PerformLayout();
        ((System.ComponentModel.ISupportInitialize)(this.nud_Kei_Hara_GGG)).EndInit();
        this.tabPageBBB.ResumeLayout(false);
        this.gb_Layout_BBB.ResumeLayout(false);
        this.gb_Layout_BBB.PerformLayout();
        this.gb_Tekkothu_BBB.ResumeLayout(false);
        this.gb_Tekkothu_BBB.PerformLayout();
        this.gb_Sendan_BBB.ResumeLayout(false);
    }
}
}
