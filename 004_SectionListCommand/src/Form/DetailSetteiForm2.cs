/*
 * Loads a DetailSettingStruct into an editable grid and writes it back. Load reads the sheet size
 * and DrawSetting to fill the size labels and option controls. SetDGV then builds DGV_List:
 * enableCountR fixed rows and enableCountC fixed columns hold sizes and names, the data area holds
 * floor and Fugo combos, and the last danmenCount rows (1 for SGG, 2 for SCC) hold per-column
 * floor choices. Grid edits pass through LayoutSheet.SetDGVValue once initFlg is true. OK and
 * BT_Danmen copy the grid into DetailSetting with SetDataTODetailSetting, validating with CheckDGV
 * and CheckData. Common.DetailSetting_buff and Common.DanmenUDInfos are shared with the
 * sub-dialogs, and DanmenSetFlg records whether a sub-dialog was confirmed after the last
 * structural change.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using SectionListCommand.CS;
using static SectionListCommand.Common;

namespace SectionListCommand.Form {
    public partial class DetailSetteiForm2 : System.Windows.Forms.Form {
        /// <summary>
        /// Working copy of the settings. SetDataTODetailSetting rebuilds its Row and Column lists
        /// from the grid, and it holds the edited values when the form closes with OK. List
        /// elements are read into a local, changed and stored back rather than edited in place.
        /// </summary>
        internal Common.DetailSettingStruct DetailSetting;
        /// <summary>
        /// Editing control that currently has the SelectionChangeCommitted handler attached.
        /// EditingControlShowing sets it and CellEndEdit clears it, so the handler is detached
        /// before the grid reuses the control for another cell.
        /// </summary>
        private DataGridViewComboBoxEditingControl dataGridViewComboBox;
        /// <summary>
        /// Column widths in pixels, used by SetHeaderValue_Column and AddColumn; the first fixed
        /// column gets 60, the others 80, and Moji3 widens column 0 to 120.
        /// </summary>
        private readonly int ColumnWidth60 = 60;
        private readonly int ColumnWidth80 = 80;
        private readonly int ColumnWidth120 = 120;
        /// <summary>
        /// Row or column index of the header last right-clicked, or -1. The context-menu handlers
        /// insert or remove at these indices, so they depend on DGV_List_CellMouseDown having run
        /// for the same click.
        /// </summary>
        private int CurrentRowHeaderIdx, CurrentClmHeaderIdx;
        private string SheetFamilyName;
        /// <summary>
        /// Tells SetSettingValue whether WakuWidth and WakuHeight are percentages of the sheet size
        /// (Rate) or already millimetres.
        /// </summary>
        private SunpouType SunpoType;
        private DrawSettingStruct DrawSetting;
        /// <summary>
        /// Number of fixed leading columns and rows, equal to the lengths of valuesHeaderC and
        /// valuesHeaderR. Data cells start at these indices, and CheckDGV and GetColumnList start
        /// scanning there.
        /// </summary>
        private int enableCountC, enableCountR;
        /// <summary>
        /// LayoutYOKOs and LayoutTATEs come from splitting Common.LayoutYOKO and Common.LayoutTATE
        /// on ",slmsplitstring,". valuesHeaderC and valuesHeaderR are the header texts of the fixed
        /// columns and rows.
        /// </summary>
        private string[] LayoutYOKOs, LayoutTATEs, valuesHeaderC, valuesHeaderR;
        /// <summary>
        /// Number of trailing grid rows set aside for floor choices per column. Load sets it to 1
        /// for SGG and 2 for SCC; every other category keeps 0, so GetRowCount equals RowCount.
        /// </summary>
        private int danmenCount;
        /// <summary>
        /// False until SetDGV finishes. The row and column menu handlers also clear it around
        /// AddRow, AddColumn and removal, so the CellValueChanged and combo handlers do not refresh
        /// the grid while cells are half built.
        /// </summary>
        private bool initFlg;
        /// <summary>
        /// Snapshot of Common.DanmenUDInfos taken at Load and after each confirmed sub-dialog.
        /// GetDanmenUDInfo always assigns a new list to Common.DanmenUDInfos, so this reference
        /// keeps the earlier contents for the matching in SetDataTODetailSetting.
        /// </summary>
        private List<string[]> DanmenUDInfos_buff;
        /// <summary>
        /// Set for a new sheet. Load then clears DanmenSetFlg, and SetSettingValue takes the SCC
        /// check boxes from SugataFlg and Common.DrawSetting_SCC instead of DetailSetting.
        /// </summary>
        private bool IsNew = false;
        /// <summary>
        /// Set when a combo cell is opened by a click and cleared by the commit handler after its
        /// checks, so the floor messages appear at most once per opened list.
        /// </summary>
        private bool ShowMess = false;
        private bool SugataFlg = true;
        /// <summary>
        /// True while no structural change has happened since the sub-dialog was confirmed. Grid
        /// edits, row and column changes and the 3段 radio clear it, and BT_OK_Click refuses to
        /// close while BT_Danmen is visible and it is false, except for SCC.
        /// </summary>
        private bool DanmenSetFlg = true;
        /// <summary>
        /// Level names where matching family instances stand, filled by GetKisoFloorList only for
        /// FGG with OptionFlag3 and null otherwise. SetKaiToComboBox, SetComboBox_Column and AddRow
        /// read it only under that same condition.
        /// </summary>
        private List<string> kisoFloorList = null;

        //詳細設定
        internal DetailSetteiForm2(Common.DetailSettingStruct _DetailSetting, Common.DrawSettingStruct _DrawSetting, string _SheetFamilyName, SunpouType _SunpoType, bool isNew, bool _SugataFlg) {
            // Cleared before InitializeComponent because the designer checks radio buttons, which
            // raises their CheckedChanged handlers. At that point the grid is empty, so those
            // handlers return without doing anything.
            this.initFlg = false;
            this.DetailSetting = _DetailSetting;
            this.DrawSetting = _DrawSetting;
            this.SheetFamilyName = _SheetFamilyName;
            this.SunpoType = _SunpoType;
            InitializeComponent();
            // The title check box is always hidden, but SetSettingValue still loads its Checked
            // state from DetailSetting.Title and SetDataTODetailSetting writes it back, so the
            // stored value passes through unchanged.
            cb_title.Visible = false;
            this.IsNew = isNew;
            this.SugataFlg = _SugataFlg;
        }

        /// <summary> Load </summary>
        private void DetailSetteiForm_Load(object sender, EventArgs e) {
            // Publishes the incoming settings before the grid is built. SetDataTODetailSetting
            // later compares the rebuilt rows and columns against this buffered copy to carry over
            // per-cell data.
            Common.DetailSetting_buff = DetailSetting;
            LayoutSheet.GetKai_Fugo(DetailSetting.Category);
            SetSettingValue();

            // Must run before SetDGV, because the floor combos for FGG built there are filled from
            // kisoFloorList.
            if (DetailSetting.Category == Texts.Category_FGG && SCNPData.OptionFlag3) {
                GetKisoFloorList();
            }

            // The first argument to SetDGV is the number of floor columns: 2 for these categories
            // and for SGG and SCC with OptionFlag3, 1 for the plain SGG, SCC and character
            // layouts, and 0 for LayoutModeF. LayoutModeF passes ColumnCount, the number of
            // columns per row, because its Column list holds every row's entries.
            if (DetailSetting.Category == Texts.Category_GGG || DetailSetting.Category == Texts.Category_CCC ||
                    DetailSetting.Category == Texts.Category_RCSS || DetailSetting.Category == Texts.Category_HECOS) {
                SetDGV(2, DetailSetting.Column.Count);
            }
            else if (Common.LayoutModeF) {
                SetDGV(0, DetailSetting.ColumnCount);
            }
            else if (DetailSetting.Category == Texts.Category_SGG) {
                // danmenCount must be set before SetDGV, which sizes the grid with these trailing
                // rows and fills them through SetDanmenValue.
                danmenCount = 1;
                if (SCNPData.OptionFlag3) {
                    SetDGV(2, DetailSetting.Column.Count);
                }
                else {
                    SetDGV(1, DetailSetting.Column.Count);
                }
            }
            else if (DetailSetting.Category == Texts.Category_SCC) {
                danmenCount = 2;
                if (SCNPData.OptionFlag3) {
                    SetDGV(2, DetailSetting.Column.Count);
                }
                else {
                    SetDGV(1, DetailSetting.Column.Count);
                }
            }
            else if (DetailSetting.Category == Texts.Category_SLA || DetailSetting.Category == Texts.Category_WWW || DetailSetting.Category == Texts.Category_BWW ||
                     DetailSetting.Category == Texts.Category_SSS || DetailSetting.Category == Texts.Category_SBB && SCNPData.OptionFlag3) {
                if (Common.LayoutModeMoji4) SetDGV(0, DetailSetting.Column.Count);
                else SetDGV(1, DetailSetting.Column.Count);
            }

            // Captures the load-time grid contents and keeps them in DanmenUDInfos_buff for later
            // matching against the edited grid.
            GetDanmenUDInfo();
            DanmenUDInfos_buff = Common.DanmenUDInfos;

            // If the SGG members have different left and right sections while 3段 is selected,
            // CheckDanmen shows an error and the selection falls back to 4段.
            if (DetailSetting.Category == Texts.Category_SGG && !CheckDanmen()) {
                this.rb_4Dan.Checked = true;
            }

            if (this.IsNew) DanmenSetFlg = false;

            // With OptionFlag4 the handlers are run once after the grid exists, so the fixed
            // header texts match the radio state and, in mm mode, the sizes are converted now that
            // initFlg is true.
            if (SCNPData.OptionFlag4) {
                if (this.rb_Sunpou_Rate_R.Enabled) this.rb_Sunpou_Rate_R_CheckedChanged(null, null);
                if (this.rb_Sunpou_Rate_C.Enabled) this.rb_Sunpou_Rate_C_CheckedChanged(null, null);
            }
        }

        /// <summary> 寸法表示形式(縦)変更時イベント </summary>
        private void rb_Sunpou_Rate_R_CheckedChanged(object sender, EventArgs e) {
            // Column 0 holds the row sizes, so its header shows the row size mode. When mm is
            // chosen after initialisation, CalcSunpoRow turns the ratios into lengths. Switching
            // back to ratio keeps the numbers as they are, and their proportions stay the same.
            if (DGV_List.ColumnCount > 0) {
                DGV_List.Columns[0].HeaderCell.Value = rb_Sunpou_Rate_R.Checked ? "比" : "長さ";

                if (rb_Sunpou_mm_R.Checked) {
                    if (initFlg) CalcSunpoRow();
                }
            }
        }

        /// <summary> 寸法表示形式(横)変更時イベント </summary>
        private void rb_Sunpou_Rate_C_CheckedChanged(object sender, EventArgs e) {
            // Row 0 holds the column sizes, so its header shows the column size mode, and
            // CalcSunpoColumn converts that row when mm is chosen after initialisation.
            if (DGV_List.RowCount > 0) {
                DGV_List.Rows[0].HeaderCell.Value = rb_Sunpou_Rate_C.Checked ? "比" : "長さ";

                if (rb_Sunpou_mm_C.Checked) {
                    if (initFlg) CalcSunpoColumn();
                }
            }
        }

        /// <summary> CellClick イベント </summary>
        private void DGV_List_CellClick(object sender, DataGridViewCellEventArgs e) {
            // Header clicks report index -1 and are ignored, as are read-only cells such as the
            // fixed area and greyed trailing rows.
            if (e.RowIndex < 0 || e.ColumnIndex < 0) return;
            if (DGV_List.Rows[e.RowIndex].Cells[e.ColumnIndex].ReadOnly == true) return;

            // A combo cell is put into edit mode and its list is opened at once, so one click is
            // enough to choose. ShowMess lets the commit handler run its floor checks for this
            // choice. If no editing control appears, the edit is ended again.
            if (DGV_List.CurrentCell.GetType().Name == "DataGridViewComboBoxCell") {
                ShowMess = true;
                DGV_List.BeginEdit(false);

                DataGridViewComboBoxEditingControl dgvecb = (DataGridViewComboBoxEditingControl) DGV_List.EditingControl;
                if (dgvecb != null) {
                    ((ComboBox) dgvecb).DroppedDown = true;
                    return;
                }
                DGV_List.EndEdit();
            }
        }

        /// <summary> セル値変更時イベント </summary>
        private void DGV_List_CellValueChanged(object sender, DataGridViewCellEventArgs e) {
            // Any value change after initialisation clears DanmenSetFlg when the sub-dialog button
            // is shown, then refreshes the grid. Moji3 is skipped here because the combo handler
            // refreshes it with the current row index.
            if (initFlg) {
                if (BT_Danmen.Visible) DanmenSetFlg = false;
                if (!Common.LayoutModeMoji3) LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
            }
        }

        /// <summary> CellMouseClick イベント(ヘッダー) </summary>
        private void DGV_List_CellMouseDown(object sender, DataGridViewCellMouseEventArgs e) {
            // Both indices are reset on every mouse down, so a menu handler acts only on a header
            // that was right-clicked last. The menus are attached only to header cells, so a
            // data-cell click leaves both at -1.
            CurrentRowHeaderIdx = -1;
            CurrentClmHeaderIdx = -1;
            if (e.Button == MouseButtons.Right) {
                if (e.ColumnIndex < 0) {
                    CurrentRowHeaderIdx = e.RowIndex;
                }
                else if (e.RowIndex < 0) {
                    CurrentClmHeaderIdx = e.ColumnIndex;
                }
            }
        }

        /// <summary> ColumnAdded イベント(ソート禁止の為、ColumnAddedイベントで設定) </summary>
        private void DGV_List_ColumnAdded(object sender, DataGridViewColumnEventArgs e) {
            // Runs for every added column, including those created by setting ColumnCount and by
            // Columns.Insert, and marks all columns NotSortable so sorting cannot reorder the
            // fixed rows.
            for (int i = 0; i < DGV_List.ColumnCount; i++) {
                DGV_List.Columns[i].SortMode = DataGridViewColumnSortMode.NotSortable;
            }
        }

        /// <summary> DGV_List_EditingControlShowing イベント </summary>
        private void DGV_List_EditingControlShowing(object sender, DataGridViewEditingControlShowingEventArgs e) {
            // Attaches the commit handler to the reused combo editing control.
            // DGV_List_CellEndEdit detaches it, so each edit session has exactly one subscription.
            if (e.Control is DataGridViewComboBoxEditingControl && ((DataGridView) sender).CurrentCell is DataGridViewComboBoxCell) {
                this.dataGridViewComboBox = (DataGridViewComboBoxEditingControl) e.Control;
                this.dataGridViewComboBox.SelectionChangeCommitted += new EventHandler(this.dataGridViewComboBox_SelectedIndexChanged);
            }
        }

        /// <summary> DGV_List_CellEndEdit イベント </summary>
        private void DGV_List_CellEndEdit(object sender, DataGridViewCellEventArgs e) {
            if (this.dataGridViewComboBox != null) {
                this.dataGridViewComboBox.SelectionChangeCommitted -= new EventHandler(this.dataGridViewComboBox_SelectedIndexChanged);
                this.dataGridViewComboBox = null;
            }
        }

        /// <summary> dataGridViewComboBox_SelectedIndexChanged イベント </summary>
        private void dataGridViewComboBox_SelectedIndexChanged(object sender, EventArgs e) {
            // Runs on SelectionChangeCommitted. It writes the chosen item into the cell straight
            // away, so SetDGVValue below sees the new value before the edit ends.
            if (initFlg) {
                DataGridViewComboBoxEditingControl cb = (DataGridViewComboBoxEditingControl) sender;
                DGV_List.CurrentCell.Value = ((ComboBox) cb).SelectedItem.ToString();
                if (SCNPData.OptionFlag3 && ShowMess) {
                    // Picks out the floor-choice row: RowCount-2 for SCC (the first of its two
                    // trailing rows) and RowCount-1 for SGG, the rows SetDanmenValue turned into
                    // floor combos.
                    if (DetailSetting.Category == Texts.Category_SCC && DGV_List.CurrentCell.RowIndex == DGV_List.RowCount - 2 ||
                            DetailSetting.Category == Texts.Category_SGG && DGV_List.CurrentCell.RowIndex == DGV_List.RowCount - 1) {
                        string danmenKai = DGV_List.CurrentCell.Value.ToString();
                        // Row 1 of the column holds the column's name, the Fugo combo set by
                        // SetColumnValue. It is used both to look up the column index and to find
                        // the DetailSetting column to update.
                        string floorName = DGV_List[DGV_List.CurrentCell.ColumnIndex, 1].Value.ToString();

                        // Both indices must be found for the checks to run. The +1 passed to
                        // GetDGVValue shifts the floor index by one, and "-" from it is treated as
                        // no member on that floor.
                        int rID = LayoutSheet.GetIndex(danmenKai, LayoutTATEs);
                        int cID = LayoutSheet.GetIndex(floorName, LayoutYOKOs);
                        if (rID >= 0 && cID >= 0) {
                            //この階に部材が存在するか
                            if (Common.GetDGVValue(rID + 1, rID + 1, cID, LayoutTATEs.Length, DetailSetting.Category) == "-") {
                                MessageBox.Show("指定された階に部材が存在しません。", "断面作図階指定", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            }
                            else {
                                //この階は作図対象に含まれているか
                                bool hit = false;
                                // Scans the data rows for a row whose first or second floor equals
                                // the chosen one. SGG stops before its one trailing row and SCC
                                // before its two. Example: an SCC grid of 7 rows has header rows
                                // 0–1, data rows 2–4 and trailing rows 5–6, so i1 is 4.
                                int i0 = 2;
                                int i1 = DGV_List.RowCount - 2;
                                if (DetailSetting.Category == Texts.Category_SCC) i1 = DGV_List.RowCount - 3;
                                for (int i = i0; i <= i1; i++) {
                                    string f1 = Convert.ToString(DGV_List[1, i].Value);
                                    string f2 = Convert.ToString(DGV_List[2, i].Value);

                                    if (f1 == danmenKai || f2 == danmenKai) {
                                        hit = true;
                                        break;
                                    }
                                }

                                if (!hit) {
                                    MessageBox.Show("指定された階は作図対象に含まれていません。", "断面作図階指定", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                }
                            }
                        }

                        //列ヘッダーに作図断面を登録する
                        for (int i = 0; i < DetailSetting.Column.Count; i++) {
                            if (DetailSetting.Column[i].Name == floorName) {
                                var col = DetailSetting.Column[i];
                                col.DanmenKaiNeme = danmenKai;
                                DetailSetting.Column[i] = col;
                            }
                        }
                    }
                    else if (DetailSetting.Category != Texts.Category_SCC) {
                        // In data rows outside SCC, a floor pair whose floors do not share the
                        // same section produces a warning; the value is still kept.
                        if (!CheckIsSameData(DGV_List.CurrentCell.RowIndex)) {
                            MessageBox.Show("断面の異なる階がまとめられています。", "断面チェック", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        }
                    }

                    ShowMess = false;
                }

                if (Common.LayoutModeMoji3) LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount, DGV_List.CurrentRow.Index);
                else LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
            }
        }

        //断面が同様か
        private bool CheckIsSameData(int row) {
            // Returns false only with OptionFlag3 for SCC or SGG, when a data row (index 2 or
            // more) has both floor cells filled and some named column has a floor in the range
            // that is neither "-" nor "同上" against the first floor with a member. All other cases
            // return true.
            if (SCNPData.OptionFlag3) {
                if (DetailSetting.Category == Texts.Category_SCC || DetailSetting.Category == Texts.Category_SGG) {
                    if (row >= 2 && DGV_List[1, row].Value != null && DGV_List[2, row].Value != null && DGV_List[1, row].Value.ToString() != "" && DGV_List[2, row].Value.ToString() != "") {
                        string f1 = DGV_List[1, row].Value.ToString();
                        string f2 = DGV_List[2, row].Value.ToString();

                        // r1 and r2 are the lower and higher LayoutTATEs indices of the two chosen
                        // floors. The pair is accepted as-is if both are the same floor, if r1 is
                        // the last index, or if either floor is not found.
                        int r1 = Math.Min(LayoutSheet.GetIndex(f1, LayoutTATEs), LayoutSheet.GetIndex(f2, LayoutTATEs));
                        int r2 = Math.Max(LayoutSheet.GetIndex(f1, LayoutTATEs), LayoutSheet.GetIndex(f2, LayoutTATEs));
                        if (r1 == r2) return true;
                        else if (r1 == LayoutTATEs.Length - 1) return true;
                        else if (r1 == -1 || r2 == -1) return true;
                        else {
                            // Columns 3 onward are the data columns. A name of " " marks an unset
                            // Fugo combo and is skipped.
                            for (int i = 3; i < DGV_List.ColumnCount; i++) {
                                string c1 = DGV_List[i, 1].Value.ToString();    //name
                                if (c1 != " ") {
                                    int c = LayoutSheet.GetIndex(c1, LayoutYOKOs);

                                    // Finds the first floor from r1 with a member, then requires
                                    // every later floor up to r2 either to have no member or to be
                                    // reported "同上" relative to it. Example: r1 = 1, r2 = 3 with a
                                    // member at 1 checks floors 2 and 3 against floor 1, then
                                    // breaks.
                                    for (int i1 = r1; i1 < r2; i1++) {
                                        if (Common.GetDGVValue(i1 + 1, i1 + 1, c, LayoutTATEs.Length, DetailSetting.Category) == "-") continue;

                                        for (int i2 = i1; i2 < r2; i2++) {    //0行ずれる考慮
                                            if (Common.GetDGVValue(i2 + 1 + 1, i2 + 1 + 1, c, LayoutTATEs.Length, DetailSetting.Category) == "-") continue;
                                            if (Common.GetDGVValue(i1 + 1, i2 + 1 + 1, c, LayoutTATEs.Length, DetailSetting.Category) == "同上") continue;

                                            return false;
                                        }
                                        break;
                                    }
                                }
                            }
                        }
                    }
                    else {
                        return true;
                    }
                }
            }
            return true;
        }

        /// <summary>DataGridViewの右クリックメニュー 行追加(上) </summary>
        private void TSMI_Rows_Add_U_Click(object sender, EventArgs e) {
            // Inserts above the right-clicked row. initFlg is off while AddRow fills default
            // values, so the grid is refreshed once afterwards instead of once per cell.
            DanmenSetFlg = false;
            this.initFlg = false;
            AddRow(CurrentRowHeaderIdx);
            this.initFlg = true;
            LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
        }

        /// <summary> DataGridViewの右クリックメニュー 行追加(下) </summary>
        private void TSMI_Rows_Add_D_Click(object sender, EventArgs e) {
            // Same as the insert above, but at the index after the right-clicked row, so the new
            // row lands below it.
            DanmenSetFlg = false;
            this.initFlg = false;
            AddRow(CurrentRowHeaderIdx + 1);
            this.initFlg = true;
            LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
        }

        /// <summary> DataGridViewの右クリックメニュー 行削除 </summary>
        private void TSMI_Rows_Del_Click(object sender, EventArgs e) {
            // Removal happens only after the user confirms. The row menu is attached only to
            // data-row headers, so the fixed rows and the trailing floor-choice rows cannot be
            // removed this way.
            if (MessageBox.Show(Common.ErrorMessage(101), "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes) {
                DanmenSetFlg = false;
                this.initFlg = false;
                DGV_List.Rows.RemoveAt(CurrentRowHeaderIdx);
                this.initFlg = true;
                LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
            }
        }

        /// <summary> DataGridViewの右クリックメニュー 右列追加 </summary>
        private void TSMI_Column_Add_R_Click(object sender, EventArgs e) {
            DanmenSetFlg = false;
            this.initFlg = false;
            // Inserts to the right of the right-clicked column header; the left insert below uses
            // the header index itself.
            AddColumn(CurrentClmHeaderIdx + 1);
            this.initFlg = true;
            LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
            // Re-runs SetDanmenValue without rewriting the row headers, so the new column's cells
            // in the trailing rows also become floor combos or greyed read-only cells.
            if (danmenCount > 0) {
                SetDanmenValue(false);
            }
        }

        /// <summary> DataGridViewの右クリックメニュー 左列追加 </summary>
        private void TSMI_Column_Add_L_Click(object sender, EventArgs e) {
            DanmenSetFlg = false;
            this.initFlg = false;
            AddColumn(CurrentClmHeaderIdx);
            this.initFlg = true;
            LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
            if (danmenCount > 0) {
                SetDanmenValue(false);
            }
        }

        /// <summary> DataGridViewの右クリックメニュー 列削除 </summary>
        private void TSMI_Column_Del_Click(object sender, EventArgs e) {
            // Removes the column under the last right-clicked header after confirmation, then
            // refreshes the grid once with initFlg restored.
            if (MessageBox.Show(Common.ErrorMessage(101), "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes) {
                DanmenSetFlg = false;
                this.initFlg = false;
                DGV_List.Columns.RemoveAt(CurrentClmHeaderIdx);
                this.initFlg = true;
                LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
            }
        }

        /// <summary> 断面情報取得 </summary>
        private void GetDanmenUDInfo() {
            // Rebuilds Common.DanmenUDInfos as one string array per grid row, taken from the data
            // columns. The row and column start indices depend on the category's grid layout. SCC
            // and any other category outside these branches end up with an empty list.
            Common.DanmenUDInfos = new List<string[]>();
            if (DetailSetting.Category == Texts.Category_GGG || DetailSetting.Category == Texts.Category_HECOS || DetailSetting.Category == Texts.Category_SGG && Common.DrawSetting_SGG.DrawLayoutMode != DrawLayoutMode.SimOpA_SGG) {
                // Data rows start at 2 and data columns at 3, so a grid of 3 fixed columns and 4
                // data columns yields arrays of length 4. For SGG the trailing floor-choice row is
                // left out.
                for (int r = 2; r < DGV_List.Rows.Count; r++) {
                    if (DetailSetting.Category == Texts.Category_SGG && r == DGV_List.Rows.Count - 1) continue;

                    string[] cols = new string[DGV_List.Columns.Count - 3];
                    for (int c = 3; c < DGV_List.Columns.Count; c++) {
                        cols[c - 3] = DGV_List.Rows[r].Cells[c].Value.ToString();
                    }
                    Common.DanmenUDInfos.Add(cols);
                }
            }
            else if (DetailSetting.Category == Texts.Category_FGG || DetailSetting.Category == Texts.Category_FBB ||
                     DetailSetting.Category == Texts.Category_BBB || DetailSetting.Category == Texts.Category_SBB) {
                // These categories have one fixed row and two fixed columns, so reading starts at
                // row 1 and column 2, and empty cells become "".
                for (int r = 1; r < DGV_List.Rows.Count; r++) {
                    string[] cols = new string[DGV_List.Columns.Count - 2];
                    for (int c = 2; c < DGV_List.Columns.Count; c++) {
                        if (DGV_List.Rows[r].Cells[c].Value == null) cols[c - 2] = "";
                        else cols[c - 2] = DGV_List.Rows[r].Cells[c].Value.ToString();
                    }
                    Common.DanmenUDInfos.Add(cols);
                }
            }
            else if(DetailSetting.Category == Texts.Category_SGG) {
                // SGG in SimOpA layout keeps only one array: the column names from row 1.
                string[] cols = new string[DGV_List.Columns.Count - 3];
                for (int c = 3; c < DGV_List.Columns.Count; c++) {
                    cols[c - 3] = DGV_List.Rows[1].Cells[c].Value.ToString();
                }
                Common.DanmenUDInfos.Add(cols);
            }
        }

        /// <summary> 断面情報(短期)参照ボタン押下 </summary>
        private void BT_Danmen_Click(object sender, EventArgs e) {
            // The grid is read and saved to DetailSetting first, so the sub-dialog starts from the
            // current edits. If the sub-dialog is confirmed, its results in
            // Common.DetailSetting_buff and Common.DanmenUDInfos are taken back and DanmenSetFlg
            // is set. If it is cancelled, the form keeps its own values.
            GetDanmenUDInfo();

            if (SetDataTODetailSetting()) {
                Common.DetailSetting_buff = DetailSetting;
                if (DetailSetting.Category == Texts.Category_CCC || DetailSetting.Category == Texts.Category_SCC) {
                    DialogResult dialogResult = new InstanceSelectForm().ShowDialog();
                    if (dialogResult == DialogResult.OK) {
                        DetailSetting = Common.DetailSetting_buff;
                        DanmenUDInfos_buff = Common.DanmenUDInfos;
                        DanmenSetFlg = true;
                    }
                }
                else {
                    DialogResult dialogResult = new DanmenSettingForm().ShowDialog();
                    if (dialogResult == DialogResult.OK) {
                        DetailSetting = Common.DetailSetting_buff;
                        DanmenUDInfos_buff = Common.DanmenUDInfos;
                        DanmenSetFlg = true;
                    }
                }
            }
        }

        /// <summary> OK ボタン押下時 </summary>
        private void BT_OK_Click(object sender, EventArgs e) {
            // Closing needs three things: the SGG 3段 check to pass, the sub-dialog confirmed after
            // the last structural change (except for SCC), and SetDataTODetailSetting to succeed.
            // Otherwise the form stays open.
            bool flg = true;
            if (DetailSetting.Category == Texts.Category_SGG) {
                flg = CheckDanmen();
            }
            if (BT_Danmen.Visible && DanmenSetFlg == false && DetailSetting.Category != Texts.Category_SCC) {
                MessageBox.Show("断面情報確認ボタンを選択し、断面情報を入力してください。", "未入力", MessageBoxButtons.OK, MessageBoxIcon.Error);
                BT_Danmen.Select();
                flg = false;
            }

            if (flg) {
                GetDanmenUDInfo();
                if (SetDataTODetailSetting()) {
                    this.DialogResult = DialogResult.OK;
                    Close();
                }
            }
        }

        /// <summary> DataGridViewのデータをDetailSettingにセット </summary>
        private bool SetDataTODetailSetting() {
            // Copies the grid and option controls into DetailSetting, merges per-cell data from
            // the buffered copy under OptionFlag3, then validates with CheckData. When CheckData
            // fails, DetailSetting has already been overwritten even though false is returned.
            if (CheckDGV()) {
                DetailSetting.SunpouTypeR = rb_Sunpou_mm_R.Checked ? SunpouType.mm : SunpouType.Rate;
                DetailSetting.SunpouTypeC = rb_Sunpou_mm_C.Checked ? SunpouType.mm : SunpouType.Rate;
                DetailSetting.Title = cb_title.Checked;
                if (DetailSetting.Category == Texts.Category_GGG || DetailSetting.Category == Texts.Category_CCC ||
                        DetailSetting.Category == Texts.Category_RCSS || DetailSetting.Category == Texts.Category_HECOS ||
                        LayoutModeS) {   //S梁配置図
                    // Rows are read from index 2 to the end, trailing floor-choice rows included.
                    // Columns are read from row 1 only (startR 1, endR 2), with sizes taken from
                    // row 0.
                    DetailSetting.Row = GetRowList(DGV_List, 2, DGV_List.RowCount);
                    DetailSetting.Column = GetColumnList(DGV_List, 1, enableCountC, 2, DGV_List.ColumnCount);
                }
                else if (Common.LayoutModeF) {
                    // In LayoutModeF every data row contributes a full set of columns, so Column
                    // holds rows times columns entries and ColumnCount keeps the per-row count.
                    // Example: 3 data rows of 4 columns give 12 entries with ColumnCount 4.
                    DetailSetting.ColumnCount = DGV_List.ColumnCount - enableCountC;
                    DetailSetting.Row = GetRowList(DGV_List, 1, DGV_List.RowCount);
                    DetailSetting.Column = GetColumnList(DGV_List, 1, enableCountC, DGV_List.RowCount, DGV_List.ColumnCount);
                }
                else if (LayoutModeMoji1 || LayoutModeMoji2) {
                    DetailSetting.Row = GetRowList(DGV_List, 1, DGV_List.RowCount);
                    // Moji4 reads names from row 1; the other character layouts read only row 0.
                    if (Common.LayoutModeMoji4) DetailSetting.Column = GetColumnList(DGV_List, 1, enableCountC, 2, DGV_List.ColumnCount);
                    else DetailSetting.Column = GetColumnList(DGV_List, 0, enableCountC, 1, DGV_List.ColumnCount);
                }
                else if (Common.LayoutModeMoji3) {
                    // Option values are stored as 0 for shown and 1 for hidden, the inverse of the
                    // test in SetSettingValue.
                    DetailSetting.Option1 = rb_Option1_On.Checked ? 0 : 1;
                    DetailSetting.Option2 = rb_Option2_On.Checked ? 0 : 1;
                    DetailSetting.Row = GetRowList(DGV_List, 0, DGV_List.RowCount);
                }

                if (SCNPData.OptionFlag3) {
                    // columnCount_old counts the columns just read from the grid and
                    // columnCount_new those in the buffered copy. For FGG, FBB, BBB and SBB this
                    // is the per-row ColumnCount; for the others it is the Column list length.
                    int columnCount_old, columnCount_new;
                    if (Common.DetailSetting_buff.Category == Texts.Category_FGG || Common.DetailSetting_buff.Category == Texts.Category_FBB ||
                              Common.DetailSetting_buff.Category == Texts.Category_BBB || Common.DetailSetting_buff.Category == Texts.Category_SBB) {
                        columnCount_old = DetailSetting.ColumnCount;
                        columnCount_new = Common.DetailSetting_buff.ColumnCount;
                    }
                    else {
                        columnCount_old = DetailSetting.Column.Count();
                        columnCount_new = Common.DetailSetting_buff.Column.Count();
                    }

                    //DetailRow.DanmenCountを更新する
                    for (int i = 0; i < DetailSetting.Row.Count(); i++) {
                        // Each row's per-column lists are recreated at the new width with defaults
                        // (0, "", "自動", false). Then, for a buffered row with the same Name1, each
                        // column whose key matches a buffered column takes that column's values.
                        var row = DetailSetting.Row[i];
                        row.DanmenCount = new List<int>();
                        row.PositionName1 = new List<string>();
                        row.PositionName2 = new List<string>();
                        row.PositionName3 = new List<string>();
                        row.Type_Instance_Name = new List<string>();
                        row.HantenFlg = new List<bool>();
                        for (int i1 = 0; i1 < columnCount_old; i1++) {
                            row.DanmenCount.Add(0);
                            row.PositionName1.Add("");
                            row.PositionName2.Add("");
                            row.PositionName3.Add("");
                            row.Type_Instance_Name.Add("自動");
                            row.HantenFlg.Add(false);

                            for (int i2 = 0; i2 < Common.DetailSetting_buff.Row.Count(); i2++) {
                                if (DetailSetting.Row[i].Name1 == Common.DetailSetting_buff.Row[i2].Name1) {
                                    for (int i3 = 0; i3 < columnCount_new; i3++) {
                                        string oldCl;
                                        string newCl;

                                        // For these categories the key is the string
                                        // GetDanmenUDInfo read from the same cell; elsewhere it is
                                        // the column name. Example: current columns A, B and
                                        // buffered columns B, C give column A defaults, while
                                        // column B takes the buffered B values.
                                        if (Common.DetailSetting_buff.Category == Texts.Category_FGG || Common.DetailSetting_buff.Category == Texts.Category_FBB ||
                                                Common.DetailSetting_buff.Category == Texts.Category_BBB || Common.DetailSetting_buff.Category == Texts.Category_SBB) {
                                            // Common.DanmenUDInfos is indexed by row i. Both
                                            // callers run GetDanmenUDInfo just before this method,
                                            // so these arrays describe the same grid that
                                            // DetailSetting.Row was just read from.
                                            oldCl = Common.DanmenUDInfos[i][i1];
                                            newCl = DanmenUDInfos_buff[i2][i3];
                                        }
                                        else {
                                            oldCl = DetailSetting.Column[i1].Name;
                                            newCl = Common.DetailSetting_buff.Column[i3].Name;
                                        }
                                        if (oldCl == newCl) {
                                            row.DanmenCount[i1] = Common.DetailSetting_buff.Row[i2].DanmenCount[i3];
                                            row.PositionName1[i1] = Common.DetailSetting_buff.Row[i2].PositionName1[i3];
                                            row.PositionName2[i1] = Common.DetailSetting_buff.Row[i2].PositionName2[i3];
                                            row.PositionName3[i1] = Common.DetailSetting_buff.Row[i2].PositionName3[i3];
                                            row.Type_Instance_Name[i1] = Common.DetailSetting_buff.Row[i2].Type_Instance_Name[i3];
                                            row.HantenFlg[i1] = Common.DetailSetting_buff.Row[i2].HantenFlg[i3];
                                        }
                                    }

                                }
                            }
                        }
                        DetailSetting.Row[i] = row;
                    }

                    if (Common.DetailSetting_buff.Category == Texts.Category_SCC || Common.DetailSetting_buff.Category == Texts.Category_SGG) {
                        int oyaRow;
                        // The floor-choice row is the first trailing row: RowCount-2 for SCC and
                        // RowCount-1 for SGG. Each data column from index 3 copies its chosen
                        // floor into DanmenKaiNeme of Column[c - 3].
                        if (Common.DetailSetting_buff.Category == Texts.Category_SCC) oyaRow = DGV_List.Rows.Count - 2;
                        else oyaRow = DGV_List.Rows.Count - 1;

                        for (int c = 3; c < DGV_List.Columns.Count; c++) {
                            var col = DetailSetting.Column[c - 3];
                            col.DanmenKaiNeme = DGV_List[c, oyaRow].Value.ToString();
                            DetailSetting.Column[c - 3] = col;
                        }

                        // GetColumnList resets LocationName and LocationName2 to "自動", so the
                        // buffered values are restored here for every column whose name matches.
                        for (int i = 0; i < columnCount_old; i++) {
                            for (int j = 0; j < columnCount_new; j++) {
                                if (DetailSetting.Column[i].Name == Common.DetailSetting_buff.Column[j].Name) {
                                    var col = DetailSetting.Column[i];
                                    col.LocationName = Common.DetailSetting_buff.Column[j].LocationName;
                                    col.LocationName2 = Common.DetailSetting_buff.Column[j].LocationName2;
                                    DetailSetting.Column[i] = col;
                                }
                            }
                        }
                    }
                    if (Common.DetailSetting_buff.Category == Texts.Category_SGG) {
                        if (rb_4Dan.Checked) DetailSetting.DanSGG = 4;
                        else DetailSetting.DanSGG = 3;
                    }
                    if (Common.DetailSetting_buff.Category == Texts.Category_SCC) {
                        DetailSetting.SugataSCC = cb_Sugata_SCC.Checked;
                        DetailSetting.BottomSCC = cb_Bottom_SCC.Checked;
                        DetailSetting.BPLTopSCC = cb_BPLTop_SCC.Checked;
                        DetailSetting.BPLBottomSCC = cb_BPLBottom_SCC.Checked;
                        // The decimal values are cast to int. With the designer's default
                        // DecimalPlaces of 0 and its range of 0–1000, they are whole numbers.
                        DetailSetting.H_Bottom = (int) nud_Bottom_SCC.Value;
                        DetailSetting.H_BPL_T = (int) nud_BPLTop_SCC.Value;
                        DetailSetting.H_BPL_B = (int) nud_BPLBottom_SCC.Value;
                    }
                }
                else if (Common.DetailSetting_buff.Category == Texts.Category_SCC) {
                    // Without OptionFlag3 the SCC check boxes are hidden, so the stored flags come
                    // from fixed and global values instead of the form.
                    DetailSetting.SugataSCC = true;
                    DetailSetting.BottomSCC = Common.DrawSetting_SCC.Bottom;
                }

                if (SCNPData.OptionFlag4) {
                    // OptionFlag4 forces 3 after the rb_4Dan choice above, so with both flags set
                    // the stored value is always 3.
                    DetailSetting.DanSGG = 3;
                }

                if (CheckData()) {
                    return true;
                }
            }

            return false;
        }

        /// <summary> Cancel ボタン押下時 </summary>
        private void BT_Cancel_Click(object sender, EventArgs e) {
            // Closes with Cancel and leaves DetailSetting and Common.DetailSetting_buff as the
            // last save or sub-dialog left them.
            this.DialogResult = DialogResult.Cancel;
            Close();
        }

        //段数 3段チェック変更時
        private void rb_3Dan_CheckedChanged(object sender, EventArgs e) {
            // Runs on both check and uncheck of 3段. For SGG it falls back to 4段 when CheckDanmen
            // finds unequal ends, and in either case clears DanmenSetFlg, so the sub-dialog must
            // be confirmed again.
            if (DetailSetting.Category == Texts.Category_SGG) {
                if (!CheckDanmen()) {
                    rb_4Dan.Checked = true;
                }

                DanmenSetFlg = false;
            }
        }




        /// <summary>基礎情報の配置階リストをセット</summary> 
        private void GetKisoFloorList() {
            // Collects the names of levels that hold at least one family instance of a type listed
            // in Common.Info. It queries all family instances once per Info entry and keeps each
            // level index at most once.
            var doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;

            var kais = new List<string>();
            var ids = new List<int>();
            kisoFloorList = new List<string>();

            for (int i = 0; i < Common.LV_Origin.Count(); i++) {
                kais.Add(Common.LV_Origin[i].Name);
            }

            for (int i = 0; i < Common.Info.Count(); i++) {
                // OfClass already limits the collector to FamilyInstance, so the cast yields an
                // instance whose Symbol Id is compared with the entry's sID.
                var declareElements = new Autodesk.Revit.DB.FilteredElementCollector(doc).OfClass(typeof(Autodesk.Revit.DB.FamilyInstance))
                        .Select(elem1 => new { elem1, type = elem1 as Autodesk.Revit.DB.FamilyInstance })
                        .Where(elem1 => elem1.type.Symbol.Id == Common.Info[i].sID)
                        .Select(elem1 => elem1.type);

                foreach (var elem in declareElements) {
                    long lvID = elem.LevelId.Value;
                    // A LevelId value of -1 means the instance has no direct level, so the level
                    // is taken from the "参照レベル" parameter instead. The loop stops once a level id
                    // of 0 or more is found.
                    if (lvID == -1) {
                        foreach (Autodesk.Revit.DB.Parameter p in elem.Parameters) {
                            if (p.Definition.Name == "参照レベル") {
                                lvID = p.AsElementId().Value;
                            }

                            if (lvID >= 0) break;
                        }
                    }

                    if (lvID >= 0) {
                        //レベル=IDで一致、かつ重複していないもの
                        for (int j = 0; j < Common.LV_Origin.Count(); j++) {
                            if (Common.LV_Origin[j].eID.Value == lvID && !ids.Contains(j)) ids.Add(j);
                        }
                    }
                }
            }

            ids.Sort();
            // The names are added in LV_Origin order, so the combo lists levels in that order
            // whatever the order in which instances were found.
            for (int i = 0; i < Common.LV_Origin.Count(); i++) {
                if (ids.Contains(i)) {
                    kisoFloorList.Add(Common.LV_Origin[i].Name);
                }
            }
        }

        /// <summary> 断面チェックを行う </summary>
        /// <returns>断面が異なる場合、3段は設定出来ないためfalse</returns>
        private bool CheckDanmen() {
            // Returns false only when OptionFlag4 is off, some data-row member has left and right
            // parameters that differ after rounding to 5 decimals, and 3段 is visible and checked;
            // in that case an error is shown. Example: 300.000001 and 300.000004 both round to
            // 300.0 and count as equal.
            bool isRet = false;
            Infostruct inf;

            if (SCNPData.OptionFlag4) return true;

            // Scans the data rows before the last row (the SGG trailing row) and the data columns
            // from 3. Each member is looked up by the column name in row 1 and the floor in column
            // 1.
            for (int r = 2; r < DGV_List.RowCount - 1; r++) {
                for (int c = 3; c < DGV_List.ColumnCount; c++) {
                    inf = Common.GetInfoFromName_Kai1(Common.Info, true, DGV_List.Rows[1].Cells[c].Value.ToString(),
                        DGV_List.Rows[r].Cells[1].Value.ToString(), "自動");

                    if (inf != null) {
                        if (Math.Round(inf.ParamGir.RD, 5) != Math.Round(inf.ParamGir.LD, 5) ||
                            Math.Round(inf.ParamGir.Rb, 5) != Math.Round(inf.ParamGir.Lb, 5) ||
                            Math.Round(inf.ParamGir.RA, 5) != Math.Round(inf.ParamGir.LA, 5) ||
                            Math.Round(inf.ParamGir.RB, 5) != Math.Round(inf.ParamGir.LB, 5) ||
                            Math.Round(inf.ParamGir.Rt1, 5) != Math.Round(inf.ParamGir.Lt1, 5) ||
                            Math.Round(inf.ParamGir.Rt2, 5) != Math.Round(inf.ParamGir.Lt2, 5)) {

                            isRet = true;
                            break;
                        }
                    }
                }

                if (isRet) break;
            }

            // Unequal ends block only an active 3段 choice. Otherwise the flag is cleared and the
            // check passes.
            if (isRet) {
                if (rb_3Dan.Visible && rb_3Dan.Checked) {   //3段が表示されていて、3段チェックを選択中
                    MessageBox.Show("左端と右端の断面が異なる部材が含まれているため、3段は指定できません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                else {
                    isRet = false;
                }
            }

            return !isRet;
        }

        //姿絵・柱脚・ベースプレートチェック変更時
        private void cb_Sugata_SCC_CheckedChanged(object sender, EventArgs e) {

        }

        /// <summary>
        /// Shared by the three SCC check boxes. Each height field is editable exactly while its
        /// check box is checked; the designer starts all three disabled.
        /// </summary>
        private void Cb_SCC_CheckedChanged(object sender, EventArgs e) {
            nud_Bottom_SCC.Enabled = cb_Bottom_SCC.Checked;
            nud_BPLTop_SCC.Enabled = cb_BPLTop_SCC.Checked;
            nud_BPLBottom_SCC.Enabled = cb_BPLBottom_SCC.Checked;
        }

        /// <summary> 設定値をセット </summary>
        private void SetSettingValue() {
            // Works out the specified and effective frame size in millimetres for the labels, and
            // sets radio buttons, group visibility and the sub-dialog button from DetailSetting,
            // DrawSetting and the global flags. It runs before the grid exists.
            double Gwm = 0, Ghm = 0, Wm = 0, Hm = 0;
            LayoutSheet.GetSheetSize(ref Wm, ref Hm, SheetFamilyName);

            // In Rate mode the stored sizes are percentages of the sheet size. Example: a sheet
            // width of 841 and WakuWidth 50 give 420.5.
            if (SunpoType == Common.SunpouType.Rate) {
                Wm = Wm * DetailSetting.WakuWidth / 100;
                Hm = Hm * DetailSetting.WakuHeight / 100;
            }
            else {
                Wm = DetailSetting.WakuWidth;
                Hm = DetailSetting.WakuHeight;
            }

            lb_Name.Text = DetailSetting.SheetName;

            // Unchecking the mm radio does not check the ratio radio; ratio stays checked because
            // it is the designer's default. Checking mm unchecks ratio, since both sit in the same
            // group box.
            rb_Sunpou_mm_R.Checked = DetailSetting.SunpouTypeR == SunpouType.mm ? true : false;
            rb_Sunpou_mm_C.Checked = DetailSetting.SunpouTypeC == SunpouType.mm ? true : false;

            if (DetailSetting.Option1 == 0) rb_Option1_On.Checked = true;
            else rb_Option1_Off.Checked = true;

            if (DetailSetting.Option2 == 0) rb_Option2_On.Checked = true;
            else rb_Option2_Off.Checked = true;


            rb_Sunpou_mm_R.Checked = (DetailSetting.SunpouTypeR == SunpouType.mm ? true : false);
            rb_Sunpou_mm_C.Checked = (DetailSetting.SunpouTypeC == SunpouType.mm ? true : false);

            lb_Width1.Text = Wm.ToString();
            lb_Height1.Text = Hm.ToString();

            // These layouts keep row sizes in millimetres only, so ratio is disabled for rows
            // unless Moji4 is set.
            if (Common.LayoutModeS || LayoutModeMoji1 || LayoutModeMoji2 || LayoutModeMoji3) {
                if (!Common.LayoutModeMoji4) {
                    rb_Sunpou_mm_R.Checked = true;
                    rb_Sunpou_Rate_R.Enabled = false;
                }
            }

            if (SCNPData.OptionFlag4 && DetailSetting.Category == Texts.Category_CCC) {
                rb_Sunpou_mm_R.Enabled = false;
            }

            // Moji3 hides the size mode groups and moves the two display option groups and the
            // height group into the freed places.
            if (Common.LayoutModeMoji3) {
                GBTate1.Visible = false;
                GBYoko1.Visible = false;

                GBTate2.Visible = true;
                GBYoko2.Visible = false;
                GBYoko3.Visible = true;
                GBYoko4.Visible = true;

                GBYoko4.Location = new Point(GBYoko2.Location.X, GBYoko2.Location.Y);
                GBYoko3.Location = new Point(GBYoko1.Location.X, GBYoko1.Location.Y);
                GBTate2.Location = new Point(GBTate1.Location.X, GBTate1.Location.Y);
            }
            else {
                GBYoko3.Visible = false;
                GBYoko4.Visible = false;
            }

            // hh and wh add up the heights and widths of the enabled frame parts. They are
            // subtracted from the specified size to give the effective size in lb_Height2 and
            // lb_Width2. Example: Hm 500 with a 20 title and a 30 Fugo frame shows 450.
            double wh = 0, hh = 0;

            if (Common.DrawSetting_Common.Title) hh = DrawSetting.H_Title;
            if (DetailSetting.Category == Texts.Category_SGG) {
                if (DrawSetting.FugoWaku) hh += DrawSetting.H_Fugo;
                if (DrawSetting.IchiWaku) hh += DrawSetting.H_Ichi;
                if (DrawSetting.BikouWaku) hh += DrawSetting.H_Bikou;
            }
            else if (DetailSetting.Category == Texts.Category_SCC) {
                if (DrawSetting.FugoWaku) hh += DrawSetting.H_Fugo;
                if (DrawSetting.BikouWaku) hh += DrawSetting.H_Bikou;
            }
            else if (LayoutModeMoji1 || LayoutModeMoji2 || LayoutModeMoji3) {
                if (Common.LayoutModeMoji4) {
                    if (DrawSetting.FugoWaku) {
                        hh += DrawSetting.H_Koumoku;
                        hh += DrawSetting.H_Fugo;
                    }
                    if (DrawSetting.RebarWaku) hh += DrawSetting.H_Rebar * 3;
                    if (DrawSetting.BikouWaku) hh += DrawSetting.H_Bikou;
                }
                else {
                    if (DrawSetting.Koumoku) hh += DrawSetting.H_Koumoku;
                }
            }

            if ((LayoutModeMoji1 || LayoutModeMoji2 || LayoutModeMoji3) && !Common.LayoutModeMoji4) {
                if (DetailSetting.Category != Texts.Category_SSS) {
                    if (DrawSetting.FugoWaku) wh += DrawSetting.W_Fugo;
                    if (DrawSetting.DepthWaku) wh += DrawSetting.W_Depth;
                }
                if (DetailSetting.Category != Texts.Category_WWW && DrawSetting.IchiWaku) wh += DrawSetting.W_Ichi;
                if (DrawSetting.BikouWaku) wh += DrawSetting.W_Bikou;
            }
            else {
                // Outside the character layouts only the Koumoku width counts, and it is assigned
                // rather than added.
                if (DrawSetting.Koumoku) wh = DrawSetting.W_Koumoku;   //部材符号幅[mm]
            }

            // FF1 and FF2 turn off Koumoku in this form's copy of DrawSetting, so no width is
            // reserved; SetDGV also hides column 1 for these categories.
            if (Common.LayoutCalcCategory == Texts.Category_FF1 || Common.LayoutCalcCategory == Texts.Category_FF2) {
                DrawSetting.Koumoku = false;
                DrawSetting.W_Koumoku = 0;
                wh = DrawSetting.W_Koumoku;   //部材符号幅[mm]
            }

            if (SCNPData.OptionFlag3) {
                if (DetailSetting.Category == Texts.Category_FGG || DetailSetting.Category == Texts.Category_FBB ||
                    DetailSetting.Category == Texts.Category_GGG || DetailSetting.Category == Texts.Category_BBB ||
                    DetailSetting.Category == Texts.Category_SGG || DetailSetting.Category == Texts.Category_HECOS) {
                    BT_Danmen.Visible = true;
                }
                else {
                    BT_Danmen.Visible = false;
                }

                if (DetailSetting.Category == Texts.Category_SCC) {  //作図断面枠リストを追加
                    BT_Danmen.Visible = true;
                    // For SCC the button is moved down by the height of the drawing options group
                    // plus 5 pixels to make room, and is relabelled to open instance selection.
                    BT_Danmen.Location = new Point(BT_Danmen.Location.X, BT_Danmen.Location.Y + GBDrawSCC.Height + 5);
                    BT_Danmen.Text = "インスタンス選択";
                }
            }
            else {
                BT_Danmen.Visible = false;
            }

            if (SCNPData.OptionFlag3 && DetailSetting.Category == Texts.Category_SGG && Common.DrawSetting_SGG.DrawLayoutMode == DrawLayoutMode.SimOpB_SGG) {
                GBDansuu.Visible = true;
                rb_3Dan.Checked = DetailSetting.DanSGG == 3 ? true : false;
                rb_4Dan.Checked = DetailSetting.DanSGG == 4 ? true : false;
            }
            else {
                GBDansuu.Visible = false;
                // The handler is detached while 3段 is forced, so CheckDanmen and the DanmenSetFlg
                // reset do not run for this programmatic change.
                rb_3Dan.CheckedChanged -= new EventHandler(rb_3Dan_CheckedChanged);
                rb_3Dan.Checked = true;
                rb_3Dan.CheckedChanged += new EventHandler(rb_3Dan_CheckedChanged);
            }

            if (SCNPData.OptionFlag4) {
                rb_3Dan.Checked = true;
            }

            if (SCNPData.OptionFlag3) {
                if (DetailSetting.Category == Texts.Category_SCC) {
                    GBDrawSCC.Visible = true;
                    GBDrawSCC.Location = new Point(GBDansuu.Location.X, GBYoko2.Location.Y);
                    // A new SCC sheet takes its check boxes from SugataFlg and the global SCC
                    // drawing settings and keeps the designer heights of 60. An existing sheet
                    // restores all of them, and a stored height outside 0–1000 makes the
                    // NumericUpDown assignment throw.
                    if (this.IsNew) {
                        cb_Sugata_SCC.Checked = SugataFlg;
                        if (Common.DrawSetting_SCC.Danmen2Waku == 1) cb_Bottom_SCC.Checked = false;
                        else cb_Bottom_SCC.Checked = true;
                        cb_BPLTop_SCC.Checked = Common.DrawSetting_SCC.BPL_T;
                        cb_BPLBottom_SCC.Checked = Common.DrawSetting_SCC.BPL_B;
                    }
                    else {
                        cb_Sugata_SCC.Checked = DetailSetting.SugataSCC;
                        cb_Bottom_SCC.Checked = DetailSetting.BottomSCC;
                        cb_BPLTop_SCC.Checked = DetailSetting.BPLTopSCC;
                        cb_BPLBottom_SCC.Checked = DetailSetting.BPLBottomSCC;

                        nud_Bottom_SCC.Value = DetailSetting.H_Bottom;
                        nud_BPLTop_SCC.Value = DetailSetting.H_BPL_T;
                        nud_BPLBottom_SCC.Value = DetailSetting.H_BPL_B;
                    }
                }
                else {
                    GBDrawSCC.Visible = false;
                }
            }
            else {
                GBDrawSCC.Visible = false;
            }

            // These effective sizes are the totals that CalcSunpoRow and CalcSunpoColumn parse and
            // share out among the rows and columns.
            lb_Width2.Text = (Wm - wh).ToString();
            lb_Height2.Text = (Hm - hh).ToString();

            cb_title.Checked = DetailSetting.Title;
        }

        /// <summary> コンボボックスを作成(符号) </summary>
        private DataGridViewComboBoxCell SetFugoToComboBox() {
            // Builds a fresh combo cell for every call, since one cell object can sit in only one
            // grid position. " " comes first and stands for no selection; GetColumnList and
            // GetRowList turn it into "".
            DataGridViewComboBoxCell dgvcbc = new DataGridViewComboBoxCell();
            string[] strs = Common.SplitByString(Common.LayoutYOKO, ",slmsplitstring,");

            dgvcbc.Items.Add(" ");
            for (int k = 0; k < strs.Length; k++) {
                dgvcbc.Items.Add(strs[k]);
            }
            return dgvcbc;
        }

        /// <summary> コンボボックスを作成(階) </summary>
        /// <param name="selectDanmen">断面設定(3段)があるかどうか</param>
        private DataGridViewComboBoxCell SetKaiToComboBox(bool selectDanmen = false) {
            // For FGG with OptionFlag3 only the levels from GetKisoFloorList are offered, with no
            // blank. Otherwise a blank is added first except for SCC and floor-choice cells.
            // Character layouts keep the list order and the rest reverse it. Floor-choice cells
            // under OptionFlag3 also get AutoSetKaiString at the end.
            DataGridViewComboBoxCell dgvcbc = new DataGridViewComboBoxCell();
            string[] strs = Common.SplitByString(Common.LayoutTATE, ",slmsplitstring,");

            if (DetailSetting.Category == Texts.Category_FGG && SCNPData.OptionFlag3) {
                for (int k = 0; k < kisoFloorList.Count; k++) {
                    dgvcbc.Items.Add(kisoFloorList[k]);
                }
            }
            else {
                if (DetailSetting.Category != Texts.Category_SCC && selectDanmen == false) dgvcbc.Items.Add(" ");
                if (LayoutModeMoji1 || LayoutModeMoji2 || LayoutModeMoji3) {
                    for (int k = 0; k < strs.Length; k++) {
                        dgvcbc.Items.Add(strs[k]);
                    }
                }
                else {
                    // Example: if the list splits into 1F, 2F, 3F, the items become " ", 3F, 2F,
                    // 1F.
                    for (int k = strs.Length - 1; k >= 0; k--) {
                        dgvcbc.Items.Add(strs[k]);
                    }

                    if (SCNPData.OptionFlag3) {
                        if (selectDanmen) dgvcbc.Items.Add(AutoSetKaiString);
                    }
                }
            }

            return dgvcbc;
        }

        /// <summary> 列ヘッダーに値をセット </summary>
        private void SetHeaderValue_Column(string[] values) {
            // Widths are reset for the fixed columns on every call, including after AddColumn.
            // Only layouts outside Moji1–3 (and Moji2 with Moji4) attach the column menu to the
            // data headers, so columns can be inserted or removed only there.
            for (int i = 0; i < values.Length; i++) {
                DGV_List.Columns[i].HeaderCell.Value = values[i];
                if (i == 0) DGV_List.Columns[i].Width = ColumnWidth60;
                else DGV_List.Columns[i].Width = ColumnWidth80;
            }

            if (LayoutModeMoji1) {
                DGV_List.Columns[2].Width = ColumnWidth80;
                DGV_List.Columns[2].HeaderCell.Value = "配筋枠1";
            }
            else if (LayoutModeMoji2 && Common.LayoutModeMoji4 == false) {
                DGV_List.Columns[2].Width = ColumnWidth80;
                DGV_List.Columns[3].Width = ColumnWidth80;
                DGV_List.Columns[2].HeaderCell.Value = "配筋枠1";
                DGV_List.Columns[3].HeaderCell.Value = "配筋枠2";
            }
            else if (LayoutModeMoji3) {
                DGV_List.Columns[0].Width = ColumnWidth120;
                DGV_List.Columns[1].Width = ColumnWidth80;
                DGV_List.Columns[2].Width = ColumnWidth60;
                DGV_List.Columns[0].HeaderCell.Value = "符号";
                DGV_List.Columns[1].HeaderCell.Value = "図面符号";
                DGV_List.Columns[2].HeaderCell.Value = "行数";
            }
            else {
                for (int i = values.Length; i < DGV_List.ColumnCount; i++) {
                    DGV_List.Columns[i].HeaderCell.ContextMenuStrip = contextMenuStrip2;
                }
            }
        }

        /// <summary> 行ヘッダーに値をセット </summary>
        private void SetHeaderValue_Row(string[] values) {
            // The row menu is attached only to data rows before the trailing floor-choice rows,
            // and not at all in Moji4.
            for (int i = 0; i < values.Length; i++) {
                DGV_List.Rows[i].HeaderCell.Value = values[i];
            }
            if (Common.LayoutModeMoji4 == false) {
                for (int i = values.Length; i < GetRowCount(); i++) {
                    DGV_List.Rows[i].HeaderCell.ContextMenuStrip = contextMenuStrip1;
                }
            }
        }

        /// <summary> 入力不可のセルの体裁を指定し、編集不可にする </summary>
        private void SetEnableCell(int ColumnCount, int RowCount) {
            // Greys out and locks the top-left block of fixed rows and columns. CheckDGV starts
            // scanning after this block, so these colours never count as cells registered
            // elsewhere.
            for (int i = 0; i < ColumnCount; i++) {
                for (int j = 0; j < RowCount; j++) {
                    DGV_List.Rows[j].Cells[i].Style.BackColor = Common.ReadOnlyBackColor;
                    DGV_List.Rows[j].Cells[i].ReadOnly = true;
                }
            }
            // SCC data rows get no size of their own, so column 0 is blanked and locked for every
            // row before the trailing rows, which carry the sizes.
            if (DetailSetting.Category == Texts.Category_SCC) {
                for (int i = RowCount; i < DGV_List.RowCount - danmenCount; i++) {
                    DGV_List[0, i].Value = " ";
                    DGV_List[0, i].ReadOnly = true;
                    DGV_List[0, i].Style.BackColor = Common.ReadOnlyBackColor;
                }
            }
        }

        /// <summary> 指定列行列にそれぞれ(1行で)値をセット </summary>
        private void SetCellValue_Column(int startIndex, string[] values) {
            // Writes into row 0, the size row, starting at the first data column.
            for (int i = startIndex; i < startIndex + values.Length; i++) {
                DGV_List.Rows[0].Cells[i].Value = values[i - startIndex];
                DGV_List.Rows[0].Cells[i].Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
            }
        }

        /// <summary> 指定列行列にそれぞれ(1列で)値をセット </summary>
        private void SetCellValue_Row(int startIndex, int columnIndex, string[] values, DataGridViewContentAlignment align = DataGridViewContentAlignment.MiddleCenter) {
            // Writes one value per row into the given column, starting at startIndex.
            for (int i = startIndex; i < startIndex + values.Length; i++) {
                DGV_List.Rows[i].Cells[columnIndex].Value = values[i - startIndex];
                DGV_List.Rows[i].Cells[columnIndex].Style.Alignment = align;
            }
        }

        /// <summary> 指定列行列に値をセット </summary>
        private void SetCellValue(int columnIndex, int rowIndex, string value, DataGridViewContentAlignment align) {
            LayoutSheet.SetDGVCellValue(DGV_List, value, rowIndex, columnIndex, false, align);
        }

        /// <summary> 指定列行列に(符号もしくは階の)コンボボックスをセット(1行に複数) </summary>
        private void SetComboBox_Column(int startIndex, int index, string[] values, ComboBoxType type) {
            try {
                DataGridViewComboBoxCell dgvcbc;
                int i1 = 0;

                // In LayoutModeF values are consumed row by row, ColumnCount per row, matching the
                // order GetColumnList reads them back. Example: ColumnCount 3 over 2 rows puts
                // values 0–2 in the first row and 3–5 in the second. A value missing from the list
                // becomes " ". Any exception ends the fill silently.
                if (Common.LayoutModeF) {   //行方向に任意の列をセット
                    for (int r = index; r < DGV_List.RowCount; r++) {
                        for (int c = startIndex; c < startIndex + DetailSetting.ColumnCount; c++) {
                            dgvcbc = SetFugoToComboBox();

                            DGV_List.Rows[r].Cells[c] = SetFugoToComboBox();
                            if (dgvcbc.Items.Contains(values[i1])) DGV_List.Rows[r].Cells[c].Value = values[i1];
                            else DGV_List.Rows[r].Cells[c].Value = " ";
                            i1++;
                        }
                    }

                    if (DetailSetting.Category == Texts.Category_FGG && SCNPData.OptionFlag3) {
                        for (int r = index; r < DGV_List.RowCount; r++) {
                            dgvcbc = SetKaiToComboBox();
                            DGV_List.Rows[r].Cells[1] = dgvcbc;
                            // Data rows start at 1 in this layout, so grid row r matches
                            // DetailSetting.Row[r - 1]. A stored level that is no longer listed
                            // falls back to the first listed level, and an empty list leaves the
                            // cell without a value.
                            if (kisoFloorList.Contains(DetailSetting.Row[r - 1].Name1)) {
                                DGV_List.Rows[r].Cells[1].Value = DetailSetting.Row[r - 1].Name1;
                            }
                            else if (kisoFloorList.Count > 0) {
                                DGV_List.Rows[r].Cells[1].Value = kisoFloorList[0];
                            }
                        }
                    }
                }
                else {  //指定列、指定行からvaluesの文字列数分をセット
                    for (int i = startIndex; i < startIndex + values.Length; i++) {
                        if (type == ComboBoxType.Fugo) dgvcbc = SetFugoToComboBox();
                        else dgvcbc = SetKaiToComboBox();
                        DGV_List.Rows[index].Cells[i] = SetFugoToComboBox();
                        if (dgvcbc.Items.Contains(values[i - startIndex])) DGV_List.Rows[index].Cells[i].Value = values[i - startIndex];
                        else DGV_List.Rows[index].Cells[i].Value = " ";
                    }
                }
            }
            catch { }
        }

        /// <summary> 指定列行列に(符号もしくは階の)コンボボックスをセット(1列に複数) </summary>
        private void SetComboBox_Row(int startIndex, int index, string[] values, ComboBoxType type) {
            try {
                DataGridViewComboBoxCell dgvcbc;
                // Stops danmenCount entries before the end of values, so the trailing rows are
                // left to SetDanmenValue. The blank fallback applies only when the list contains "
                // ".
                for (int i = startIndex; i < startIndex + values.Length - danmenCount; i++) {
                    if (type == ComboBoxType.Fugo) dgvcbc = SetFugoToComboBox();
                    else dgvcbc = SetKaiToComboBox();

                    DGV_List.Rows[i].Cells[index] = dgvcbc;
                    if (dgvcbc.Items.Contains(values[i - startIndex])) DGV_List.Rows[i].Cells[index].Value = values[i - startIndex];
                    else if (dgvcbc.Items.Contains(" ")) DGV_List.Rows[i].Cells[index].Value = " ";
                }
            }
            catch { }
        }

        /// <summary> 列―値のセルに値をセット </summary>
        /// <param name="columnCount">探す要素数</param>
        /// <param name="rowCount">コンボボックスにする際の整数</param>
        private void SetColumnValue(int columnCount, int rowCount) {
            // Fills the size row with one-decimal sizes from the first columnCount columns. Then,
            // except in the plain character layouts, it fills row rowCount with Fugo combos. In
            // LayoutModeF the name array is widened to the whole Column list, which covers every
            // row's entries.
            string[] values = new string[columnCount];

            for (int i = 0; i < values.Length; i++) {
                values[i] = ChangeStringFormat(DetailSetting.Column[i].Sunpou.ToString(), "F1");
            }
            SetCellValue_Column(enableCountC, values);

            if ((LayoutModeMoji1 == false && LayoutModeMoji2 == false && LayoutModeMoji3 == false) || LayoutModeMoji4) {
                if (Common.LayoutModeF) values = new string[DetailSetting.Column.Count];
                for (int i = 0; i < values.Length; i++) values[i] = DetailSetting.Column[i].Name;

                SetComboBox_Column(enableCountC, rowCount, values, ComboBoxType.Fugo);
            }
        }

        /// <summary> 列-列のセルに値をセット </summary>
        /// <param name="floorCount">探す要素数</param>
        private void SetRowValue(int floorCount) {
            string[] values = new string[0];
            int i1 = 0;

            // Moji3 grid: column 0 holds the floor combo, column 1 Name2 (or "-" when Name1 is not
            // a listed floor), and column 2 a read-only count from RowCountSSS at the floor's
            // index.
            if (Common.LayoutModeMoji3) {   //一文字列(階)
                string[] layouts = Common.SplitByString(Common.LayoutTATE, ",slmsplitstring,");

                values = new string[DetailSetting.Row.Count];
                for (int i = 0; i < DetailSetting.Row.Count; i++) {
                    if (layouts.Contains(DetailSetting.Row[i].Name1) == false) values[i] = "-";
                    else values[i] = DetailSetting.Row[i].Name2;
                }
                SetCellValue_Row(0, 1, values, DataGridViewContentAlignment.MiddleLeft);

                values = new string[DetailSetting.Row.Count];
                for (int i = 0; i < DetailSetting.Row.Count; i++) {
                    values[i] = DetailSetting.Row[i].Name1;
                }
                SetComboBox_Row(0, 0, values, ComboBoxType.Kai);


                for (int i = 0; i < DetailSetting.Row.Count; i++) {
                    values[i] = "-";
                }
                for (int i = 0; i < DetailSetting.Row.Count; i++) {
                    for (int k = 0; k < layouts.Length; k++) {
                        if (DetailSetting.Row[i].Name1 == layouts[k]) values[i] = Common.RowCountSSS[k];
                    }
                }
                SetCellValue_Row(0, 2, values);


                for (int r = 0; r < DGV_List.RowCount; r++) {
                    DGV_List[2, r].ReadOnly = true;
                }
            }
            else {
                // For SCC only the last danmenCount rows (the trailing rows) get sizes, written at
                // enableCountR + Row.Count - danmenCount, which are the last grid rows.
                if (DetailSetting.Category == Texts.Category_SCC) {
                    values = new string[danmenCount];
                    for (int i = DetailSetting.Row.Count - danmenCount; i < DetailSetting.Row.Count; i++) {
                        values[i1] = ChangeStringFormat(DetailSetting.Row[i].Sunpou.ToString(), "F1");
                        i1++;
                    }
                    SetCellValue_Row(enableCountR + DetailSetting.Row.Count - danmenCount, 0, values);

                    values = new string[DetailSetting.Row.Count];
                }
                else {
                    values = new string[DetailSetting.Row.Count];
                    for (int i = 0; i < DetailSetting.Row.Count; i++) {
                        values[i] = ChangeStringFormat(DetailSetting.Row[i].Sunpou.ToString(), "F1");
                    }
                    SetCellValue_Row(enableCountR, 0, values);
                }


                // Moji4 has no floor columns, so only the sizes are written.
                if (LayoutModeMoji4) return;


                for (int i = 0; i < values.Length; i++) values[i] = DetailSetting.Row[i].Name1;
                if (Common.LayoutModeF) {
                    // In LayoutModeF column 1 holds plain text, except for FGG with OptionFlag3,
                    // whose level combos SetComboBox_Column has already placed.
                    if (!(DetailSetting.Category == Texts.Category_FGG && SCNPData.OptionFlag3)) {
                        SetHeaderRow(enableCountR, values);
                    }
                }
                else {
                    SetComboBox_Row(enableCountR, 1, values, ComboBoxType.Kai);


                    if (floorCount == 2) {
                        for (int i = 0; i < DetailSetting.Row.Count; i++) values[i] = DetailSetting.Row[i].Name2;
                        SetComboBox_Row(enableCountR, 2, values, ComboBoxType.Kai);
                    }
                }
            }
        }

        /// <summary> 固定部分の値をセット(横) </summary>
        /// <param name="floorCount">探す要素数</param>
        private void SetValuesHeaderC(int floorCount) {
            // Sets the fixed column headers, whose count becomes enableCountC: 2 for LayoutModeF,
            // 1 or 2 for Moji1 and Moji2, 0 for Moji3, and otherwise floorCount + 1. Example:
            // floorCount 2 gives a size column, 階1 and 階2, so data starts at column 3.
            if (Common.LayoutModeF) {
                valuesHeaderC = new string[2];
                valuesHeaderC[0] = rb_Sunpou_Rate_R.Checked ? "比" : "長さ";
                if (DetailSetting.Category == Texts.Category_FGG && SCNPData.OptionFlag3) valuesHeaderC[1] = "配置階";
                else valuesHeaderC[1] = "ヘッダー";
            }
            else if (LayoutModeMoji1 || LayoutModeMoji2) {
                if (Common.LayoutModeMoji4) {
                    valuesHeaderC = new string[1];
                    valuesHeaderC[0] = rb_Sunpou_Rate_R.Checked ? "比" : "長さ";
                }
                else {
                    valuesHeaderC = new string[2];
                    valuesHeaderC[0] = rb_Sunpou_Rate_R.Checked ? "比" : "長さ";
                    valuesHeaderC[1] = "符号";
                }
            }
            else if (LayoutModeMoji3) {
                valuesHeaderC = new string[0];
            }
            else {
                valuesHeaderC = new string[floorCount + 1];
                valuesHeaderC[0] = rb_Sunpou_Rate_R.Checked ? "比" : "長さ";
                valuesHeaderC[1] = "階1";
                if (floorCount == 2) valuesHeaderC[2] = "階2";
            }
        }

        /// <summary> 固定部分の値をセット(縦) </summary>
        private void SetValuesHeaderR() {
            // Sets the fixed row headers, whose count becomes enableCountR: only the size row for
            // LayoutModeF, Moji1 and Moji2, none for Moji3, and a size row plus a Fugo row
            // otherwise.
            if (Common.LayoutModeF || LayoutModeMoji1 || LayoutModeMoji2) {
                valuesHeaderR = new string[1];
                valuesHeaderR[0] = rb_Sunpou_Rate_C.Checked ? "比" : "長さ";
            }
            else if (LayoutModeMoji3) {
                valuesHeaderR = new string[0];
            }
            else {
                valuesHeaderR = new string[2];
                valuesHeaderR[0] = rb_Sunpou_Rate_C.Checked ? "比" : "長さ";
                valuesHeaderR[1] = "符号";
            }
        }

        /// <summary> 断面枠(階)に値をセット </summary>
        private void SetDanmenValue(bool setValueFlag) {
            // Sets up the trailing rows. With OptionFlag3 the first of them becomes a row of floor
            // combos from column 3, and any other trailing row is greyed and locked from column 1.
            // setValueFlag labels the row headers only on the first build.
            int k = 1;
            for (int r = DGV_List.RowCount - danmenCount; r < DGV_List.RowCount; r++) {
                if (setValueFlag) {
                    if (danmenCount == 1) DGV_List.Rows[r].HeaderCell.Value = "断面枠";
                    else DGV_List.Rows[r].HeaderCell.Value = string.Format("断面枠{0}", k);
                }
                if (SCNPData.OptionFlag3 && k == 1) {   //選択式の場合は表示行の上に作る
                    for (int c = 1; c <= 2; c++) {
                        DGV_List.Rows[r].Cells[c].ReadOnly = true;
                        DGV_List.Rows[r].Cells[c].Style.BackColor = Common.ReadOnlyBackColor;
                    }

                    for (int c = 3; c < DGV_List.ColumnCount; c++) {
                        DGV_List.Rows[r].Cells[c].ReadOnly = false;
                        DGV_List.Rows[r].Cells[c] = SetKaiToComboBox(true);
                        // Each combo defaults to AutoSetKaiString. A stored DanmenKaiNeme that is
                        // still a listed floor replaces it; with no stored floor, "2FL" is used
                        // when that floor is listed.
                        DGV_List.Rows[r].Cells[c].Value = AutoSetKaiString;

                        string i_name = DGV_List[c, 1].Value.ToString();
                        if (i_name != "") {
                            for (int i = 0; i < DetailSetting.Column.Count; i++) {
                                if (DetailSetting.Column[i].Name == i_name) {
                                    if (DetailSetting.Column[i].DanmenKaiNeme != "" && DetailSetting.Column[i].DanmenKaiNeme != null) {
                                        if (LayoutTATEs.Contains(DetailSetting.Column[i].DanmenKaiNeme)) {
                                            DGV_List.Rows[r].Cells[c].Value = DetailSetting.Column[i].DanmenKaiNeme;
                                        }
                                    }
                                    else {  //基礎情報の採用
                                        string kiso = "2FL";
                                        if (LayoutTATEs.Contains(kiso)) {
                                            DGV_List.Rows[r].Cells[c].Value = kiso;
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
                else {
                    for (int c = 1; c < DGV_List.ColumnCount; c++) {
                        DGV_List.Rows[r].Cells[c].ReadOnly = true;
                        DGV_List.Rows[r].Cells[c].Style.BackColor = Common.ReadOnlyBackColor;
                    }
                }
                k++;
            }
        }

        /// <summary> ヘッダーに行要素を値でセットする </summary>
        /// <param name="startIndex">セットの開始位置（index指定）</param>
        /// <param name="values">値</param>
        private void SetHeaderRow(int startIndex, string[] values) {
            // Writes plain text into column 1 of consecutive rows, used by LayoutModeF where
            // floors are not combos.
            for (int i = startIndex; i < startIndex + values.Length; i++) {
                DGV_List.Rows[i].Cells[1].Value = values[i - startIndex];
            }
        }

        /// <summary> 行の寸法を計算する </summary>
        private void CalcSunpoRow() {
            // Shares lb_Height2 among the row sizes in column 0 in proportion to their current
            // values. A negative total falls back to Common.DefaultWakuSizeH, and unparsable text
            // counts as 0. SGG and SCC collect nothing, so nothing is written.
            double wm;
            double sum = 0;
            double val;
            List<double> values = new List<double>();
            List<double> calcValues = new List<double>();
            double.TryParse(lb_Height2.Text, out wm);
            if (wm < 0) wm = Common.DefaultWakuSizeH;

            if (DetailSetting.Category == Texts.Category_SGG || DetailSetting.Category == Texts.Category_SCC) {
                //何もしない
            }
            else {
                if (Common.LayoutModeF) {
                    for (int i = 1; i < DGV_List.RowCount; i++) {
                        double.TryParse(DGV_List[0, i].Value.ToString(), out val);

                        values.Add(val);
                        sum += val;
                    }
                }
                else if (LayoutModeMoji1 || LayoutModeMoji2) {
                    for (int i = 1; i < DGV_List.RowCount; i++) {
                        double.TryParse(DGV_List[0, i].Value.ToString(), out val);

                        values.Add(val);
                        sum += val;
                    }
                }
                else {
                    for (int i = 2; i < DGV_List.RowCount; i++) {
                        int k;
                        bool ee;
                        ee = true;

                        // With OptionFlag4 for CCC, a row with a member that fails
                        // Check_Param_Col_TB counts twice in the sum but is still scaled by its
                        // own value.
                        if (SCNPData.OptionFlag4 && DetailSetting.Category == Texts.Category_CCC) {
                            k = LayoutSheet.GetIndexR(DGV_List, i, LayoutTATEs);
                            for (int i1 = 3; i1 < DGV_List.ColumnCount; i1++) {
                                int c = LayoutSheet.GetIndexC(DGV_List, i, i1, LayoutYOKOs);
                                if (k >= 0 && c >= 0 && Common.DrawList[k + 1, c] != null) {
                                    ee = Sheet.Check_Param_Col_TB(Common.Info[Common.DrawList_InfoInd[k + 1, c]].ParamCol, false, false);
                                    if (ee == false) break;
                                }
                            }
                        }

                        double.TryParse(DGV_List[0, i].Value.ToString(), out val);

                        values.Add(val);
                        if (SCNPData.OptionFlag4 && DetailSetting.Category == Texts.Category_CCC && ee == false) {
                            sum += (val * 2);
                        }
                        else sum += val;
                    }
                }
            }
            // Example: sizes 1, 2, 1 with a total of 400 give sum 4 and lengths 100, 200, 100.
            // ConvStrValue then cuts each to one decimal, so 133.36 becomes "133.3".
            for (int i = 0; i < values.Count; i++) {
                calcValues.Add(Math.Abs(values[i] / sum * wm));
            }

            if (DetailSetting.Category == Texts.Category_SGG || DetailSetting.Category == Texts.Category_SCC) {
                //何もしない
            }
            else {
                if (Common.LayoutModeF) {
                    for (int i = 1; i < DGV_List.RowCount; i++) {
                        DGV_List[0, i].Value = ConvStrValue(calcValues[i - 1].ToString());
                    }
                }
                else if (LayoutModeMoji1 || LayoutModeMoji2) {
                    for (int i = 1; i < DGV_List.RowCount; i++) {
                        DGV_List[0, i].Value = ConvStrValue(calcValues[i - 1].ToString());
                    }
                }
                else {
                    for (int i = 2; i < DGV_List.RowCount; i++) {
                        DGV_List[0, i].Value = ConvStrValue(calcValues[i - 2].ToString());
                    }
                }
            }
        }

        /// <summary> 列の寸法を計算する </summary>
        private void CalcSunpoColumn() {
            // Shares lb_Width2 among the column sizes in row 0 in proportion, like CalcSunpoRow
            // but without Math.Abs. startIndex is the first data column of the layout. Moji1 and
            // Moji2 scale only their fixed columns 2 and 3. Example: values 1 and 2 over 600 give
            // 200 and 400.
            double wm;
            double sum = 0;
            double val;
            List<double> values = new List<double>();
            List<double> calcValues = new List<double>();
            int startIndex;

            if (Common.LayoutModeS || Common.LayoutModeF || LayoutModeMoji1 || LayoutModeMoji2) {
                if (Common.LayoutModeMoji4) {
                    startIndex = 1;
                }
                else {
                    if (SCNPData.OptionFlag3) {
                        if (DetailSetting.Category == Texts.Category_SGG || DetailSetting.Category == Texts.Category_SCC) {
                            startIndex = 3;
                        }
                        else startIndex = 2;
                    }
                    else startIndex = 2;
                }
            }
            else startIndex = 3;

            double.TryParse(lb_Width2.Text, out wm);
            if (wm < 0) wm = Common.DefaultWakuSizeW;
            if (LayoutModeMoji1) {
                double.TryParse(DGV_List[2, 0].Value.ToString(), out val);

                values.Add(val);
                sum += val;
            }
            else if (LayoutModeMoji2 && Common.LayoutModeMoji4 == false) {
                double.TryParse(DGV_List[2, 0].Value.ToString(), out val);
                values.Add(val);
                sum += val;

                double.TryParse(DGV_List[3, 0].Value.ToString(), out val);
                values.Add(val);
                sum += val;
            }
            else {
                for (int i = startIndex; i < DGV_List.ColumnCount; i++) {
                    double.TryParse(DGV_List[i, 0].Value.ToString(), out val);

                    values.Add(val);
                    sum += val;
                }
            }
            for (int i = 0; i < values.Count; i++) {
                calcValues.Add(values[i] / sum * wm);
            }

            if (LayoutModeMoji1) {
                DGV_List[2, 0].Value = ConvStrValue(calcValues[0].ToString());
            }
            else if (LayoutModeMoji2 && Common.LayoutModeMoji4 == false) {
                DGV_List[2, 0].Value = ConvStrValue(calcValues[0].ToString());
                DGV_List[3, 0].Value = ConvStrValue(calcValues[1].ToString());
            }
            else {
                for (int i = startIndex; i < DGV_List.ColumnCount; i++) {
                    DGV_List[i, 0].Value = ConvStrValue(calcValues[i - startIndex].ToString());
                }
            }
        }

        /// <summary> 列を追加する処理 </summary>
        /// <param name="Cindex">追加する前の列番号（指定位置に追加する場合は指定位置）</param>
        private void AddColumn(int Cindex) {
            // Inserts a text column at Cindex. It sets a default size in row 0
            // (DrawSetting.W_Danmen in mm mode, "1.0" in ratio mode), fills the name cells for the
            // layout, and locks cells that SetDGVValue fills. Last it refreshes the headers so the
            // new column gets its header text and menu.
            DanmenSetFlg = false;

            DataGridViewTextBoxColumn newColumn = new DataGridViewTextBoxColumn();
            newColumn.MaxInputLength = Common.TextBoxMaxLength;
            newColumn.SortMode = DataGridViewColumnSortMode.NotSortable;
            newColumn.Width = ColumnWidth80;
            DGV_List.Columns.Insert(Cindex, newColumn);

            DataGridViewComboBoxCell dgvcbc = new DataGridViewComboBoxCell();
            dgvcbc = SetFugoToComboBox();

            if (rb_Sunpou_mm_C.Checked) {
                if (LayoutModeMoji1 == false && LayoutModeMoji2 == false && LayoutModeMoji3 == false || Common.LayoutModeMoji4) SetCellValue(Cindex, 0, ChangeStringFormat(DrawSetting.W_Danmen.ToString(), "F1"), DataGridViewContentAlignment.MiddleCenter);
            }
            else {
                if (!LayoutModeMoji3) SetCellValue(Cindex, 0, "1.0", DataGridViewContentAlignment.MiddleCenter);
            }

            // LayoutModeF and Moji4 take a Fugo choice in every data row of the new column.
            if (Common.LayoutModeF || Common.LayoutModeMoji4) {
                for (int i = 1; i < DGV_List.RowCount; i++) {
                    dgvcbc = new DataGridViewComboBoxCell();
                    dgvcbc = SetFugoToComboBox();
                    DGV_List[Cindex, i] = dgvcbc;
                    DGV_List[Cindex, i].Value = " ";
                }
            }
            else if (LayoutModeMoji1 || LayoutModeMoji2) {
                // In the character layouts the fixed columns 2 and 3 are kept read-only in every
                // data row after the insert.
                if (LayoutModeMoji1) {
                    if (DGV_List.ColumnCount > 2) {
                        for (int i = 1; i < DGV_List.RowCount; i++) {
                            DGV_List[2, i].ReadOnly = true;
                        }
                    }
                }
                else {  //LayoutModeMoji2
                    if (DGV_List.ColumnCount > 3) {
                        for (int i = 1; i < DGV_List.RowCount; i++) {
                            DGV_List[2, i].ReadOnly = true;
                            DGV_List[3, i].ReadOnly = true;
                        }
                    }
                    else if (DGV_List.ColumnCount > 2) {
                        for (int i = 1; i < DGV_List.RowCount; i++) {
                            DGV_List[2, i].ReadOnly = true;
                        }
                    }
                }
            }
            else {
                if (LayoutModeMoji3) {
                }
                else {
                    // Only row 1 takes a Fugo choice; rows below are locked. For SGG and SCC the
                    // trailing rows are greyed again from column 2, and SetDanmenValue later
                    // reopens the floor-choice row where it applies.
                    DGV_List.Rows[1].Cells[Cindex] = dgvcbc;
                    DGV_List.Rows[1].Cells[Cindex].Value = " ";

                    for (int i = 2; i < DGV_List.RowCount; i++) {
                        DGV_List[Cindex, i].ReadOnly = true;
                    }

                    if (DetailSetting.Category == Texts.Category_SGG) {
                        for (int i = 2; i < DGV_List.ColumnCount; i++) {
                            DGV_List[i, DGV_List.RowCount - 1].ReadOnly = true;
                            DGV_List[i, DGV_List.RowCount - 1].Style.BackColor = Common.ReadOnlyBackColor;
                        }
                    }
                    else if (DetailSetting.Category == Texts.Category_SCC) {
                        for (int i = 2; i < DGV_List.ColumnCount; i++) {
                            DGV_List[i, DGV_List.RowCount - 1].ReadOnly = true;
                            DGV_List[i, DGV_List.RowCount - 1].Style.BackColor = Common.ReadOnlyBackColor;

                            DGV_List[i, DGV_List.RowCount - 2].ReadOnly = true;
                            DGV_List[i, DGV_List.RowCount - 2].Style.BackColor = Common.ReadOnlyBackColor;
                        }
                    }
                }
            }
            SetHeaderValue_Column(valuesHeaderC);   //列ヘッダー
        }

        /// <summary> 行を追加する処理 </summary>
        /// <param name="Rindex">追加する前の行番号（指定位置に追加する場合は指定位置）</param>
        private void AddRow(int Rindex) {
            // Inserts one row at Rindex and fills defaults according to layout and category. Moji3
            // returns early after setting its combo and headers. Otherwise data cells are locked
            // (or, in LayoutModeF, given Fugo combos) and the row headers are refreshed so the new
            // row gets the row menu.
            DanmenSetFlg = false;
            DGV_List.Rows.Insert(Rindex, 1);

            // SCC data rows have no own size, so column 0 is blanked and locked like the rows
            // SetEnableCell handles.
            if (DetailSetting.Category == Texts.Category_SCC) {
                DGV_List[0, Rindex].Value = " ";
                DGV_List[0, Rindex].ReadOnly = true;
                DGV_List[0, Rindex].Style.BackColor = Common.ReadOnlyBackColor;
            }
            else if (!LayoutModeMoji3) {
                // In mm mode the default height comes from DrawSetting, using a different height
                // for SBB, SGG and the rest. FGG with OptionFlag3 also gets a level combo preset
                // to the first listed level. In ratio mode the default is "1.0".
                if (rb_Sunpou_mm_R.Checked) {
                    if (LayoutModeMoji1 || LayoutModeMoji2) {
                        if (DetailSetting.Category == Texts.Category_SBB) {
                            SetCellValue(0, Rindex, ChangeStringFormat(DrawSetting.H_Tekkotsu.ToString(), "F1"), DataGridViewContentAlignment.MiddleCenter);
                        }
                        else {
                            SetCellValue(0, Rindex, ChangeStringFormat(DrawSetting.H_Rebar.ToString(), "F1"), DataGridViewContentAlignment.MiddleCenter);
                        }
                    }
                    else {
                        if (LayoutModeMoji3) { /*何もしない*/ }
                        else if (DetailSetting.Category == Texts.Category_SGG) {
                            SetCellValue(0, Rindex, ChangeStringFormat(DrawSetting.H_Sunpo.ToString(), "F1"), DataGridViewContentAlignment.MiddleCenter);
                        }
                        else {
                            SetCellValue(0, Rindex, ChangeStringFormat(DrawSetting.H_Danmen.ToString(), "F1"), DataGridViewContentAlignment.MiddleCenter);
                            if (DetailSetting.Category == Texts.Category_FGG && SCNPData.OptionFlag3) {
                                DGV_List.Rows[Rindex].Cells[1] = SetKaiToComboBox();
                                if (kisoFloorList.Count > 0) DGV_List.Rows[Rindex].Cells[1].Value = kisoFloorList[0];
                            }
                        }
                    }
                }
                else {
                    SetCellValue(0, Rindex, "1.0", DataGridViewContentAlignment.MiddleCenter);
                }
            }

            DataGridViewComboBoxCell dgvcbc1 = new DataGridViewComboBoxCell();
            DataGridViewComboBoxCell dgvcbc2 = new DataGridViewComboBoxCell();
            dgvcbc1 = SetKaiToComboBox();
            dgvcbc2 = SetKaiToComboBox();

            if (Common.LayoutModeS && !SCNPData.OptionFlag3 || LayoutModeMoji1 || LayoutModeMoji2) {
                DGV_List.Rows[Rindex].Cells[1] = dgvcbc1;
                DGV_List.Rows[Rindex].Cells[2].Value = " ";
            }
            else {
                if (LayoutModeMoji3) {
                    DGV_List.Rows[Rindex].Cells[0] = dgvcbc1;
                    SetHeaderValue_Row(valuesHeaderR);   //行ヘッダー
                    return;
                }
                else if (Common.LayoutModeF) {
                    //何もしない
                }
                else {
                    DGV_List.Rows[Rindex].Cells[1] = dgvcbc1;
                    DGV_List.Rows[Rindex].Cells[2] = dgvcbc2;

                    // SCC rows under OptionFlag3 keep their new floor combos without a value;
                    // every other case starts both floors blank.
                    if (DetailSetting.Category != Texts.Category_SCC || SCNPData.OptionFlag3 == false) {
                        DGV_List.Rows[Rindex].Cells[1].Value = " ";
                        DGV_List.Rows[Rindex].Cells[2].Value = " ";
                    }
                }
            }

            if (DetailSetting.Category != Texts.Category_SCC) {
                if (DetailSetting.Category != Texts.Category_FGG || SCNPData.OptionFlag3 == false) {
                    DGV_List[1, Rindex].Value = " ";
                }
                if (Common.LayoutModeS) DGV_List[2, Rindex].Value = " ";
            }
            if (Common.LayoutModeF) {
                for (int i = 2; i < DGV_List.ColumnCount; i++) {
                    dgvcbc1 = new DataGridViewComboBoxCell();
                    dgvcbc1 = SetFugoToComboBox();
                    DGV_List[i, Rindex] = dgvcbc1;
                }
            }
            else {
                for (int i = 3; i < DGV_List.ColumnCount; i++) {
                    DGV_List[i, Rindex].ReadOnly = true;
                }
            }
            SetHeaderValue_Row(valuesHeaderR);   //行ヘッダー
        }

        /// <summary> 空白チェック </summary>
        private bool CheckDGV() {
            // Scans the data area, excluding trailing rows, for cells whose background is neither
            // unset (Color.Name "0") nor White. Any such cell ends the check with an error. Under
            // OptionFlag3 an SCC sheet with 姿絵 unchecked accepts it instead.
            for (int r = enableCountR; r < GetRowCount(); r++) {  //headerと作図断面を飛ばして、空白チェック
                for (int c = enableCountC; c < DGV_List.ColumnCount; c++) {
                    if (DGV_List.Rows[r].Cells[c].Style.BackColor.Name == "0" || DGV_List.Rows[r].Cells[c].Style.BackColor.Name == "White") { }
                    else {
                        if (SCNPData.OptionFlag3 && DetailSetting.Category == Texts.Category_SCC && cb_Sugata_SCC.Checked == false) {
                            return true;
                        }
                        MessageBox.Show("既に登録されているセルが含まれています。複数のシートに重複して登録することは不可能です。", "エラー", MessageBoxButtons.YesNo, MessageBoxIcon.Error);
                        return false;
                    }
                }
            }

            return true;
        }

        /// <summary>
        /// Runs after DetailSetting has been filled. It checks sizes are positive, names are not
        /// duplicated, floors are complete and ordered, and, for SCC with OptionFlag3, at least one
        /// drawing item is on. It shows a message and returns false at the first failure.
        /// </summary>
        private bool CheckData() {
            int intTmp1, intTmp2, intTmp3, intTmp4, r, c;
            var kais = Common.SplitByString(Common.LayoutTATE, ",slmsplitstring,");

            if (DetailSetting.Category != Texts.Category_SCC && !LayoutModeMoji3) {
                for (r = 0; r < DetailSetting.Row.Count; r++) {
                    if (DetailSetting.Row[r].Sunpou <= 0) {
                        MessageBox.Show("寸法は 0 より大きい値を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return false;
                    }
                }
            }

            if (!LayoutModeMoji3) {
                for (c = 0; c < DetailSetting.Column.Count; c++) {
                    if (DetailSetting.Column[c].Sunpou <= 0) {
                        MessageBox.Show("寸法は 0 より大きい値を入力してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return false;
                    }
                }
            }

            // Duplicate names are checked on Row.Name1 in the plain character layouts and on
            // Column.Name elsewhere, skipping empty names. In LayoutModeF every row's entries
            // share one list, so the same name in two rows counts as a duplicate.
            if ((LayoutModeMoji1 || LayoutModeMoji2 || LayoutModeMoji3) && !Common.LayoutModeMoji4) {
                for (r = 0; r < DetailSetting.Row.Count; r++) {
                    for (c = 0; c < DetailSetting.Row.Count; c++) {
                        if (r == c) continue;
                        if (DetailSetting.Row[r].Name1 == "") continue;
                        if (DetailSetting.Row[r].Name1 == DetailSetting.Row[c].Name1) {
                            MessageBox.Show("符号が重複しています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return false;
                        }
                    }
                }
            }
            else {
                for (r = 0; r < DetailSetting.Column.Count; r++) {
                    for (c = 0; c < DetailSetting.Column.Count; c++) {
                        if (r == c) continue;
                        if (DetailSetting.Column[r].Name == "") continue;
                        if (DetailSetting.Column[r].Name == DetailSetting.Column[c].Name) {
                            MessageBox.Show("符号が重複しています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return false;
                        }
                    }
                }
            }

            // Floor checks apply only to the default grid layout. SCC needs Name1 in every row
            // except its last two, and GGG, HECOS and CCC need both floors or neither.
            if (!Common.LayoutModeF && !LayoutModeMoji1 && !LayoutModeMoji2 && !LayoutModeMoji3) {
                for (r = 0; r < DetailSetting.Row.Count; r++) {
                    if (DetailSetting.Category == Texts.Category_SCC) {
                        if (r < DetailSetting.Row.Count - 2) {
                            if (DetailSetting.Row[r].Name1 == "") {
                                MessageBox.Show("階を選択してください。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                return false;
                            }
                        }
                    }
                    else if (DetailSetting.Category == Texts.Category_GGG || DetailSetting.Category == Texts.Category_HECOS ||
                             DetailSetting.Category == Texts.Category_CCC) {
                        if ((DetailSetting.Row[r].Name1 == "" && DetailSetting.Row[r].Name2 != "") || (DetailSetting.Row[r].Name1 != "" && DetailSetting.Row[r].Name2 == "")) {
                            MessageBox.Show("片方の階のみ空欄は無効です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return false;
                        }
                    }

                    // Within a row the first floor's index must not exceed the second's. Against
                    // the previous row, that row's first floor must lie above this row's second.
                    // Example: with floors 1F–4F at indices 0–3, 3F–4F followed by 1F–2F passes,
                    // while 3F–4F followed by 2F–3F fails.
                    intTmp1 = LayoutSheet.GetIndex(DetailSetting.Row[r].Name1, kais);
                    intTmp2 = LayoutSheet.GetIndex(DetailSetting.Row[r].Name2, kais);
                    if (intTmp1 > intTmp2) {
                        MessageBox.Show("階の設定に矛盾があります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                        return false;
                    }
                    if (r > 0) {
                        intTmp3 = LayoutSheet.GetIndex(DetailSetting.Row[r - 1].Name1, kais);
                        intTmp4 = LayoutSheet.GetIndex(DetailSetting.Row[r - 1].Name2, kais);

                        if (intTmp1 >= 0 && intTmp2 >= 0 && intTmp3 >= 0 && intTmp4 >= 0) {
                            if (intTmp3 <= intTmp2) {
                                MessageBox.Show("階の設定に矛盾があります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                return false;
                            }
                        }
                    }
                }
            }

            if (SCNPData.OptionFlag3 && DetailSetting.Category == Texts.Category_SCC && !cb_Sugata_SCC.Checked && !cb_Bottom_SCC.Checked && !cb_BPLTop_SCC.Checked && !cb_BPLBottom_SCC.Checked) {
                MessageBox.Show("作図断面のチェックが全て外れています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }

            return true;
        }

        /// <summary> セルの値を整形する(スペースに置換) </summary>
        /// <param name="value">文字型の値</param>
        /// <param name="format">フォーマット指定文字列</param>
        private string ChangeStringFormat(string value, string format) {
            // Reformats numeric text to the given format ("12.34" with F1 becomes "12.3") and
            // returns non-numeric text unchanged. Moji3 returns every value as given.
            string ret = " ";
            if (LayoutModeMoji3) {
                ret = value;
            }
            else {
                double num;
                if (double.TryParse(value, out num)) {
                    ret = num.ToString(format);
                }
                else {
                    ret = value;
                }
            }
            return ret;
        }

        /// <summary>
        /// Cuts, rather than rounds, to one decimal, then formats with F1. Example: "133.36"
        /// becomes "133.3" and "100" becomes "100.0".
        /// </summary>
        private string ConvStrValue(string str) {
            if (str.Contains(".")) {
                if (str.Length > str.IndexOf(".") + 2) str = ChangeStringFormat(str.Substring(0, str.IndexOf(".") + 2), "F1");
            }
            else str = ChangeStringFormat(str, "F1");
            return str;
        }

        /// <summary> DataGridViewにデータをセット </summary>
        /// <param name="floorCount">階指定数</param>
        /// <param name="columnCount">列数</param>
        private void SetDGV(int floorCount, int columnCount) {
            // Builds the grid in a fixed order: headers and enable counts, grid size, fixed-cell
            // styling, the size and name row, the row values, a SetDGVValue fill and the trailing
            // rows. initFlg is set last, so handlers ignore everything done during the build.
            // Example: floorCount 2 with 5 columns and 4 rows gives an 8 by 6 grid.
            DataGridViewTextBoxColumn dgvtbc = new DataGridViewTextBoxColumn();
            DataGridViewComboBoxCell dgvcbc1 = new DataGridViewComboBoxCell();
            DataGridViewComboBoxCell dgvcbc2 = new DataGridViewComboBoxCell();
            dgvcbc1 = SetFugoToComboBox();
            dgvcbc2 = SetKaiToComboBox();

            LayoutYOKOs = Common.SplitByString(Common.LayoutYOKO, ",slmsplitstring,");   //符号
            LayoutTATEs = Common.SplitByString(Common.LayoutTATE, ",slmsplitstring,");   //階

            SetValuesHeaderC(floorCount);
            SetValuesHeaderR();
            enableCountC = valuesHeaderC.Length;
            enableCountR = valuesHeaderR.Length;

            if (Common.LayoutModeMoji3) DGV_List.ColumnCount = 3;
            else DGV_List.ColumnCount = enableCountC + columnCount;

            // Row.Count includes the trailing floor-choice rows, so no extra rows are added for
            // danmenCount.
            DGV_List.RowCount = enableCountR + DetailSetting.Row.Count;

            SetHeaderValue_Column(valuesHeaderC);   //列ヘッダー
            SetHeaderValue_Row(valuesHeaderR);      //行ヘッダー

            SetEnableCell(enableCountC, enableCountR);

            if (!Common.LayoutModeMoji3) SetColumnValue(columnCount, 1);
            SetRowValue(floorCount);

            if (!Common.LayoutModeMoji3) LayoutSheet.SetDGVValue(DGV_List, DetailSetting, LayoutYOKOs, LayoutTATEs, enableCountC, enableCountR, danmenCount);
            if (danmenCount > 0) {
                SetDanmenValue(true);
            }

            if (Common.LayoutCalcCategory == Texts.Category_FF1 || Common.LayoutCalcCategory == Texts.Category_FF2)
                DGV_List.Columns[1].Visible = false;

            this.initFlg = true;
        }

        /// <summary> DataGridViewの行数をカウントします </summary>
        private int GetRowCount() {
            // Count of rows before the trailing floor-choice rows, used wherever those rows must
            // be left out.
            return DGV_List.RowCount - danmenCount;
        }

        /// <summary>
        /// Selects which item source SetComboBox_Column and SetComboBox_Row use for the membership
        /// test: Fugo names or floors.
        /// </summary>
        private enum ComboBoxType {
            Fugo,
            Kai
        }

        /// <summary> DataGridViewから断面情報のリストを返す（[列数／行数]の横向き部分を取得する） </summary>
        private static List<DetailColumnStruct> GetColumnList(DataGridView DGV_List, int startR, int startC, int endR, int endC) {
            // Reads one entry per cell from startC to endC in each row from startR to endR, in
            // row-major order. Each entry's size comes from row 0 of its column and " " becomes
            // "". Text that does not parse gives a size of 0, which CheckData rejects.
            DetailColumnStruct column;
            List<DetailColumnStruct> rdt = new List<DetailColumnStruct>();
            for (int r = startR; r < endR; r++) {
                for (int c = startC; c < endC; c++) {
                    column = new DetailColumnStruct();
                    double.TryParse(DGV_List[c, 0].Value.ToString(), out column.Sunpou);
                    column.Name = DGV_List[c, r].Value == null ? "" : DGV_List[c, r].Value.ToString();
                    if (column.Name == " ") column.Name = "";
                    
                    // Locations are reset here; SetDataTODetailSetting restores them from the
                    // buffered copy for SGG and SCC under OptionFlag3.
                    column.LocationName = "自動";
                    column.LocationName2 = "自動";
                    rdt.Add(column);
                }
            }
            return rdt;
        }

        /// <summary> DataGridViewから断面情報のリストを返す（[列数／行数]の縦向き部分を取得する） </summary>
        private static List<DetailRowStruct> GetRowList(DataGridView DGV_List, int startR, int endR) {
            // Reads one row struct per grid row. Moji3 takes only the two names and leaves the
            // size at 0, which CheckData does not check in that layout. Moji4 takes only the size.
            // Elsewhere the layouts with one floor column copy Name1 into Name2.
            DetailRowStruct row;
            List<DetailRowStruct> rdt = new List<DetailRowStruct>();
            for (int r = startR; r < endR; r++) {
                row = new DetailRowStruct();
                if (Common.LayoutModeMoji3) {
                    row.Name1 = DGV_List[0, r].Value == null ? "" : DGV_List[0, r].Value.ToString();
                    row.Name2 = DGV_List[1, r].Value == null ? "" : DGV_List[1, r].Value.ToString();
                }
                else if (Common.LayoutModeMoji4) {
                    double.TryParse(DGV_List[0, r].Value.ToString(), out row.Sunpou);
                    row.Name1 = "";
                    row.Name2 = "";
                }
                else {
                    double.TryParse(DGV_List[0, r].Value.ToString(), out row.Sunpou);
                    row.Name1 = DGV_List[1, r].Value == null ? "" : DGV_List[1, r].Value.ToString();
                    if (Common.LayoutModeF || (Common.LayoutModeS && !SCNPData.OptionFlag3)) row.Name2 = row.Name1;
                    else row.Name2 = DGV_List[2, r].Value == null ? "" : DGV_List[2, r].Value.ToString();
                }

                if (row.Name1 == " ") row.Name1 = "";
                if (row.Name2 == " ") row.Name2 = "";

                rdt.Add(row);
            }
            return rdt;
        }


    }
}
