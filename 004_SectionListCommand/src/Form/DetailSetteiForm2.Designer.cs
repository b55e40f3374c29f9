namespace SectionListCommand.Form {
    partial class DetailSetteiForm2 {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージ リソースを破棄する場合は true。それ以外の場合は false。</param>
        protected override void Dispose(bool disposing) {
            if (disposing && (components != null)) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        /// <summary>
        /// デザイナー サポートに必要なメソッドです。
        /// このメソッドの内容を
        /// コード エディターで変更しないでください。
        /// </summary>
        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DetailSetteiForm2));
            this.BT_Cancel = new System.Windows.Forms.Button();
            this.BT_OK = new System.Windows.Forms.Button();
            this.GBTate1 = new System.Windows.Forms.GroupBox();
            this.rb_Sunpou_Rate_R = new System.Windows.Forms.RadioButton();
            this.rb_Sunpou_mm_R = new System.Windows.Forms.RadioButton();
            this.DGV_List = new System.Windows.Forms.DataGridView();
            this.GBYoko2 = new System.Windows.Forms.GroupBox();
            this.lb_Width_Enable = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.lb_Width2 = new System.Windows.Forms.Label();
            this.lb_Width_Total = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.lb_Width1 = new System.Windows.Forms.Label();
            this.GBYoko1 = new System.Windows.Forms.GroupBox();
            this.rb_Sunpou_Rate_C = new System.Windows.Forms.RadioButton();
            this.rb_Sunpou_mm_C = new System.Windows.Forms.RadioButton();
            this.GBTate2 = new System.Windows.Forms.GroupBox();
            this.lb_Height_Enable = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.lb_Height2 = new System.Windows.Forms.Label();
            this.lb_Height_Total = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.lb_Height1 = new System.Windows.Forms.Label();
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.TSMI_Rows_Add_U = new System.Windows.Forms.ToolStripMenuItem();
            this.TSMI_Rows_Add_D = new System.Windows.Forms.ToolStripMenuItem();
            this.TSMI_Rows_Del = new System.Windows.Forms.ToolStripMenuItem();
            this.contextMenuStrip2 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.TSMI_Column_Add_R = new System.Windows.Forms.ToolStripMenuItem();
            this.TSMI_Column_Add_L = new System.Windows.Forms.ToolStripMenuItem();
            this.TSMI_Column_Del = new System.Windows.Forms.ToolStripMenuItem();
            this.lb_Name = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.GBYoko3 = new System.Windows.Forms.GroupBox();
            this.rb_Option1_On = new System.Windows.Forms.RadioButton();
            this.rb_Option1_Off = new System.Windows.Forms.RadioButton();
            this.GBYoko4 = new System.Windows.Forms.GroupBox();
            this.rb_Option2_On = new System.Windows.Forms.RadioButton();
            this.rb_Option2_Off = new System.Windows.Forms.RadioButton();
            this.cb_title = new System.Windows.Forms.CheckBox();
            this.BT_Danmen = new System.Windows.Forms.Button();
            this.GBDansuu = new System.Windows.Forms.GroupBox();
            this.rb_3Dan = new System.Windows.Forms.RadioButton();
            this.rb_4Dan = new System.Windows.Forms.RadioButton();
            this.GBDrawSCC = new System.Windows.Forms.GroupBox();
            this.label4 = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.nud_BPLBottom_SCC = new System.Windows.Forms.NumericUpDown();
            this.nud_BPLTop_SCC = new System.Windows.Forms.NumericUpDown();
            this.nud_Bottom_SCC = new System.Windows.Forms.NumericUpDown();
            this.cb_BPLBottom_SCC = new System.Windows.Forms.CheckBox();
            this.cb_BPLTop_SCC = new System.Windows.Forms.CheckBox();
            this.cb_Bottom_SCC = new System.Windows.Forms.CheckBox();
            this.cb_Sugata_SCC = new System.Windows.Forms.CheckBox();
            this.GBTate1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DGV_List)).BeginInit();
            this.GBYoko2.SuspendLayout();
            this.GBYoko1.SuspendLayout();
            this.GBTate2.SuspendLayout();
            this.contextMenuStrip1.SuspendLayout();
            this.contextMenuStrip2.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.GBYoko3.SuspendLayout();
            this.GBYoko4.SuspendLayout();
            this.GBDansuu.SuspendLayout();
            this.GBDrawSCC.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPLBottom_SCC)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPLTop_SCC)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Bottom_SCC)).BeginInit();
            this.SuspendLayout();
            // 
            // BT_Cancel
            // 
            this.BT_Cancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BT_Cancel.Location = new System.Drawing.Point(800, 416);
            this.BT_Cancel.Name = "BT_Cancel";
            this.BT_Cancel.Size = new System.Drawing.Size(90, 23);
            this.BT_Cancel.TabIndex = 26;
            this.BT_Cancel.Text = "キャンセル(&C)";
            this.BT_Cancel.UseVisualStyleBackColor = true;
            this.BT_Cancel.Click += new System.EventHandler(this.BT_Cancel_Click);
            // 
            // BT_OK
            // 
            this.BT_OK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.BT_OK.Location = new System.Drawing.Point(702, 416);
            this.BT_OK.Name = "BT_OK";
            this.BT_OK.Size = new System.Drawing.Size(75, 23);
            this.BT_OK.TabIndex = 25;
            this.BT_OK.Text = "OK(&O)";
            this.BT_OK.UseVisualStyleBackColor = true;
            this.BT_OK.Click += new System.EventHandler(this.BT_OK_Click);
            // 
            // GBTate1
            // 
            this.GBTate1.Controls.Add(this.rb_Sunpou_Rate_R);
            this.GBTate1.Controls.Add(this.rb_Sunpou_mm_R);
            this.GBTate1.Location = new System.Drawing.Point(17, 118);
            this.GBTate1.Name = "GBTate1";
            this.GBTate1.Size = new System.Drawing.Size(130, 90);
            this.GBTate1.TabIndex = 20;
            this.GBTate1.TabStop = false;
            this.GBTate1.Text = "寸法指定方法(縦)";
            // 
            // rb_Sunpou_Rate_R
            // 
            this.rb_Sunpou_Rate_R.AutoSize = true;
            this.rb_Sunpou_Rate_R.Checked = true;
            this.rb_Sunpou_Rate_R.Location = new System.Drawing.Point(6, 18);
            this.rb_Sunpou_Rate_R.Name = "rb_Sunpou_Rate_R";
            this.rb_Sunpou_Rate_R.Size = new System.Drawing.Size(35, 16);
            this.rb_Sunpou_Rate_R.TabIndex = 0;
            this.rb_Sunpou_Rate_R.TabStop = true;
            this.rb_Sunpou_Rate_R.Text = "比";
            this.rb_Sunpou_Rate_R.UseVisualStyleBackColor = true;
            this.rb_Sunpou_Rate_R.CheckedChanged += new System.EventHandler(this.rb_Sunpou_Rate_R_CheckedChanged);
            // 
            // rb_Sunpou_mm_R
            // 
            this.rb_Sunpou_mm_R.AutoSize = true;
            this.rb_Sunpou_mm_R.Location = new System.Drawing.Point(6, 60);
            this.rb_Sunpou_mm_R.Name = "rb_Sunpou_mm_R";
            this.rb_Sunpou_mm_R.Size = new System.Drawing.Size(69, 16);
            this.rb_Sunpou_mm_R.TabIndex = 1;
            this.rb_Sunpou_mm_R.Text = "長さ[mm]";
            this.rb_Sunpou_mm_R.UseVisualStyleBackColor = true;
            // 
            // DGV_List
            // 
            this.DGV_List.AllowUserToAddRows = false;
            this.DGV_List.AllowUserToDeleteRows = false;
            this.DGV_List.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
                        | System.Windows.Forms.AnchorStyles.Left)
                        | System.Windows.Forms.AnchorStyles.Right)));
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.DGV_List.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1;
            this.DGV_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.DGV_List.DefaultCellStyle = dataGridViewCellStyle2;
            this.DGV_List.Location = new System.Drawing.Point(186, 118);
            this.DGV_List.MultiSelect = false;
            this.DGV_List.Name = "DGV_List";
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.DGV_List.RowHeadersDefaultCellStyle = dataGridViewCellStyle3;
            this.DGV_List.RowHeadersWidth = 80;
            this.DGV_List.RowTemplate.Height = 21;
            this.DGV_List.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.False;
            this.DGV_List.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect;
            this.DGV_List.ShowEditingIcon = false;
            this.DGV_List.Size = new System.Drawing.Size(712, 292);
            this.DGV_List.TabIndex = 24;
            this.DGV_List.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_List_CellClick);
            this.DGV_List.CellEndEdit += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_List_CellEndEdit);
            this.DGV_List.CellMouseDown += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.DGV_List_CellMouseDown);
            this.DGV_List.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_List_CellValueChanged);
            this.DGV_List.ColumnAdded += new System.Windows.Forms.DataGridViewColumnEventHandler(this.DGV_List_ColumnAdded);
            this.DGV_List.EditingControlShowing += new System.Windows.Forms.DataGridViewEditingControlShowingEventHandler(this.DGV_List_EditingControlShowing);
            // 
            // GBYoko2
            // 
            this.GBYoko2.Controls.Add(this.lb_Width_Enable);
            this.GBYoko2.Controls.Add(this.label9);
            this.GBYoko2.Controls.Add(this.lb_Width2);
            this.GBYoko2.Controls.Add(this.lb_Width_Total);
            this.GBYoko2.Controls.Add(this.label2);
            this.GBYoko2.Controls.Add(this.lb_Width1);
            this.GBYoko2.Location = new System.Drawing.Point(333, 13);
            this.GBYoko2.Name = "GBYoko2";
            this.GBYoko2.Size = new System.Drawing.Size(130, 90);
            this.GBYoko2.TabIndex = 23;
            this.GBYoko2.TabStop = false;
            this.GBYoko2.Text = "断面リストの幅";
            // 
            // lb_Width_Enable
            // 
            this.lb_Width_Enable.AutoSize = true;
            this.lb_Width_Enable.Location = new System.Drawing.Point(6, 53);
            this.lb_Width_Enable.Name = "lb_Width_Enable";
            this.lb_Width_Enable.Size = new System.Drawing.Size(41, 12);
            this.lb_Width_Enable.TabIndex = 38;
            this.lb_Width_Enable.Text = "有効幅";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(89, 53);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(31, 12);
            this.label9.TabIndex = 37;
            this.label9.Text = "[mm]";
            // 
            // lb_Width2
            // 
            this.lb_Width2.AutoSize = true;
            this.lb_Width2.Location = new System.Drawing.Point(59, 53);
            this.lb_Width2.Name = "lb_Width2";
            this.lb_Width2.Size = new System.Drawing.Size(23, 12);
            this.lb_Width2.TabIndex = 36;
            this.lb_Width2.Text = "---";
            // 
            // lb_Width_Total
            // 
            this.lb_Width_Total.AutoSize = true;
            this.lb_Width_Total.Location = new System.Drawing.Point(6, 22);
            this.lb_Width_Total.Name = "lb_Width_Total";
            this.lb_Width_Total.Size = new System.Drawing.Size(41, 12);
            this.lb_Width_Total.TabIndex = 33;
            this.lb_Width_Total.Text = "指定幅";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(89, 22);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(31, 12);
            this.label2.TabIndex = 29;
            this.label2.Text = "[mm]";
            // 
            // lb_Width1
            // 
            this.lb_Width1.AutoSize = true;
            this.lb_Width1.Location = new System.Drawing.Point(59, 22);
            this.lb_Width1.Name = "lb_Width1";
            this.lb_Width1.Size = new System.Drawing.Size(23, 12);
            this.lb_Width1.TabIndex = 28;
            this.lb_Width1.Text = "---";
            // 
            // GBYoko1
            // 
            this.GBYoko1.Controls.Add(this.rb_Sunpou_Rate_C);
            this.GBYoko1.Controls.Add(this.rb_Sunpou_mm_C);
            this.GBYoko1.Location = new System.Drawing.Point(186, 13);
            this.GBYoko1.Name = "GBYoko1";
            this.GBYoko1.Size = new System.Drawing.Size(130, 90);
            this.GBYoko1.TabIndex = 22;
            this.GBYoko1.TabStop = false;
            this.GBYoko1.Text = "寸法指定方法(横)";
            // 
            // rb_Sunpou_Rate_C
            // 
            this.rb_Sunpou_Rate_C.AutoSize = true;
            this.rb_Sunpou_Rate_C.Checked = true;
            this.rb_Sunpou_Rate_C.Location = new System.Drawing.Point(6, 18);
            this.rb_Sunpou_Rate_C.Name = "rb_Sunpou_Rate_C";
            this.rb_Sunpou_Rate_C.Size = new System.Drawing.Size(35, 16);
            this.rb_Sunpou_Rate_C.TabIndex = 0;
            this.rb_Sunpou_Rate_C.TabStop = true;
            this.rb_Sunpou_Rate_C.Text = "比";
            this.rb_Sunpou_Rate_C.UseVisualStyleBackColor = true;
            this.rb_Sunpou_Rate_C.CheckedChanged += new System.EventHandler(this.rb_Sunpou_Rate_C_CheckedChanged);
            // 
            // rb_Sunpou_mm_C
            // 
            this.rb_Sunpou_mm_C.AutoSize = true;
            this.rb_Sunpou_mm_C.Location = new System.Drawing.Point(6, 60);
            this.rb_Sunpou_mm_C.Name = "rb_Sunpou_mm_C";
            this.rb_Sunpou_mm_C.Size = new System.Drawing.Size(69, 16);
            this.rb_Sunpou_mm_C.TabIndex = 1;
            this.rb_Sunpou_mm_C.Text = "長さ[mm]";
            this.rb_Sunpou_mm_C.UseVisualStyleBackColor = true;
            // 
            // GBTate2
            // 
            this.GBTate2.Controls.Add(this.lb_Height_Enable);
            this.GBTate2.Controls.Add(this.label5);
            this.GBTate2.Controls.Add(this.lb_Height2);
            this.GBTate2.Controls.Add(this.lb_Height_Total);
            this.GBTate2.Controls.Add(this.label3);
            this.GBTate2.Controls.Add(this.lb_Height1);
            this.GBTate2.Location = new System.Drawing.Point(17, 214);
            this.GBTate2.Name = "GBTate2";
            this.GBTate2.Size = new System.Drawing.Size(130, 90);
            this.GBTate2.TabIndex = 21;
            this.GBTate2.TabStop = false;
            this.GBTate2.Text = "断面リストの高さ";
            // 
            // lb_Height_Enable
            // 
            this.lb_Height_Enable.AutoSize = true;
            this.lb_Height_Enable.Location = new System.Drawing.Point(6, 53);
            this.lb_Height_Enable.Name = "lb_Height_Enable";
            this.lb_Height_Enable.Size = new System.Drawing.Size(49, 12);
            this.lb_Height_Enable.TabIndex = 35;
            this.lb_Height_Enable.Text = "有効高さ";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(89, 53);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(31, 12);
            this.label5.TabIndex = 34;
            this.label5.Text = "[mm]";
            // 
            // lb_Height2
            // 
            this.lb_Height2.AutoSize = true;
            this.lb_Height2.Location = new System.Drawing.Point(59, 53);
            this.lb_Height2.Name = "lb_Height2";
            this.lb_Height2.Size = new System.Drawing.Size(23, 12);
            this.lb_Height2.TabIndex = 33;
            this.lb_Height2.Text = "---";
            // 
            // lb_Height_Total
            // 
            this.lb_Height_Total.AutoSize = true;
            this.lb_Height_Total.Location = new System.Drawing.Point(6, 22);
            this.lb_Height_Total.Name = "lb_Height_Total";
            this.lb_Height_Total.Size = new System.Drawing.Size(49, 12);
            this.lb_Height_Total.TabIndex = 32;
            this.lb_Height_Total.Text = "指定高さ";
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(89, 22);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(31, 12);
            this.label3.TabIndex = 31;
            this.label3.Text = "[mm]";
            // 
            // lb_Height1
            // 
            this.lb_Height1.AutoSize = true;
            this.lb_Height1.Location = new System.Drawing.Point(59, 22);
            this.lb_Height1.Name = "lb_Height1";
            this.lb_Height1.Size = new System.Drawing.Size(23, 12);
            this.lb_Height1.TabIndex = 30;
            this.lb_Height1.Text = "---";
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.TSMI_Rows_Add_U,
            this.TSMI_Rows_Add_D,
            this.TSMI_Rows_Del});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(140, 70);
            // 
            // TSMI_Rows_Add_U
            // 
            this.TSMI_Rows_Add_U.Name = "TSMI_Rows_Add_U";
            this.TSMI_Rows_Add_U.Size = new System.Drawing.Size(139, 22);
            this.TSMI_Rows_Add_U.Text = "行を追加(上)";
            this.TSMI_Rows_Add_U.Click += new System.EventHandler(this.TSMI_Rows_Add_U_Click);
            // 
            // TSMI_Rows_Add_D
            // 
            this.TSMI_Rows_Add_D.Name = "TSMI_Rows_Add_D";
            this.TSMI_Rows_Add_D.Size = new System.Drawing.Size(139, 22);
            this.TSMI_Rows_Add_D.Text = "行を追加(下)";
            this.TSMI_Rows_Add_D.Click += new System.EventHandler(this.TSMI_Rows_Add_D_Click);
            // 
            // TSMI_Rows_Del
            // 
            this.TSMI_Rows_Del.Name = "TSMI_Rows_Del";
            this.TSMI_Rows_Del.Size = new System.Drawing.Size(139, 22);
            this.TSMI_Rows_Del.Text = "行を削除";
            this.TSMI_Rows_Del.Click += new System.EventHandler(this.TSMI_Rows_Del_Click);
            // 
            // contextMenuStrip2
            // 
            this.contextMenuStrip2.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.TSMI_Column_Add_R,
            this.TSMI_Column_Add_L,
            this.TSMI_Column_Del});
            this.contextMenuStrip2.Name = "contextMenuStrip1";
            this.contextMenuStrip2.Size = new System.Drawing.Size(140, 70);
            // 
            // TSMI_Column_Add_R
            // 
            this.TSMI_Column_Add_R.Name = "TSMI_Column_Add_R";
            this.TSMI_Column_Add_R.Size = new System.Drawing.Size(139, 22);
            this.TSMI_Column_Add_R.Text = "列を追加(右)";
            this.TSMI_Column_Add_R.Click += new System.EventHandler(this.TSMI_Column_Add_R_Click);
            // 
            // TSMI_Column_Add_L
            // 
            this.TSMI_Column_Add_L.Name = "TSMI_Column_Add_L";
            this.TSMI_Column_Add_L.Size = new System.Drawing.Size(139, 22);
            this.TSMI_Column_Add_L.Text = "列を追加(左)";
            this.TSMI_Column_Add_L.Click += new System.EventHandler(this.TSMI_Column_Add_L_Click);
            // 
            // TSMI_Column_Del
            // 
            this.TSMI_Column_Del.Name = "TSMI_Column_Del";
            this.TSMI_Column_Del.Size = new System.Drawing.Size(139, 22);
            this.TSMI_Column_Del.Text = "列を削除";
            this.TSMI_Column_Del.Click += new System.EventHandler(this.TSMI_Column_Del_Click);
            // 
            // lb_Name
            // 
            this.lb_Name.AutoSize = true;
            this.lb_Name.Location = new System.Drawing.Point(10, 22);
            this.lb_Name.Name = "lb_Name";
            this.lb_Name.Size = new System.Drawing.Size(65, 12);
            this.lb_Name.TabIndex = 27;
            this.lb_Name.Text = "大梁断面表";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.lb_Name);
            this.groupBox1.Location = new System.Drawing.Point(17, 13);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(163, 50);
            this.groupBox1.TabIndex = 28;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "断面リスト名";
            // 
            // GBYoko3
            // 
            this.GBYoko3.Controls.Add(this.rb_Option1_On);
            this.GBYoko3.Controls.Add(this.rb_Option1_Off);
            this.GBYoko3.Location = new System.Drawing.Point(186, 136);
            this.GBYoko3.Name = "GBYoko3";
            this.GBYoko3.Size = new System.Drawing.Size(130, 90);
            this.GBYoko3.TabIndex = 29;
            this.GBYoko3.TabStop = false;
            this.GBYoko3.Text = "部材符号";
            // 
            // rb_Option1_On
            // 
            this.rb_Option1_On.AutoSize = true;
            this.rb_Option1_On.Checked = true;
            this.rb_Option1_On.Location = new System.Drawing.Point(6, 18);
            this.rb_Option1_On.Name = "rb_Option1_On";
            this.rb_Option1_On.Size = new System.Drawing.Size(66, 16);
            this.rb_Option1_On.TabIndex = 2;
            this.rb_Option1_On.TabStop = true;
            this.rb_Option1_On.Text = "表示する";
            this.rb_Option1_On.UseVisualStyleBackColor = true;
            // 
            // rb_Option1_Off
            // 
            this.rb_Option1_Off.AutoSize = true;
            this.rb_Option1_Off.Location = new System.Drawing.Point(6, 60);
            this.rb_Option1_Off.Name = "rb_Option1_Off";
            this.rb_Option1_Off.Size = new System.Drawing.Size(76, 16);
            this.rb_Option1_Off.TabIndex = 3;
            this.rb_Option1_Off.Text = "表示しない";
            this.rb_Option1_Off.UseVisualStyleBackColor = true;
            // 
            // GBYoko4
            // 
            this.GBYoko4.Controls.Add(this.rb_Option2_On);
            this.GBYoko4.Controls.Add(this.rb_Option2_Off);
            this.GBYoko4.Location = new System.Drawing.Point(333, 136);
            this.GBYoko4.Name = "GBYoko4";
            this.GBYoko4.Size = new System.Drawing.Size(130, 90);
            this.GBYoko4.TabIndex = 30;
            this.GBYoko4.TabStop = false;
            this.GBYoko4.Text = "継手表";
            // 
            // rb_Option2_On
            // 
            this.rb_Option2_On.AutoSize = true;
            this.rb_Option2_On.Checked = true;
            this.rb_Option2_On.Location = new System.Drawing.Point(6, 18);
            this.rb_Option2_On.Name = "rb_Option2_On";
            this.rb_Option2_On.Size = new System.Drawing.Size(66, 16);
            this.rb_Option2_On.TabIndex = 2;
            this.rb_Option2_On.TabStop = true;
            this.rb_Option2_On.Text = "表示する";
            this.rb_Option2_On.UseVisualStyleBackColor = true;
            // 
            // rb_Option2_Off
            // 
            this.rb_Option2_Off.AutoSize = true;
            this.rb_Option2_Off.Location = new System.Drawing.Point(6, 60);
            this.rb_Option2_Off.Name = "rb_Option2_Off";
            this.rb_Option2_Off.Size = new System.Drawing.Size(76, 16);
            this.rb_Option2_Off.TabIndex = 3;
            this.rb_Option2_Off.Text = "表示しない";
            this.rb_Option2_Off.UseVisualStyleBackColor = true;
            // 
            // cb_title
            // 
            this.cb_title.AutoSize = true;
            this.cb_title.Location = new System.Drawing.Point(23, 73);
            this.cb_title.Name = "cb_title";
            this.cb_title.Size = new System.Drawing.Size(111, 16);
            this.cb_title.TabIndex = 32;
            this.cb_title.Text = "タイトルを表示する";
            this.cb_title.UseVisualStyleBackColor = true;
            // 
            // BT_Danmen
            // 
            this.BT_Danmen.Location = new System.Drawing.Point(478, 12);
            this.BT_Danmen.Name = "BT_Danmen";
            this.BT_Danmen.Size = new System.Drawing.Size(110, 23);
            this.BT_Danmen.TabIndex = 33;
            this.BT_Danmen.Text = "断面情報確認(&D)";
            this.BT_Danmen.UseVisualStyleBackColor = true;
            this.BT_Danmen.Click += new System.EventHandler(this.BT_Danmen_Click);
            // 
            // GBDansuu
            // 
            this.GBDansuu.Controls.Add(this.rb_3Dan);
            this.GBDansuu.Controls.Add(this.rb_4Dan);
            this.GBDansuu.Location = new System.Drawing.Point(478, 41);
            this.GBDansuu.Name = "GBDansuu";
            this.GBDansuu.Size = new System.Drawing.Size(146, 48);
            this.GBDansuu.TabIndex = 34;
            this.GBDansuu.TabStop = false;
            this.GBDansuu.Text = "段数";
            this.GBDansuu.Visible = false;
            // 
            // rb_3Dan
            // 
            this.rb_3Dan.AutoSize = true;
            this.rb_3Dan.Location = new System.Drawing.Point(6, 18);
            this.rb_3Dan.Name = "rb_3Dan";
            this.rb_3Dan.Size = new System.Drawing.Size(41, 16);
            this.rb_3Dan.TabIndex = 2;
            this.rb_3Dan.Text = "3段";
            this.rb_3Dan.UseVisualStyleBackColor = true;
            this.rb_3Dan.CheckedChanged += new System.EventHandler(this.rb_3Dan_CheckedChanged);
            // 
            // rb_4Dan
            // 
            this.rb_4Dan.AutoSize = true;
            this.rb_4Dan.Checked = true;
            this.rb_4Dan.Location = new System.Drawing.Point(78, 18);
            this.rb_4Dan.Name = "rb_4Dan";
            this.rb_4Dan.Size = new System.Drawing.Size(41, 16);
            this.rb_4Dan.TabIndex = 3;
            this.rb_4Dan.TabStop = true;
            this.rb_4Dan.Text = "4段";
            this.rb_4Dan.UseVisualStyleBackColor = true;
            // 
            // GBDrawSCC
            // 
            this.GBDrawSCC.Controls.Add(this.label4);
            this.GBDrawSCC.Controls.Add(this.label1);
            this.GBDrawSCC.Controls.Add(this.nud_BPLBottom_SCC);
            this.GBDrawSCC.Controls.Add(this.nud_BPLTop_SCC);
            this.GBDrawSCC.Controls.Add(this.nud_Bottom_SCC);
            this.GBDrawSCC.Controls.Add(this.cb_BPLBottom_SCC);
            this.GBDrawSCC.Controls.Add(this.cb_BPLTop_SCC);
            this.GBDrawSCC.Controls.Add(this.cb_Bottom_SCC);
            this.GBDrawSCC.Controls.Add(this.cb_Sugata_SCC);
            this.GBDrawSCC.Location = new System.Drawing.Point(478, 250);
            this.GBDrawSCC.Name = "GBDrawSCC";
            this.GBDrawSCC.Size = new System.Drawing.Size(353, 70);
            this.GBDrawSCC.TabIndex = 35;
            this.GBDrawSCC.TabStop = false;
            this.GBDrawSCC.Text = "作図項目";
            this.GBDrawSCC.Visible = false;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(6, 42);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(25, 12);
            this.label4.TabIndex = 41;
            this.label4.Text = "高さ";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(6, 19);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(29, 12);
            this.label1.TabIndex = 40;
            this.label1.Text = "作図";
            // 
            // nud_BPLBottom_SCC
            // 
            this.nud_BPLBottom_SCC.Enabled = false;
            this.nud_BPLBottom_SCC.Location = new System.Drawing.Point(254, 40);
            this.nud_BPLBottom_SCC.Maximum = new decimal(new int[] {
            1000,
            0,
            0,
            0});
            this.nud_BPLBottom_SCC.Name = "nud_BPLBottom_SCC";
            this.nud_BPLBottom_SCC.Size = new System.Drawing.Size(58, 19);
            this.nud_BPLBottom_SCC.TabIndex = 39;
            this.nud_BPLBottom_SCC.Value = new decimal(new int[] {
            60,
            0,
            0,
            0});
            // 
            // nud_BPLTop_SCC
            // 
            this.nud_BPLTop_SCC.Enabled = false;
            this.nud_BPLTop_SCC.Location = new System.Drawing.Point(184, 40);
            this.nud_BPLTop_SCC.Maximum = new decimal(new int[] {
            1000,
            0,
            0,
            0});
            this.nud_BPLTop_SCC.Name = "nud_BPLTop_SCC";
            this.nud_BPLTop_SCC.Size = new System.Drawing.Size(58, 19);
            this.nud_BPLTop_SCC.TabIndex = 38;
            this.nud_BPLTop_SCC.Value = new decimal(new int[] {
            60,
            0,
            0,
            0});
            // 
            // nud_Bottom_SCC
            // 
            this.nud_Bottom_SCC.Enabled = false;
            this.nud_Bottom_SCC.Location = new System.Drawing.Point(114, 40);
            this.nud_Bottom_SCC.Maximum = new decimal(new int[] {
            1000,
            0,
            0,
            0});
            this.nud_Bottom_SCC.Name = "nud_Bottom_SCC";
            this.nud_Bottom_SCC.Size = new System.Drawing.Size(58, 19);
            this.nud_Bottom_SCC.TabIndex = 37;
            this.nud_Bottom_SCC.Value = new decimal(new int[] {
            60,
            0,
            0,
            0});
            // 
            // cb_BPLBottom_SCC
            // 
            this.cb_BPLBottom_SCC.AutoSize = true;
            this.cb_BPLBottom_SCC.Location = new System.Drawing.Point(254, 18);
            this.cb_BPLBottom_SCC.Name = "cb_BPLBottom_SCC";
            this.cb_BPLBottom_SCC.Size = new System.Drawing.Size(71, 16);
            this.cb_BPLBottom_SCC.TabIndex = 36;
            this.cb_BPLBottom_SCC.Text = "B.PL下部";
            this.cb_BPLBottom_SCC.UseVisualStyleBackColor = true;
            this.cb_BPLBottom_SCC.CheckedChanged += new System.EventHandler(this.Cb_SCC_CheckedChanged);
            // 
            // cb_BPLTop_SCC
            // 
            this.cb_BPLTop_SCC.AutoSize = true;
            this.cb_BPLTop_SCC.Location = new System.Drawing.Point(184, 18);
            this.cb_BPLTop_SCC.Name = "cb_BPLTop_SCC";
            this.cb_BPLTop_SCC.Size = new System.Drawing.Size(71, 16);
            this.cb_BPLTop_SCC.TabIndex = 35;
            this.cb_BPLTop_SCC.Text = "B.PL上部";
            this.cb_BPLTop_SCC.UseVisualStyleBackColor = true;
            this.cb_BPLTop_SCC.CheckedChanged += new System.EventHandler(this.Cb_SCC_CheckedChanged);
            // 
            // cb_Bottom_SCC
            // 
            this.cb_Bottom_SCC.AutoSize = true;
            this.cb_Bottom_SCC.Location = new System.Drawing.Point(114, 18);
            this.cb_Bottom_SCC.Name = "cb_Bottom_SCC";
            this.cb_Bottom_SCC.Size = new System.Drawing.Size(48, 16);
            this.cb_Bottom_SCC.TabIndex = 34;
            this.cb_Bottom_SCC.Text = "柱脚";
            this.cb_Bottom_SCC.UseVisualStyleBackColor = true;
            this.cb_Bottom_SCC.CheckedChanged += new System.EventHandler(this.Cb_SCC_CheckedChanged);
            // 
            // cb_Sugata_SCC
            // 
            this.cb_Sugata_SCC.AutoSize = true;
            this.cb_Sugata_SCC.Location = new System.Drawing.Point(60, 18);
            this.cb_Sugata_SCC.Name = "cb_Sugata_SCC";
            this.cb_Sugata_SCC.Size = new System.Drawing.Size(48, 16);
            this.cb_Sugata_SCC.TabIndex = 33;
            this.cb_Sugata_SCC.Text = "姿絵";
            this.cb_Sugata_SCC.UseVisualStyleBackColor = true;
            this.cb_Sugata_SCC.CheckedChanged += new System.EventHandler(this.cb_Sugata_SCC_CheckedChanged);
            // 
            // DetailSetteiForm2
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(919, 452);
            this.Controls.Add(this.GBDrawSCC);
            this.Controls.Add(this.GBDansuu);
            this.Controls.Add(this.BT_Danmen);
            this.Controls.Add(this.cb_title);
            this.Controls.Add(this.GBYoko4);
            this.Controls.Add(this.GBYoko3);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.BT_Cancel);
            this.Controls.Add(this.BT_OK);
            this.Controls.Add(this.GBTate1);
            this.Controls.Add(this.DGV_List);
            this.Controls.Add(this.GBYoko2);
            this.Controls.Add(this.GBYoko1);
            this.Controls.Add(this.GBTate2);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(200, 300);
            this.Name = "DetailSetteiForm2";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "詳細設定";
            this.Load += new System.EventHandler(this.DetailSetteiForm_Load);
            this.GBTate1.ResumeLayout(false);
            this.GBTate1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DGV_List)).EndInit();
            this.GBYoko2.ResumeLayout(false);
            this.GBYoko2.PerformLayout();
            this.GBYoko1.ResumeLayout(false);
            this.GBYoko1.PerformLayout();
            this.GBTate2.ResumeLayout(false);
            this.GBTate2.PerformLayout();
            this.contextMenuStrip1.ResumeLayout(false);
            this.contextMenuStrip2.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.GBYoko3.ResumeLayout(false);
            this.GBYoko3.PerformLayout();
            this.GBYoko4.ResumeLayout(false);
            this.GBYoko4.PerformLayout();
            this.GBDansuu.ResumeLayout(false);
            this.GBDansuu.PerformLayout();
            this.GBDrawSCC.ResumeLayout(false);
            this.GBDrawSCC.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPLBottom_SCC)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_BPLTop_SCC)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.nud_Bottom_SCC)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
        private System.Windows.Forms.Button BT_Cancel;
        private System.Windows.Forms.Button BT_OK;
        private System.Windows.Forms.GroupBox GBTate1;
        private System.Windows.Forms.RadioButton rb_Sunpou_Rate_R;
        private System.Windows.Forms.RadioButton rb_Sunpou_mm_R;
        private System.Windows.Forms.DataGridView DGV_List;
        private System.Windows.Forms.GroupBox GBYoko2;
        private System.Windows.Forms.GroupBox GBYoko1;
        private System.Windows.Forms.RadioButton rb_Sunpou_Rate_C;
        private System.Windows.Forms.RadioButton rb_Sunpou_mm_C;
        private System.Windows.Forms.GroupBox GBTate2;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem TSMI_Rows_Add_U;
        private System.Windows.Forms.ToolStripMenuItem TSMI_Rows_Add_D;
        private System.Windows.Forms.ToolStripMenuItem TSMI_Rows_Del;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip2;
        private System.Windows.Forms.ToolStripMenuItem TSMI_Column_Add_R;
        private System.Windows.Forms.ToolStripMenuItem TSMI_Column_Add_L;
        private System.Windows.Forms.ToolStripMenuItem TSMI_Column_Del;
        private System.Windows.Forms.Label lb_Name;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label lb_Width1;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Label lb_Height1;
        private System.Windows.Forms.Label lb_Height_Enable;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label lb_Height2;
        private System.Windows.Forms.Label lb_Height_Total;
        private System.Windows.Forms.Label lb_Width_Enable;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label lb_Width2;
        private System.Windows.Forms.Label lb_Width_Total;
        private System.Windows.Forms.GroupBox GBYoko3;
        private System.Windows.Forms.GroupBox GBYoko4;
        private System.Windows.Forms.RadioButton rb_Option1_On;
        private System.Windows.Forms.RadioButton rb_Option1_Off;
        private System.Windows.Forms.RadioButton rb_Option2_On;
        private System.Windows.Forms.RadioButton rb_Option2_Off;
        private System.Windows.Forms.CheckBox cb_title;
        private System.Windows.Forms.Button BT_Danmen;
        private System.Windows.Forms.GroupBox GBDansuu;
        private System.Windows.Forms.RadioButton rb_3Dan;
        private System.Windows.Forms.RadioButton rb_4Dan;
        private System.Windows.Forms.GroupBox GBDrawSCC;
        private System.Windows.Forms.CheckBox cb_Bottom_SCC;
        private System.Windows.Forms.CheckBox cb_Sugata_SCC;
        private System.Windows.Forms.CheckBox cb_BPLBottom_SCC;
        private System.Windows.Forms.CheckBox cb_BPLTop_SCC;
        private System.Windows.Forms.NumericUpDown nud_BPLBottom_SCC;
        private System.Windows.Forms.NumericUpDown nud_BPLTop_SCC;
        private System.Windows.Forms.NumericUpDown nud_Bottom_SCC;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label1;
    }
}
