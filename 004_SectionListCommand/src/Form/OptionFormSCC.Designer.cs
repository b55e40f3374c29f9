namespace SectionListCommand.Form
{
    partial class OptionFormSCC
    {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OptionFormSCC));
            this.BT_Cancel = new System.Windows.Forms.Button();
            this.BT_OK = new System.Windows.Forms.Button();
            this.gb_Waku2_SCC = new System.Windows.Forms.GroupBox();
            this.lb_W_Joint_SCC3 = new System.Windows.Forms.Label();
            this.chb_GirLevel_SCC = new System.Windows.Forms.CheckBox();
            this.lb_W_Joint_SCC2 = new System.Windows.Forms.Label();
            this.lb_GirLevel_SCC = new System.Windows.Forms.Label();
            this.nud_W_Joint_SCC = new System.Windows.Forms.NumericUpDown();
            this.chb_Sunpo2_SCC = new System.Windows.Forms.CheckBox();
            this.lb_W_Joint_SCC1 = new System.Windows.Forms.Label();
            this.lb_Sunpo2_SCC = new System.Windows.Forms.Label();
            this.chb_Joint2_SCC = new System.Windows.Forms.CheckBox();
            this.lb_Joint2_SCC = new System.Windows.Forms.Label();
            this.chb_Joint1_SCC = new System.Windows.Forms.CheckBox();
            this.lb_Joint1_SCC = new System.Windows.Forms.Label();
            this.nud_Akisun_SCC = new System.Windows.Forms.NumericUpDown();
            this.gb_Option_SCC = new System.Windows.Forms.GroupBox();
            this.lb_H_Other_SCC2 = new System.Windows.Forms.Label();
            this.nud_H_Other_SCC = new System.Windows.Forms.NumericUpDown();
            this.lb_H_Other_SCC1 = new System.Windows.Forms.Label();
            this.chb_Bottom_SCC = new System.Windows.Forms.CheckBox();
            this.lb_Bottom_SCC3 = new System.Windows.Forms.Label();
            this.lb_Bottom_SCC2 = new System.Windows.Forms.Label();
            this.nud_H_Bottom_SCC = new System.Windows.Forms.NumericUpDown();
            this.chb_BPL_B_SCC = new System.Windows.Forms.CheckBox();
            this.chb_BPL_T_SCC = new System.Windows.Forms.CheckBox();
            this.lb_Bottom_SCC1 = new System.Windows.Forms.Label();
            this.gb_Option_SCC_BPL_B = new System.Windows.Forms.GroupBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.rb_Kiso_SCC = new System.Windows.Forms.RadioButton();
            this.rb_Tunagi_SCC = new System.Windows.Forms.RadioButton();
            this.lb_BPL_B_TOPHOOP_SCC1 = new System.Windows.Forms.Label();
            this.chb_BPL_B_TOPHOOP_SCC = new System.Windows.Forms.CheckBox();
            this.lb_BPL_B_Tunagi_SCC1 = new System.Windows.Forms.Label();
            this.chb_BPL_B_Tunagi_SCC = new System.Windows.Forms.CheckBox();
            this.nud_H_BPL_B_SCC = new System.Windows.Forms.NumericUpDown();
            this.lb_BPL_B_SCC1 = new System.Windows.Forms.Label();
            this.lb_BPL_B_SCC2 = new System.Windows.Forms.Label();
            this.lb_BPL_B_SCC3 = new System.Windows.Forms.Label();
            this.gb_Option_SCC_BPL_T = new System.Windows.Forms.GroupBox();
            this.lb_BPL_T_W_Mortar = new System.Windows.Forms.Label();
            this.lb_BPL_T_W_Mortar2 = new System.Windows.Forms.Label();
            this.nud_BPL_T_W_Mortar = new System.Windows.Forms.NumericUpDown();
            this.lb_BPL_T_H_Mortar = new System.Windows.Forms.Label();
            this.lb_BPL_T_H_Mortar2 = new System.Windows.Forms.Label();
            this.nud_BPL_T_H_Mortar = new System.Windows.Forms.NumericUpDown();
            this.lb_BPL_T_HogoNemaki_Section = new System.Windows.Forms.Label();
            this.chb_BPL_T_HogoNemaki_Section = new System.Windows.Forms.CheckBox();
            this.lb_BPL_T_KouzouNemaki_Section = new System.Windows.Forms.Label();
            this.chb_BPL_T_KouzouNemaki_Section = new System.Windows.Forms.CheckBox();
            this.lb_BPL_T_BIKOU_SCC1 = new System.Windows.Forms.Label();
            this.chb_BPL_T_BIKOU_SCC = new System.Windows.Forms.CheckBox();
            this.lb_BPL_T_TOPHOOP_SCC1 = new System.Windows.Forms.Label();
            this.chb_BPL_T_TOPHOOP_SCC = new System.Windows.Forms.CheckBox();
            this.lb_BPL_T_SCC1 = new System.Windows.Forms.Label();
            this.lb_BPL_T_SCC3 = new System.Windows.Forms.Label();
            this.lb_BPL_T_SCC2 = new System.Windows.Forms.Label();
            this.nud_H_BPL_T_SCC = new System.Windows.Forms.NumericUpDown();
            this.lb_Akisun_SCC2 = new System.Windows.Forms.Label();
            this.lb_Akisun_SCC1 = new System.Windows.Forms.Label();
            this.chb_Sugata_SCC = new System.Windows.Forms.CheckBox();
            this.lb_Sugata_SCC1 = new System.Windows.Forms.Label();
            this.chb_DispHNemaki_SCC = new System.Windows.Forms.CheckBox();
            this.lb_DispHNemaki_SCC1 = new System.Windows.Forms.Label();
            this.gb_Waku2_SCC.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Joint_SCC)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Akisun_SCC)).BeginInit();
            this.gb_Option_SCC.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Other_SCC)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Bottom_SCC)).BeginInit();
            this.gb_Option_SCC_BPL_B.SuspendLayout();
            this.groupBox1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_BPL_B_SCC)).BeginInit();
            this.gb_Option_SCC_BPL_T.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPL_T_W_Mortar)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPL_T_H_Mortar)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_BPL_T_SCC)).BeginInit();
            this.SuspendLayout();
            // 
            // BT_Cancel
            // 
            this.BT_Cancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BT_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.BT_Cancel.Location = new System.Drawing.Point(260, 581);
            this.BT_Cancel.Name = "BT_Cancel";
            this.BT_Cancel.Size = new System.Drawing.Size(90, 23);
            this.BT_Cancel.TabIndex = 28;
            this.BT_Cancel.Text = "キャンセル(&C)";
            this.BT_Cancel.UseVisualStyleBackColor = true;
            this.BT_Cancel.Click += new System.EventHandler(this.BT_Cancel_Click);
            // 
            // BT_OK
            // 
            this.BT_OK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BT_OK.Location = new System.Drawing.Point(162, 581);
            this.BT_OK.Name = "BT_OK";
            this.BT_OK.Size = new System.Drawing.Size(75, 23);
            this.BT_OK.TabIndex = 27;
            this.BT_OK.Text = "OK(&O)";
            this.BT_OK.UseVisualStyleBackColor = true;
            this.BT_OK.Click += new System.EventHandler(this.BT_OK_Click);
            // 
            // gb_Waku2_SCC
            // 
            this.gb_Waku2_SCC.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.gb_Waku2_SCC.Controls.Add(this.lb_W_Joint_SCC3);
            this.gb_Waku2_SCC.Controls.Add(this.chb_GirLevel_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.lb_W_Joint_SCC2);
            this.gb_Waku2_SCC.Controls.Add(this.lb_GirLevel_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.nud_W_Joint_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.chb_Sunpo2_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.lb_W_Joint_SCC1);
            this.gb_Waku2_SCC.Controls.Add(this.lb_Sunpo2_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.chb_Joint2_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.lb_Joint2_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.chb_Joint1_SCC);
            this.gb_Waku2_SCC.Controls.Add(this.lb_Joint1_SCC);
            this.gb_Waku2_SCC.Location = new System.Drawing.Point(12, 467);
            this.gb_Waku2_SCC.Name = "gb_Waku2_SCC";
            this.gb_Waku2_SCC.Size = new System.Drawing.Size(332, 98);
            this.gb_Waku2_SCC.TabIndex = 31;
            this.gb_Waku2_SCC.TabStop = false;
            this.gb_Waku2_SCC.Text = "継手";
            // 
            // lb_W_Joint_SCC3
            // 
            this.lb_W_Joint_SCC3.AutoSize = true;
            this.lb_W_Joint_SCC3.Location = new System.Drawing.Point(289, 65);
            this.lb_W_Joint_SCC3.Name = "lb_W_Joint_SCC3";
            this.lb_W_Joint_SCC3.Size = new System.Drawing.Size(31, 12);
            this.lb_W_Joint_SCC3.TabIndex = 73;
            this.lb_W_Joint_SCC3.Text = "[mm]";
            // 
            // chb_GirLevel_SCC
            // 
            this.chb_GirLevel_SCC.AutoSize = true;
            this.chb_GirLevel_SCC.Checked = true;
            this.chb_GirLevel_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_GirLevel_SCC.Location = new System.Drawing.Point(273, 37);
            this.chb_GirLevel_SCC.Name = "chb_GirLevel_SCC";
            this.chb_GirLevel_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_GirLevel_SCC.TabIndex = 57;
            this.chb_GirLevel_SCC.Text = "表示";
            this.chb_GirLevel_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_W_Joint_SCC2
            // 
            this.lb_W_Joint_SCC2.AutoSize = true;
            this.lb_W_Joint_SCC2.Location = new System.Drawing.Point(190, 65);
            this.lb_W_Joint_SCC2.Name = "lb_W_Joint_SCC2";
            this.lb_W_Joint_SCC2.Size = new System.Drawing.Size(17, 12);
            this.lb_W_Joint_SCC2.TabIndex = 72;
            this.lb_W_Joint_SCC2.Text = "幅";
            // 
            // lb_GirLevel_SCC
            // 
            this.lb_GirLevel_SCC.AutoSize = true;
            this.lb_GirLevel_SCC.Location = new System.Drawing.Point(172, 38);
            this.lb_GirLevel_SCC.Name = "lb_GirLevel_SCC";
            this.lb_GirLevel_SCC.Size = new System.Drawing.Size(94, 12);
            this.lb_GirLevel_SCC.TabIndex = 58;
            this.lb_GirLevel_SCC.Text = "梁天端レベル表示";
            // 
            // nud_W_Joint_SCC
            // 
            this.nud_W_Joint_SCC.Location = new System.Drawing.Point(224, 61);
            this.nud_W_Joint_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_W_Joint_SCC.Name = "nud_W_Joint_SCC";
            this.nud_W_Joint_SCC.Size = new System.Drawing.Size(59, 19);
            this.nud_W_Joint_SCC.TabIndex = 70;
            this.nud_W_Joint_SCC.Value = new decimal(new int[] { 30, 0, 0, 0 });
            // 
            // chb_Sunpo2_SCC
            // 
            this.chb_Sunpo2_SCC.AutoSize = true;
            this.chb_Sunpo2_SCC.Checked = true;
            this.chb_Sunpo2_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Sunpo2_SCC.Location = new System.Drawing.Point(273, 15);
            this.chb_Sunpo2_SCC.Name = "chb_Sunpo2_SCC";
            this.chb_Sunpo2_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_Sunpo2_SCC.TabIndex = 55;
            this.chb_Sunpo2_SCC.Text = "表示";
            this.chb_Sunpo2_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_W_Joint_SCC1
            // 
            this.lb_W_Joint_SCC1.AutoSize = true;
            this.lb_W_Joint_SCC1.Location = new System.Drawing.Point(6, 63);
            this.lb_W_Joint_SCC1.Name = "lb_W_Joint_SCC1";
            this.lb_W_Joint_SCC1.Size = new System.Drawing.Size(29, 12);
            this.lb_W_Joint_SCC1.TabIndex = 71;
            this.lb_W_Joint_SCC1.Text = "継手";
            // 
            // lb_Sunpo2_SCC
            // 
            this.lb_Sunpo2_SCC.AutoSize = true;
            this.lb_Sunpo2_SCC.Location = new System.Drawing.Point(172, 16);
            this.lb_Sunpo2_SCC.Name = "lb_Sunpo2_SCC";
            this.lb_Sunpo2_SCC.Size = new System.Drawing.Size(65, 12);
            this.lb_Sunpo2_SCC.TabIndex = 56;
            this.lb_Sunpo2_SCC.Text = "寸法値表示";
            // 
            // chb_Joint2_SCC
            // 
            this.chb_Joint2_SCC.AutoSize = true;
            this.chb_Joint2_SCC.Checked = true;
            this.chb_Joint2_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Joint2_SCC.Location = new System.Drawing.Point(96, 40);
            this.chb_Joint2_SCC.Name = "chb_Joint2_SCC";
            this.chb_Joint2_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_Joint2_SCC.TabIndex = 53;
            this.chb_Joint2_SCC.Text = "表示";
            this.chb_Joint2_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_Joint2_SCC
            // 
            this.lb_Joint2_SCC.AutoSize = true;
            this.lb_Joint2_SCC.Location = new System.Drawing.Point(5, 41);
            this.lb_Joint2_SCC.Name = "lb_Joint2_SCC";
            this.lb_Joint2_SCC.Size = new System.Drawing.Size(53, 12);
            this.lb_Joint2_SCC.TabIndex = 54;
            this.lb_Joint2_SCC.Text = "個別表示";
            // 
            // chb_Joint1_SCC
            // 
            this.chb_Joint1_SCC.AutoSize = true;
            this.chb_Joint1_SCC.Checked = true;
            this.chb_Joint1_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Joint1_SCC.Location = new System.Drawing.Point(96, 18);
            this.chb_Joint1_SCC.Name = "chb_Joint1_SCC";
            this.chb_Joint1_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_Joint1_SCC.TabIndex = 51;
            this.chb_Joint1_SCC.Text = "表示";
            this.chb_Joint1_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_Joint1_SCC
            // 
            this.lb_Joint1_SCC.AutoSize = true;
            this.lb_Joint1_SCC.Location = new System.Drawing.Point(5, 19);
            this.lb_Joint1_SCC.Name = "lb_Joint1_SCC";
            this.lb_Joint1_SCC.Size = new System.Drawing.Size(53, 12);
            this.lb_Joint1_SCC.TabIndex = 52;
            this.lb_Joint1_SCC.Text = "全体表示";
            // 
            // nud_Akisun_SCC
            // 
            this.nud_Akisun_SCC.Location = new System.Drawing.Point(235, 34);
            this.nud_Akisun_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_Akisun_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_Akisun_SCC.Name = "nud_Akisun_SCC";
            this.nud_Akisun_SCC.Size = new System.Drawing.Size(59, 19);
            this.nud_Akisun_SCC.TabIndex = 32;
            this.nud_Akisun_SCC.Value = new decimal(new int[] { 120, 0, 0, 0 });
            // 
            // gb_Option_SCC
            // 
            this.gb_Option_SCC.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.gb_Option_SCC.Controls.Add(this.lb_H_Other_SCC2);
            this.gb_Option_SCC.Controls.Add(this.nud_H_Other_SCC);
            this.gb_Option_SCC.Controls.Add(this.lb_H_Other_SCC1);
            this.gb_Option_SCC.Controls.Add(this.chb_Bottom_SCC);
            this.gb_Option_SCC.Controls.Add(this.lb_Bottom_SCC3);
            this.gb_Option_SCC.Controls.Add(this.lb_Bottom_SCC2);
            this.gb_Option_SCC.Controls.Add(this.nud_H_Bottom_SCC);
            this.gb_Option_SCC.Controls.Add(this.chb_BPL_B_SCC);
            this.gb_Option_SCC.Controls.Add(this.chb_BPL_T_SCC);
            this.gb_Option_SCC.Controls.Add(this.lb_Bottom_SCC1);
            this.gb_Option_SCC.Controls.Add(this.gb_Option_SCC_BPL_B);
            this.gb_Option_SCC.Controls.Add(this.gb_Option_SCC_BPL_T);
            this.gb_Option_SCC.Location = new System.Drawing.Point(12, 89);
            this.gb_Option_SCC.Name = "gb_Option_SCC";
            this.gb_Option_SCC.Size = new System.Drawing.Size(333, 369);
            this.gb_Option_SCC.TabIndex = 29;
            this.gb_Option_SCC.TabStop = false;
            this.gb_Option_SCC.Text = "B.PL";
            // 
            // lb_H_Other_SCC2
            // 
            this.lb_H_Other_SCC2.AutoSize = true;
            this.lb_H_Other_SCC2.Location = new System.Drawing.Point(289, 47);
            this.lb_H_Other_SCC2.Name = "lb_H_Other_SCC2";
            this.lb_H_Other_SCC2.Size = new System.Drawing.Size(31, 12);
            this.lb_H_Other_SCC2.TabIndex = 69;
            this.lb_H_Other_SCC2.Text = "[mm]";
            // 
            // nud_H_Other_SCC
            // 
            this.nud_H_Other_SCC.Location = new System.Drawing.Point(224, 43);
            this.nud_H_Other_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_H_Other_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_H_Other_SCC.Name = "nud_H_Other_SCC";
            this.nud_H_Other_SCC.Size = new System.Drawing.Size(59, 19);
            this.nud_H_Other_SCC.TabIndex = 6;
            this.nud_H_Other_SCC.Value = new decimal(new int[] { 10, 0, 0, 0 });
            // 
            // lb_H_Other_SCC1
            // 
            this.lb_H_Other_SCC1.AutoSize = true;
            this.lb_H_Other_SCC1.Location = new System.Drawing.Point(6, 45);
            this.lb_H_Other_SCC1.Name = "lb_H_Other_SCC1";
            this.lb_H_Other_SCC1.Size = new System.Drawing.Size(119, 12);
            this.lb_H_Other_SCC1.TabIndex = 65;
            this.lb_H_Other_SCC1.Text = "断面以外の項目枠高さ";
            // 
            // chb_Bottom_SCC
            // 
            this.chb_Bottom_SCC.AutoSize = true;
            this.chb_Bottom_SCC.Checked = true;
            this.chb_Bottom_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Bottom_SCC.Location = new System.Drawing.Point(117, 18);
            this.chb_Bottom_SCC.Name = "chb_Bottom_SCC";
            this.chb_Bottom_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_Bottom_SCC.TabIndex = 0;
            this.chb_Bottom_SCC.Text = "表示";
            this.chb_Bottom_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_Bottom_SCC3
            // 
            this.lb_Bottom_SCC3.AutoSize = true;
            this.lb_Bottom_SCC3.Location = new System.Drawing.Point(289, 20);
            this.lb_Bottom_SCC3.Name = "lb_Bottom_SCC3";
            this.lb_Bottom_SCC3.Size = new System.Drawing.Size(31, 12);
            this.lb_Bottom_SCC3.TabIndex = 54;
            this.lb_Bottom_SCC3.Text = "[mm]";
            // 
            // lb_Bottom_SCC2
            // 
            this.lb_Bottom_SCC2.AutoSize = true;
            this.lb_Bottom_SCC2.Location = new System.Drawing.Point(190, 20);
            this.lb_Bottom_SCC2.Name = "lb_Bottom_SCC2";
            this.lb_Bottom_SCC2.Size = new System.Drawing.Size(25, 12);
            this.lb_Bottom_SCC2.TabIndex = 53;
            this.lb_Bottom_SCC2.Text = "高さ";
            // 
            // nud_H_Bottom_SCC
            // 
            this.nud_H_Bottom_SCC.Location = new System.Drawing.Point(224, 18);
            this.nud_H_Bottom_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_H_Bottom_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_H_Bottom_SCC.Name = "nud_H_Bottom_SCC";
            this.nud_H_Bottom_SCC.Size = new System.Drawing.Size(59, 19);
            this.nud_H_Bottom_SCC.TabIndex = 1;
            this.nud_H_Bottom_SCC.Value = new decimal(new int[] { 30, 0, 0, 0 });
            // 
            // chb_BPL_B_SCC
            // 
            this.chb_BPL_B_SCC.AutoSize = true;
            this.chb_BPL_B_SCC.Checked = true;
            this.chb_BPL_B_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_B_SCC.Location = new System.Drawing.Point(81, 215);
            this.chb_BPL_B_SCC.Name = "chb_BPL_B_SCC";
            this.chb_BPL_B_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_B_SCC.TabIndex = 4;
            this.chb_BPL_B_SCC.Text = "表示";
            this.chb_BPL_B_SCC.UseVisualStyleBackColor = true;
            this.chb_BPL_B_SCC.CheckedChanged += new System.EventHandler(this.chb_BPL_B_SCC_CheckedChanged);
            // 
            // chb_BPL_T_SCC
            // 
            this.chb_BPL_T_SCC.AutoSize = true;
            this.chb_BPL_T_SCC.Checked = true;
            this.chb_BPL_T_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_T_SCC.Location = new System.Drawing.Point(80, 66);
            this.chb_BPL_T_SCC.Name = "chb_BPL_T_SCC";
            this.chb_BPL_T_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_T_SCC.TabIndex = 60;
            this.chb_BPL_T_SCC.Text = "表示";
            this.chb_BPL_T_SCC.UseVisualStyleBackColor = true;
            this.chb_BPL_T_SCC.CheckedChanged += new System.EventHandler(this.chb_BPL_T_SCC_CheckedChanged);
            // 
            // lb_Bottom_SCC1
            // 
            this.lb_Bottom_SCC1.AutoSize = true;
            this.lb_Bottom_SCC1.Location = new System.Drawing.Point(6, 20);
            this.lb_Bottom_SCC1.Name = "lb_Bottom_SCC1";
            this.lb_Bottom_SCC1.Size = new System.Drawing.Size(29, 12);
            this.lb_Bottom_SCC1.TabIndex = 50;
            this.lb_Bottom_SCC1.Text = "柱脚";
            // 
            // gb_Option_SCC_BPL_B
            // 
            this.gb_Option_SCC_BPL_B.Controls.Add(this.groupBox1);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.lb_BPL_B_TOPHOOP_SCC1);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.chb_BPL_B_TOPHOOP_SCC);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.lb_BPL_B_Tunagi_SCC1);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.chb_BPL_B_Tunagi_SCC);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.nud_H_BPL_B_SCC);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.lb_BPL_B_SCC1);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.lb_BPL_B_SCC2);
            this.gb_Option_SCC_BPL_B.Controls.Add(this.lb_BPL_B_SCC3);
            this.gb_Option_SCC_BPL_B.Location = new System.Drawing.Point(8, 217);
            this.gb_Option_SCC_BPL_B.Name = "gb_Option_SCC_BPL_B";
            this.gb_Option_SCC_BPL_B.Size = new System.Drawing.Size(319, 142);
            this.gb_Option_SCC_BPL_B.TabIndex = 71;
            this.gb_Option_SCC_BPL_B.TabStop = false;
            this.gb_Option_SCC_BPL_B.Text = "B.PL下部";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.rb_Kiso_SCC);
            this.groupBox1.Controls.Add(this.rb_Tunagi_SCC);
            this.groupBox1.Location = new System.Drawing.Point(8, 90);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(282, 42);
            this.groupBox1.TabIndex = 73;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "つなぎ梁表記";
            // 
            // rb_Kiso_SCC
            // 
            this.rb_Kiso_SCC.AutoSize = true;
            this.rb_Kiso_SCC.Location = new System.Drawing.Point(177, 20);
            this.rb_Kiso_SCC.Name = "rb_Kiso_SCC";
            this.rb_Kiso_SCC.Size = new System.Drawing.Size(59, 16);
            this.rb_Kiso_SCC.TabIndex = 1;
            this.rb_Kiso_SCC.Text = "基礎梁";
            this.rb_Kiso_SCC.UseVisualStyleBackColor = true;
            // 
            // rb_Tunagi_SCC
            // 
            this.rb_Tunagi_SCC.AutoSize = true;
            this.rb_Tunagi_SCC.Checked = true;
            this.rb_Tunagi_SCC.Location = new System.Drawing.Point(6, 20);
            this.rb_Tunagi_SCC.Name = "rb_Tunagi_SCC";
            this.rb_Tunagi_SCC.Size = new System.Drawing.Size(64, 16);
            this.rb_Tunagi_SCC.TabIndex = 0;
            this.rb_Tunagi_SCC.TabStop = true;
            this.rb_Tunagi_SCC.Text = "つなぎ梁";
            this.rb_Tunagi_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_BPL_B_TOPHOOP_SCC1
            // 
            this.lb_BPL_B_TOPHOOP_SCC1.AutoSize = true;
            this.lb_BPL_B_TOPHOOP_SCC1.Location = new System.Drawing.Point(6, 45);
            this.lb_BPL_B_TOPHOOP_SCC1.Name = "lb_BPL_B_TOPHOOP_SCC1";
            this.lb_BPL_B_TOPHOOP_SCC1.Size = new System.Drawing.Size(62, 12);
            this.lb_BPL_B_TOPHOOP_SCC1.TabIndex = 72;
            this.lb_BPL_B_TOPHOOP_SCC1.Text = "TOP HOOP";
            // 
            // chb_BPL_B_TOPHOOP_SCC
            // 
            this.chb_BPL_B_TOPHOOP_SCC.AutoSize = true;
            this.chb_BPL_B_TOPHOOP_SCC.Checked = true;
            this.chb_BPL_B_TOPHOOP_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_B_TOPHOOP_SCC.Location = new System.Drawing.Point(109, 43);
            this.chb_BPL_B_TOPHOOP_SCC.Name = "chb_BPL_B_TOPHOOP_SCC";
            this.chb_BPL_B_TOPHOOP_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_B_TOPHOOP_SCC.TabIndex = 70;
            this.chb_BPL_B_TOPHOOP_SCC.Text = "表示";
            this.chb_BPL_B_TOPHOOP_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_BPL_B_Tunagi_SCC1
            // 
            this.lb_BPL_B_Tunagi_SCC1.AutoSize = true;
            this.lb_BPL_B_Tunagi_SCC1.Location = new System.Drawing.Point(6, 70);
            this.lb_BPL_B_Tunagi_SCC1.Name = "lb_BPL_B_Tunagi_SCC1";
            this.lb_BPL_B_Tunagi_SCC1.Size = new System.Drawing.Size(89, 12);
            this.lb_BPL_B_Tunagi_SCC1.TabIndex = 67;
            this.lb_BPL_B_Tunagi_SCC1.Text = "つなぎ梁内HOOP";
            // 
            // chb_BPL_B_Tunagi_SCC
            // 
            this.chb_BPL_B_Tunagi_SCC.AutoSize = true;
            this.chb_BPL_B_Tunagi_SCC.Checked = true;
            this.chb_BPL_B_Tunagi_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_B_Tunagi_SCC.Location = new System.Drawing.Point(109, 68);
            this.chb_BPL_B_Tunagi_SCC.Name = "chb_BPL_B_Tunagi_SCC";
            this.chb_BPL_B_Tunagi_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_B_Tunagi_SCC.TabIndex = 65;
            this.chb_BPL_B_Tunagi_SCC.Text = "表示";
            this.chb_BPL_B_Tunagi_SCC.UseVisualStyleBackColor = true;
            // 
            // nud_H_BPL_B_SCC
            // 
            this.nud_H_BPL_B_SCC.Location = new System.Drawing.Point(216, 18);
            this.nud_H_BPL_B_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_H_BPL_B_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_H_BPL_B_SCC.Name = "nud_H_BPL_B_SCC";
            this.nud_H_BPL_B_SCC.Size = new System.Drawing.Size(59, 19);
            this.nud_H_BPL_B_SCC.TabIndex = 5;
            this.nud_H_BPL_B_SCC.Value = new decimal(new int[] { 30, 0, 0, 0 });
            // 
            // lb_BPL_B_SCC1
            // 
            this.lb_BPL_B_SCC1.AutoSize = true;
            this.lb_BPL_B_SCC1.Location = new System.Drawing.Point(6, 20);
            this.lb_BPL_B_SCC1.Name = "lb_BPL_B_SCC1";
            this.lb_BPL_B_SCC1.Size = new System.Drawing.Size(29, 12);
            this.lb_BPL_B_SCC1.TabIndex = 60;
            this.lb_BPL_B_SCC1.Text = "断面";
            // 
            // lb_BPL_B_SCC2
            // 
            this.lb_BPL_B_SCC2.AutoSize = true;
            this.lb_BPL_B_SCC2.Location = new System.Drawing.Point(182, 20);
            this.lb_BPL_B_SCC2.Name = "lb_BPL_B_SCC2";
            this.lb_BPL_B_SCC2.Size = new System.Drawing.Size(25, 12);
            this.lb_BPL_B_SCC2.TabIndex = 63;
            this.lb_BPL_B_SCC2.Text = "高さ";
            // 
            // lb_BPL_B_SCC3
            // 
            this.lb_BPL_B_SCC3.AutoSize = true;
            this.lb_BPL_B_SCC3.Location = new System.Drawing.Point(281, 20);
            this.lb_BPL_B_SCC3.Name = "lb_BPL_B_SCC3";
            this.lb_BPL_B_SCC3.Size = new System.Drawing.Size(31, 12);
            this.lb_BPL_B_SCC3.TabIndex = 64;
            this.lb_BPL_B_SCC3.Text = "[mm]";
            // 
            // gb_Option_SCC_BPL_T
            // 
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_W_Mortar);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_W_Mortar2);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.nud_BPL_T_W_Mortar);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_H_Mortar);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_H_Mortar2);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.nud_BPL_T_H_Mortar);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_HogoNemaki_Section);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.chb_BPL_T_HogoNemaki_Section);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_KouzouNemaki_Section);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.chb_BPL_T_KouzouNemaki_Section);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_BIKOU_SCC1);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.chb_BPL_T_BIKOU_SCC);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_TOPHOOP_SCC1);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.chb_BPL_T_TOPHOOP_SCC);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_SCC1);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_SCC3);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.lb_BPL_T_SCC2);
            this.gb_Option_SCC_BPL_T.Controls.Add(this.nud_H_BPL_T_SCC);
            this.gb_Option_SCC_BPL_T.Location = new System.Drawing.Point(8, 68);
            this.gb_Option_SCC_BPL_T.Name = "gb_Option_SCC_BPL_T";
            this.gb_Option_SCC_BPL_T.Size = new System.Drawing.Size(319, 143);
            this.gb_Option_SCC_BPL_T.TabIndex = 70;
            this.gb_Option_SCC_BPL_T.TabStop = false;
            this.gb_Option_SCC_BPL_T.Text = "B.PL上部";
            // 
            // lb_BPL_T_W_Mortar
            // 
            this.lb_BPL_T_W_Mortar.AutoSize = true;
            this.lb_BPL_T_W_Mortar.Location = new System.Drawing.Point(5, 117);
            this.lb_BPL_T_W_Mortar.Name = "lb_BPL_T_W_Mortar";
            this.lb_BPL_T_W_Mortar.Size = new System.Drawing.Size(149, 12);
            this.lb_BPL_T_W_Mortar.TabIndex = 86;
            this.lb_BPL_T_W_Mortar.Text = "モルタル幅＝B.PL幅+○○mm";
            // 
            // lb_BPL_T_W_Mortar2
            // 
            this.lb_BPL_T_W_Mortar2.AutoSize = true;
            this.lb_BPL_T_W_Mortar2.Location = new System.Drawing.Point(280, 117);
            this.lb_BPL_T_W_Mortar2.Name = "lb_BPL_T_W_Mortar2";
            this.lb_BPL_T_W_Mortar2.Size = new System.Drawing.Size(31, 12);
            this.lb_BPL_T_W_Mortar2.TabIndex = 85;
            this.lb_BPL_T_W_Mortar2.Text = "[mm]";
            // 
            // nud_BPL_T_W_Mortar
            // 
            this.nud_BPL_T_W_Mortar.Location = new System.Drawing.Point(215, 115);
            this.nud_BPL_T_W_Mortar.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_BPL_T_W_Mortar.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_BPL_T_W_Mortar.Name = "nud_BPL_T_W_Mortar";
            this.nud_BPL_T_W_Mortar.Size = new System.Drawing.Size(59, 19);
            this.nud_BPL_T_W_Mortar.TabIndex = 83;
            this.nud_BPL_T_W_Mortar.Value = new decimal(new int[] { 30, 0, 0, 0 });
            // 
            // lb_BPL_T_H_Mortar
            // 
            this.lb_BPL_T_H_Mortar.AutoSize = true;
            this.lb_BPL_T_H_Mortar.Location = new System.Drawing.Point(5, 92);
            this.lb_BPL_T_H_Mortar.Name = "lb_BPL_T_H_Mortar";
            this.lb_BPL_T_H_Mortar.Size = new System.Drawing.Size(62, 12);
            this.lb_BPL_T_H_Mortar.TabIndex = 82;
            this.lb_BPL_T_H_Mortar.Text = "モルタル高さ";
            // 
            // lb_BPL_T_H_Mortar2
            // 
            this.lb_BPL_T_H_Mortar2.AutoSize = true;
            this.lb_BPL_T_H_Mortar2.Location = new System.Drawing.Point(280, 92);
            this.lb_BPL_T_H_Mortar2.Name = "lb_BPL_T_H_Mortar2";
            this.lb_BPL_T_H_Mortar2.Size = new System.Drawing.Size(31, 12);
            this.lb_BPL_T_H_Mortar2.TabIndex = 81;
            this.lb_BPL_T_H_Mortar2.Text = "[mm]";
            // 
            // nud_BPL_T_H_Mortar
            // 
            this.nud_BPL_T_H_Mortar.Location = new System.Drawing.Point(215, 90);
            this.nud_BPL_T_H_Mortar.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_BPL_T_H_Mortar.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_BPL_T_H_Mortar.Name = "nud_BPL_T_H_Mortar";
            this.nud_BPL_T_H_Mortar.Size = new System.Drawing.Size(59, 19);
            this.nud_BPL_T_H_Mortar.TabIndex = 79;
            this.nud_BPL_T_H_Mortar.Value = new decimal(new int[] { 30, 0, 0, 0 });
            // 
            // lb_BPL_T_HogoNemaki_Section
            // 
            this.lb_BPL_T_HogoNemaki_Section.AutoSize = true;
            this.lb_BPL_T_HogoNemaki_Section.Location = new System.Drawing.Point(160, 70);
            this.lb_BPL_T_HogoNemaki_Section.Name = "lb_BPL_T_HogoNemaki_Section";
            this.lb_BPL_T_HogoNemaki_Section.Size = new System.Drawing.Size(89, 12);
            this.lb_BPL_T_HogoNemaki_Section.TabIndex = 78;
            this.lb_BPL_T_HogoNemaki_Section.Text = "保護根巻立面図";
            // 
            // chb_BPL_T_HogoNemaki_Section
            // 
            this.chb_BPL_T_HogoNemaki_Section.AutoSize = true;
            this.chb_BPL_T_HogoNemaki_Section.Checked = true;
            this.chb_BPL_T_HogoNemaki_Section.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_T_HogoNemaki_Section.Location = new System.Drawing.Point(263, 68);
            this.chb_BPL_T_HogoNemaki_Section.Name = "chb_BPL_T_HogoNemaki_Section";
            this.chb_BPL_T_HogoNemaki_Section.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_T_HogoNemaki_Section.TabIndex = 77;
            this.chb_BPL_T_HogoNemaki_Section.Text = "表示";
            this.chb_BPL_T_HogoNemaki_Section.UseVisualStyleBackColor = true;
            // 
            // lb_BPL_T_KouzouNemaki_Section
            // 
            this.lb_BPL_T_KouzouNemaki_Section.AutoSize = true;
            this.lb_BPL_T_KouzouNemaki_Section.Location = new System.Drawing.Point(160, 45);
            this.lb_BPL_T_KouzouNemaki_Section.Name = "lb_BPL_T_KouzouNemaki_Section";
            this.lb_BPL_T_KouzouNemaki_Section.Size = new System.Drawing.Size(89, 12);
            this.lb_BPL_T_KouzouNemaki_Section.TabIndex = 76;
            this.lb_BPL_T_KouzouNemaki_Section.Text = "構造根巻立面図";
            // 
            // chb_BPL_T_KouzouNemaki_Section
            // 
            this.chb_BPL_T_KouzouNemaki_Section.AutoSize = true;
            this.chb_BPL_T_KouzouNemaki_Section.Checked = true;
            this.chb_BPL_T_KouzouNemaki_Section.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_T_KouzouNemaki_Section.Location = new System.Drawing.Point(263, 43);
            this.chb_BPL_T_KouzouNemaki_Section.Name = "chb_BPL_T_KouzouNemaki_Section";
            this.chb_BPL_T_KouzouNemaki_Section.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_T_KouzouNemaki_Section.TabIndex = 75;
            this.chb_BPL_T_KouzouNemaki_Section.Text = "表示";
            this.chb_BPL_T_KouzouNemaki_Section.UseVisualStyleBackColor = true;
            // 
            // lb_BPL_T_BIKOU_SCC1
            // 
            this.lb_BPL_T_BIKOU_SCC1.AutoSize = true;
            this.lb_BPL_T_BIKOU_SCC1.Location = new System.Drawing.Point(6, 70);
            this.lb_BPL_T_BIKOU_SCC1.Name = "lb_BPL_T_BIKOU_SCC1";
            this.lb_BPL_T_BIKOU_SCC1.Size = new System.Drawing.Size(29, 12);
            this.lb_BPL_T_BIKOU_SCC1.TabIndex = 74;
            this.lb_BPL_T_BIKOU_SCC1.Text = "備考";
            // 
            // chb_BPL_T_BIKOU_SCC
            // 
            this.chb_BPL_T_BIKOU_SCC.AutoSize = true;
            this.chb_BPL_T_BIKOU_SCC.Checked = true;
            this.chb_BPL_T_BIKOU_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_T_BIKOU_SCC.Location = new System.Drawing.Point(109, 68);
            this.chb_BPL_T_BIKOU_SCC.Name = "chb_BPL_T_BIKOU_SCC";
            this.chb_BPL_T_BIKOU_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_T_BIKOU_SCC.TabIndex = 70;
            this.chb_BPL_T_BIKOU_SCC.Text = "表示";
            this.chb_BPL_T_BIKOU_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_BPL_T_TOPHOOP_SCC1
            // 
            this.lb_BPL_T_TOPHOOP_SCC1.AutoSize = true;
            this.lb_BPL_T_TOPHOOP_SCC1.Location = new System.Drawing.Point(6, 45);
            this.lb_BPL_T_TOPHOOP_SCC1.Name = "lb_BPL_T_TOPHOOP_SCC1";
            this.lb_BPL_T_TOPHOOP_SCC1.Size = new System.Drawing.Size(62, 12);
            this.lb_BPL_T_TOPHOOP_SCC1.TabIndex = 69;
            this.lb_BPL_T_TOPHOOP_SCC1.Text = "TOP HOOP";
            // 
            // chb_BPL_T_TOPHOOP_SCC
            // 
            this.chb_BPL_T_TOPHOOP_SCC.AutoSize = true;
            this.chb_BPL_T_TOPHOOP_SCC.Checked = true;
            this.chb_BPL_T_TOPHOOP_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_BPL_T_TOPHOOP_SCC.Location = new System.Drawing.Point(109, 43);
            this.chb_BPL_T_TOPHOOP_SCC.Name = "chb_BPL_T_TOPHOOP_SCC";
            this.chb_BPL_T_TOPHOOP_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_BPL_T_TOPHOOP_SCC.TabIndex = 65;
            this.chb_BPL_T_TOPHOOP_SCC.Text = "表示";
            this.chb_BPL_T_TOPHOOP_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_BPL_T_SCC1
            // 
            this.lb_BPL_T_SCC1.AutoSize = true;
            this.lb_BPL_T_SCC1.Location = new System.Drawing.Point(6, 20);
            this.lb_BPL_T_SCC1.Name = "lb_BPL_T_SCC1";
            this.lb_BPL_T_SCC1.Size = new System.Drawing.Size(29, 12);
            this.lb_BPL_T_SCC1.TabIndex = 64;
            this.lb_BPL_T_SCC1.Text = "断面";
            // 
            // lb_BPL_T_SCC3
            // 
            this.lb_BPL_T_SCC3.AutoSize = true;
            this.lb_BPL_T_SCC3.Location = new System.Drawing.Point(281, 20);
            this.lb_BPL_T_SCC3.Name = "lb_BPL_T_SCC3";
            this.lb_BPL_T_SCC3.Size = new System.Drawing.Size(31, 12);
            this.lb_BPL_T_SCC3.TabIndex = 63;
            this.lb_BPL_T_SCC3.Text = "[mm]";
            // 
            // lb_BPL_T_SCC2
            // 
            this.lb_BPL_T_SCC2.AutoSize = true;
            this.lb_BPL_T_SCC2.Location = new System.Drawing.Point(182, 20);
            this.lb_BPL_T_SCC2.Name = "lb_BPL_T_SCC2";
            this.lb_BPL_T_SCC2.Size = new System.Drawing.Size(25, 12);
            this.lb_BPL_T_SCC2.TabIndex = 62;
            this.lb_BPL_T_SCC2.Text = "高さ";
            // 
            // nud_H_BPL_T_SCC
            // 
            this.nud_H_BPL_T_SCC.Location = new System.Drawing.Point(216, 18);
            this.nud_H_BPL_T_SCC.Maximum = new decimal(new int[] { 999, 0, 0, 0 });
            this.nud_H_BPL_T_SCC.Minimum = new decimal(new int[] { 1, 0, 0, 0 });
            this.nud_H_BPL_T_SCC.Name = "nud_H_BPL_T_SCC";
            this.nud_H_BPL_T_SCC.Size = new System.Drawing.Size(59, 19);
            this.nud_H_BPL_T_SCC.TabIndex = 61;
            this.nud_H_BPL_T_SCC.Value = new decimal(new int[] { 30, 0, 0, 0 });
            // 
            // lb_Akisun_SCC2
            // 
            this.lb_Akisun_SCC2.AutoSize = true;
            this.lb_Akisun_SCC2.Location = new System.Drawing.Point(300, 36);
            this.lb_Akisun_SCC2.Name = "lb_Akisun_SCC2";
            this.lb_Akisun_SCC2.Size = new System.Drawing.Size(31, 12);
            this.lb_Akisun_SCC2.TabIndex = 56;
            this.lb_Akisun_SCC2.Text = "[mm]";
            // 
            // lb_Akisun_SCC1
            // 
            this.lb_Akisun_SCC1.AutoSize = true;
            this.lb_Akisun_SCC1.Location = new System.Drawing.Point(17, 36);
            this.lb_Akisun_SCC1.Name = "lb_Akisun_SCC1";
            this.lb_Akisun_SCC1.Size = new System.Drawing.Size(137, 12);
            this.lb_Akisun_SCC1.TabIndex = 55;
            this.lb_Akisun_SCC1.Text = "鉄筋外径との空寸（RCST）";
            // 
            // chb_Sugata_SCC
            // 
            this.chb_Sugata_SCC.AutoSize = true;
            this.chb_Sugata_SCC.Checked = true;
            this.chb_Sugata_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_Sugata_SCC.Location = new System.Drawing.Point(128, 12);
            this.chb_Sugata_SCC.Name = "chb_Sugata_SCC";
            this.chb_Sugata_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_Sugata_SCC.TabIndex = 57;
            this.chb_Sugata_SCC.Text = "表示";
            this.chb_Sugata_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_Sugata_SCC1
            // 
            this.lb_Sugata_SCC1.AutoSize = true;
            this.lb_Sugata_SCC1.Location = new System.Drawing.Point(17, 14);
            this.lb_Sugata_SCC1.Name = "lb_Sugata_SCC1";
            this.lb_Sugata_SCC1.Size = new System.Drawing.Size(29, 12);
            this.lb_Sugata_SCC1.TabIndex = 58;
            this.lb_Sugata_SCC1.Text = "姿絵";
            // 
            // chb_DispHNemaki_SCC
            // 
            this.chb_DispHNemaki_SCC.AutoSize = true;
            this.chb_DispHNemaki_SCC.Checked = true;
            this.chb_DispHNemaki_SCC.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_DispHNemaki_SCC.Location = new System.Drawing.Point(128, 56);
            this.chb_DispHNemaki_SCC.Name = "chb_DispHNemaki_SCC";
            this.chb_DispHNemaki_SCC.Size = new System.Drawing.Size(48, 16);
            this.chb_DispHNemaki_SCC.TabIndex = 59;
            this.chb_DispHNemaki_SCC.Text = "表示";
            this.chb_DispHNemaki_SCC.UseVisualStyleBackColor = true;
            // 
            // lb_DispHNemaki_SCC1
            // 
            this.lb_DispHNemaki_SCC1.AutoSize = true;
            this.lb_DispHNemaki_SCC1.Location = new System.Drawing.Point(17, 58);
            this.lb_DispHNemaki_SCC1.Name = "lb_DispHNemaki_SCC1";
            this.lb_DispHNemaki_SCC1.Size = new System.Drawing.Size(100, 12);
            this.lb_DispHNemaki_SCC1.TabIndex = 60;
            this.lb_DispHNemaki_SCC1.Text = "根巻立ち上がり高さ";
            // 
            // OptionFormSCC
            // 
            this.AcceptButton = this.BT_OK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.BT_Cancel;
            this.ClientSize = new System.Drawing.Size(362, 616);
            this.Controls.Add(this.chb_DispHNemaki_SCC);
            this.Controls.Add(this.lb_DispHNemaki_SCC1);
            this.Controls.Add(this.chb_Sugata_SCC);
            this.Controls.Add(this.lb_Sugata_SCC1);
            this.Controls.Add(this.lb_Akisun_SCC2);
            this.Controls.Add(this.lb_Akisun_SCC1);
            this.Controls.Add(this.nud_Akisun_SCC);
            this.Controls.Add(this.gb_Waku2_SCC);
            this.Controls.Add(this.BT_Cancel);
            this.Controls.Add(this.BT_OK);
            this.Controls.Add(this.gb_Option_SCC);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "OptionFormSCC";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "オプション設定【鉄骨柱】";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.OptionFormSCC_FormClosed);
            this.Load += new System.EventHandler(this.OptionFormSCC_Load);
            this.gb_Waku2_SCC.ResumeLayout(false);
            this.gb_Waku2_SCC.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Joint_SCC)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Akisun_SCC)).EndInit();
            this.gb_Option_SCC.ResumeLayout(false);
            this.gb_Option_SCC.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Other_SCC)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Bottom_SCC)).EndInit();
            this.gb_Option_SCC_BPL_B.ResumeLayout(false);
            this.gb_Option_SCC_BPL_B.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_BPL_B_SCC)).EndInit();
            this.gb_Option_SCC_BPL_T.ResumeLayout(false);
            this.gb_Option_SCC_BPL_T.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPL_T_W_Mortar)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPL_T_H_Mortar)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_BPL_T_SCC)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        private System.Windows.Forms.Button BT_Cancel;
        private System.Windows.Forms.Button BT_OK;
        private System.Windows.Forms.GroupBox gb_Waku2_SCC;
        private System.Windows.Forms.CheckBox chb_GirLevel_SCC;
        private System.Windows.Forms.Label lb_GirLevel_SCC;
        private System.Windows.Forms.CheckBox chb_Sunpo2_SCC;
        private System.Windows.Forms.Label lb_Sunpo2_SCC;
        private System.Windows.Forms.CheckBox chb_Joint2_SCC;
        private System.Windows.Forms.Label lb_Joint2_SCC;
        private System.Windows.Forms.CheckBox chb_Joint1_SCC;
        private System.Windows.Forms.Label lb_Joint1_SCC;
        private System.Windows.Forms.NumericUpDown nud_Akisun_SCC;
        private System.Windows.Forms.GroupBox gb_Option_SCC;
        private System.Windows.Forms.Label lb_W_Joint_SCC3;
        private System.Windows.Forms.Label lb_W_Joint_SCC2;
        private System.Windows.Forms.NumericUpDown nud_W_Joint_SCC;
        private System.Windows.Forms.Label lb_W_Joint_SCC1;
        private System.Windows.Forms.Label lb_H_Other_SCC2;
        private System.Windows.Forms.NumericUpDown nud_H_Other_SCC;
        private System.Windows.Forms.Label lb_H_Other_SCC1;
        private System.Windows.Forms.CheckBox chb_BPL_B_SCC;
        private System.Windows.Forms.Label lb_BPL_B_SCC3;
        private System.Windows.Forms.Label lb_BPL_B_SCC2;
        private System.Windows.Forms.NumericUpDown nud_H_BPL_B_SCC;
        private System.Windows.Forms.Label lb_BPL_B_SCC1;
        private System.Windows.Forms.CheckBox chb_Bottom_SCC;
        private System.Windows.Forms.Label lb_Bottom_SCC3;
        private System.Windows.Forms.Label lb_Bottom_SCC2;
        private System.Windows.Forms.NumericUpDown nud_H_Bottom_SCC;
        private System.Windows.Forms.Label lb_Bottom_SCC1;
        private System.Windows.Forms.GroupBox gb_Option_SCC_BPL_T;
        private System.Windows.Forms.Label lb_BPL_T_SCC1;
        private System.Windows.Forms.CheckBox chb_BPL_T_SCC;
        private System.Windows.Forms.Label lb_BPL_T_SCC3;
        private System.Windows.Forms.Label lb_BPL_T_SCC2;
        private System.Windows.Forms.NumericUpDown nud_H_BPL_T_SCC;
        private System.Windows.Forms.GroupBox gb_Option_SCC_BPL_B;
        private System.Windows.Forms.Label lb_BPL_B_TOPHOOP_SCC1;
        private System.Windows.Forms.CheckBox chb_BPL_B_TOPHOOP_SCC;
        private System.Windows.Forms.Label lb_BPL_B_Tunagi_SCC1;
        private System.Windows.Forms.CheckBox chb_BPL_B_Tunagi_SCC;
        private System.Windows.Forms.Label lb_BPL_T_BIKOU_SCC1;
        private System.Windows.Forms.CheckBox chb_BPL_T_BIKOU_SCC;
        private System.Windows.Forms.Label lb_BPL_T_TOPHOOP_SCC1;
        private System.Windows.Forms.CheckBox chb_BPL_T_TOPHOOP_SCC;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.RadioButton rb_Kiso_SCC;
        private System.Windows.Forms.RadioButton rb_Tunagi_SCC;
        private System.Windows.Forms.Label lb_Akisun_SCC2;
        private System.Windows.Forms.Label lb_Akisun_SCC1;
        private System.Windows.Forms.CheckBox chb_Sugata_SCC;
        private System.Windows.Forms.Label lb_Sugata_SCC1;
        private System.Windows.Forms.CheckBox chb_DispHNemaki_SCC;
        private System.Windows.Forms.Label lb_DispHNemaki_SCC1;
        private System.Windows.Forms.Label lb_BPL_T_HogoNemaki_Section;
        private System.Windows.Forms.CheckBox chb_BPL_T_HogoNemaki_Section;
        private System.Windows.Forms.Label lb_BPL_T_KouzouNemaki_Section;
        private System.Windows.Forms.CheckBox chb_BPL_T_KouzouNemaki_Section;
        private System.Windows.Forms.Label lb_BPL_T_W_Mortar;
        private System.Windows.Forms.Label lb_BPL_T_W_Mortar2;
        private System.Windows.Forms.NumericUpDown nud_BPL_T_W_Mortar;
        private System.Windows.Forms.Label lb_BPL_T_H_Mortar;
        private System.Windows.Forms.Label lb_BPL_T_H_Mortar2;
        private System.Windows.Forms.NumericUpDown nud_BPL_T_H_Mortar;
    }
}
