/*
 * Lets the user pick, for each detail column in Common.DetailSetting_buff, which instance name is
 * used for 柱 and which for 根巻, and writes the picks back into that column's LocationName and
 * LocationName2. Each detail column becomes a group of three grid columns: a 柱 checkbox, a 根巻
 * checkbox and a text column of instance names taken from Common.InstanceNameDic. Load builds the
 * grid and calls SetCheck to tick the current picks, with both grid handlers detached.
 * CellValueChanged then keeps one tick per checkbox column. BT_OK_Click reads the first ticked row
 * of each checkbox column.
 */
using SectionListCommand;
using System.Collections.Generic;

namespace SectionListCommand.Form
{
    public partial class InstanceSelectForm : System.Windows.Forms.Form
    {
        public InstanceSelectForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// DGVを初期化
        /// </summary>
        private void InstanceSelectForm_Load(object sender, System.EventArgs e)
        {

            System.Windows.Forms.DataGridViewTextBoxCell TextCell;
            System.Windows.Forms.DataGridViewCheckBoxColumn Check1Row;
            System.Windows.Forms.DataGridViewCheckBoxColumn Check2Row;
            System.Windows.Forms.DataGridViewTextBoxColumn TextRow;
            // Starts at 1, so an empty dictionary still yields three rows: labels, 自動 and one
            // more.
            int RowMaxCount = 1;
            int ColmnCount = 0;

            // Takes the longest instance list; lists of 3 and 5 names give 5.
            foreach (var DanmenName_Loop in Common.InstanceNameDic.Keys)
            {
                RowMaxCount = System.Math.Max(RowMaxCount, Common.InstanceNameDic[DanmenName_Loop].Count);
            }

            //イベント処理を一時解除
            this.DGV_Danmen.CurrentCellDirtyStateChanged -= new System.EventHandler(this.DGV_Danmen_CurrentCellDirtyStateChanged);
            // Detached while building, because every value written below would otherwise raise
            // CellValueChanged and reset whole columns.
            this.DGV_Danmen.CellValueChanged -= new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_Danmen_CellValueChanged);



            // Row 0 holds labels, row 1 the 自動 choice and rows 2 onward one instance name each; 5
            // names give 7 rows.
            DGV_Danmen.RowCount = RowMaxCount + 2;
            // Drops any columns already present before the groups are added.
            DGV_Danmen.ColumnCount = 0;

            // Group i takes grid columns 3i, 3i+1 and 3i+2; two detail columns give six grid
            // columns, with group 1's names in column 5.
            for (int i = 0; i < Common.DetailSetting_buff.Column.Count; i++)
            {

                Check1Row = new System.Windows.Forms.DataGridViewCheckBoxColumn();
                Check2Row = new System.Windows.Forms.DataGridViewCheckBoxColumn();
                TextRow = new System.Windows.Forms.DataGridViewTextBoxColumn();

                // The 柱 checkbox column of this group.
                DGV_Danmen.Columns.Add(Check1Row);
                DGV_Danmen.Columns[ColmnCount].Width = 30;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.BackColor = System.Drawing.Color.Gray;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.ForeColor = System.Drawing.Color.Gray;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                // Reapplied after each column is added, so Rows[0] and the later rows exist when
                // their cells are written.
                DGV_Danmen.RowCount = RowMaxCount + 2;
                TextCell = new System.Windows.Forms.DataGridViewTextBoxCell();
                // Swaps the row-0 checkbox for a read-only text cell, so the top row shows a label
                // instead of a box.
                this.DGV_Danmen.Rows[0].Cells[ColmnCount] = TextCell;
                DGV_Danmen.Rows[0].Cells[ColmnCount].Value = "柱";
                DGV_Danmen.Rows[0].Cells[ColmnCount].Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                DGV_Danmen.Rows[0].Cells[ColmnCount].ReadOnly = true;

                ColmnCount++;

                // The 根巻 checkbox column of this group.
                DGV_Danmen.Columns.Add(Check2Row);
                DGV_Danmen.Columns[ColmnCount].Width = 40;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.BackColor = System.Drawing.Color.Gray;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.ForeColor = System.Drawing.Color.Gray;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                DGV_Danmen.RowCount = RowMaxCount + 2;
                TextCell = new System.Windows.Forms.DataGridViewTextBoxCell();
                this.DGV_Danmen.Rows[0].Cells[ColmnCount] = TextCell;
                DGV_Danmen.Rows[0].Cells[ColmnCount].Value = "根巻";
                DGV_Danmen.Rows[0].Cells[ColmnCount].Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                DGV_Danmen.Rows[0].Cells[ColmnCount].ReadOnly = true;

                ColmnCount++;

                // The name column, headed by the detail column's Name; its row 0 stays blank.
                DGV_Danmen.Columns.Add(TextRow);
                DGV_Danmen.Columns[ColmnCount].Width = 50;
                DGV_Danmen.Columns[ColmnCount].HeaderText = Common.DetailSetting_buff.Column[i].Name;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.BackColor = System.Drawing.Color.Gray;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.ForeColor = System.Drawing.Color.Gray;
                DGV_Danmen.Columns[ColmnCount].HeaderCell.Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                DGV_Danmen.RowCount = RowMaxCount + 2;
                TextCell = new System.Windows.Forms.DataGridViewTextBoxCell();
                this.DGV_Danmen.Rows[0].Cells[ColmnCount] = TextCell;
                DGV_Danmen.Rows[0].Cells[ColmnCount].Value = "";
                DGV_Danmen.Rows[0].Cells[ColmnCount].Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                DGV_Danmen.Rows[0].Cells[ColmnCount].ReadOnly = true;

                // A detail column with an empty Name gets a group locked from row 1 down, so
                // nothing in it can be ticked.
                if (Common.DetailSetting_buff.Column[i].Name == "")
                {
                    for (int j = 1; j < DGV_Danmen.RowCount; j++)
                    {
                        DGV_Danmen.Rows[j].Cells[ColmnCount - 2].ReadOnly = true;
                        DGV_Danmen.Rows[j].Cells[ColmnCount - 1].ReadOnly = true;
                        DGV_Danmen.Rows[j].Cells[ColmnCount].ReadOnly = true;
                    }
                }
                else
                {
                    // Row 1 is the 自動 choice in every named group.
                    DGV_Danmen.Rows[1].Cells[ColmnCount].Value = "自動";
                    DGV_Danmen.Rows[1].Cells[ColmnCount].Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                    DGV_Danmen.Rows[1].Cells[ColmnCount].ReadOnly = true;

                    if (Common.InstanceNameDic.ContainsKey(Common.DetailSetting_buff.Column[i].Name))
                    {
                        List<string> InstanceNameList = Common.InstanceNameDic[Common.DetailSetting_buff.Column[i].Name];
                        // Row j shows name j-2, so a 3-name list fills rows 2 to 4.
                        for (int j = 2; j < InstanceNameList.Count + 2; j++)
                        {
                            DGV_Danmen.Rows[j].Cells[ColmnCount].Value = InstanceNameList[j - 2];
                            DGV_Danmen.Rows[j].Cells[ColmnCount].Style.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
                            DGV_Danmen.Rows[j].Cells[ColmnCount].ReadOnly = true;
                        }
                        // Rows past this list's end are greyed and locked in all three columns of
                        // the group.
                        for (int j = InstanceNameList.Count + 2; j < DGV_Danmen.RowCount; j++)
                        {
                            DGV_Danmen.Rows[j].Cells[ColmnCount - 2].ReadOnly = true;
                            DGV_Danmen.Rows[j].Cells[ColmnCount - 2].Style.BackColor = System.Drawing.Color.Gray;
                            DGV_Danmen.Rows[j].Cells[ColmnCount - 1].ReadOnly = true;
                            DGV_Danmen.Rows[j].Cells[ColmnCount - 1].Style.BackColor = System.Drawing.Color.Gray;
                            DGV_Danmen.Rows[j].Cells[ColmnCount].ReadOnly = true;
                            DGV_Danmen.Rows[j].Cells[ColmnCount].Style.BackColor = System.Drawing.Color.Gray;
                        }
                    }
                    else
                    {
                        // With no list for this name only row 1 stays editable; the locked rows
                        // are not greyed.
                        for (int j = 2; j < DGV_Danmen.RowCount; j++)
                        {
                            DGV_Danmen.Rows[j].Cells[ColmnCount - 2].ReadOnly = true;
                            DGV_Danmen.Rows[j].Cells[ColmnCount - 1].ReadOnly = true;
                            DGV_Danmen.Rows[j].Cells[ColmnCount].ReadOnly = true;
                        }
                    }
                }

                ColmnCount++;

            }
            // Runs before the handlers are reattached, so its ticks do not cascade through
            // CellValueChanged.
            SetCheck();

            //イベント処理をもとに戻す
            this.DGV_Danmen.CurrentCellDirtyStateChanged += new System.EventHandler(this.DGV_Danmen_CurrentCellDirtyStateChanged);
            this.DGV_Danmen.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_Danmen_CellValueChanged);

        }

        /// <summary>
        /// Ticks the current LocationName and LocationName2 of each named group, with 自動 ticked
        /// whenever no listed name matches.
        /// </summary>
        private void SetCheck()
        {
            // Points at group 0's name column and advances by 3 per group, so the two checkbox
            // columns sit at -2 and -1.
            int ClomnCount = 2;
            for (int i = 0; i < Common.DetailSetting_buff.Column.Count; i++)
            {
                if (Common.DetailSetting_buff.Column[i].Name != "")
                {
                    // Defaults both checkboxes to 自動 before looking for a match.
                    DGV_Danmen.Rows[1].Cells[ClomnCount - 2].Value = true;
                    DGV_Danmen.Rows[1].Cells[ClomnCount - 1].Value = true;
                    if (Common.InstanceNameDic.ContainsKey(Common.DetailSetting_buff.Column[i].Name))
                    {
                        List<string> InstanceNameList = Common.InstanceNameDic[Common.DetailSetting_buff.Column[i].Name];
                        for (int j = 2; j < DGV_Danmen.RowCount; j++)
                        {
                            //現在値を検索してチェック
                            if (DGV_Danmen.Rows[j].Cells[ClomnCount].Value != null)
                            {
                                // A match moves the 柱 tick from row 1 to row j; if no row matches,
                                // row 1 stays ticked. A name listed twice ticks both rows.
                                if (DGV_Danmen.Rows[j].Cells[ClomnCount].Value.ToString() == Common.DetailSetting_buff.Column[i].LocationName)
                                {
                                    DGV_Danmen.Rows[j].Cells[ClomnCount - 2].Value = true;
                                    DGV_Danmen.Rows[1].Cells[ClomnCount - 2].Value = false;
                                }
                                else
                                {
                                    DGV_Danmen.Rows[j].Cells[ClomnCount - 2].Value = false;
                                }
                                // The same test for 根巻 against LocationName2.
                                if (DGV_Danmen.Rows[j].Cells[ClomnCount].Value.ToString() == Common.DetailSetting_buff.Column[i].LocationName2)
                                {
                                    DGV_Danmen.Rows[j].Cells[ClomnCount - 1].Value = true;
                                    DGV_Danmen.Rows[1].Cells[ClomnCount - 1].Value = false;
                                }
                                else
                                {
                                    DGV_Danmen.Rows[j].Cells[ClomnCount - 1].Value = false;
                                }
                            }
                        }
                    }
                }
                ClomnCount += 3;
            }
        }

        /// <summary>
        /// OKボタン
        /// </summary>
        private void BT_OK_Click(object sender, System.EventArgs e)
        {
            int ClomnCount = 2;
            for (int i = 0; i < Common.DetailSetting_buff.Column.Count; i++)
            {
                // Starts at row 1, so a ticked 自動 row writes the literal text 自動 into
                // LocationName.
                for (int j = 1; j < DGV_Danmen.RowCount; j++)
                {
                    if (DGV_Danmen.Rows[j].Cells[ClomnCount - 2] != null)
                    {
                        if (DGV_Danmen.Rows[j].Cells[ClomnCount - 2].Value != null)
                        {
                            if ((bool)DGV_Danmen.Rows[j].Cells[ClomnCount - 2].Value == true)
                            {
                                // The column entry is copied out, changed and stored back into the
                                // list.
                                Common.DetailColumnStruct DetailColumn = Common.DetailSetting_buff.Column[i];
                                DetailColumn.LocationName = DGV_Danmen.Rows[j].Cells[ClomnCount].Value.ToString();
                                Common.DetailSetting_buff.Column[i] = DetailColumn;
                                // Only the first ticked row counts. Unticked cells in locked
                                // groups are left null and skipped, so empty-named groups keep
                                // their values.
                                break;
                            }
                        }
                    }
                }

                // The same scan of the 根巻 column for LocationName2.
                for (int j = 1; j < DGV_Danmen.RowCount; j++)
                {
                    if (DGV_Danmen.Rows[j].Cells[ClomnCount - 1] != null)
                    {
                        if (DGV_Danmen.Rows[j].Cells[ClomnCount - 1].Value != null)
                        {
                            if ((bool)DGV_Danmen.Rows[j].Cells[ClomnCount - 1].Value == true)
                            {
                                Common.DetailColumnStruct DetailColumn = Common.DetailSetting_buff.Column[i];
                                DetailColumn.LocationName2 = DGV_Danmen.Rows[j].Cells[ClomnCount].Value.ToString();
                                Common.DetailSetting_buff.Column[i] = DetailColumn;
                                break;
                            }
                        }
                    }
                }

                ClomnCount += 3;
            }
            // Setting DialogResult on a form shown with ShowDialog closes it.
            DialogResult = System.Windows.Forms.DialogResult.OK;
        }

        /// <summary>
        /// キャンセルボタン
        /// </summary>
        private void BT_Cancel_Click(object sender, System.EventArgs e)
        {
            // Nothing is written back, so the detail settings stay as they were.
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
        }

        /// <summary>
        /// Makes each checkbox column behave like a set of radio buttons: the changed row is ticked
        /// and every other row from 1 down is cleared. Because the changed cell is always set back
        /// to true, clicking a ticked box cannot clear it. It fires at once on a click because the
        /// CurrentCellDirtyStateChanged handler commits the edit.
        /// </summary>
        private void DGV_Danmen_CellValueChanged(object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
        {
            //イベント処理を一時解除
            this.DGV_Danmen.CurrentCellDirtyStateChanged -= new System.EventHandler(this.DGV_Danmen_CurrentCellDirtyStateChanged);
            // Detached because the writes below would otherwise re-enter this handler for every
            // cell.
            this.DGV_Danmen.CellValueChanged -= new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_Danmen_CellValueChanged);

            // Starts at row 1 so the text label in row 0 is untouched.
            for (int j = 1; j < DGV_Danmen.RowCount; j++)
            {
                if (e.RowIndex == j)
                {

                    DGV_Danmen.Rows[j].Cells[e.ColumnIndex].Value = true;
                }
                else
                {
                    DGV_Danmen.Rows[j].Cells[e.ColumnIndex].Value = false;
                }
            }

            //イベント処理を再設定
            this.DGV_Danmen.CurrentCellDirtyStateChanged += new System.EventHandler(this.DGV_Danmen_CurrentCellDirtyStateChanged);
            this.DGV_Danmen.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_Danmen_CellValueChanged);
        }

        /// <summary>
        /// DGVのコミット処理
        /// </summary>
        private void DGV_Danmen_CurrentCellDirtyStateChanged(object sender, System.EventArgs e)
        {
            //カレントセルのコミット
            this.DGV_Danmen.CommitEdit(System.Windows.Forms.DataGridViewDataErrorContexts.Commit);
        }
    }
}
