/*
 * Builds and checks the sheet-layout grid and keeps the auto-drawing checkboxes in step with one
 * another. SetLayoutToDGV fills DGV_Layout from Common.LayoutSheets, one row per sheet. When
 * SCNPData.OptionFlag3 is true it adds a sheet-number column, which shifts every later column
 * right by one. The layout checks read that grid and Common.LayoutSheets before SetSetting_Layout
 * or SetSetting_Auto call Common's init methods. Each checkbox group helper detaches
 * chb_CheckedChanged_Auto while it sets the linked boxes, then reattaches it. OptionFlag3 also
 * decides which boxes count in a group and in the empty-selection check.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;

using SectionListCommand;

namespace SectionListCommand
{
    /// <summary>
    /// メインの識別記号入力フォーム
    /// </summary>
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// シートレイアウト情報をDataGridViewに設定する
        /// </summary>
        private void SetLayoutToDGV()
        {
            // Tracks the longest DetailSettingList over all sheets, which sets the number of
            // section-list columns. For example, sheets holding 2, 5 and 3 entries give five
            // columns.
            int ListMaxCount = 0;

            // Detaches the cell handler so the programmatic fills below do not run
            // DGV_Layout_CellValueChanged. It is reattached at the end of the method.
            DGV_Layout.CellValueChanged -= this.DGV_Layout_CellValueChanged;

            // DataGridViewを初期化
            for (int i = 0; i < Common.LayoutSheets.Count; i++)
            {
                ListMaxCount = Math.Max(ListMaxCount, Common.LayoutSheets[i].DetailSettingList.Count);
            }
            // Row i stands for Common.LayoutSheets[i], and the fill loop below relies on that
            // index match.
            DGV_Layout.RowCount = Common.LayoutSheets.Count;

            if (SCNPData.OptionFlag3 == true)
            {
                // Exactly three columns means the sheet-number column has not been inserted yet.
                // Inserting at index 1 keeps column 0 as the draw-flag column.
                if (DGV_Layout.ColumnCount == 3)
                {
                    // シート番号用の列を追加
                    DataGridViewTextBoxColumn newColumn = new DataGridViewTextBoxColumn();
                    newColumn = new DataGridViewTextBoxColumn();
                    // Sheet-number input is limited to 10 characters, and section-list names to
                    // 20.
                    newColumn.MaxInputLength = 10;
                    newColumn.Name = "シート番号";
                    newColumn.SortMode = DataGridViewColumnSortMode.NotSortable;
                    newColumn.Width = 70;
                    newColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                    newColumn.HeaderCell.Value = newColumn.Name;
                    DGV_Layout.Columns.Insert(1, newColumn);
                }
                // Setting ColumnCount to 4 drops every column past the fixed ones, including
                // section-list columns left from an earlier call. The loop below then re-adds them
                // for the current data.
                DGV_Layout.ColumnCount = 4;
            }
            else
            {
                // Without the option, ColumnCount is trimmed back to the three fixed columns
                // before the section-list columns are re-added.
                DGV_Layout.ColumnCount = 3;
            }
            // Appends one column per section-list slot, named 断面リスト1 to 断面リストN, after the fixed
            // columns.
            for (int i = 0; i < ListMaxCount; i++)
            {
                DataGridViewTextBoxColumn newColumn = new DataGridViewTextBoxColumn();
                newColumn = new DataGridViewTextBoxColumn();
                newColumn.MaxInputLength = 20;
                newColumn.Name = string.Format("断面リスト{0}", i + 1);
                newColumn.SortMode = DataGridViewColumnSortMode.NotSortable;
                newColumn.Width = 100;
                newColumn.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                newColumn.HeaderCell.Value = newColumn.Name;
                DGV_Layout.Columns.Add(newColumn);
            }


            // startIndex is the column of the sheet name, and count is the number of fixed
            // columns. With the option, startIndex is 2 and count is 4; without it they are 1 and
            // 3.
            int startIndex = 0;
            int count = 0;
            if (SCNPData.OptionFlag3 == true)
            {
                startIndex = 2;
                count = 4;
            }
            else
            {
                startIndex = 1;
                count = 3;
            }
            // Makes every column from the sheet name through the last section-list column
            // read-only. Only column 0, plus the sheet-number column when present, stays editable.
            // For example, with the option and 5 lists, columns 2 to 8 of the 9 are locked.
            for (int i = startIndex; i < count + ListMaxCount; i++)
            {
                DGV_Layout.Columns[i].ReadOnly = true;
            }


            // DataGridViewに値設定
            for (int rows = 0; rows < DGV_Layout.RowCount; rows++)
            {
                // Column 0 holds the DrawFlag bool, which the layout checks later cast directly to
                // bool.
                DGV_Layout.Rows[rows].Cells[0].Value = Common.LayoutSheets[rows].DrawFlag;
                if (SCNPData.OptionFlag3 == true)
                {
                    DGV_Layout.Rows[rows].Cells[1].Value = Common.LayoutSheets[rows].SheetNo;
                }
                // The sheet name goes at startIndex and the family name at startIndex + 1.
                // Section-list names start at startIndex + 2.
                DGV_Layout.Rows[rows].Cells[startIndex].Value = Common.LayoutSheets[rows].SheetName;
                DGV_Layout.Rows[rows].Cells[startIndex + 1].Value = Common.LayoutSheets[rows].SheetFamilyName;
                for (int i = 0; i < ListMaxCount; i++)
                {
                    // A sheet with fewer lists than the widest one leaves its trailing cells empty
                    // and gray. For example, with a maximum of 5 lists, a sheet holding 3 grays
                    // its 4th and 5th list cells.
                    if (i < Common.LayoutSheets[rows].DetailSettingList.Count)
                    {
                        DGV_Layout.Rows[rows].Cells[startIndex + 2 + i].Value = Common.LayoutSheets[rows].DetailSettingList[i].SheetName;
                    }
                    else
                    {
                        DGV_Layout.Rows[rows].Cells[startIndex + 2 + i].Style.BackColor = System.Drawing.Color.Gray;
                    }
                }
            }
            // Reattaches the handler now that all programmatic values are in place.
            DGV_Layout.CellValueChanged += this.DGV_Layout_CellValueChanged;

        }

        /// <summary>
        /// シートファミリー情報を設定する
        /// </summary>
        private void SetSheetFamilyInfos()
        {
            Common.SheetFamilyInfo sheetFamilyInfo;

            // Replaces the list on each call, so earlier entries are discarded. listNames, widthes
            // and heights are read as parallel lists by the same index. widthes and heights must
            // therefore be at least as long as listNames.
            Common.SheetFamilyInfos = new List<Common.SheetFamilyInfo>();
            for (int i = 0; i < Common.listNames.Count; i++)
            {
                sheetFamilyInfo = new Common.SheetFamilyInfo();
                sheetFamilyInfo.Init(Common.listNames[i], Common.widthes[i], Common.heights[i]);

                Common.SheetFamilyInfos.Add(sheetFamilyInfo);
            }
        }

        /// <summary>
        /// FG? のチェックボックスの連動処理を行う
        /// </summary>
        bool ChangeChbGroup_FG(CheckBox cb)
        {
            // Any box outside this group returns false untouched. The return value tells the
            // caller whether cb belonged to the FG group.
            if (cb == chb_Draw_FGG || cb == chb_Draw_FBB || cb == chb_Group_FG)
            {
                // Detaches the handler from all three boxes so that the Checked assignments below
                // do not re-enter chb_CheckedChanged_Auto.
                chb_Draw_FGG.CheckedChanged -= this.chb_CheckedChanged_Auto;
                chb_Draw_FBB.CheckedChanged -= this.chb_CheckedChanged_Auto;
                chb_Group_FG.CheckedChanged -= this.chb_CheckedChanged_Auto;
                // When the group box changed, both child boxes copy its state.
                if (cb == chb_Group_FG)
                {
                    chb_Draw_FGG.Checked = cb.Checked;
                    chb_Draw_FBB.Checked = cb.Checked;
                }
                else
                {
                    // When a child changed, the group box copies cb's state only if both children
                    // now agree; otherwise it shows Indeterminate. For example, FGG checked and
                    // FBB unchecked gives Indeterminate, and then checking FBB makes the group
                    // Checked.
                    if (chb_Draw_FGG.Checked == chb_Draw_FBB.Checked)
                    {
                        if (cb.Checked) chb_Group_FG.CheckState = CheckState.Checked;
                        else chb_Group_FG.CheckState = CheckState.Unchecked;
                        chb_Group_FG.Checked = cb.Checked;
                    }
                    else chb_Group_FG.CheckState = CheckState.Indeterminate;
                }
                chb_Draw_FGG.CheckedChanged += this.chb_CheckedChanged_Auto;
                chb_Draw_FBB.CheckedChanged += this.chb_CheckedChanged_Auto;
                chb_Group_FG.CheckedChanged += this.chb_CheckedChanged_Auto;

                return true;
            }
            return false;
        }

        /// <summary>
        /// RC、S、SRC のチェックボックスの連動処理を行う
        /// </summary>
        bool ChangeChbGroup_RC_S_SRC(CheckBox cb)
        {
            // With the option, RCSS and HyECOS join this group, making five children. Without it,
            // those two boxes fall outside the group and the method returns false for them.
            if (SCNPData.OptionFlag3 == true)
            {
                if (cb == chb_Draw_CCC || cb == chb_Draw_GGG || cb == chb_Draw_BBB || cb == chb_Draw_RCSS || cb == chb_Draw_HyECOS || cb == chb_Group_RC_S_SRC)
                {
                    chb_Draw_CCC.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Draw_GGG.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Draw_BBB.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Draw_RCSS.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Draw_HyECOS.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Group_RC_S_SRC.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    // A group-box change copies its state to all five children.
                    if (cb == chb_Group_RC_S_SRC)
                    {
                        chb_Draw_CCC.Checked = cb.Checked;
                        chb_Draw_GGG.Checked = cb.Checked;
                        chb_Draw_BBB.Checked = cb.Checked;
                        chb_Draw_RCSS.Checked = cb.Checked;
                        chb_Draw_HyECOS.Checked = cb.Checked;
                    }
                    else
                    {
                        // All five children must match CCC for the group to copy cb's state. A
                        // single mismatch sets the group to Indeterminate.
                        if (chb_Draw_CCC.Checked == chb_Draw_GGG.Checked &&
                            chb_Draw_CCC.Checked == chb_Draw_BBB.Checked &&
                            chb_Draw_CCC.Checked == chb_Draw_RCSS.Checked &&
                            chb_Draw_CCC.Checked == chb_Draw_HyECOS.Checked
                            )
                        {
                            if (cb.Checked) chb_Group_RC_S_SRC.CheckState = CheckState.Checked;
                            else chb_Group_RC_S_SRC.CheckState = CheckState.Unchecked;
                            chb_Group_RC_S_SRC.Checked = cb.Checked;
                        }
                        else chb_Group_RC_S_SRC.CheckState = CheckState.Indeterminate;
                    }
                    chb_Draw_CCC.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Draw_GGG.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Draw_BBB.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Draw_RCSS.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Draw_HyECOS.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Group_RC_S_SRC.CheckedChanged += this.chb_CheckedChanged_Auto;

                    return true;
                }
            }
            else
            {
                // Without the option, only CCC, GGG and BBB are children of the group box.
                if (cb == chb_Draw_CCC || cb == chb_Draw_GGG || cb == chb_Draw_BBB || cb == chb_Group_RC_S_SRC)
                {
                    chb_Draw_CCC.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Draw_GGG.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Draw_BBB.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    chb_Group_RC_S_SRC.CheckedChanged -= this.chb_CheckedChanged_Auto;
                    if (cb == chb_Group_RC_S_SRC)
                    {
                        chb_Draw_CCC.Checked = cb.Checked;
                        chb_Draw_GGG.Checked = cb.Checked;
                        chb_Draw_BBB.Checked = cb.Checked;
                    }
                    else
                    {
                        // The same agreement rule applies over three children: if all match, the
                        // group follows cb; otherwise it is Indeterminate.
                        if (chb_Draw_CCC.Checked == chb_Draw_GGG.Checked &&
                            chb_Draw_CCC.Checked == chb_Draw_BBB.Checked)
                        {
                            if (cb.Checked) chb_Group_RC_S_SRC.CheckState = CheckState.Checked;
                            else chb_Group_RC_S_SRC.CheckState = CheckState.Unchecked;
                            chb_Group_RC_S_SRC.Checked = cb.Checked;
                        }
                        else chb_Group_RC_S_SRC.CheckState = CheckState.Indeterminate;
                    }
                    chb_Draw_CCC.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Draw_GGG.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Draw_BBB.CheckedChanged += this.chb_CheckedChanged_Auto;
                    chb_Group_RC_S_SRC.CheckedChanged += this.chb_CheckedChanged_Auto;

                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// S のチェックボックスの連動処理を行う
        /// </summary>
        bool ChangeChbGroup_S(CheckBox cb)
        {
            // Uses the same pattern for the S group of SCC, SGG and SBB. It returns false for any
            // other box.
            if (cb == chb_Draw_SCC || cb == chb_Draw_SGG || cb == chb_Draw_SBB || cb == chb_Group_S)
            {
                // Detaches the handler from the whole group for the duration of the linked
                // updates.
                this.chb_Draw_SCC.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Draw_SGG.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Draw_SBB.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Group_S.CheckedChanged -= this.chb_CheckedChanged_Auto;
                if (cb == chb_Group_S)
                {
                    chb_Draw_SCC.Checked = cb.Checked;
                    chb_Draw_SGG.Checked = cb.Checked;
                    chb_Draw_SBB.Checked = cb.Checked;
                }
                else
                {
                    // The group box becomes Checked or Unchecked only when all three children
                    // match; otherwise it is Indeterminate.
                    if (chb_Draw_SCC.Checked == chb_Draw_SGG.Checked && chb_Draw_SCC.Checked == chb_Draw_SBB.Checked)
                    {
                        if (cb.Checked) chb_Group_S.CheckState = CheckState.Checked;
                        else chb_Group_S.CheckState = CheckState.Unchecked;
                        chb_Group_S.Checked = cb.Checked;
                    }
                    else chb_Group_S.CheckState = CheckState.Indeterminate;
                }
                this.chb_Draw_SCC.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Draw_SGG.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Draw_SBB.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Group_S.CheckedChanged += this.chb_CheckedChanged_Auto;

                return true;
            }
            return false;
        }

        /// <summary>
        /// W_S のチェックボックスの連動処理を行う
        /// </summary>
        bool ChangeChbGroup_W_S(CheckBox cb)
        {
            // Uses the same pattern for the SLA, WWW and BWW group under chb_Group_W_S.
            if (cb == chb_Draw_SLA || cb == chb_Draw_WWW || cb == chb_Draw_BWW || cb == chb_Group_W_S)
            {
                this.chb_Draw_SLA.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Draw_WWW.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Draw_BWW.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Group_W_S.CheckedChanged -= this.chb_CheckedChanged_Auto;
                if (cb == chb_Group_W_S)
                {
                    chb_Draw_SLA.Checked = cb.Checked;
                    chb_Draw_WWW.Checked = cb.Checked;
                    chb_Draw_BWW.Checked = cb.Checked;
                }
                else
                {
                    // If SLA, WWW and BWW all agree, the group copies cb's state; otherwise it is
                    // Indeterminate.
                    if (chb_Draw_SLA.Checked == chb_Draw_WWW.Checked && chb_Draw_SLA.Checked == chb_Draw_BWW.Checked)
                    {
                        if (cb.Checked) chb_Group_W_S.CheckState = CheckState.Checked;
                        else chb_Group_W_S.CheckState = CheckState.Unchecked;
                        chb_Group_W_S.Checked = cb.Checked;
                    }
                    else chb_Group_W_S.CheckState = CheckState.Indeterminate;
                }
                this.chb_Draw_SLA.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Draw_WWW.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Draw_BWW.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Group_W_S.CheckedChanged += this.chb_CheckedChanged_Auto;

                return true;
            }
            return false;
        }

        /// <summary>
        /// FFF のチェックボックスの連動処理を行う
        /// </summary>
        bool ChangeChbGroup_FFF(CheckBox cb)
        {
            // A two-child group, FF1 and FF2, under chb_Group_FFF.
            if (cb == chb_Draw_FF1 || cb == chb_Draw_FF2 || cb == chb_Group_FFF)
            {
                this.chb_Draw_FF1.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Draw_FF2.CheckedChanged -= this.chb_CheckedChanged_Auto;
                this.chb_Group_FFF.CheckedChanged -= this.chb_CheckedChanged_Auto;
                if (cb == chb_Group_FFF)
                {
                    chb_Draw_FF1.Checked = cb.Checked;
                    chb_Draw_FF2.Checked = cb.Checked;
                }
                else
                {
                    // With only two children, any difference between them sets the group box to
                    // Indeterminate.
                    if (chb_Draw_FF1.Checked == chb_Draw_FF2.Checked)
                    {
                        if (cb.Checked) chb_Group_FFF.CheckState = CheckState.Checked;
                        else chb_Group_FFF.CheckState = CheckState.Unchecked;
                        chb_Group_FFF.Checked = cb.Checked;
                    }
                    else chb_Group_FFF.CheckState = CheckState.Indeterminate;
                }
                this.chb_Draw_FF1.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Draw_FF2.CheckedChanged += this.chb_CheckedChanged_Auto;
                this.chb_Group_FFF.CheckedChanged += this.chb_CheckedChanged_Auto;

                return true;
            }
            return false;
        }

        /// <summary>
        /// Sets all 16 drawing boxes to one state, but none of the group boxes. No handler is
        /// detached here, so any chb_CheckedChanged_Auto subscription fires for each box whose
        /// value actually changes.
        /// </summary>
        private void ChangeChb_Auto(bool state)
        {
            this.chb_Draw_FGG.Checked = state;
            this.chb_Draw_FBB.Checked = state;
            this.chb_Draw_CCC.Checked = state;
            this.chb_Draw_GGG.Checked = state;
            this.chb_Draw_BBB.Checked = state;
            this.chb_Draw_SCC.Checked = state;
            this.chb_Draw_SGG.Checked = state;
            this.chb_Draw_SBB.Checked = state;
            this.chb_Draw_SLA.Checked = state;
            this.chb_Draw_WWW.Checked = state;
            this.chb_Draw_BWW.Checked = state;
            this.chb_Draw_SSS.Checked = state;
            this.chb_Draw_FF1.Checked = state;
            this.chb_Draw_FF2.Checked = state;
            this.chb_Draw_RCSS.Checked = state;
            this.chb_Draw_HyECOS.Checked = state;
        }

        /// <summary>
        /// 1件も断面リストが選択されていないか検証する
        /// </summary>
        private bool CheckChbState_Auto()
        {
            // Starts true and is cleared only if every box counted for the current mode is
            // unchecked.
            bool anyChecked = true;

            // The base test covers 12 boxes. FF1, FF2, RCSS and HyECOS are not counted here.
            if (
                this.chb_Draw_FGG.Checked == false &&
                this.chb_Draw_FBB.Checked == false &&
                this.chb_Draw_CCC.Checked == false &&
                this.chb_Draw_GGG.Checked == false &&
                this.chb_Draw_BBB.Checked == false &&
                this.chb_Draw_SCC.Checked == false &&
                this.chb_Draw_SGG.Checked == false &&
                this.chb_Draw_SBB.Checked == false &&
                this.chb_Draw_SLA.Checked == false &&
                this.chb_Draw_WWW.Checked == false &&
                this.chb_Draw_BWW.Checked == false &&
                this.chb_Draw_SSS.Checked == false
                )
            {
                anyChecked = false;
            }
            // With the option, the result is reset and recomputed over all 16 boxes. Without it, a
            // selection made only among FF1, FF2, RCSS or HyECOS still counts as empty. For
            // example, with only FF1 checked, the warning is shown and the method returns false.
            if (SCNPData.OptionFlag3 == true)
            {
                anyChecked = true;
                if (
                    this.chb_Draw_FGG.Checked == false &&
                    this.chb_Draw_FBB.Checked == false &&
                    this.chb_Draw_CCC.Checked == false &&
                    this.chb_Draw_GGG.Checked == false &&
                    this.chb_Draw_BBB.Checked == false &&
                    this.chb_Draw_SCC.Checked == false &&
                    this.chb_Draw_SGG.Checked == false &&
                    this.chb_Draw_SBB.Checked == false &&
                    this.chb_Draw_SLA.Checked == false &&
                    this.chb_Draw_WWW.Checked == false &&
                    this.chb_Draw_BWW.Checked == false &&
                    this.chb_Draw_SSS.Checked == false &&
                    this.chb_Draw_FF1.Checked == false &&
                    this.chb_Draw_FF2.Checked == false &&
                    this.chb_Draw_RCSS.Checked == false &&
                    this.chb_Draw_HyECOS.Checked == false
                    )
                {
                    anyChecked = false;
                }
            }

            if (anyChecked == false)
            {
                // Shows the warning before returning false, so callers need no message of their
                // own.
                MessageBox.Show("作図するリストを選択してください。", "自動作図", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            return true;
        }

        /// <summary>
        /// 作図設定情報をタプルに格納
        /// </summary>
        private void SetSetting_Auto()
        {
            // レイアウト情報をFormから取得して共通設定クラスにセットする
            Common.InitLayoutMode(0);

            // リストファイル情報をセット
            Common.InitListFile();
            // In auto mode (InitLayoutMode(0)), the list-file setup ends with SetListFile.
            // SetSetting_Layout instead follows InitListFile with the detail-info calls.
            Common.SetListFile();
        }


        /// <summary>
        /// Keeps two pairs of boxes mirrored by matching the sender's Name. When the partner is
        /// also wired to this handler, its echo writes back an equal value, which raises no further
        /// CheckedChanged, so the pair settles after one round.
        /// </summary>
        private void chb_CloseDisp_CheckedChanged(object sender, EventArgs e)
        {
            CheckBox tempcheckbox = (sender as CheckBox);
            if (tempcheckbox != null)
            {
                if (tempcheckbox.Name == chb_CloseDisp1.Name)
                {
                    chb_CloseDisp2.Checked = chb_CloseDisp1.Checked;
                }
                else if (tempcheckbox.Name == chb_CloseDisp2.Name)
                {
                    chb_CloseDisp1.Checked = chb_CloseDisp2.Checked;
                }

                // Checked apart from the close-display pair, so the same handler also serves the
                // same-type-sheet pair.
                if (tempcheckbox.Name == chb_UseSameTypeSheet1.Name)
                {
                    chb_UseSameTypeSheet2.Checked = chb_UseSameTypeSheet1.Checked;
                }
                else if (tempcheckbox.Name == chb_UseSameTypeSheet2.Name)
                {
                    chb_UseSameTypeSheet1.Checked = chb_UseSameTypeSheet2.Checked;
                }
            }
        }


        /// <summary>
        /// Writes the draw flag into column 0 of every row. CellValueChanged stays attached, so
        /// DGV_Layout_CellValueChanged can run once per row.
        /// </summary>
        private void ChangeChb_Layout(bool state)
        {
            for (int i = 0; i < DGV_Layout.RowCount; i++)
            {
                DGV_Layout.Rows[i].Cells[0].Value = state;
            }
        }

        /// <summary>
        /// 1件もシートレイアウトが選択されていないか検証する
        /// </summary>
        private bool CheckChbState_Layout()
        {
            // The checks run in order: empty grid first, then sheet numbers when the option is on,
            // and finally at least one checked row. Each failure shows a warning and returns false
            // at the first problem found.
            bool anyChecked = false;

            // 現状、レイアウトの情報が何もない場合
            if (DGV_Layout.RowCount == 0)
            {
                MessageBox.Show("作図するシートがありません。\r\nシートレイアウトを作成してください。", "シートレイアウト作図", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }

            if (SCNPData.OptionFlag3 == true)
            {
                string sheetNumber;
                string checkSheetNumber;
                string changedCheckSheetNumber;
                // The active Revit document is used to look up sheet numbers that already exist.
                Document doc = Common.RevitCommandData.Application.ActiveUIDocument.Document;
                DataGridViewTextBoxCell cell;

                // シート番号の重複、存在チェック
                for (int i = 0; i < DGV_Layout.RowCount; i++)
                {
                    // Relies on column 0 holding a bool in every row, as SetLayoutToDGV writes
                    // DrawFlag there. Only checked rows are examined.
                    if ((bool)((DataGridViewCheckBoxCell)DGV_Layout.Rows[i].Cells[0]).Value == true)
                    {
                        // With the option, column 2 is the sheet name. It is stored in sheetNumber
                        // and passed as the third argument to CheckSheetNumber.
                        cell = (DataGridViewTextBoxCell)DGV_Layout.Rows[i].Cells[2];
                        sheetNumber = cell.Value.ToString();
                        cell = (DataGridViewTextBoxCell)DGV_Layout.Rows[i].Cells[1];
                        // A blank sheet-number cell is skipped, so only entered numbers are tested
                        // against the document.
                        if (cell.Value != null && cell.Value.ToString() != "")
                        {
                            checkSheetNumber = cell.Value.ToString();
                            // 入力されたシート番号が既に存在しているか検証
                            if (SectionListCommand.CS.Sheet.CheckSheetNumber(doc, checkSheetNumber, sheetNumber) == false)
                            {
                                // The warning suggests a number from GetUnusedSheetNumber. The
                                // offending cell is then selected so the user can edit it.
                                MessageBox.Show("指定されたシート番号【" + checkSheetNumber.ToString() + "】は既に存在します。\r\n推奨入力値は【" + SectionListCommand.CS.Sheet.GetUnusedSheetNumber(doc).ToString() + "】です。", "シートレイアウト作図", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                                DGV_Layout.Rows[i].Cells[1].Selected = true;
                                return false;
                            }
                        }
                    }
                }
                // 入力されたシート番号が重複しているか検証
                for (int i = 0; i < DGV_Layout.RowCount; i++)
                {
                    // Compares every pair of checked rows for equal sheet numbers. Each pair is
                    // seen twice, and the first row in grid order is reported. For example, if
                    // rows 0 and 3 both hold A-101, the error points at row 0.
                    if ((bool)((DataGridViewCheckBoxCell)DGV_Layout.Rows[i].Cells[0]).Value == true)
                    {
                        for (int j = 0; j < DGV_Layout.RowCount; j++)
                        {
                            if (i != j && (bool)((DataGridViewCheckBoxCell)DGV_Layout.Rows[j].Cells[0]).Value == true)
                            {
                                cell = (DataGridViewTextBoxCell)DGV_Layout.Rows[i].Cells[2];
                                sheetNumber = cell.Value.ToString();
                                cell = (DataGridViewTextBoxCell)DGV_Layout.Rows[i].Cells[1];
                                if (cell.Value != null)
                                {
                                    checkSheetNumber = cell.Value.ToString();
                                    cell = (DataGridViewTextBoxCell)DGV_Layout.Rows[j].Cells[2];
                                    sheetNumber = cell.Value.ToString();
                                    cell = (DataGridViewTextBoxCell)DGV_Layout.Rows[j].Cells[1];
                                    if (cell.Value != null)
                                    {
                                        changedCheckSheetNumber = cell.Value.ToString();
                                        // Blank numbers are excluded, so several checked rows may
                                        // leave the number empty without a clash.
                                        if (checkSheetNumber == changedCheckSheetNumber && checkSheetNumber != "")
                                        {
                                            MessageBox.Show("指定されたシート番号【" + checkSheetNumber.ToString() + "】が重複しています。\r\n値を変更してください。", "シートレイアウト作図", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                                            DGV_Layout.Rows[i].Cells[1].Selected = true;
                                            return false;
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }

            // Stops at the first checked row, since one is enough.
            for (int i = 0; i < DGV_Layout.RowCount; i++)
            {
                if ((bool)((DataGridViewCheckBoxCell)DGV_Layout.Rows[i].Cells[0]).Value == true)
                {
                    anyChecked = true;
                    break;
                }
            }
            if (anyChecked == false)
            {
                MessageBox.Show("作図するシートを選択してください。", "シートレイアウト作図", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Scans Common.LayoutSheets rather than the grid, so any grid edits must already be in
        /// that list. Only sheets with DrawFlag set are checked.
        /// </summary>
        private Boolean CheckSheetAndViewName()
        {
            string[] errorChar = {"\"",
                "\\",
                "|",
                "`",
                ":",
                "{",
                "}",
                "[",
                "]",
                ";",
                "<",
                ">",
                "?",
                "~"};
            for (int i = 0; i < Common.LayoutSheets.Count; i++)
            {
                if (Common.LayoutSheets[i].DrawFlag == true)
                {
                    // The outer loop runs over forbidden characters. For each one, the sheet name
                    // is tested first, then every section-list name of that sheet. The first
                    // character found in either name stops the scan with an error.
                    foreach (string s in errorChar)
                    {
                        if (Common.LayoutSheets[i].SheetName.Contains(s))
                        {
                            MessageBox.Show("シート名に使用禁止文字(\\ : { } [ ] | ; < > ? ' ~)が含まれています。名称を変更してください。\n" + "シート名:" + Common.LayoutSheets[i].SheetName, "使用禁止文字", MessageBoxButtons.OK, MessageBoxIcon.Error);
                            return false;
                        }
                        for (int j = 0; j < Common.LayoutSheets[i].DetailSettingList.Count; j++)
                        {
                            if (Common.LayoutSheets[i].DetailSettingList[j].SheetName.Contains(s))
                            {
                                MessageBox.Show("断面リスト名に使用禁止文字(\\ : { } [ ] | ; < > ? ' ~)が含まれています。名称を変更してください。\n" + "断面リスト名:" + Common.LayoutSheets[i].DetailSettingList[j].SheetName, "使用禁止文字", MessageBoxButtons.OK, MessageBoxIcon.Error);
                                return false;
                            }
                        }
                    }
                }
            }
            return true;
        }


        /// <summary>
        /// 作図設定情報をタプルに格納
        /// </summary>
        private void SetSetting_Layout()
        {
            // レイアウト情報をFormから取得して共通設定クラスにセットする
            Common.InitLayoutMode(1);

            // リストファイル情報をセット
            Common.InitListFile();

            // Unlike auto mode, layout mode (InitLayoutMode(1)) loads detail info and settings
            // instead of calling SetListFile.
            Common.InitDetailInfo();
            Common.SetDetailSetting();
        }


        /// <summary>
        /// シートレイアウト情報を、入力されたシートサイズを基に座標値を更新する
        /// </summary>
        private void ChangeValues()
        {
            // 入力されたシートサイズを取得
            double sheetWidth, sheetHeight;
            double left, top;
            double wakuWidth, wakuHeight;
            double sheetSizeWidth = 0;
            double sheetSizeHeight = 0;
            
            // Only sheets whose SunpouType is Layout are converted. Other sheets keep their values
            // unchanged.
            for (int i = 0; i < Common.LayoutSheets.Count; i++)
            {
                if (Common.LayoutSheets[i].SunpouType == ScheduleMode.Layout)
                {
                    // Fills the two size variables from the sheet's family name. They are then
                    // used for every detail on that sheet.
                    SectionListCommand.CS.LayoutSheet.GetSheetSize(ref sheetSizeWidth, ref sheetSizeHeight, Common.LayoutSheets[i].SheetFamilyName);
                    for (int j = 0; j < Common.LayoutSheets[i].DetailSettingList.Count; j++)
                    {
                        // Top, Left, WakuHeight and WakuWidth are read as percentages of the sheet
                        // size. For example, a sheet width of 841 with Left 10 gives 84.1.
                        top = sheetSizeHeight * Common.LayoutSheets[i].DetailSettingList[j].Top / 100;
                        left = sheetSizeWidth * Common.LayoutSheets[i].DetailSettingList[j].Left / 100;
                        wakuHeight = sheetSizeHeight * Common.LayoutSheets[i].DetailSettingList[j].WakuHeight / 100;
                        wakuWidth = sheetSizeWidth * Common.LayoutSheets[i].DetailSettingList[j].WakuWidth / 100;
                        // Writes the converted values back in place over the percentages. A second
                        // call would therefore treat the already converted values as percentages
                        // again.
                        Common.LayoutSheets[i].SetDetailSetting(j, Common.LayoutSheets[i].DetailSettingList[j].SheetName, top, left, wakuWidth, wakuHeight);
                    }
                }
            }
        }

        /// <summary>
        /// Swaps two sheets through Copy, so each slot receives its own object. Both indexes must
        /// be valid positions in Common.LayoutSheets.
        /// </summary>
        private void SwapLayout(int index1, int index2)
        {
            SectionListCommand.CS.LayoutSheet temp = Common.LayoutSheets[index1].Copy();
            Common.LayoutSheets[index1] = Common.LayoutSheets[index2].Copy();
            Common.LayoutSheets[index2] = temp;
        }
    }
}
