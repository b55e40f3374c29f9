/*
 * Shows a one-column grid dialog for viewing and editing the common drawing settings kept in
 * Common.DrawSetting_Common, one setting per row, with the setting name in the row header. The
 * constructor builds the controls and stores the mode. Init then calls InitSetParameter for the
 * title, row counts, headers and current values, builds combo-box cells from fixed choices,
 * installed fonts, Common.LineStyles and Common.FillPatterns, places them on rows, and sizes the
 * form to the row count. SCNPData.OptionFlag3 inserts extra rows, giving 33 rows instead of 29.
 * ButtonDec_Click reads the rows back with a running row counter in the same order
 * InitSetParameter wrote them, so the two methods must change together. Cell clicks open combo
 * drop-downs at once, and two further buttons open a font-size dialog and an option dialog.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace SectionListCommand
{
    public class ZumenSettingForm : System.Windows.Forms.Form
    {
        //'配列の確定用です
        int md = 0;
        /// <summary>
        /// md is the constructor's mode: Init uses it to choose the digit positions given to
        /// ColumnChars, the row-header width, the form width and which combo cells go on the rows.
        /// nm keeps the constructor's second argument as given.
        /// </summary>
        int nm = 0;

        private System.ComponentModel.IContainer components;
        internal System.Windows.Forms.Button ButtonClo;
        internal System.Windows.Forms.Button ButtonDec;
        internal System.Windows.Forms.Panel pan1;
        /// <summary>
        /// DataGridViewPlus grid that holds every setting row. Init attaches the grid's own editing
        /// handlers to it and passes it the per-position ColumnChars array.
        /// </summary>
        internal DataGridViewPlus DGV1;
        internal System.Windows.Forms.Button ButtonFont;
        internal System.Windows.Forms.Button ButtonOp;

        /// <summary>
        /// Creates the dialog for a given mode. Nothing is shown here; the caller displays the form
        /// and disposes of it.
        /// </summary>
        public ZumenSettingForm(int mode, int name)
        {
            // Runs first because Init reads and resizes DGV1, pan1 and the buttons, and all of
            // these are created here.
            InitializeComponent();
            // Both values are stored before Init runs, because Init branches on md.
            this.md = mode;
            this.nm = name;
            Init();
        }
        private void Init()
        {
            // Routes the grid's editing-control and end-edit events to handlers on
            // DataGridViewPlus itself, so per-cell input handling stays inside the grid class and
            // not in this form.
            this.DGV1.EditingControlShowing += new DataGridViewEditingControlShowingEventHandler(this.DGV1.DataGridViewPlus_EditingControlShowing);
            this.DGV1.CellEndEdit += new DataGridViewCellEventHandler(this.DGV1.DataGridViewPlus_CellEndEdit);

            // The font-size button is shown and enabled only when Common.TestDevFlg is true.
            // Otherwise it is both hidden and disabled, so it cannot be reached by keyboard
            // either.
            if (Common.TestDevFlg == true)
            {
                this.ButtonFont.Visible = true;
                this.ButtonFont.Enabled = true;
            }
            else
            {
                this.ButtonFont.Visible = false;
                this.ButtonFont.Enabled = false;
            }

            //'オプションなら、ボタンを下げます
            if (SCNPData.OptionFlag3 == true)
            {
                // With OptionFlag3 all four bottom buttons are moved down 5 pixels together, so
                // they keep the same positions relative to each other.
                this.ButtonDec.Top = this.ButtonDec.Top + 5;
                this.ButtonClo.Top = this.ButtonClo.Top + 5;
                this.ButtonFont.Top = this.ButtonFont.Top + 5;
                this.ButtonOp.Top = this.ButtonOp.Top + 5;
            }

            // The option button exists only for OptionFlag3. Its visibility follows the flag
            // directly.
            this.ButtonOp.Visible = SCNPData.OptionFlag3;

            //'リスト書式の変数
            string[] dupfmt = new string[50];
            // Builds a 50-entry array in which each marked 1-based position holds the digit string
            // and every other position holds an empty string. For mode 1 with OptionFlag3,
            // hyojiCnt+houhouCnt is 19+10=29, so positions 30 to 33 are the same numbers as the
            // four numeric rows that InitSetParameter places after them. Without the flag the sum
            // is 17+8=25, which gives positions 26 to 29.
            if (md == 1)
            {
                if (SCNPData.OptionFlag3 == true)
                {
                    for (int i = 0; i < 50; i++)
                    {
                        if (i + 1 == 30 || i + 1 == 31 || i + 1 == 32 || i + 1 == 33) dupfmt[i] = "0123456789";
                        else dupfmt[i] = "";
                    }
                }
                else
                {
                    for (int i = 0; i < 50; i++)
                    {
                        if (i + 1 == 26 || i + 1 == 27 || i + 1 == 28 || i + 1 == 29) dupfmt[i] = "0123456789";
                        else dupfmt[i] = "";
                    }
                }
            }
            else if (md == 2)
            {
                for (int i = 0; i < 50; i++)
                {
                    // Modes 2 to 10 each mark a fixed block of positions that does not depend on
                    // OptionFlag3. Here the block runs from 12 to 21.
                    if (i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16 || i + 1 == 17 || i + 1 == 18 || i + 1 == 19 || i + 1 == 20 || i + 1 == 21) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 3)
            {
                for (int i = 0; i < 50; i++)
                {
                    // Modes 3 and 4 mark positions 12 to 22, which is one more position than mode
                    // 2.
                    if (i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16 || i + 1 == 17 || i + 1 == 18 || i + 1 == 19 || i + 1 == 20 || i + 1 == 21 || i + 1 == 22) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 4)
            {
                for (int i = 0; i < 50; i++)
                {
                    if (i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16 || i + 1 == 17 || i + 1 == 18 || i + 1 == 19 || i + 1 == 20 || i + 1 == 21 || i + 1 == 22) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 5)
            {
                for (int i = 0; i < 50; i++)
                {
                    // Modes 5, 7 and 9 mark positions 9 to 18, mode 6 marks 9 to 19, and mode 8
                    // marks 8 to 16.
                    if (i + 1 == 9 || i + 1 == 10 || i + 1 == 11 || i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16 || i + 1 == 17 || i + 1 == 18) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 6)
            {
                for (int i = 0; i < 50; i++)
                {
                    if (i + 1 == 9 || i + 1 == 10 || i + 1 == 11 || i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16 || i + 1 == 17 || i + 1 == 18 || i + 1 == 19) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 7)
            {
                for (int i = 0; i < 50; i++)
                {
                    if (i + 1 == 9 || i + 1 == 10 || i + 1 == 11 || i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16 || i + 1 == 17 || i + 1 == 18) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 8)
            {
                for (int i = 0; i < 50; i++)
                {
                    if (i + 1 == 8 || i + 1 == 9 || i + 1 == 10 || i + 1 == 11 || i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 9)
            {
                for (int i = 0; i < 50; i++)
                {
                    if (i + 1 == 9 || i + 1 == 10 || i + 1 == 11 || i + 1 == 12 || i + 1 == 13 || i + 1 == 14 || i + 1 == 15 || i + 1 == 16 || i + 1 == 17 || i + 1 == 18) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }
            else if (md == 10)
            {
                for (int i = 0; i < 50; i++)
                {
                    // Mode 10 marks positions 1 to 11, because i+1 is never below 1.
                    if (i + 1 == 0 || i + 1 == 1 || i + 1 == 2 || i + 1 == 3 || i + 1 == 4 || i + 1 == 5 || i + 1 == 6 || i + 1 == 7 || i + 1 == 8 || i + 1 == 9 || i + 1 == 10 || i + 1 == 11) dupfmt[i] = "0123456789";
                    else dupfmt[i] = "";
                }
            }

            // If md matches none of the branches above, all 50 entries stay null before the array
            // is handed to the grid.
            this.DGV1.ColumnChars = dupfmt;
            string myTitle = "";
            int rC = 1;
            int cC = 1;
            string[] dummyHeader1 = new string[1];
            string[] dummyHeader2 = new string[1];
            string[] dummyText = new string[1];

            int hyojiCnt = 0;
            int houhouCnt = 0;
            int wakuCnt = 0;
            int sunpoCnt = 0;
            int areaCnt = 0;
            // InitSetParameter replaces each ref argument. The one-element arrays above are only
            // placeholders and are reallocated there to rC+1 entries.
            InitSetParameter(ref myTitle, ref rC, ref cC, ref hyojiCnt, ref areaCnt, ref houhouCnt, ref wakuCnt, ref sunpoCnt, ref dummyHeader1, ref dummyHeader2, ref dummyText);

            //'入力欄を変更します

            // ' コンボボックスのキャッシュセルを作成
            var cb_cell_hyoji_kyotu_1 = new DataGridViewComboBoxCell();
            // Each row gets its own cell object, because a DataGridView cell instance can occupy
            // only one grid position at a time. That is why identical choice lists are built many
            // times over.
            var cb_cell_hyoji_kyotu_2 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_3 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_4 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_5 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_6 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_7 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_8 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_9 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_10 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_11 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_12 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_13 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_kyotu_14 = new DataGridViewComboBoxCell();

            var cb_cell_hyoji_kyotu_col_1 = new DataGridViewComboBoxCell();

            var cb_cell_hyoji_waku_1 = new DataGridViewComboBoxCell();
            var cb_cell_hyoji_waku_6 = new DataGridViewComboBoxCell();

            var ComboBoxCell_FontName = new DataGridViewComboBoxCell();
            
            var ComboBoxCell_LineType1 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType2 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType3 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType4 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType5 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType6 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType7 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType8 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType9 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType10 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType11 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType12 = new DataGridViewComboBoxCell();
            var ComboBoxCell_LineType13 = new DataGridViewComboBoxCell();

            var ComboBoxCell_Hatch1 = new DataGridViewComboBoxCell();
            var ComboBoxCell_Hatch2 = new DataGridViewComboBoxCell();
            var ComboBoxCell_Hatch3 = new DataGridViewComboBoxCell();

            var cb_RebarStrength = new DataGridViewComboBoxCell();

            // ' 共通項目の設定用項目を追加
            cb_cell_hyoji_kyotu_1.Items.Add("表示する");
            // These display texts are the exact strings that ButtonDec_Click compares with "表示する".
            // Any other value, including an empty cell, is read back as false.
            cb_cell_hyoji_kyotu_1.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_2.Items.Add("表示する");
            cb_cell_hyoji_kyotu_2.Items.Add("表示しない");

            cb_cell_hyoji_kyotu_3.Items.Add("表示する");
            cb_cell_hyoji_kyotu_3.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_4.Items.Add("表示する");
            cb_cell_hyoji_kyotu_4.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_5.Items.Add("表示する");
            cb_cell_hyoji_kyotu_5.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_6.Items.Add("表示する");
            cb_cell_hyoji_kyotu_6.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_7.Items.Add("表示する");
            cb_cell_hyoji_kyotu_7.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_8.Items.Add("表示する");
            cb_cell_hyoji_kyotu_8.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_9.Items.Add("表示する");
            cb_cell_hyoji_kyotu_9.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_10.Items.Add("表示する");
            cb_cell_hyoji_kyotu_10.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_11.Items.Add("表示する");
            cb_cell_hyoji_kyotu_11.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_12.Items.Add("表示する");
            cb_cell_hyoji_kyotu_12.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_13.Items.Add("表示する");
            cb_cell_hyoji_kyotu_13.Items.Add("表示しない");
            cb_cell_hyoji_kyotu_14.Items.Add("表示する");
            cb_cell_hyoji_kyotu_14.Items.Add("表示しない");

            cb_cell_hyoji_kyotu_col_1.Items.Add("指定する");
            cb_cell_hyoji_kyotu_col_1.Items.Add("指定しない");

            // The first entry is the automatic choice. The loop below adds the numbers 1 to 20 as
            // text after it.
            cb_cell_hyoji_waku_1.Items.Add("自動");

            cb_cell_hyoji_waku_6.Items.Add("表示する");
            cb_cell_hyoji_waku_6.Items.Add("表示しない");
            // This cell offers a third choice beyond show and hide. It is used only on row 4 in
            // mode 5.
            cb_cell_hyoji_waku_6.Items.Add("枠のみ作図");

            cb_RebarStrength.Items.Add("表示する");
            cb_RebarStrength.Items.Add("表示しない");

            for (int xx = 1; xx <= 20; xx++)
            {
                cb_cell_hyoji_waku_1.Items.Add(xx.ToString());
            }

            // Lists the name of every font family installed on the machine, so the saved font must
            // be one of these names to appear in the list.
            foreach (var font in System.Drawing.FontFamily.Families)
            {
                ComboBoxCell_FontName.Items.Add(font.Name);
            }

            // Every line-type cell receives the same names from Common.LineStyles, in the same
            // order. The thirteenth cell is filled only under OptionFlag3, because only that
            // layout places it on a row.
            for (int xx = 0; xx <= (Common.LineStyles.Count - 1); xx++)
            {
                ComboBoxCell_LineType1.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType2.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType3.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType4.Items.Add(Common.LineStyles[xx].Name);

                ComboBoxCell_LineType5.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType6.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType7.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType8.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType9.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType10.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType11.Items.Add(Common.LineStyles[xx].Name);
                ComboBoxCell_LineType12.Items.Add(Common.LineStyles[xx].Name);
                if (SCNPData.OptionFlag3 == true) { ComboBoxCell_LineType13.Items.Add(Common.LineStyles[xx].Name); }

            }

            // The three hatch cells list the names from Common.FillPatterns in order.
            for (int xx = 0; xx <= (Common.FillPatterns.Count - 1); xx++)
            {
                ComboBoxCell_Hatch1.Items.Add(Common.FillPatterns[xx].Name);
                ComboBoxCell_Hatch2.Items.Add(Common.FillPatterns[xx].Name);
                ComboBoxCell_Hatch3.Items.Add(Common.FillPatterns[xx].Name);
            }

            // The grid is fixed in shape: one column, no column headers, no user resizing and no
            // new-row line. RowCount comes from InitSetParameter: 33 with OptionFlag3, 29 without.
            this.DGV1.AllowUserToResizeRows = false;
            this.DGV1.AllowUserToResizeColumns = false;
            this.DGV1.ColumnHeadersVisible = false;
            this.DGV1.AllowUserToAddRows = false;
            DGV1.RowCount = rC;
            DGV1.ColumnCount = 1;

            // Row headers are 200 pixels wide for mode 1 and 160 for modes 2 to 12. Any other mode
            // keeps the grid's default width.
            if (md == 1) DGV1.RowHeadersWidth = 200;
            else if (md == 2 || md == 3 || md == 4 || md == 5 || md == 6 || md == 7 || md == 8 || md == 9 || md == 10 || md == 11 || md == 12) DGV1.RowHeadersWidth = 160;

            // The panel's designer height is 163, so this is 0 unless the panel height has changed
            // since InitializeComponent. Any such difference is carried into the form height
            // below.
            int pan1_height = this.pan1.Height - 163;
            // Row height 21 matches RowTemplate.Height set in InitializeComponent. For example, 33
            // rows give a grid 696 pixels tall and a panel 693 pixels tall.
            this.DGV1.Height = (DGV1.RowCount * 21) + 3;
            this.pan1.Height = DGV1.RowCount * 21;

            this.Text = myTitle;
            // The form height uses 20 per row plus 120 for the title bar and buttons. For 33 rows
            // this is 33*20+120 = 780, plus pan1_height.
            this.Height = (DGV1.RowCount * (20) + 120) + pan1_height;
            // The width is the header width plus 40 per column plus 100. For mode 1 with one
            // column this is 200+40+100 = 340, before the panel adjustment below.
            this.Width = DGV1.RowHeadersWidth + (DGV1.ColumnCount * 40) + 100;

            int panel_width = 0;
            // Adds the gap between a target panel width and the current panel width: 320 for mode
            // 1 and 260 for other modes. The result is negative when the panel is wider than the
            // target.
            if (this.md == 1) panel_width = 320 - this.pan1.Width;
            else panel_width = 260 - this.pan1.Width;
            this.Width = this.Width + panel_width;

            // The height may grow by up to 50 pixels, and the width may not exceed 400. The
            // minimum size is the size computed above.
            this.MaximumSize = new System.Drawing.Size(400, this.Height + 50);
            this.MinimumSize = new System.Drawing.Size(this.Width, this.Height);

            // Row header text is centred, and the value cells are left-aligned.
            for (int i = 0; i <= (DGV1.RowCount - 1); i++)
            {
                DGV1.Rows[i].HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
            }
            for (int n1 = 0; n1 <= (DGV1.RowCount - 1); n1++)
            {
                for (int m1 = 0; m1 <= (DGV1.ColumnCount - 1); m1++)
                {
                    DGV1.Rows[n1].Cells[m1].Style.Alignment = DataGridViewContentAlignment.MiddleLeft;
                }
            }

            //*** 入力欄のセルをComboBoxにします。
            for (int rw = 0; rw <= (hyojiCnt - 1); rw++)
            {
                // Mode 1 layout: rows 0 and 1 are show/hide choices, row 2 is the font, and rows 3
                // to 14 are line types 1 to 12. The later rows shift by one under OptionFlag3,
                // because line type 13 takes row 15.
                if (md == 1)
                {
                    switch (rw)
                    {
                        //' 共通
                        case 0:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_1;
                            break;
                        case 1:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_2;
                            break;

                        case 2:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_FontName;
                            break;

                        case 3:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType1;
                            break;

                        case 4:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType2;
                            break;

                        case 5:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType3;
                            break;

                        case 6:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType4;
                            break;

                        case 7:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType5;
                            break;

                        case 8:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType6;
                            break;

                        case 9:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType7;
                            break;

                        case 10:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType8;
                            break;

                        case 11:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType9;
                            break;

                        case 12:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType10;
                            break;

                        case 13:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType11;
                            break;

                        case 14:
                            DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType12;
                            break;

                        case 15:
                            // With OptionFlag3, rows 15 to 18 are line type 13, hatch 1, hatch 2
                            // and material strength. Without the flag, hyojiCnt is 17, so the loop
                            // stops at row 16 after hatch 1 and hatch 2.
                            if (SCNPData.OptionFlag3 == true) DGV1.Rows[rw].Cells[0] = ComboBoxCell_LineType13;
                            else DGV1.Rows[rw].Cells[0] = ComboBoxCell_Hatch1;
                            break;

                        case 16:
                            if (SCNPData.OptionFlag3 == true) DGV1.Rows[rw].Cells[0] = ComboBoxCell_Hatch1;
                            else DGV1.Rows[rw].Cells[0] = ComboBoxCell_Hatch2;
                            break;

                        case 17:
                            if (SCNPData.OptionFlag3 == true) DGV1.Rows[rw].Cells[0] = ComboBoxCell_Hatch2;
                            else DGV1.Rows[rw].Cells[0] = ComboBoxCell_Hatch3;
                            break;

                        case 18:
                            // Row 18 gets a combo cell only with OptionFlag3. The empty branch
                            // leaves it as a plain text cell.
                            if (SCNPData.OptionFlag3 == false) { }
                            else DGV1.Rows[rw].Cells[0] = cb_RebarStrength;
                            break;
                    }
                }
                else
                {
                    // Modes other than 1 give rows 0 to 10 show/hide cells. Rows from hyojiCnt
                    // onward keep their default text cells unless a later block replaces them.
                    switch (rw)
                    {
                        //' 共通
                        case 0:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_1;
                            break;
                        case 1:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_2;
                            break;
                        case 2:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_3;
                            break;

                        case 3:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_4;
                            break;

                        case 4:
                            // Mode 5 uses the three-choice cell on row 4 in place of the plain
                            // show/hide cell.
                            if (this.md == 5)
                            {
                                DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_waku_6;
                            }
                            else
                            {
                                DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_5;
                            }

                            break;

                        case 5:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_6;
                            break;

                        case 6:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_7;
                            break;

                        case 7:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_8;
                            break;

                        case 8:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_9;
                            break;

                        case 9:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_10;
                            break;

                        case 10:
                            DGV1.Rows[rw].Cells[0] = cb_cell_hyoji_kyotu_11;
                            break;
                    }

                }
            }
            //' 方法のセルを作り、ComboBoxにする
            for (int rw = 0; rw <= (areaCnt - 1); rw++)
            {
                // Runs only when areaCnt is above 0, and then places the designation cell on the
                // first row after the display rows. InitSetParameter sets areaCnt to 0, so this
                // loop does not iterate.
                if (rw == 0)
                {
                    DGV1.Rows[hyojiCnt].Cells[0] = cb_cell_hyoji_kyotu_col_1;
                }
            }
            // For modes 2 to 10, the first row after the display and area rows gets the
            // automatic-or-number cell. With OptionFlag3 and areaCnt 0, that is row 19.
            if (houhouCnt != 0)
            {
                //' 図面枠
                if ((md == 2) || (md == 3) || (md == 4) || (md == 5) || (md == 6) || (md == 7) || (md == 8) || (md == 9) || (md == 10))
                {
                    DGV1.Rows[(hyojiCnt + areaCnt)].Cells[0] = cb_cell_hyoji_waku_1;
                }
            }

            //' 摘要欄
            if (sunpoCnt != 0)
            {
                // Targets rows 2 to 5 past the display, area, method and frame blocks.
                // InitSetParameter sets sunpoCnt to 0, so this block is skipped.
                DGV1.Rows[(hyojiCnt + areaCnt + houhouCnt + wakuCnt + 2)].Cells[0] = cb_cell_hyoji_kyotu_11;
                DGV1.Rows[(hyojiCnt + areaCnt + houhouCnt + wakuCnt + 3)].Cells[0] = cb_cell_hyoji_kyotu_12;
                DGV1.Rows[(hyojiCnt + areaCnt + houhouCnt + wakuCnt + 4)].Cells[0] = cb_cell_hyoji_kyotu_13;
                DGV1.Rows[(hyojiCnt + areaCnt + houhouCnt + wakuCnt + 5)].Cells[0] = cb_cell_hyoji_kyotu_14;
            }



            // The header and value arrays are 1-based, so row rw reads entry rw+1. Index 0 is
            // never shown.
            for (int rw = 0; rw <= (DGV1.RowCount - 1); rw++)
            {
                DGV1.Rows[rw].HeaderCell.Value = dummyHeader2[rw + 1];
            }

            for (int rw = 0; rw <= (DGV1.RowCount - 1); rw++)
            {
                // Entries that InitSetParameter never filled stay null here. ButtonDec_Click turns
                // null cell values into empty strings before reading them.
                DGV1.Rows[rw].Cells[0].Value = dummyText[rw + 1];
            }

        }


        private void meth1()
        {
            // Sets every column to an equal share of 260 pixels using integer division; for
            // example, 3 columns get 86 each. The outer loop only repeats the same assignment, and
            // it does nothing when the grid has fewer than 2 rows.
            for (int i = 0; i <= (DGV1.RowCount - 2); i++)
            {
                for (int n1 = 0; n1 <= (DGV1.ColumnCount - 1); n1++)
                {
                    DGV1.Columns[n1].Width = 260 / DGV1.ColumnCount;
                }
            }
        }


        /// <summary>
        /// Sets the fixed title and row counts, allocates the 1-based header and value arrays, and
        /// fills them from Common.DrawSetting_Common. The row order here must match the order
        /// ButtonDec_Click reads back. The method never uses md, so every mode gets the same row
        /// set.
        /// </summary>
        private void InitSetParameter(ref string myTitle,
            ref int rC, ref int cC,
            ref int hyojiCnt,
            ref int areaCnt,
            ref int houhouCnt,
            ref int wakuCnt,
            ref int sunpoCnt,
            ref string[] dummyHeader1,
            ref string[] dummyHeader2,
            ref string[] dummyText)
        {
            myTitle = "共通設定";

            // OptionFlag3 adds two display rows (line type 13 and material strength, in place of
            // the third hatch) and two steel-kind rows, giving 19+10+4 = 33 rows instead of 17+8+4
            // = 29.
            if (SCNPData.OptionFlag3 == true) { hyojiCnt = 19; }
            else { hyojiCnt = 17; }

            areaCnt = 0;

            if (SCNPData.OptionFlag3 == true) { houhouCnt = 10; }
            else { houhouCnt = 8; }

            wakuCnt = 4;
            sunpoCnt = 0;
            rC = (((hyojiCnt + houhouCnt) + wakuCnt) + sunpoCnt);
            cC = 1;

            // Arrays are sized rC+1 so that indices 1 to rC line up with grid rows 0 to rC−1.
            dummyHeader1 = new string[rC + 1];
            dummyHeader2 = new string[rC + 1];
            dummyText = new string[rC + 1];

            //'見出しを作る
            dummyHeader2[1] = "タイトル表示";
            dummyHeader2[2] = "帯筋・あばら筋のツメ表示";
            dummyHeader2[3] = "文字フォント";
            dummyHeader2[4] = "線種1(躯体)";
            dummyHeader2[5] = "線種2(主筋、腹筋)";
            dummyHeader2[6] = "線種3(幅止め筋)";
            dummyHeader2[7] = "線種4(帯筋、あばら筋)";
            dummyHeader2[8] = "線種5(鉄骨柱の姿線)";
            dummyHeader2[9] = "線種6(現場溶接継手の線)";
            dummyHeader2[10] = "線種7(レベル)";
            dummyHeader2[11] = "線種8(断面枠罫線 太)";
            dummyHeader2[12] = "線種9(断面枠罫線 細)";
            dummyHeader2[13] = "線種10(継手表区切り線)";
            dummyHeader2[14] = "線種11(鋼材種別)";
            dummyHeader2[15] = "線種12(鉄骨梁断面用寸法線)";
            // With OptionFlag3, entries 16 to 19 hold line type 13, two hatches and the strength
            // flag. Without it, entries 16 to 18 name three hatches, but entry 18 is hyojiCnt+1
            // and is replaced below.
            if (SCNPData.OptionFlag3 == true)
            {
                dummyHeader2[16] = "線種13(サブフープ)";
                dummyHeader2[17] = "ハッチング1(CFT 断面枠)";
                dummyHeader2[18] = "ハッチング2(CFT 寸法枠)";
                dummyHeader2[19] = "材料強度の表示";
            }
            else
            {
                dummyHeader2[16] = "ハッチング1(CFT 断面枠)";
                dummyHeader2[17] = "ハッチング2(CFT 寸法枠)";
                dummyHeader2[18] = "ハッチング3(捨てコン)";
            }

            // The method block begins after the display block: two prefix-text rows and then the
            // steel-kind symbol rows. OptionFlag3 adds the triangle and double-triangle shapes.
            if (SCNPData.OptionFlag3 == true)
            {
                dummyHeader2[hyojiCnt + 1] = "頭文字(文字)";
                dummyHeader2[hyojiCnt + 2] = "頭文字(寸法)";
                dummyHeader2[hyojiCnt + 3] = "鉄骨材種 丸";
                dummyHeader2[hyojiCnt + 4] = "鉄骨材種 三角";
                dummyHeader2[hyojiCnt + 5] = "鉄骨材種 四角";
                dummyHeader2[hyojiCnt + 6] = "鉄骨材種 ダイヤ";
                dummyHeader2[hyojiCnt + 7] = "鉄骨材種 二重丸";
                dummyHeader2[hyojiCnt + 8] = "鉄骨材種 二重三角";
                dummyHeader2[hyojiCnt + 9] = "鉄骨材種 二重四角";
                dummyHeader2[hyojiCnt + 10] = "鉄骨材種 二重ダイヤ";
            }
            else
            {
                dummyHeader2[hyojiCnt + 1] = "頭文字(文字)";
                dummyHeader2[hyojiCnt + 2] = "頭文字(寸法)";
                dummyHeader2[hyojiCnt + 3] = "鉄骨材種 丸";
                dummyHeader2[hyojiCnt + 4] = "鉄骨材種 四角";
                dummyHeader2[hyojiCnt + 5] = "鉄骨材種 ダイヤ";
                dummyHeader2[hyojiCnt + 6] = "鉄骨材種 二重丸";
                dummyHeader2[hyojiCnt + 7] = "鉄骨材種 二重四角";
                dummyHeader2[hyojiCnt + 8] = "鉄骨材種 二重ダイヤ";
            }

            // The four numeric rows come last, after the display and method blocks. These are the
            // positions marked with the digit string for mode 1.
            dummyHeader2[hyojiCnt + houhouCnt + 1] = "図面枠とタイトルのアキ[mm]";
            dummyHeader2[hyojiCnt + houhouCnt + 2] = "図面枠と縮尺のアキ[mm]";
            dummyHeader2[hyojiCnt + houhouCnt + 3] = "寸法線どうしの間隔[mm]";
            dummyHeader2[hyojiCnt + houhouCnt + 4] = "シート番号の開始番号";


            //'初期値を入れる
            if (Common.DrawSetting_Common.Title == true) { dummyText[1] = "表示する"; }
            else { dummyText[1] = "表示しない"; }

            // Boolean settings are shown as the show/hide texts so they match the combo choices.
            // Other settings are copied as stored strings.
            if (Common.DrawSetting_Common.Hoop_STP_Tsume == true) { dummyText[2] = "表示する"; }
            else { dummyText[2] = "表示しない"; }

            dummyText[3] = Common.DrawSetting_Common.font;

            dummyText[4] = Common.DrawSetting_Common.LineKind1;
            dummyText[5] = Common.DrawSetting_Common.LineKind2;
            dummyText[6] = Common.DrawSetting_Common.LineKind3;
            dummyText[7] = Common.DrawSetting_Common.LineKind4;
            dummyText[8] = Common.DrawSetting_Common.LineKind5;
            dummyText[9] = Common.DrawSetting_Common.LineKind6;
            dummyText[10] = Common.DrawSetting_Common.LineKind7;
            dummyText[11] = Common.DrawSetting_Common.LineKind8;
            dummyText[12] = Common.DrawSetting_Common.LineKind9;
            dummyText[13] = Common.DrawSetting_Common.LineKind10;
            dummyText[14] = Common.DrawSetting_Common.LineKind11;
            dummyText[15] = Common.DrawSetting_Common.LineKind12;
            // Without OptionFlag3 only two hatch values are loaded, so the third hatch row has no
            // stored value and starts empty.
            if (SCNPData.OptionFlag3 == true)
            {
                dummyText[16] = Common.DrawSetting_Common.LineKind13;
                dummyText[17] = Common.DrawSetting_Common.Hatch1;
                dummyText[18] = Common.DrawSetting_Common.Hatch2;

                if (Common.DrawSetting_Common.DispSteelKind == true)
                {
                    dummyText[19] = "表示する";
                }
                else
                {
                    dummyText[19] = "表示しない";
                }
            }
            else
            {
                dummyText[16] = Common.DrawSetting_Common.Hatch1;
                dummyText[17] = Common.DrawSetting_Common.Hatch2;
            }



            // Under OptionFlag3 the rows go circle, triangle, square, diamond, double circle,
            // double triangle, double square, double diamond. This maps to SKind1, 7, 2, 3, 4, 8,
            // 5, 6, so the SKind number does not follow the row order.
            if (SCNPData.OptionFlag3 == true)
            {
                dummyText[hyojiCnt + 1] = Common.DrawSetting_Common.KeyString_Text;
                dummyText[hyojiCnt + 2] = Common.DrawSetting_Common.KeyString_Dimension;

                dummyText[hyojiCnt + 3] = Common.DrawSetting_Common.SKind1;
                dummyText[hyojiCnt + 4] = Common.DrawSetting_Common.SKind7;
                dummyText[hyojiCnt + 5] = Common.DrawSetting_Common.SKind2;
                dummyText[hyojiCnt + 6] = Common.DrawSetting_Common.SKind3;
                dummyText[hyojiCnt + 7] = Common.DrawSetting_Common.SKind4;
                dummyText[hyojiCnt + 8] = Common.DrawSetting_Common.SKind8;
                dummyText[hyojiCnt + 9] = Common.DrawSetting_Common.SKind5;
                dummyText[hyojiCnt + 10] = Common.DrawSetting_Common.SKind6;
            }
            else
            {
                dummyText[hyojiCnt + 1] = Common.DrawSetting_Common.KeyString_Text;
                dummyText[hyojiCnt + 2] = Common.DrawSetting_Common.KeyString_Dimension;

                dummyText[hyojiCnt + 3] = Common.DrawSetting_Common.SKind1;
                dummyText[hyojiCnt + 4] = Common.DrawSetting_Common.SKind2;
                dummyText[hyojiCnt + 5] = Common.DrawSetting_Common.SKind3;
                dummyText[hyojiCnt + 6] = Common.DrawSetting_Common.SKind4;
                dummyText[hyojiCnt + 7] = Common.DrawSetting_Common.SKind5;
                dummyText[hyojiCnt + 8] = Common.DrawSetting_Common.SKind6;
            }
            // The four numeric settings are written as text. ButtonDec_Click parses them back to
            // integers.
            dummyText[hyojiCnt + houhouCnt + 1] = Common.DrawSetting_Common.Aki_Zemen_Title.ToString();
            dummyText[hyojiCnt + houhouCnt + 2] = Common.DrawSetting_Common.Aki_Zemen_Scale.ToString();
            dummyText[hyojiCnt + houhouCnt + 3] = Common.DrawSetting_Common.SumpoLength_2.ToString();
            dummyText[hyojiCnt + houhouCnt + 4] = Common.DrawSetting_Common.SheetNumber.ToString();

        }

        private void ButtonDec_Click(object sender, System.EventArgs e)
        {
            // Walks the rows from 0 with a counter in exactly the order InitSetParameter filled
            // them, writing each value straight into the shared Common.DrawSetting_Common. The
            // button carries DialogResult.Cancel, so the dialog closes with that result after this
            // handler has written the settings.
            int row;
            row = 0;
            // ''' 初期化
            for (int i = 0; i < DGV1.RowCount; i++)
            {

                // Replaces null values with an empty string so that every ToString call below has
                // a value to convert.
                if (DGV1.Rows[i].Cells[0].Value == null) { DGV1.Rows[i].Cells[0].Value = ""; }
            }

            // Only the exact text "表示する" sets true; an empty or any other value sets false.
            if (DGV1.Rows[row].Cells[0].Value.ToString() == "表示する") { Common.DrawSetting_Common.Title = true; }
            else { Common.DrawSetting_Common.Title = false; }
            row = (row + 1);
            if (DGV1.Rows[row].Cells[0].Value.ToString() == "表示する") { Common.DrawSetting_Common.Hoop_STP_Tsume = true; }
            else { Common.DrawSetting_Common.Hoop_STP_Tsume = false; }
            row = (row + 1);
            Common.DrawSetting_Common.font = DGV1.Rows[row].Cells[0].Value.ToString();

            row = (row + 1);
            Common.DrawSetting_Common.LineKind1 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind2 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind3 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind4 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind5 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind6 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind7 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind8 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind9 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind10 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind11 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.LineKind12 = DGV1.Rows[row].Cells[0].Value.ToString();
            // The counter skips the same optional rows InitSetParameter inserted under
            // OptionFlag3. Without the flag, hatch 1 is read from row 15 and KeyString_Text from
            // row 17 (entry 18 = hyojiCnt+1).
            if (SCNPData.OptionFlag3 == true)
            {
                row = (row + 1);
                Common.DrawSetting_Common.LineKind13 = DGV1.Rows[row].Cells[0].Value.ToString();
            }
            row = (row + 1);
            Common.DrawSetting_Common.Hatch1 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.Hatch2 = DGV1.Rows[row].Cells[0].Value.ToString();
            if (SCNPData.OptionFlag3 == true)
            {
                row = (row + 1);
                if (DGV1.Rows[row].Cells[0].Value.ToString() == "表示する") { Common.DrawSetting_Common.DispSteelKind = true; }
                else { Common.DrawSetting_Common.DispSteelKind = false; }
            }

            row = (row + 1);
            Common.DrawSetting_Common.KeyString_Text = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.KeyString_Dimension = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.SKind1 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            // Under OptionFlag3 the triangle row sits between SKind1 and SKind2, and the
            // double-triangle row sits between SKind4 and SKind5. This mirrors the SKind order
            // used when loading.
            if (SCNPData.OptionFlag3 == true)
            {
                Common.DrawSetting_Common.SKind7 = DGV1.Rows[row].Cells[0].Value.ToString();
                row = (row + 1);
            }
            Common.DrawSetting_Common.SKind2 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.SKind3 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.SKind4 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            if (SCNPData.OptionFlag3 == true)
            {
                Common.DrawSetting_Common.SKind8 = DGV1.Rows[row].Cells[0].Value.ToString();
                row = (row + 1);
            }
            Common.DrawSetting_Common.SKind5 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            Common.DrawSetting_Common.SKind6 = DGV1.Rows[row].Cells[0].Value.ToString();
            row = (row + 1);
            // int.TryParse writes 0 into the setting when the text is empty or not a whole number,
            // so a cleared numeric cell saves 0 and not the previous value.
            int.TryParse(DGV1.Rows[row].Cells[0].Value.ToString(), out Common.DrawSetting_Common.Aki_Zemen_Title);
            row = row + 1;
            int.TryParse(DGV1.Rows[row].Cells[0].Value.ToString(), out Common.DrawSetting_Common.Aki_Zemen_Scale);
            row = row + 1;
            int.TryParse(DGV1.Rows[row].Cells[0].Value.ToString(), out Common.DrawSetting_Common.SumpoLength_2);
            row = row + 1;
            int.TryParse(DGV1.Rows[row].Cells[0].Value.ToString(), out Common.DrawSetting_Common.SheetNumber);
            row = row + 1;
        }

        //' ドロップダウンリストを取らないと選択したコンポはセルから抜けられない
        private void DGV1_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            // Row and column indices are -1 for header clicks, and those are ignored.
            int x;
            int y;

            x = e.RowIndex;
            y = e.ColumnIndex;

            if (x < 0 || y < 0)
                return;

            //'DataGridViewComboBoxCellが選択されたら、すぐにドロップダウンさせる
            if (this.DGV1.CurrentCell.GetType().Name == "DataGridViewComboBoxCell")
            {
                // Starts editing without selecting the text so that the combo editing control
                // exists, then opens its list. This lets one click both select and open a combo
                // cell.
                this.DGV1.BeginEdit(false);
                DataGridViewComboBoxEditingControl cb =
                    (DataGridViewComboBoxEditingControl)this.DGV1.EditingControl;
                // If no editing control is available, editing is ended instead of leaving the cell
                // half-open.
                if (cb != null)
                {
                    //'ドロップダウンさせる
                    cb.DroppedDown = true;
                    return;
                }
                this.DGV1.EndEdit();
            }
        }

        //' 文字サイズボタンクリック
        private void ButtonFont_Click(object sender, System.EventArgs e)
        {
            // Initialises the size text boxes in the font dialog with identical settings through
            // its static InitTextbox, then shows the dialog modally and disposes of it. Nothing
            // from the dialog is read back here.
            var fr = new Form.FontSetting();

            //' 文字の必要限界
            Form.FontSetting.InitTextbox(fr.tb_Size_1, Form.FontSetting.Textyp.R, "", false, 3,-1);
            Form.FontSetting.InitTextbox(fr.tb_Size_2, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_3A, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_3B, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_4, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_5, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_6, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_7, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_8, Form.FontSetting.Textyp.R, "", false, 3, -1);

            //'相対
            Form.FontSetting.InitTextbox(fr.tb_Size_1_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_2_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_3A_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_3B_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_4_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_5_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_6_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_7_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);
            Form.FontSetting.InitTextbox(fr.tb_Size_8_W1, Form.FontSetting.Textyp.R, "", false, 3, -1);

            // ShowDialog blocks until the font dialog closes, so Dispose runs only after the user
            // has finished with it.
            fr.ShowDialog();
            fr.Dispose();
        }

        private void ButtonOp_Click(object sender, EventArgs e)
        {
            // Shows the common option dialog modally, then disposes of it. ButtonOp has
            // DialogResult.None, so this form stays open afterwards.
            var or = new Form.OptionFormCommon();
            or.ShowDialog();
            or.Dispose();
        }

        /// <summary>
        /// Attached to Load but empty; all setup happens in the constructor through Init.
        /// </summary>
        private void ZumenSettingForm_Load(object sender, EventArgs e)
        {

        }

        protected override void Dispose(bool disposing)
        {
            // Disposes designer-tracked components only on an explicit dispose, then lets the base
            // form release its controls.
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The panel and grid are 518 by 163, which is the baseline Init resizes
        /// from, and row height is 21. The bottom buttons are anchored so they follow the resized
        /// form. ButtonClo is the CancelButton, so Esc closes the dialog. ButtonDec and ButtonFont
        /// also carry DialogResult.Cancel.
        /// </summary>
        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle headerStyle = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle cellStyle = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ZumenSettingForm));
            this.ButtonClo = new System.Windows.Forms.Button();
            this.ButtonDec = new System.Windows.Forms.Button();
            this.pan1 = new System.Windows.Forms.Panel();
            this.DGV1 = new DataGridViewPlus();
            this.pan1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DGV1)).BeginInit();
            this.ButtonFont = new System.Windows.Forms.Button();
            this.ButtonOp = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // ButtonClo
            // 
            this.ButtonClo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonClo.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.ButtonClo.Location = new System.Drawing.Point(445, 181);
            this.ButtonClo.Name = "ButtonClo";
            this.ButtonClo.Size = new System.Drawing.Size(85, 23);
            this.ButtonClo.TabIndex = 1;
            this.ButtonClo.Text = "キャンセル(&C)";
            this.ButtonClo.UseVisualStyleBackColor = true;
            // 
            // ButtonDec
            // 
            this.ButtonDec.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonDec.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.ButtonDec.Location = new System.Drawing.Point(354, 181);
            this.ButtonDec.Name = "ButtonDec";
            this.ButtonDec.Size = new System.Drawing.Size(85, 23);
            this.ButtonDec.TabIndex = 0;
            this.ButtonDec.Text = "OK(&O)";
            this.ButtonDec.UseVisualStyleBackColor = true;
            this.ButtonDec.Click += new System.EventHandler(this.ButtonDec_Click);
            // 
            // pan1
            // 
            this.pan1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pan1.Controls.Add(this.DGV1);
            this.pan1.Location = new System.Drawing.Point(12, 12);
            this.pan1.Name = "pan1";
            this.pan1.Size = new System.Drawing.Size(518, 163);
            this.pan1.TabIndex = 2;
            // 
            // DGV1
            // 
            this.DGV1.AllowUserToDeleteRows = false;
            headerStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            headerStyle.BackColor = System.Drawing.SystemColors.Control;
            headerStyle.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            headerStyle.ForeColor = System.Drawing.SystemColors.WindowText;
            headerStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            headerStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            headerStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.DGV1.ColumnHeadersDefaultCellStyle = headerStyle;
            this.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            cellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            cellStyle.BackColor = System.Drawing.SystemColors.Window;
            cellStyle.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            cellStyle.ForeColor = System.Drawing.SystemColors.ControlText;
            cellStyle.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            cellStyle.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            cellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.DGV1.DefaultCellStyle = cellStyle;
            this.DGV1.Location = new System.Drawing.Point(0, 0);
            this.DGV1.Name = "DGV1";
            this.DGV1.RowTemplate.Height = 21;
            this.DGV1.Size = new System.Drawing.Size(518, 163);
            this.DGV1.TabIndex = 0;
            this.DGV1.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV1_CellClick);
            // 
            // ButtonFont
            // 
            this.ButtonFont.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.ButtonFont.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.ButtonFont.Location = new System.Drawing.Point(263, 181);
            this.ButtonFont.Name = "ButtonFont";
            this.ButtonFont.Size = new System.Drawing.Size(85, 23);
            this.ButtonFont.TabIndex = 3;
            this.ButtonFont.Text = "文字サイズ(&T)";
            this.ButtonFont.UseVisualStyleBackColor = true;
            this.ButtonFont.Click += new System.EventHandler(this.ButtonFont_Click);
            // 
            // ButtonOp
            // 
            this.ButtonOp.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.ButtonOp.DialogResult = System.Windows.Forms.DialogResult.None;
            this.ButtonOp.Location = new System.Drawing.Point(12, 181);
            this.ButtonOp.Name = "ButtonOp";
            this.ButtonOp.Size = new System.Drawing.Size(85, 23);
            this.ButtonOp.TabIndex = 4;
            this.ButtonOp.Text = "オプション(&P)";
            this.ButtonOp.UseVisualStyleBackColor = true;
            this.ButtonOp.Click += new System.EventHandler(this.ButtonOp_Click);
            // 
            // ZumenSettingForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.ButtonClo;
            this.ClientSize = new System.Drawing.Size(542, 216);
            this.Controls.Add(this.ButtonOp);
            this.Controls.Add(this.ButtonFont);
            this.Controls.Add(this.ButtonClo);
            this.Controls.Add(this.ButtonDec);
            this.Controls.Add(this.pan1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "ZumenSettingForm";
            this.ShowInTaskbar = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "ZumenSettingForm";
            this.Load += new System.EventHandler(this.ZumenSettingForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.DGV1)).EndInit();
            this.ResumeLayout(false);
        }
    }
}
