namespace SectionListCommand.Form
{
    partial class OptionFormFFF
    {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージド リソースが破棄される場合 true、破棄されない場合は false です。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        /// <summary>
        /// デザイナー サポートに必要なメソッドです。このメソッドの内容を
        /// コード エディターで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OptionFormFFF));
            this.BT_Cancel = new System.Windows.Forms.Button();
            this.BT_OK = new System.Windows.Forms.Button();
            this.chb_KouzouNemaki_Kutai_FFF = new System.Windows.Forms.CheckBox();
            this.lb_KouzouNemaki_FFF = new System.Windows.Forms.Label();
            this.lb_KouzouNemaki_Kutai_FFF = new System.Windows.Forms.Label();
            this.lb_KouzouNemaki_Rebar_FFF = new System.Windows.Forms.Label();
            this.chb_KouzouNemaki_Rebar_FFF = new System.Windows.Forms.CheckBox();
            this.lb_HogoNemaki_Rebar_FFF = new System.Windows.Forms.Label();
            this.chb_HogoNemaki_Rebar_FFF = new System.Windows.Forms.CheckBox();
            this.lb_HogoNemaki_Kutai_FFF = new System.Windows.Forms.Label();
            this.chb_HogoNemaki_Kutai_FFF = new System.Windows.Forms.CheckBox();
            this.lb_HogoNemaki_FFF = new System.Windows.Forms.Label();
            this.lb_FoundationColumn_Rebar_FFF = new System.Windows.Forms.Label();
            this.chb_FoundationColumn_Rebar_FFF = new System.Windows.Forms.CheckBox();
            this.lb_FoundationColumn_Kutai_FFF = new System.Windows.Forms.Label();
            this.chb_FoundationColumn_Kutai_FFF = new System.Windows.Forms.CheckBox();
            this.lb_FoundationColumn_FFF = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.chb_TopHoop = new System.Windows.Forms.CheckBox();
            this.lb_W_Mortar = new System.Windows.Forms.Label();
            this.lb_W_Mortar2 = new System.Windows.Forms.Label();
            this.nud_W_Mortar = new System.Windows.Forms.NumericUpDown();
            this.lb_H_Mortar = new System.Windows.Forms.Label();
            this.lb_H_Mortar2 = new System.Windows.Forms.Label();
            this.nud_H_Mortar = new System.Windows.Forms.NumericUpDown();
            this.lb_JoubuHasira_FFF2 = new System.Windows.Forms.Label();
            this.chb_JoubuHasira_FFF = new System.Windows.Forms.CheckBox();
            this.lb_JoubuHasira_FFF = new System.Windows.Forms.Label();
            this.lb_JoubuHasira_Rebar_FFF2 = new System.Windows.Forms.Label();
            this.chb_JoubuHasira_Rebar_FFF = new System.Windows.Forms.CheckBox();
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Mortar)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Mortar)).BeginInit();
            this.SuspendLayout();
            // 
            // BT_Cancel
            // 
            this.BT_Cancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BT_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.BT_Cancel.Location = new System.Drawing.Point(200, 331);
            this.BT_Cancel.Name = "BT_Cancel";
            this.BT_Cancel.Size = new System.Drawing.Size(90, 23);
            this.BT_Cancel.TabIndex = 30;
            this.BT_Cancel.Text = "キャンセル(&C)";
            this.BT_Cancel.UseVisualStyleBackColor = true;
            this.BT_Cancel.Click += new System.EventHandler(this.BT_Cancel_Click);
            // 
            // BT_OK
            // 
            this.BT_OK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BT_OK.Location = new System.Drawing.Point(102, 331);
            this.BT_OK.Name = "BT_OK";
            this.BT_OK.Size = new System.Drawing.Size(75, 23);
            this.BT_OK.TabIndex = 29;
            this.BT_OK.Text = "OK(&O)";
            this.BT_OK.UseVisualStyleBackColor = true;
            this.BT_OK.Click += new System.EventHandler(this.BT_OK_Click);
            // 
            // chb_KouzouNemaki_Kutai_FFF
            // 
            this.chb_KouzouNemaki_Kutai_FFF.AutoSize = true;
            this.chb_KouzouNemaki_Kutai_FFF.Location = new System.Drawing.Point(175, 63);
            this.chb_KouzouNemaki_Kutai_FFF.Name = "chb_KouzouNemaki_Kutai_FFF";
            this.chb_KouzouNemaki_Kutai_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_KouzouNemaki_Kutai_FFF.TabIndex = 59;
            this.chb_KouzouNemaki_Kutai_FFF.Text = "表示";
            this.chb_KouzouNemaki_Kutai_FFF.UseVisualStyleBackColor = true;
            this.chb_KouzouNemaki_Kutai_FFF.CheckedChanged += new System.EventHandler(this.chb_KouzouNemaki_Kutai_FFF_CheckedChanged);
            // 
            // lb_KouzouNemaki_FFF
            // 
            this.lb_KouzouNemaki_FFF.AutoSize = true;
            this.lb_KouzouNemaki_FFF.Location = new System.Drawing.Point(12, 63);
            this.lb_KouzouNemaki_FFF.Name = "lb_KouzouNemaki_FFF";
            this.lb_KouzouNemaki_FFF.Size = new System.Drawing.Size(53, 12);
            this.lb_KouzouNemaki_FFF.TabIndex = 60;
            this.lb_KouzouNemaki_FFF.Text = "構造根巻";
            // 
            // lb_KouzouNemaki_Kutai_FFF
            // 
            this.lb_KouzouNemaki_Kutai_FFF.AutoSize = true;
            this.lb_KouzouNemaki_Kutai_FFF.Location = new System.Drawing.Point(115, 64);
            this.lb_KouzouNemaki_Kutai_FFF.Name = "lb_KouzouNemaki_Kutai_FFF";
            this.lb_KouzouNemaki_Kutai_FFF.Size = new System.Drawing.Size(35, 12);
            this.lb_KouzouNemaki_Kutai_FFF.TabIndex = 61;
            this.lb_KouzouNemaki_Kutai_FFF.Text = "・躯体";
            // 
            // lb_KouzouNemaki_Rebar_FFF
            // 
            this.lb_KouzouNemaki_Rebar_FFF.AutoSize = true;
            this.lb_KouzouNemaki_Rebar_FFF.Location = new System.Drawing.Point(115, 86);
            this.lb_KouzouNemaki_Rebar_FFF.Name = "lb_KouzouNemaki_Rebar_FFF";
            this.lb_KouzouNemaki_Rebar_FFF.Size = new System.Drawing.Size(35, 12);
            this.lb_KouzouNemaki_Rebar_FFF.TabIndex = 63;
            this.lb_KouzouNemaki_Rebar_FFF.Text = "・鉄筋";
            // 
            // chb_KouzouNemaki_Rebar_FFF
            // 
            this.chb_KouzouNemaki_Rebar_FFF.AutoSize = true;
            this.chb_KouzouNemaki_Rebar_FFF.Checked = true;
            this.chb_KouzouNemaki_Rebar_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_KouzouNemaki_Rebar_FFF.Enabled = false;
            this.chb_KouzouNemaki_Rebar_FFF.Location = new System.Drawing.Point(175, 85);
            this.chb_KouzouNemaki_Rebar_FFF.Name = "chb_KouzouNemaki_Rebar_FFF";
            this.chb_KouzouNemaki_Rebar_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_KouzouNemaki_Rebar_FFF.TabIndex = 62;
            this.chb_KouzouNemaki_Rebar_FFF.Text = "表示";
            this.chb_KouzouNemaki_Rebar_FFF.UseVisualStyleBackColor = true;
            // 
            // lb_HogoNemaki_Rebar_FFF
            // 
            this.lb_HogoNemaki_Rebar_FFF.AutoSize = true;
            this.lb_HogoNemaki_Rebar_FFF.Location = new System.Drawing.Point(115, 130);
            this.lb_HogoNemaki_Rebar_FFF.Name = "lb_HogoNemaki_Rebar_FFF";
            this.lb_HogoNemaki_Rebar_FFF.Size = new System.Drawing.Size(35, 12);
            this.lb_HogoNemaki_Rebar_FFF.TabIndex = 68;
            this.lb_HogoNemaki_Rebar_FFF.Text = "・鉄筋";
            // 
            // chb_HogoNemaki_Rebar_FFF
            // 
            this.chb_HogoNemaki_Rebar_FFF.AutoSize = true;
            this.chb_HogoNemaki_Rebar_FFF.Checked = true;
            this.chb_HogoNemaki_Rebar_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_HogoNemaki_Rebar_FFF.Enabled = false;
            this.chb_HogoNemaki_Rebar_FFF.Location = new System.Drawing.Point(175, 129);
            this.chb_HogoNemaki_Rebar_FFF.Name = "chb_HogoNemaki_Rebar_FFF";
            this.chb_HogoNemaki_Rebar_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_HogoNemaki_Rebar_FFF.TabIndex = 67;
            this.chb_HogoNemaki_Rebar_FFF.Text = "表示";
            this.chb_HogoNemaki_Rebar_FFF.UseVisualStyleBackColor = true;
            // 
            // lb_HogoNemaki_Kutai_FFF
            // 
            this.lb_HogoNemaki_Kutai_FFF.AutoSize = true;
            this.lb_HogoNemaki_Kutai_FFF.Location = new System.Drawing.Point(115, 108);
            this.lb_HogoNemaki_Kutai_FFF.Name = "lb_HogoNemaki_Kutai_FFF";
            this.lb_HogoNemaki_Kutai_FFF.Size = new System.Drawing.Size(35, 12);
            this.lb_HogoNemaki_Kutai_FFF.TabIndex = 66;
            this.lb_HogoNemaki_Kutai_FFF.Text = "・躯体";
            // 
            // chb_HogoNemaki_Kutai_FFF
            // 
            this.chb_HogoNemaki_Kutai_FFF.AutoSize = true;
            this.chb_HogoNemaki_Kutai_FFF.Location = new System.Drawing.Point(175, 107);
            this.chb_HogoNemaki_Kutai_FFF.Name = "chb_HogoNemaki_Kutai_FFF";
            this.chb_HogoNemaki_Kutai_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_HogoNemaki_Kutai_FFF.TabIndex = 64;
            this.chb_HogoNemaki_Kutai_FFF.Text = "表示";
            this.chb_HogoNemaki_Kutai_FFF.UseVisualStyleBackColor = true;
            this.chb_HogoNemaki_Kutai_FFF.CheckedChanged += new System.EventHandler(this.chb_HogoNemaki_Kutai_FFF_CheckedChanged);
            // 
            // lb_HogoNemaki_FFF
            // 
            this.lb_HogoNemaki_FFF.AutoSize = true;
            this.lb_HogoNemaki_FFF.Location = new System.Drawing.Point(12, 107);
            this.lb_HogoNemaki_FFF.Name = "lb_HogoNemaki_FFF";
            this.lb_HogoNemaki_FFF.Size = new System.Drawing.Size(53, 12);
            this.lb_HogoNemaki_FFF.TabIndex = 65;
            this.lb_HogoNemaki_FFF.Text = "保護根巻";
            // 
            // lb_FoundationColumn_Rebar_FFF
            // 
            this.lb_FoundationColumn_Rebar_FFF.AutoSize = true;
            this.lb_FoundationColumn_Rebar_FFF.Location = new System.Drawing.Point(114, 188);
            this.lb_FoundationColumn_Rebar_FFF.Name = "lb_FoundationColumn_Rebar_FFF";
            this.lb_FoundationColumn_Rebar_FFF.Size = new System.Drawing.Size(35, 12);
            this.lb_FoundationColumn_Rebar_FFF.TabIndex = 73;
            this.lb_FoundationColumn_Rebar_FFF.Text = "・鉄筋";
            // 
            // chb_FoundationColumn_Rebar_FFF
            // 
            this.chb_FoundationColumn_Rebar_FFF.AutoSize = true;
            this.chb_FoundationColumn_Rebar_FFF.Checked = true;
            this.chb_FoundationColumn_Rebar_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_FoundationColumn_Rebar_FFF.Enabled = false;
            this.chb_FoundationColumn_Rebar_FFF.Location = new System.Drawing.Point(174, 187);
            this.chb_FoundationColumn_Rebar_FFF.Name = "chb_FoundationColumn_Rebar_FFF";
            this.chb_FoundationColumn_Rebar_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_FoundationColumn_Rebar_FFF.TabIndex = 72;
            this.chb_FoundationColumn_Rebar_FFF.Text = "表示";
            this.chb_FoundationColumn_Rebar_FFF.UseVisualStyleBackColor = true;
            // 
            // lb_FoundationColumn_Kutai_FFF
            // 
            this.lb_FoundationColumn_Kutai_FFF.AutoSize = true;
            this.lb_FoundationColumn_Kutai_FFF.Location = new System.Drawing.Point(114, 166);
            this.lb_FoundationColumn_Kutai_FFF.Name = "lb_FoundationColumn_Kutai_FFF";
            this.lb_FoundationColumn_Kutai_FFF.Size = new System.Drawing.Size(35, 12);
            this.lb_FoundationColumn_Kutai_FFF.TabIndex = 71;
            this.lb_FoundationColumn_Kutai_FFF.Text = "・躯体";
            // 
            // chb_FoundationColumn_Kutai_FFF
            // 
            this.chb_FoundationColumn_Kutai_FFF.AutoSize = true;
            this.chb_FoundationColumn_Kutai_FFF.Location = new System.Drawing.Point(174, 165);
            this.chb_FoundationColumn_Kutai_FFF.Name = "chb_FoundationColumn_Kutai_FFF";
            this.chb_FoundationColumn_Kutai_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_FoundationColumn_Kutai_FFF.TabIndex = 69;
            this.chb_FoundationColumn_Kutai_FFF.Text = "表示";
            this.chb_FoundationColumn_Kutai_FFF.UseVisualStyleBackColor = true;
            this.chb_FoundationColumn_Kutai_FFF.CheckedChanged += new System.EventHandler(this.chb_FoundationColumn_Kutai_FFF_CheckedChanged);
            // 
            // lb_FoundationColumn_FFF
            // 
            this.lb_FoundationColumn_FFF.AutoSize = true;
            this.lb_FoundationColumn_FFF.Location = new System.Drawing.Point(11, 165);
            this.lb_FoundationColumn_FFF.Name = "lb_FoundationColumn_FFF";
            this.lb_FoundationColumn_FFF.Size = new System.Drawing.Size(29, 12);
            this.lb_FoundationColumn_FFF.TabIndex = 70;
            this.lb_FoundationColumn_FFF.Text = "柱型";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(11, 226);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(62, 12);
            this.label9.TabIndex = 75;
            this.label9.Text = "TOP HOOP";
            // 
            // chb_TopHoop
            // 
            this.chb_TopHoop.AutoSize = true;
            this.chb_TopHoop.Checked = true;
            this.chb_TopHoop.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_TopHoop.Location = new System.Drawing.Point(174, 222);
            this.chb_TopHoop.Name = "chb_TopHoop";
            this.chb_TopHoop.Size = new System.Drawing.Size(48, 16);
            this.chb_TopHoop.TabIndex = 74;
            this.chb_TopHoop.Text = "表示";
            this.chb_TopHoop.UseVisualStyleBackColor = true;
            // 
            // lb_W_Mortar
            // 
            this.lb_W_Mortar.AutoSize = true;
            this.lb_W_Mortar.Location = new System.Drawing.Point(11, 286);
            this.lb_W_Mortar.Name = "lb_W_Mortar";
            this.lb_W_Mortar.Size = new System.Drawing.Size(149, 12);
            this.lb_W_Mortar.TabIndex = 92;
            this.lb_W_Mortar.Text = "モルタル幅＝B.PL幅+○○mm";
            // 
            // lb_W_Mortar2
            // 
            this.lb_W_Mortar2.AutoSize = true;
            this.lb_W_Mortar2.Location = new System.Drawing.Point(238, 286);
            this.lb_W_Mortar2.Name = "lb_W_Mortar2";
            this.lb_W_Mortar2.Size = new System.Drawing.Size(31, 12);
            this.lb_W_Mortar2.TabIndex = 91;
            this.lb_W_Mortar2.Text = "[mm]";
            // 
            // nud_W_Mortar
            // 
            this.nud_W_Mortar.Location = new System.Drawing.Point(173, 284);
            this.nud_W_Mortar.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_W_Mortar.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_W_Mortar.Name = "nud_W_Mortar";
            this.nud_W_Mortar.Size = new System.Drawing.Size(59, 19);
            this.nud_W_Mortar.TabIndex = 90;
            this.nud_W_Mortar.Value = new decimal(new int[] {
            30,
            0,
            0,
            0});
            // 
            // lb_H_Mortar
            // 
            this.lb_H_Mortar.AutoSize = true;
            this.lb_H_Mortar.Location = new System.Drawing.Point(11, 261);
            this.lb_H_Mortar.Name = "lb_H_Mortar";
            this.lb_H_Mortar.Size = new System.Drawing.Size(62, 12);
            this.lb_H_Mortar.TabIndex = 89;
            this.lb_H_Mortar.Text = "モルタル高さ";
            // 
            // lb_H_Mortar2
            // 
            this.lb_H_Mortar2.AutoSize = true;
            this.lb_H_Mortar2.Location = new System.Drawing.Point(238, 261);
            this.lb_H_Mortar2.Name = "lb_H_Mortar2";
            this.lb_H_Mortar2.Size = new System.Drawing.Size(31, 12);
            this.lb_H_Mortar2.TabIndex = 88;
            this.lb_H_Mortar2.Text = "[mm]";
            // 
            // nud_H_Mortar
            // 
            this.nud_H_Mortar.Location = new System.Drawing.Point(173, 259);
            this.nud_H_Mortar.Maximum = new decimal(new int[] {
            999,
            0,
            0,
            0});
            this.nud_H_Mortar.Minimum = new decimal(new int[] {
            1,
            0,
            0,
            0});
            this.nud_H_Mortar.Name = "nud_H_Mortar";
            this.nud_H_Mortar.Size = new System.Drawing.Size(59, 19);
            this.nud_H_Mortar.TabIndex = 87;
            this.nud_H_Mortar.Value = new decimal(new int[] {
            30,
            0,
            0,
            0});
            // 
            // lb_JoubuHasira_FFF2
            // 
            this.lb_JoubuHasira_FFF2.AutoSize = true;
            this.lb_JoubuHasira_FFF2.Location = new System.Drawing.Point(114, 12);
            this.lb_JoubuHasira_FFF2.Name = "lb_JoubuHasira_FFF2";
            this.lb_JoubuHasira_FFF2.Size = new System.Drawing.Size(35, 12);
            this.lb_JoubuHasira_FFF2.TabIndex = 95;
            this.lb_JoubuHasira_FFF2.Text = "・躯体";
            // 
            // chb_JoubuHasira_FFF
            // 
            this.chb_JoubuHasira_FFF.AutoSize = true;
            this.chb_JoubuHasira_FFF.Location = new System.Drawing.Point(174, 11);
            this.chb_JoubuHasira_FFF.Name = "chb_JoubuHasira_FFF";
            this.chb_JoubuHasira_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_JoubuHasira_FFF.TabIndex = 93;
            this.chb_JoubuHasira_FFF.Text = "表示";
            this.chb_JoubuHasira_FFF.UseVisualStyleBackColor = true;
            this.chb_JoubuHasira_FFF.CheckedChanged += new System.EventHandler(this.chb_JoubuHasira_FFF_CheckedChanged);
            // 
            // lb_JoubuHasira_FFF
            // 
            this.lb_JoubuHasira_FFF.AutoSize = true;
            this.lb_JoubuHasira_FFF.Location = new System.Drawing.Point(11, 11);
            this.lb_JoubuHasira_FFF.Name = "lb_JoubuHasira_FFF";
            this.lb_JoubuHasira_FFF.Size = new System.Drawing.Size(41, 12);
            this.lb_JoubuHasira_FFF.TabIndex = 94;
            this.lb_JoubuHasira_FFF.Text = "上部柱";
            // 
            // lb_JoubuHasira_Rebar_FFF2
            // 
            this.lb_JoubuHasira_Rebar_FFF2.AutoSize = true;
            this.lb_JoubuHasira_Rebar_FFF2.Location = new System.Drawing.Point(114, 34);
            this.lb_JoubuHasira_Rebar_FFF2.Name = "lb_JoubuHasira_Rebar_FFF2";
            this.lb_JoubuHasira_Rebar_FFF2.Size = new System.Drawing.Size(35, 12);
            this.lb_JoubuHasira_Rebar_FFF2.TabIndex = 97;
            this.lb_JoubuHasira_Rebar_FFF2.Text = "・鉄筋";
            // 
            // chb_JoubuHasira_Rebar_FFF
            // 
            this.chb_JoubuHasira_Rebar_FFF.AutoSize = true;
            this.chb_JoubuHasira_Rebar_FFF.Checked = true;
            this.chb_JoubuHasira_Rebar_FFF.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chb_JoubuHasira_Rebar_FFF.Enabled = false;
            this.chb_JoubuHasira_Rebar_FFF.Location = new System.Drawing.Point(174, 33);
            this.chb_JoubuHasira_Rebar_FFF.Name = "chb_JoubuHasira_Rebar_FFF";
            this.chb_JoubuHasira_Rebar_FFF.Size = new System.Drawing.Size(48, 16);
            this.chb_JoubuHasira_Rebar_FFF.TabIndex = 96;
            this.chb_JoubuHasira_Rebar_FFF.Text = "表示";
            this.chb_JoubuHasira_Rebar_FFF.UseVisualStyleBackColor = true;
            // 
            // OptionFormFFF
            // 
            this.AcceptButton = this.BT_OK;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.BT_Cancel;
            this.ClientSize = new System.Drawing.Size(302, 366);
            this.Controls.Add(this.lb_JoubuHasira_Rebar_FFF2);
            this.Controls.Add(this.chb_JoubuHasira_Rebar_FFF);
            this.Controls.Add(this.lb_JoubuHasira_FFF2);
            this.Controls.Add(this.chb_JoubuHasira_FFF);
            this.Controls.Add(this.lb_JoubuHasira_FFF);
            this.Controls.Add(this.lb_W_Mortar);
            this.Controls.Add(this.lb_W_Mortar2);
            this.Controls.Add(this.nud_W_Mortar);
            this.Controls.Add(this.lb_H_Mortar);
            this.Controls.Add(this.lb_H_Mortar2);
            this.Controls.Add(this.nud_H_Mortar);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.chb_TopHoop);
            this.Controls.Add(this.lb_FoundationColumn_Rebar_FFF);
            this.Controls.Add(this.chb_FoundationColumn_Rebar_FFF);
            this.Controls.Add(this.lb_FoundationColumn_Kutai_FFF);
            this.Controls.Add(this.chb_FoundationColumn_Kutai_FFF);
            this.Controls.Add(this.lb_FoundationColumn_FFF);
            this.Controls.Add(this.lb_HogoNemaki_Rebar_FFF);
            this.Controls.Add(this.chb_HogoNemaki_Rebar_FFF);
            this.Controls.Add(this.lb_HogoNemaki_Kutai_FFF);
            this.Controls.Add(this.chb_HogoNemaki_Kutai_FFF);
            this.Controls.Add(this.lb_HogoNemaki_FFF);
            this.Controls.Add(this.lb_KouzouNemaki_Rebar_FFF);
            this.Controls.Add(this.chb_KouzouNemaki_Rebar_FFF);
            this.Controls.Add(this.lb_KouzouNemaki_Kutai_FFF);
            this.Controls.Add(this.chb_KouzouNemaki_Kutai_FFF);
            this.Controls.Add(this.lb_KouzouNemaki_FFF);
            this.Controls.Add(this.BT_Cancel);
            this.Controls.Add(this.BT_OK);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "OptionFormFFF";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "オプション設定【基礎】";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.OptionFormFFF_FormClosed);
            this.Load += new System.EventHandler(this.OptionFormFFF_Load);
            ((System.ComponentModel.ISupportInitialize)(this.nud_W_Mortar)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_H_Mortar)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Button BT_Cancel;
        private System.Windows.Forms.Button BT_OK;
        private System.Windows.Forms.CheckBox chb_KouzouNemaki_Kutai_FFF;
        private System.Windows.Forms.Label lb_KouzouNemaki_FFF;
        private System.Windows.Forms.Label lb_KouzouNemaki_Kutai_FFF;
        private System.Windows.Forms.Label lb_KouzouNemaki_Rebar_FFF;
        private System.Windows.Forms.CheckBox chb_KouzouNemaki_Rebar_FFF;
        private System.Windows.Forms.Label lb_HogoNemaki_Rebar_FFF;
        private System.Windows.Forms.CheckBox chb_HogoNemaki_Rebar_FFF;
        private System.Windows.Forms.Label lb_HogoNemaki_Kutai_FFF;
        private System.Windows.Forms.CheckBox chb_HogoNemaki_Kutai_FFF;
        private System.Windows.Forms.Label lb_HogoNemaki_FFF;
        private System.Windows.Forms.Label lb_FoundationColumn_Rebar_FFF;
        private System.Windows.Forms.CheckBox chb_FoundationColumn_Rebar_FFF;
        private System.Windows.Forms.Label lb_FoundationColumn_Kutai_FFF;
        private System.Windows.Forms.CheckBox chb_FoundationColumn_Kutai_FFF;
        private System.Windows.Forms.Label lb_FoundationColumn_FFF;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.CheckBox chb_TopHoop;
        private System.Windows.Forms.Label lb_W_Mortar;
        private System.Windows.Forms.Label lb_W_Mortar2;
        private System.Windows.Forms.NumericUpDown nud_W_Mortar;
        private System.Windows.Forms.Label lb_H_Mortar;
        private System.Windows.Forms.Label lb_H_Mortar2;
        private System.Windows.Forms.NumericUpDown nud_H_Mortar;
        private System.Windows.Forms.Label lb_JoubuHasira_FFF2;
        private System.Windows.Forms.CheckBox chb_JoubuHasira_FFF;
        private System.Windows.Forms.Label lb_JoubuHasira_FFF;
        private System.Windows.Forms.Label lb_JoubuHasira_Rebar_FFF2;
        private System.Windows.Forms.CheckBox chb_JoubuHasira_Rebar_FFF;

        /// <summary>
        /// リスト出力キャンセルフラグ
        /// </summary>
        private bool cancelFlg = true;
    }
}
