/*
 * Shows a modal dialog for laying out the section lists on one sheet. A grid lists each list's
 * name, position, frame size and category, and a picture box previews them as rectangles inside
 * the chosen sheet frame. The grid and the LayoutSheet passed to the constructor are kept in step
 * by hand: SetValueToDGV copies the list into the grid, while SetValueToDetailSetting and
 * SetDetailSetting copy grid cells back into it. Positions and sizes are read either in
 * millimetres or as percentages of the frame, and switching units rewrites every row. For lists
 * whose detail is set, width and height are computed from their row and column dimensions and then
 * locked.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Common = SectionListCommand.Common;
using SectionListCommand.CS;

namespace SectionListCommand.Form
{
    /// <summary>
    /// Grid columns are used by index throughout: 0 is the set/unset status (済 or 未), 1 the list
    /// name, 2 left, 3 top, 4 width, 5 height and 6 the read-only category. Reordering the columns
    /// in InitializeComponent would break every handler below.
    /// </summary>
    public class SheetLayoutForm : System.Windows.Forms.Form
    {
        /// <summary>
        /// Counts CheckedChanged events from the unit radio buttons. Rb_CheckedChanged converts
        /// values only when this count is already 1 and then resets it to 0, so the conversion runs
        /// once per pair of events.
        /// </summary>
        int changeCount = 0;
        /// <summary>
        /// The layout passed in by the caller. Every edit in this dialog is written straight into
        /// this object, and Cancel does not undo those edits.
        /// </summary>
        LayoutSheet Layout_Edit;
        /// <summary>
        /// Holds whatever layout.Copy() returns, taken before any edit, so it reflects the state
        /// when the dialog opened.
        /// </summary>
        internal LayoutSheet Layout_Pre;

        /// <summary>
        /// Keeps the caller's object for in-place editing, plus a separate copy of its state at
        /// open time.
        /// </summary>
        internal SheetLayoutForm(LayoutSheet layout)
        {
            this.Layout_Pre = layout.Copy();
            this.Layout_Edit = layout;
            InitializeComponent();
        }
        /// <summary>
        /// The combo and name-box handlers are detached while the fields are filled, so setting the
        /// name text and the first combo selection neither writes the name back nor redraws before
        /// the grid is ready. The labels are refreshed explicitly at the end, once the selection is
        /// final.
        /// </summary>
        void SheetLayout_Load(object sender, EventArgs e)
        {
            cbList.SelectedIndexChanged -= CbList_SelectedIndexChanged;
            tb_SheetName.TextChanged -= Tb_SheetName_TextChanged;
            // Width and height end up as they were. The effect is that the minimum size pins the
            // current size and the maximum allows 20 pixels more each way.
            int w = this.Width - 875;
            int h = this.Height - 480;
            this.Width = 875 + w;
            this.Height = 480 + h;
            this.MaximumSize = new Size(this.Width + 20, this.Height + 20);
            this.MinimumSize = new Size(this.Width, this.Height);
            tb_SheetName.Text = Layout_Edit.SheetName;
            // rb_mm starts checked from InitializeComponent, so for mm nothing changes. For W,
            // checking rb_percent raises Rb_CheckedChanged on both buttons.
            if (Layout_Edit.SunpouType == Common.SunpouType.mm)
            {
                rb_mm.Checked = true;
            }
            if (Layout_Edit.SunpouType == Common.SunpouType.W)
            {
                rb_percent.Checked = true;
            }
            // The combo must be filled before the grid, because SetValueToDGV can call
            // SetDGV_ListHeight and SetDGV_ListWidth, which read the selected frame size for
            // percentage conversion.
            SetComboBoxItems();
            SetValueToDGV(false);
            cbList.SelectedIndexChanged += CbList_SelectedIndexChanged;
            tb_SheetName.TextChanged += Tb_SheetName_TextChanged;
            ChangeLabel1();
            ChangeLabel2();
        }
        /// <summary>
        /// A click, a selection change or a cell edit each invalidates the preview, so the aqua
        /// highlight follows the selected row.
        /// </summary>
        void DGV_List_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            this.DrawList();
        }
        /// <summary>
        /// CheckCellValue first turns an emptied cell into "0". Then all rows are copied back into
        /// Layout_Edit, so the list mirrors the grid after every edit, including the status column.
        /// </summary>
        void DGV_List_CellValueChanged(object sender, DataGridViewCellEventArgs e)
        {
            CheckCellValue(e.ColumnIndex, e.RowIndex);
            SetValueToDetailSetting();
            this.DrawList();
        }
        void DGV_List_SelectionChanged(object sender, EventArgs e)
        {
            this.DrawList();
        }
        /// <summary>
        /// Opens the detail editor for the selected row. The shared title flag is saved first and
        /// restored at the end on every path, because the size recalculation below changes it
        /// temporarily.
        /// </summary>
        void Bt_Edit_Click(object sender, EventArgs e)
        {
            Common.DetailSettingStruct ds;
            Boolean setFlg = false;
            List<string> categoryName = new List<string>();
            bool bTitle = Common.DrawSetting_Common.Title;
            // Nothing happens without a selection. The list-name check runs before the size check,
            // and a failed size check shows its own message inside CheckDGV.
            if (DGV_List.SelectedCells.Count > 0)
            {
                string name = "";
                if (CheckListName(ref name) == true)
                {
                    if (CheckDGV() == true)
                    {
                        // Grid edits are committed to Layout_Edit before the editor opens, so ds,
                        // read right after, carries the current name, position and size.
                        SetDetailSetting();
                        this.Layout_Edit.SheetFamilyName = cbList.Text;
                        Common.DrawSettingStruct ds2 = LayoutSheet.GetDrawSetting(Layout_Edit.DetailSettingList[DGV_List.SelectedCells[0].RowIndex].Category);
                        ds = Layout_Edit.DetailSettingList[DGV_List.SelectedCells[0].RowIndex];
                        // An unset row (未) opens LayoutForm2 and an already set row opens
                        // DetailSetteiForm2. In both cases, on OK the returned settings are
                        // written into the same list index.
                        if (DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[0].Value.ToString() == "未")
                        {
                            using (LayoutForm2 f = new LayoutForm2(ds, ds2, this.Layout_Edit.SheetFamilyName, this.Layout_Edit.SunpouType))
                            {
                                if (f.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                                {
                                    Layout_Edit.SetDetailSetting(DGV_List.SelectedCells[0].RowIndex, f.DetailSetting.SunpouTypeC, f.DetailSetting.SunpouTypeR, f.DetailSetting.Row, f.DetailSetting.Column, f.DetailSetting.Title, 0, 0);
                                    Layout_Edit.SetDetailSetting_ColumnCount(DGV_List.SelectedCells[0].RowIndex, f.DetailSetting.ColumnCount);
                                    Layout_Edit.SetDetailSetting_Option(DGV_List.SelectedCells[0].RowIndex, f.DetailSetting.Option1, f.DetailSetting.Option2, f.DetailSetting.DanSGG, f.DetailSetting.SugataSCC,
                                        f.DetailSetting.BottomSCC, f.DetailSetting.BPLTopSCC, f.DetailSetting.BPLBottomSCC, f.DetailSetting.H_Bottom, f.DetailSetting.H_BPL_T, f.DetailSetting.H_BPL_B);
                                    // Changing the status cell raises CellValueChanged, whose
                                    // handler copies the grid back and so stores SetFlag as true
                                    // for this row.
                                    DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[0].Value = "済";
                                    DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[0].Style.BackColor = Color.Gray;
                                    setFlg = true;
                                }
                            }
                        }
                        else
                        {
                            using (DetailSetteiForm2 f = new DetailSetteiForm2(ds, ds2, this.Layout_Edit.SheetFamilyName, this.Layout_Edit.SunpouType, false, true))
                            {
                                if (f.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                                {
                                    Layout_Edit.SetDetailSetting(DGV_List.SelectedCells[0].RowIndex, f.DetailSetting.SunpouTypeC, f.DetailSetting.SunpouTypeR, f.DetailSetting.Row, f.DetailSetting.Column, f.DetailSetting.Title, 0, 0);
                                    Layout_Edit.SetDetailSetting_ColumnCount(DGV_List.SelectedCells[0].RowIndex, f.DetailSetting.ColumnCount);
                                    Layout_Edit.SetDetailSetting_Option(DGV_List.SelectedCells[0].RowIndex, f.DetailSetting.Option1, f.DetailSetting.Option2, f.DetailSetting.DanSGG, f.DetailSetting.SugataSCC,
                                        f.DetailSetting.BottomSCC, f.DetailSetting.BPLTopSCC, f.DetailSetting.BPLBottomSCC, f.DetailSetting.H_Bottom, f.DetailSetting.H_BPL_T, f.DetailSetting.H_BPL_B);
                                    setFlg = true;
                                }
                            }
                        }
                        // Rebuilds the title flag the way SetValueToDGV does for this row. Rows up
                        // to the selected one are walked with a fresh category list, so Title ends
                        // up holding the selected row's value: the saved flag only where
                        // IsFirstCategory returned true for it, else false.
                        if (setFlg == true)
                        {
                            for (int i = 0; i <= Layout_Edit.DetailSettingList.Count() - 1; i++)
                            {
                                if (Common.IsFirstCategory(categoryName, Layout_Edit.DetailSettingList[i].Category) == true)
                                {
                                    Common.DrawSetting_Common.Title = bTitle;
                                }
                                else
                                {
                                    Common.DrawSetting_Common.Title = false;
                                }
                                if (i == DGV_List.SelectedCells[0].RowIndex) { break; }
                            }
                            // Re-read because the Set calls above replaced the entry. The width
                            // and height cells are then recomputed from the new rows and columns.
                            ds = Layout_Edit.DetailSettingList[DGV_List.SelectedCells[0].RowIndex];
                            SetDGV_ListHeight(DGV_List.SelectedCells[0].RowIndex, ds.Category, ds);
                            SetDGV_ListWidth(DGV_List.SelectedCells[0].RowIndex, ds.Category, ds);
                        }
                    }
                }
                else
                {
                    MessageBox.Show(string.Format("断面リスト名「{0}」が重複しています。\nシート名を変更してください。", name), "シート名の重複", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            Common.DrawSetting_Common.Title = bTitle;
        }
        /// <summary>
        /// The chosen element name plus 断面表 is added to Layout_Edit through AddDetailSetting, then
        /// the whole grid is rebuilt from the list.
        /// </summary>
        void Bt_Add_Click(object sender, EventArgs e)
        {
            using (SelectElementForm f = new SelectElementForm())
            {
                if (f.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    Layout_Edit.AddDetailSetting(f.SelectedList, f.SelectedList + "断面表", 0, 0, 0, 0, true);
                    SetValueToDGV(true);
                }
            }
        }
        /// <summary>
        /// Asks for confirmation, then removes the selected entry from Layout_Edit and rebuilds the
        /// grid.
        /// </summary>
        void Bt_Delete_Click(object sender, EventArgs e)
        {
            if (DGV_List.SelectedCells.Count > 0)
            {
                if (MessageBox.Show("断面リストを削除しますか", "削除", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == System.Windows.Forms.DialogResult.Yes)
                {
                    // Detached while the row is removed and the grid rebuilt. Otherwise each cell
                    // written would copy the whole grid back into the list while the two still
                    // differ in row count.
                    DGV_List.CellValueChanged -= DGV_List_CellValueChanged;
                    Layout_Edit.DetailSettingList.RemoveAt(DGV_List.SelectedCells[0].RowIndex);
                    SetValueToDGV(true);
                    DGV_List.CellValueChanged += DGV_List_CellValueChanged;
                    this.DrawList();
                }
            }
        }
        /// <summary>
        /// Switching between two radio buttons raises CheckedChanged on both, one unchecking and
        /// one checking. The labels, the stored unit and the preview update on each event, but the
        /// value conversion runs only on the second, as counted by changeCount.
        /// </summary>
        void Rb_CheckedChanged(object sender, EventArgs e)
        {
            ChangeLabel2();
            Layout_Edit.SunpouType = rb_mm.Checked ? Common.SunpouType.mm : Common.SunpouType.W;
            pictureBox1.Invalidate();
            if (this.changeCount == 1)
            {
                // Conversion needs a selected sheet frame, because every value is scaled by its
                // width or height.
                if (cbList.SelectedIndex >= 0)
                {
                    // Detached so writing each cell does not run the copy-back. A single
                    // SetValueToDetailSetting at the end stores all converted values.
                    DGV_List.CellValueChanged -= DGV_List_CellValueChanged;
                    double dh;
                    double dw;
                    double dWakuW;
                    double dWakuH;

                    // To mm: the list still holds percentages, so each value becomes frame size ×
                    // value / 100. For example, a frame 500 high with Top 10 gives 50.
                    if (rb_mm.Checked == true)
                    {
                        for (int r = 0; r <= Layout_Edit.DetailSettingList.Count - 1; r++)
                        {
                            dh = Common.SheetFamilyInfos[cbList.SelectedIndex].Height * Layout_Edit.DetailSettingList[r].Top / 100;
                            dw = Common.SheetFamilyInfos[cbList.SelectedIndex].Width * Layout_Edit.DetailSettingList[r].Left / 100;
                            dWakuH = Common.SheetFamilyInfos[cbList.SelectedIndex].Height * Layout_Edit.DetailSettingList[r].WakuHeight / 100;
                            dWakuW = Common.SheetFamilyInfos[cbList.SelectedIndex].Width * Layout_Edit.DetailSettingList[r].WakuWidth / 100;
                            DGV_List.Rows[r].Cells[2].Value = dw;
                            DGV_List.Rows[r].Cells[3].Value = dh;
                            DGV_List.Rows[r].Cells[4].Value = dWakuW;
                            DGV_List.Rows[r].Cells[5].Value = dWakuH;
                        }
                    }
                    else
                    {
                        // To percent: the list holds millimetres, so each value becomes value /
                        // frame size × 100. For example, Left 73 on a frame 730 wide gives 10.
                        for (int r = 0; r <= Layout_Edit.DetailSettingList.Count - 1; r++)
                        {
                            dh = (Layout_Edit.DetailSettingList[r].Top / Common.SheetFamilyInfos[cbList.SelectedIndex].Height) * 100;
                            dw = (Layout_Edit.DetailSettingList[r].Left / Common.SheetFamilyInfos[cbList.SelectedIndex].Width) * 100;
                            dWakuH = (Layout_Edit.DetailSettingList[r].WakuHeight / Common.SheetFamilyInfos[cbList.SelectedIndex].Height) * 100;
                            dWakuW = (Layout_Edit.DetailSettingList[r].WakuWidth / Common.SheetFamilyInfos[cbList.SelectedIndex].Width) * 100;
                            DGV_List.Rows[r].Cells[2].Value = dw;
                            DGV_List.Rows[r].Cells[3].Value = dh;
                            DGV_List.Rows[r].Cells[4].Value = dWakuW;
                            DGV_List.Rows[r].Cells[5].Value = dWakuH;
                        }
                    }
                    DGV_List.CellValueChanged += DGV_List_CellValueChanged;
                    SetValueToDetailSetting();
                }
                // Reset after the second event, whether or not a conversion happened.
                this.changeCount = 0;
            }
            else
            {
                this.changeCount += 1;
            }
        }

        /// <summary>
        /// Only the labels and preview change. Stored values are not rescaled, so percentages stay
        /// relative to the new frame and millimetre values keep their absolute size.
        /// </summary>
        private void CbList_SelectedIndexChanged(object sender, EventArgs e)
        {
            ChangeLabel1();
            ChangeLabel2();
            this.DrawList();
        }

        /// <summary>
        /// The sheet-name check comes first. Only when both checks pass are the frame and sheet
        /// name committed and the dialog closed with OK.
        /// </summary>
        private void Bt_OK_Click(object sender, EventArgs e)
        {
            if (this.CheckSheetName() == true)
            {
                string name = "";
                if (CheckListName(ref name) == true)
                {
                    Layout_Edit.SheetFamilyName = cbList.Text;
                    Layout_Edit.SheetName = tb_SheetName.Text;
                    DialogResult = System.Windows.Forms.DialogResult.OK;
                    this.Close();
                }
                else
                {
                    MessageBox.Show(string.Format("断面リスト名「{0}」が重複しています。\nシート名を変更してください。", name), "シート名の重複", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            else
            {
                MessageBox.Show("シート名が重複しています。\nシート名を変更してください。", "シート名の重複", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// Closes without undoing anything. Edits already written into Layout_Edit stay there, and
        /// Layout_Pre holds the copy taken when the dialog opened.
        /// </summary>
        private void Bt_Cancel_Click(object sender, EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Draws the sheet frame scaled to fit the picture box with a 10-pixel margin, fills the
        /// selected row's area in aqua, then outlines every row with its name centred. All values
        /// are read from the grid, not from Layout_Edit.
        /// </summary>
        private void PictureBox1_Paint(object sender, PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            double wid, wid2, ratio, dw, dh, drw, drh, dLeft, dTop, dWakuW, dWakuH;
            int x = 10;
            int y = 10;
            Font font = new Font("Arial", 12, System.Drawing.FontStyle.Bold);
            StringFormat sf = new StringFormat();
            sf.Alignment = StringAlignment.Center;
            sf.LineAlignment = StringAlignment.Center;

            dw = Common.SheetFamilyInfos[cbList.SelectedIndex].Width;
            dh = Common.SheetFamilyInfos[cbList.SelectedIndex].Height;
            wid = pictureBox1.Width - (x * 2);
            wid2 = pictureBox1.Height - (y * 2);
            // One scale serves both axes to keep the aspect ratio, and the larger ratio wins so
            // the frame fits. For a 730 × 500 frame in the 436 × 313 box, the area is 416 × 293,
            // the ratios are 1.755 and 1.706, and 1.755 gives a frame of about 416 × 285 pixels.
            double ratio1 = dw / wid;
            ratio = dh / wid2;
            ratio = Math.Max(ratio1, ratio);
            drw = dw / ratio;
            drh = dh / ratio;
            // Moves the height label to the bottom edge of the drawn frame.
            lbHeight2.Location = new Point(lbHeight2.Location.X, pictureBox1.Location.Y + (int)drh);
            g.FillRectangle(Brushes.White, 0, 0, pictureBox1.Width, pictureBox1.Height);
            Pen penW = new Pen(Pens.Black.Color, 3);
            // The highlight is drawn before the frame and outlines so they stay visible over it.
            // Unparsable cells count as 0, because TryParse sets its output to 0 on failure.
            if (DGV_List.SelectedCells.Count > 0 && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[2] != null && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[3] != null && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[4] != null && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[5] != null && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[2].Value != null && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[3].Value != null && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[4].Value != null && DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[5].Value != null)
            {
                double.TryParse(DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[2].Value.ToString(), out dLeft);
                double.TryParse(DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[3].Value.ToString(), out dTop);
                double.TryParse(DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[4].Value.ToString(), out dWakuW);
                double.TryParse(DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[5].Value.ToString(), out dWakuH);
                // In mm mode a value maps to pixels by dividing by ratio. In percent mode it
                // becomes that percentage of the drawn frame size.
                if (rb_mm.Checked == true)
                {
                    g.FillRectangle(Brushes.Aqua, (int)(x + dLeft / ratio), (int)(y + dTop / ratio), (int)(dWakuW / ratio), (int)(dWakuH / ratio));
                }
                else
                {
                    g.FillRectangle(Brushes.Aqua, (int)(x + drw * dLeft / 100), (int)(y + drh * dTop / 100), (int)(drw * dWakuW / 100), (int)(drh * dWakuH / 100));
                }
            }
            // The frame is drawn with a 3-pixel pen, over the highlight.
            g.DrawRectangle(penW, x, y, (int)drw, (int)drh);
            for (int i = 0; i <= (DGV_List.RowCount - 1); i++)
            {
                if (DGV_List.Rows[i].Cells[2] != null && DGV_List.Rows[i].Cells[3] != null && DGV_List.Rows[i].Cells[4] != null && DGV_List.Rows[i].Cells[5] != null && DGV_List.Rows[i].Cells[2].Value != null && DGV_List.Rows[i].Cells[3].Value != null && DGV_List.Rows[i].Cells[4].Value != null && DGV_List.Rows[i].Cells[5].Value != null)
                {
                    double.TryParse(DGV_List.Rows[i].Cells[2].Value.ToString(), out dLeft);
                    double.TryParse(DGV_List.Rows[i].Cells[3].Value.ToString(), out dTop);
                    double.TryParse(DGV_List.Rows[i].Cells[4].Value.ToString(), out dWakuW);
                    double.TryParse(DGV_List.Rows[i].Cells[5].Value.ToString(), out dWakuH);
                    // Rows with zero or negative width or height are skipped, so their names are
                    // not drawn either.
                    if (dWakuW > 0.0 && dWakuH > 0.0)
                    {
                        if (rb_mm.Checked == true)
                        {
                            g.DrawRectangle(Pens.Black, (int)(x + dLeft / ratio), (int)(y + dTop / ratio), (int)(dWakuW / ratio), (int)(dWakuH / ratio));
                            g.DrawString(DGV_List.Rows[i].Cells[1].Value.ToString(), font, Brushes.Black, (float)(x + (dLeft + dWakuW / 2) / ratio), (float)(y + dTop / ratio + dWakuH / ratio / 2), sf);
                        }
                        else
                        {
                            g.DrawRectangle(Pens.Black, (int)(x + drw * dLeft / 100), (int)(y + drh * dTop / 100), (int)(drw * dWakuW / 100), (int)(drh * dWakuH / 100));
                            g.DrawString(DGV_List.Rows[i].Cells[1].Value.ToString(), font, Brushes.Black, (float)(x + drw * dLeft / 100 + drw * dWakuW / 100 / 2), (float)(y + drh * dTop / 100 + drh * dWakuH / 100 / 2), sf);
                        }
                    }
                }
            }
        }
        /// <summary>
        /// The name is written into Layout_Edit on every keystroke, not only on OK.
        /// </summary>
        void Tb_SheetName_TextChanged(object sender, EventArgs e)
        {
            this.Layout_Edit.SheetName = tb_SheetName.Text;
        }

        #region Functions
        /// <summary>
        /// Shows the selected frame's width and height, looked up by the combo's index.
        /// </summary>
        void ChangeLabel1()
        {
            lbWidth1.Text = Common.SheetFamilyInfos[cbList.SelectedIndex].Width.ToString();
            lbHeight1.Text = Common.SheetFamilyInfos[cbList.SelectedIndex].Height.ToString();
        }
        /// <summary>
        /// The preview axis labels show the frame size in mm mode and 100 on both axes in percent
        /// mode.
        /// </summary>
        void ChangeLabel2()
        {
            if (rb_mm.Checked == true)
            {
                lbWidth2.Text = Common.SheetFamilyInfos[cbList.SelectedIndex].Width.ToString();
                lbHeight2.Text = Common.SheetFamilyInfos[cbList.SelectedIndex].Height.ToString();
            }
            else
            {
                lbWidth2.Text = "100";
                lbHeight2.Text = "100";
            }
        }
        /// <summary>
        /// Invalidating defers the drawing to PictureBox1_Paint.
        /// </summary>
        void DrawList()
        {
            this.pictureBox1.Invalidate();
        }
        /// <summary>
        /// Resizes the grid to the list's count and rewrites every cell of every row from
        /// Layout_Edit.
        /// </summary>
        private void SetValueToDGV(Boolean setFlg)
        {
            string category;
            List<string> categoryName = new List<string>();

            // Title is set per row while sizes are computed, because SetDGV_ListHeight adds the
            // title height only when it is true. A row keeps the saved flag where IsFirstCategory
            // returns true and gets false otherwise; the saved value is restored after the loop.
            bool bTitle = Common.DrawSetting_Common.Title;
            DGV_List.RowCount = Layout_Edit.DetailSettingList.Count;
            for (int i = 0; i <= DGV_List.RowCount - 1; i++)
            {
                if (Common.IsFirstCategory(categoryName, Layout_Edit.DetailSettingList[i].Category) == true)
                {
                    Common.DrawSetting_Common.Title = bTitle;
                }
                else
                {
                    Common.DrawSetting_Common.Title = false;
                }
                DGV_List.Rows[i].Cells[0].Style.Alignment = DataGridViewContentAlignment.MiddleCenter;
                // Set rows show 済 on grey and unset rows 未 on red. The cell is read-only, so its
                // value changes only in code such as Bt_Edit_Click.
                DGV_List.Rows[i].Cells[0].Style.BackColor = Layout_Edit.DetailSettingList[i].SetFlag == true ? Color.Gray : Color.Red;
                DGV_List.Rows[i].Cells[0].Value = Layout_Edit.DetailSettingList[i].SetFlag == true ? "済" : "未";
                DGV_List.Rows[i].Cells[0].ReadOnly = true;
                DGV_List.Rows[i].Cells[1].Value = Layout_Edit.DetailSettingList[i].SheetName;
                DGV_List.Rows[i].Cells[2].Value = Layout_Edit.DetailSettingList[i].Left.ToString();
                DGV_List.Rows[i].Cells[3].Value = Layout_Edit.DetailSettingList[i].Top.ToString();
                DGV_List.Rows[i].Cells[4].Value = Layout_Edit.DetailSettingList[i].WakuWidth.ToString();
                DGV_List.Rows[i].Cells[5].Value = Layout_Edit.DetailSettingList[i].WakuHeight.ToString();
                DGV_List.Rows[i].Cells[6].Style.BackColor = Color.Gray;
                DGV_List.Rows[i].Cells[6].Value = Layout_Edit.DetailSettingList[i].Category.ToString();
                category = Layout_Edit.DetailSettingList[i].Category;
                // Width and height are computed and locked only for categories accepted by
                // IsAutoSetHeight and only for rows already set. Other rows show the stored
                // values.
                if (Common.IsAutoSetHeight(category) && DGV_List.Rows[i].Cells[0].Value.ToString() != "未")
                {
                    Common.DetailSettingStruct ds = Layout_Edit.DetailSettingList[i];
                    this.SetDGV_ListHeight(i, category, ds);
                    this.SetDGV_ListWidth(i, category, ds);
                }
            }
            Common.DrawSetting_Common.Title = bTitle;
        }
        /// <summary>
        /// Copies every grid row back into the list at the same index; the grid must not have more
        /// rows than the list. A null cell, or a number that fails to parse, leaves that field as
        /// it was, and each entry is read, changed and stored back whole.
        /// </summary>
        private void SetValueToDetailSetting()
        {
            Common.DetailSettingStruct ds;
            double dw = 0;
            for (int i = 0; i <= DGV_List.RowCount - 1; i++)
            {
                ds = Layout_Edit.DetailSettingList[i];
                if (DGV_List.Rows[i].Cells[0].Value != null)
                {
                    ds.SetFlag = DGV_List.Rows[i].Cells[0].Value.ToString() == "済" ? true : false;
                }
                if (DGV_List.Rows[i].Cells[1].Value != null)
                {
                    ds.SheetName = DGV_List.Rows[i].Cells[1].Value.ToString();
                }
                if (DGV_List.Rows[i].Cells[2].Value != null && double.TryParse(DGV_List.Rows[i].Cells[2].Value.ToString(), out dw))
                {
                    ds.Left = dw;
                }
                if (DGV_List.Rows[i].Cells[3].Value != null && double.TryParse(DGV_List.Rows[i].Cells[3].Value.ToString(), out dw))
                {
                    ds.Top = dw;
                }
                if (DGV_List.Rows[i].Cells[4].Value != null && double.TryParse(DGV_List.Rows[i].Cells[4].Value.ToString(), out dw))
                {
                    ds.WakuWidth = dw;
                }
                if (DGV_List.Rows[i].Cells[5].Value != null && double.TryParse(DGV_List.Rows[i].Cells[5].Value.ToString(), out dw))
                {
                    ds.WakuHeight = dw;
                }
                if (DGV_List.Rows[i].Cells[6].Value != null)
                {
                    ds.Category = DGV_List.Rows[i].Cells[6].Value.ToString();
                }
                Layout_Edit.DetailSettingList[i] = ds;
            }
        }
        /// <summary>
        /// Pushes every row's name, top, left, width and height into Layout_Edit through its
        /// SetDetailSetting overload, which takes top before left. A cell that fails to parse is
        /// passed as 0.
        /// </summary>
        void SetDetailSetting()
        {
            double dLeft;
            double dTop;
            double dWakuW;
            double dWakuH;
            for (int r = 0; r <= (DGV_List.RowCount - 1); r++)
            {
                double.TryParse(DGV_List.Rows[r].Cells[2].Value.ToString(), out dLeft);
                double.TryParse(DGV_List.Rows[r].Cells[3].Value.ToString(), out dTop);
                double.TryParse(DGV_List.Rows[r].Cells[4].Value.ToString(), out dWakuW);
                double.TryParse(DGV_List.Rows[r].Cells[5].Value.ToString(), out dWakuH);
                Layout_Edit.SetDetailSetting(r, DGV_List.Rows[r].Cells[1].Value.ToString(), dTop, dLeft, dWakuW, dWakuH);
            }
        }
        /// <summary>
        /// Lists the sheet frames in SheetFamilyInfos order, so the combo index and the
        /// SheetFamilyInfos index match, which every lookup by cbList.SelectedIndex relies on.
        /// Selects the frame whose name equals the layout's SheetFamilyName, or the first one when
        /// none matches.
        /// </summary>
        void SetComboBoxItems()
        {
            this.cbList.Items.Clear();
            for (int i = 0; i <= Common.SheetFamilyInfos.Count - 1; i++)
            {
                cbList.Items.Add(Common.SheetFamilyInfos[i].Name);
            }
            if (this.cbList.Items.Count > 0)
            {
                this.cbList.SelectedIndex = 0;
                for (int i = 0; i <= this.cbList.Items.Count - 1; i++)
                {
                    if (this.cbList.Items[i].ToString() == this.Layout_Edit.SheetFamilyName)
                    {
                        this.cbList.SelectedIndex = i;
                        break;
                    }
                }
            }
            else { this.cbList.SelectedIndex = 0; }
        }

        /// <summary>
        /// Validates only the selected row: width (column 4) and then height (column 5) must each
        /// parse and be greater than 0. The first failure shows an error and returns false.
        /// </summary>
        Boolean CheckDGV()
        {
            double va;
            if (!double.TryParse(DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[4].Value.ToString(), out va))
            {
                System.Windows.Forms.MessageBox.Show("幅を入力してください", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return false;
            }
            if (va <= 0)
            {
                System.Windows.Forms.MessageBox.Show("幅を入力してください", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return false;
            }
            if (!double.TryParse(DGV_List.Rows[DGV_List.SelectedCells[0].RowIndex].Cells[5].Value.ToString(), out va))
            {
                System.Windows.Forms.MessageBox.Show("高さを入力してください", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return false;
            }
            if (va <= 0)
            {
                System.Windows.Forms.MessageBox.Show("高さを入力してください", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Counts the sheets in Common.LayoutSheets whose name equals the typed name. One match is
        /// allowed, so the name is rejected only when two or more carry it.
        /// </summary>
        Boolean CheckSheetName()
        {
            int cnt = 0;
            for (int i = 0; i <= Common.LayoutSheets.Count - 1; i++)
            {
                if (Common.LayoutSheets[i].SheetName == this.tb_SheetName.Text)
                {
                    cnt = cnt + 1;
                }
            }
            if (cnt > 1) { return false; }
            return true;
        }
        /// <summary>
        /// For each grid row, counts entries across all sheets in Common.LayoutSheets whose stored
        /// name equals the row's name. The first name found more than once is returned through name
        /// together with false. Grid text is compared with the stored names, not with the other
        /// grid rows.
        /// </summary>
        Boolean CheckListName(ref string name)
        {
            int cnt;
            name = "";
            for (int dgvIndex = 0; dgvIndex <= DGV_List.RowCount - 1; dgvIndex++)
            {
                cnt = 0;
                for (int layoutIndex = 0; layoutIndex <= Common.LayoutSheets.Count - 1; layoutIndex++)
                {
                    for (int i = 0; i <= Common.LayoutSheets[layoutIndex].DetailSettingList.Count - 1; i++)
                    {
                        if (Common.LayoutSheets[layoutIndex].DetailSettingList[i].SheetName == DGV_List.Rows[dgvIndex].Cells[1].Value.ToString())
                        {
                            cnt = cnt + 1;
                        }
                    }
                }
                if (cnt > 1)
                {
                    name = DGV_List.Rows[dgvIndex].Cells[1].Value.ToString();
                    return false;
                }
            }
            return true;
        }
        /// <summary>
        /// Turns an empty cell into "0" so later parsing and drawing find a value, and ignores
        /// header cells (index -1). Assigning Value raises CellValueChanged again, but the cell is
        /// then non-null, so the nested call leaves it alone.
        /// </summary>
        void CheckCellValue(int c, int r)
        {
            if (c >= 0 && r >= 0)
            {
                if (DGV_List[c, r] == null)
                {
                    DGV_List[c, r].Value = "0";
                }
                else if (DGV_List[c, r].Value == null)
                {
                    DGV_List[c, r].Value = "0";
                }
            }
        }
        /// <summary>
        /// Computes the frame height for row r and writes it into column 5, locked and grey. It
        /// starts at 0, subtracts the allowances gathered in drdH, then adds the title, bottom and
        /// BPL heights and the row dimensions. When the row dimension type is W, nothing is
        /// computed and the cell is unlocked.
        /// </summary>
        void SetDGV_ListHeight(int r, string category, Common.DetailSettingStruct DetailSetting)
        {
            double dHeight = 0;
            double dTitleHeight = 0;
            double dWidth = 0;
            double drdH = 0;

            double drdW = 0;
            Common.DrawSettingStruct drawSetting = LayoutSheet.GetDrawSetting(category);
            Common.SheetRowInfo[] rowDSG = { };
            int minRow = int.MaxValue;
            int maxRow = 0;

            //SCCの場合
            if (DetailSetting.Category == Texts.Category_SCC)
            {
                // For SCC, the bottom and BPL flags come from the detail setting when OptionFlag3
                // is on, and are all off otherwise.
                if (SCNPData.OptionFlag3 == true)
                {
                    drawSetting.Bottom = DetailSetting.BottomSCC;
                    drawSetting.BPL_T = DetailSetting.BPLTopSCC;
                    drawSetting.BPL_B = DetailSetting.BPLBottomSCC;
                }
                else
                {
                    drawSetting.Bottom = false;
                    drawSetting.BPL_T = false;
                    drawSetting.BPL_B = false;
                }
            }

            // When ExistNemaki reports true, the BPL top allowance subtracted below is doubled.
            bool isNemaki = false;
            if (category == Texts.Category_SCC)
            {
                if (Common.DrawSetting_SCC.KouzouNemaki_Section || Common.DrawSetting_SCC.HogoNemaki_Section)
                {
                    isNemaki = Sheet.ExistNemaki(Common.Info_CCC, Common.DrawSetting_SCC);
                }
            }
            double TekkotuDanmenSizeH_SimOP_BPL_Top = Common.TekkotuDanmenSizeH_SimOP_BPL_Top;
            if (isNemaki)
            {
                TekkotuDanmenSizeH_SimOP_BPL_Top = Common.TekkotuDanmenSizeH_SimOP_BPL_Top * 2;
            }

            // Fills drdH and the other refs with the base allowance for this category; the
            // additions below depend on the category and the option flags.
            Sheet.SetListHeightWidth(category, drawSetting, rowDSG, ref dTitleHeight, ref dWidth, ref drdH, ref drdW, isNemaki);
            // Only one of these branches applies. For SGG, OptionFlag4 wins over OptionFlag3, and
            // WWW gets an allowance only with OptionFlag3.
            if (drawSetting.DanmenWaku == true)
            {
                if ((SCNPData.OptionFlag4 == true) && (DetailSetting.Category == Texts.Category_SGG))
                {
                    drdH = drdH + Common.TekkotuDanmenSizeH1_MitOP;
                }
                else if ((SCNPData.OptionFlag3 == true) && (DetailSetting.Category == Texts.Category_SGG))
                {
                    if (drawSetting.DrawLayoutMode == Common.DrawLayoutMode.Detail_Version)
                    {
                        drdH = drdH + Common.TekkotuDanmenSizeH1;
                    }
                    else
                    {
                        drdH = drdH + Common.TekkotuDanmenSizeH_SimOP;
                    }
                }
                else if (DetailSetting.Category == Texts.Category_SGG || DetailSetting.Category == Texts.Category_SBB || DetailSetting.Category == Texts.Category_SCC)
                {
                    drdH = drdH + Common.TekkotuDanmenSizeH1;
                }
                else if ((SCNPData.OptionFlag3 == true) && (DetailSetting.Category == Texts.Category_WWW))
                {
                    drdH = drdH + Common.WallDanmenSizeH;
                }
            }

            // These allowances stack: each one applies independently when its condition holds.
            if ((DetailSetting.Category == Texts.Category_SCC && drawSetting.Danmen2Waku == 0) || (drawSetting.Danmen2Waku == 2))
            {
                drdH = drdH + Common.TekkotuDanmenSizeH1;
            }
            if ((DetailSetting.Category == Texts.Category_SCC && drawSetting.Bottom))
            {
                drdH = drdH + drawSetting.H_Bottom;
            }
            if ((DetailSetting.Category == Texts.Category_SCC && drawSetting.BPL_T))
            {
                drdH = drdH + TekkotuDanmenSizeH_SimOP_BPL_Top;
            }
            if ((DetailSetting.Category == Texts.Category_SCC && drawSetting.BPL_B))
            {
                drdH = drdH + Common.TekkotuDanmenSizeH1;
            }
            if ((DetailSetting.Category == Texts.Category_SCC && DetailSetting.SugataSCC == false))
            {
                drdH = drdH + 8.0 + Common.SCC_Btm_Height;
            }
            // dHeight started at 0, so it now equals minus the total allowance, and the additions
            // below must outweigh it before any height is written.
            dHeight = dHeight - drdH;

            // Title height is added only when the shared flag is on, which the callers set per row
            // before calling.
            if (Common.DrawSetting_Common.Title == true)
            {
                dHeight = dHeight + drawSetting.H_Title;
            }
            if ((DetailSetting.Category == Texts.Category_SCC && drawSetting.Bottom == true))
            {
                dHeight = dHeight + DetailSetting.H_Bottom;
            }
            if ((DetailSetting.Category == Texts.Category_SCC && drawSetting.BPL_T == true))
            {
                dHeight = dHeight + DetailSetting.H_BPL_T;
            }
            if ((DetailSetting.Category == Texts.Category_SCC && drawSetting.BPL_B == true))
            {
                dHeight = dHeight + DetailSetting.H_BPL_B;
            }

            // Row dimensions are summed only when the row type is not W; otherwise the cell is
            // unlocked for manual entry.
            if (Layout_Edit.DetailSettingList[r].SunpouTypeR != Common.SunpouType.W)
            {
                for (int i = 0; i <= Layout_Edit.DetailSettingList[r].Row.Count() - 1; i++)
                {
                    // For SCC, the last row counts only when Danmen2Waku is not 1, the
                    // second-to-last only with DanmenWaku, and both only when SugataSCC is set.
                    if (DetailSetting.Category == Texts.Category_SCC)
                    {
                        if (i == DetailSetting.Row.Count() - 1)
                        {
                            if (drawSetting.Danmen2Waku != 1 && (DetailSetting.SugataSCC == true))
                            {
                                dHeight = dHeight + DetailSetting.Row[i].Sunpou;
                            }
                        }
                        else if (i == DetailSetting.Row.Count() - 2)
                        {
                            if (drawSetting.DanmenWaku == true && (DetailSetting.SugataSCC == true))
                            {
                                dHeight = dHeight + DetailSetting.Row[i].Sunpou;
                            }
                        }
                        else
                        {
                            if (DetailSetting.SugataSCC == true)
                            {
                                // With SugataSCCWaku, these rows are not summed directly. Instead,
                                // the lowest and highest level indices whose name equals the row's
                                // Name1 are collected, skipping index 0, and those levels are
                                // added after the loop.
                                if (drawSetting.SugataSCCWaku == true)
                                {
                                    if (Common.Height_Level != null && Common.Level_Names != null)
                                    {
                                        for (int j = 1; j <= Common.Height_Level.Length - 1; j++)
                                        {
                                            if (j < Common.Level_Names.Length && Common.Level_Names[j] == DetailSetting.Row[i].Name1)
                                            {
                                                minRow = Math.Min(minRow, j);
                                                maxRow = Math.Max(maxRow, j);
                                            }
                                        }
                                    }
                                }
                                else
                                {
                                    dHeight = dHeight + drawSetting.H_Sunpo;
                                }
                            }
                        }
                    }
                    else
                    {
                        // SGG rows other than the last are multiplied: by DanSGG when OptionFlag3
                        // is on, otherwise by 3 under OptionFlag4. For example, Sunpou 20 with
                        // DanSGG 2 adds 40.
                        if (((SCNPData.OptionFlag3 == true && Common.DrawSetting_SGG.DrawLayoutMode != Common.DrawLayoutMode.Detail_Version) || (SCNPData.OptionFlag4 == true)) && (category == Texts.Category_SGG && i < Layout_Edit.DetailSettingList[r].Row.Count() - 1))
                        {
                            if (SCNPData.OptionFlag3 == true)
                            {
                                dHeight = dHeight + DetailSetting.Row[i].Sunpou * Layout_Edit.DetailSettingList[r].DanSGG;
                            }
                            else
                            {
                                dHeight = dHeight + DetailSetting.Row[i].Sunpou * 3;
                            }
                        }
                        else
                        {
                            dHeight = dHeight + DetailSetting.Row[i].Sunpou;
                        }
                    }
                    // In Detail_Version layout with JointType3 and OptionFlag3, SBB and SGG rows
                    // with a non-empty Name1 are counted twice.
                    if ((category == Texts.Category_SBB || category == Texts.Category_SGG) && drawSetting.JointType3 == true && SCNPData.OptionFlag3 == true && (Layout_Edit.DetailSettingList[r].Row[i].Name1 != "" && Common.DrawSetting_SGG.DrawLayoutMode == Common.DrawLayoutMode.Detail_Version))
                    {
                        dHeight = dHeight + Layout_Edit.DetailSettingList[r].Row[i].Sunpou;
                    }
                }
                // Adds every level from minRow to maxRow inclusive, divided by Scale_Kai; for
                // example, matches at levels 2 and 4 add levels 2, 3 and 4. maxRow stays 0 when
                // nothing matched, so nothing is added.
                if (DetailSetting.SugataSCC == true)
                {
                    if (maxRow > 0)
                    {
                        for (int j = minRow; j <= maxRow; j++)
                        {
                            double width = Common.Height_Level[j] / drawSetting.Scale_Kai;
                            dHeight = dHeight + width;
                        }
                    }
                }
                // A result of 0 or less leaves the cell untouched. In percent mode the value
                // becomes dHeight / frame height × 100; for example, 125 on a 500 frame gives
                // 25.0.
                if (dHeight > 0)
                {
                    if (rb_percent.Checked == true)
                    {
                        dHeight = (1 / (Common.SheetFamilyInfos[cbList.SelectedIndex].Height / dHeight)) * 100;
                    }
                    // For SCC the value is written only when Common.Height_Level is set, but the
                    // cell is locked either way.
                    if (DetailSetting.Category != Texts.Category_SCC || (Common.Height_Level != null))
                    {
                        DGV_List.Rows[r].Cells[5].Value = dHeight.ToString("F1");
                    }
                    DGV_List.Rows[r].Cells[5].ReadOnly = true;
                    DGV_List.Rows[r].Cells[5].Style.BackColor = Color.Gray;
                }
            }
            else
            {
                DGV_List.Rows[r].Cells[5].ReadOnly = false;
                DGV_List.Rows[r].Cells[5].Style.BackColor = Color.White;
            }
        }
        /// <summary>
        /// Follows the pattern of SetDGV_ListHeight for column 4, with the local named dHeight
        /// carrying the width. It starts at minus the width allowance from SetListHeightWidth, adds
        /// the column dimensions, converts to a percentage of the frame width if needed and locks
        /// the cell. When the column type is W, the cell is unlocked instead.
        /// </summary>
        void SetDGV_ListWidth(int r, string category, Common.DetailSettingStruct DetailSetting)
        {
            double dHeight = 0;
            double dTitleHeight = 0;
            double dWidth = 0;
            double drdH = 0;
            double drdW = 0;
            Common.DrawSettingStruct drawSetting = LayoutSheet.GetDrawSetting(category);
            Common.SheetRowInfo[] rowDSG = { };

            Sheet.SetListHeightWidth(category, drawSetting, rowDSG, ref dTitleHeight, ref dWidth, ref drdH, ref drdW, false);

            dHeight = dHeight - dWidth;

            if (Layout_Edit.DetailSettingList[r].SunpouTypeC != Common.SunpouType.W)
            {
                int dCnt;
                // A ColumnCount of 0 means all columns are summed; otherwise only the first
                // ColumnCount columns are.
                if (Layout_Edit.DetailSettingList[r].ColumnCount == 0)
                {
                    dCnt = Layout_Edit.DetailSettingList[r].Column.Count();
                }
                else
                {
                    dCnt = Layout_Edit.DetailSettingList[r].ColumnCount;
                }
                for (int i = 0; i <= dCnt - 1; i++)
                {
                    dHeight = dHeight + DetailSetting.Column[i].Sunpou;
                }
                if (dHeight > 0)
                {
                    if (rb_percent.Checked == true)
                    {
                        dHeight = (1 / (Common.SheetFamilyInfos[cbList.SelectedIndex].Width / dHeight)) * 100;
                    }
                    DGV_List.Rows[r].Cells[4].Value = dHeight.ToString("F1");
                    DGV_List.Rows[r].Cells[4].ReadOnly = true;
                    DGV_List.Rows[r].Cells[4].Style.BackColor = Color.Gray;
                }
            }
            else
            {
                DGV_List.Rows[r].Cells[4].ReadOnly = false;
                DGV_List.Rows[r].Cells[4].Style.BackColor = Color.White;
            }
        }
        #endregion

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Disposes the components container along with the form's own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Builds the controls and wires every event handler, including the grid's
        /// CellValueChanged, which other methods detach and reattach around bulk writes.
        /// </summary>
        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            this.bt_Cancel = new System.Windows.Forms.Button();
            this.bt_OK = new System.Windows.Forms.Button();
            this.DGV_List = new System.Windows.Forms.DataGridView();
            this.詳細 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Column1 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Column2 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Column3 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Column4 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Column5 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.作図リスト種別 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.tb_SheetName = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.cbList = new System.Windows.Forms.ComboBox();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.label3 = new System.Windows.Forms.Label();
            this.rb_mm = new System.Windows.Forms.RadioButton();
            this.rb_percent = new System.Windows.Forms.RadioButton();
            this.bt_Delete = new System.Windows.Forms.Button();
            this.bt_Edit = new System.Windows.Forms.Button();
            this.bt_Add = new System.Windows.Forms.Button();
            this.label4 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label7 = new System.Windows.Forms.Label();
            this.label8 = new System.Windows.Forms.Label();
            this.label9 = new System.Windows.Forms.Label();
            this.lbWidth1 = new System.Windows.Forms.Label();
            this.lbHeight1 = new System.Windows.Forms.Label();
            this.lbWidth2 = new System.Windows.Forms.Label();
            this.lbHeight2 = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.DGV_List)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            this.SuspendLayout();
            // 
            // bt_Cancel
            // 
            this.bt_Cancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_Cancel.Location = new System.Drawing.Point(821, 373);
            this.bt_Cancel.Name = "bt_Cancel";
            this.bt_Cancel.Size = new System.Drawing.Size(92, 23);
            this.bt_Cancel.TabIndex = 5;
            this.bt_Cancel.Text = "キャンセル(&C)";
            this.bt_Cancel.UseVisualStyleBackColor = true;
            this.bt_Cancel.Click += new System.EventHandler(this.Bt_Cancel_Click);
            // 
            // bt_OK
            // 
            this.bt_OK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.bt_OK.Location = new System.Drawing.Point(740, 373);
            this.bt_OK.Name = "bt_OK";
            this.bt_OK.Size = new System.Drawing.Size(75, 23);
            this.bt_OK.TabIndex = 4;
            this.bt_OK.Text = "OK(&O)";
            this.bt_OK.UseVisualStyleBackColor = true;
            this.bt_OK.Click += new System.EventHandler(this.Bt_OK_Click);
            // 
            // DGV_List
            // 
            this.DGV_List.AllowUserToAddRows = false;
            this.DGV_List.AllowUserToDeleteRows = false;
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("MS UI Gothic", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(128)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.DGV_List.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1;
            this.DGV_List.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.DGV_List.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.詳細,
            this.Column1,
            this.Column2,
            this.Column3,
            this.Column4,
            this.Column5,
            this.作図リスト種別});
            this.DGV_List.Location = new System.Drawing.Point(10, 157);
            this.DGV_List.MultiSelect = false;
            this.DGV_List.Name = "DGV_List";
            this.DGV_List.RowHeadersVisible = false;
            this.DGV_List.RowTemplate.Height = 21;
            this.DGV_List.Size = new System.Drawing.Size(432, 201);
            this.DGV_List.TabIndex = 6;
            this.DGV_List.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_List_CellClick);
            this.DGV_List.CellValueChanged += new System.Windows.Forms.DataGridViewCellEventHandler(this.DGV_List_CellValueChanged);
            this.DGV_List.SelectionChanged += new System.EventHandler(this.DGV_List_SelectionChanged);
            // 
            // 詳細
            // 
            this.詳細.HeaderText = "詳細";
            this.詳細.Name = "詳細";
            this.詳細.Width = 55;
            // 
            // Column1
            // 
            this.Column1.HeaderText = "断面リスト名";
            this.Column1.Name = "Column1";
            this.Column1.Width = 110;
            // 
            // Column2
            // 
            this.Column2.HeaderText = "左端";
            this.Column2.Name = "Column2";
            this.Column2.Width = 35;
            // 
            // Column3
            // 
            this.Column3.HeaderText = "上端";
            this.Column3.Name = "Column3";
            this.Column3.Width = 35;
            // 
            // Column4
            // 
            this.Column4.HeaderText = "幅";
            this.Column4.Name = "Column4";
            this.Column4.Width = 35;
            // 
            // Column5
            // 
            this.Column5.HeaderText = "高さ";
            this.Column5.Name = "Column5";
            this.Column5.Width = 35;
            // 
            // 作図リスト種別
            // 
            this.作図リスト種別.HeaderText = "作図リスト種別";
            this.作図リスト種別.Name = "作図リスト種別";
            this.作図リスト種別.ReadOnly = true;
            this.作図リスト種別.Width = 120;
            // 
            // tb_SheetName
            // 
            this.tb_SheetName.Location = new System.Drawing.Point(12, 27);
            this.tb_SheetName.Name = "tb_SheetName";
            this.tb_SheetName.Size = new System.Drawing.Size(195, 19);
            this.tb_SheetName.TabIndex = 7;
            this.tb_SheetName.Text = "壁・床断面表";
            this.tb_SheetName.TextChanged += new System.EventHandler(this.Tb_SheetName_TextChanged);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(10, 9);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(45, 12);
            this.label1.TabIndex = 8;
            this.label1.Text = "シート名";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(10, 58);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(45, 12);
            this.label2.TabIndex = 9;
            this.label2.Text = "シート枠";
            // 
            // cbList
            // 
            this.cbList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cbList.FormattingEnabled = true;
            this.cbList.Location = new System.Drawing.Point(10, 73);
            this.cbList.Name = "cbList";
            this.cbList.Size = new System.Drawing.Size(197, 20);
            this.cbList.TabIndex = 10;
            this.cbList.SelectedIndexChanged += new System.EventHandler(this.CbList_SelectedIndexChanged);
            // 
            // pictureBox1
            // 
            this.pictureBox1.BackColor = System.Drawing.SystemColors.ButtonHighlight;
            this.pictureBox1.Location = new System.Drawing.Point(477, 45);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(436, 313);
            this.pictureBox1.TabIndex = 11;
            this.pictureBox1.TabStop = false;
            this.pictureBox1.Paint += new System.Windows.Forms.PaintEventHandler(this.PictureBox1_Paint);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(446, 8);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(49, 12);
            this.label3.TabIndex = 12;
            this.label3.Text = "プレビュー";
            // 
            // rb_mm
            // 
            this.rb_mm.AutoSize = true;
            this.rb_mm.Checked = true;
            this.rb_mm.Location = new System.Drawing.Point(366, 135);
            this.rb_mm.Name = "rb_mm";
            this.rb_mm.Size = new System.Drawing.Size(41, 16);
            this.rb_mm.TabIndex = 16;
            this.rb_mm.TabStop = true;
            this.rb_mm.Text = "mm";
            this.rb_mm.UseVisualStyleBackColor = true;
            this.rb_mm.CheckedChanged += new System.EventHandler(this.Rb_CheckedChanged);
            // 
            // rb_percent
            // 
            this.rb_percent.AutoSize = true;
            this.rb_percent.Location = new System.Drawing.Point(413, 135);
            this.rb_percent.Name = "rb_percent";
            this.rb_percent.Size = new System.Drawing.Size(29, 16);
            this.rb_percent.TabIndex = 17;
            this.rb_percent.Text = "%";
            this.rb_percent.UseVisualStyleBackColor = true;
            this.rb_percent.CheckedChanged += new System.EventHandler(this.Rb_CheckedChanged);
            // 
            // bt_Delete
            // 
            this.bt_Delete.Location = new System.Drawing.Point(213, 364);
            this.bt_Delete.Name = "bt_Delete";
            this.bt_Delete.Size = new System.Drawing.Size(75, 23);
            this.bt_Delete.TabIndex = 21;
            this.bt_Delete.Text = "削除(&D)";
            this.bt_Delete.UseVisualStyleBackColor = true;
            this.bt_Delete.Click += new System.EventHandler(this.Bt_Delete_Click);
            // 
            // bt_Edit
            // 
            this.bt_Edit.Location = new System.Drawing.Point(10, 364);
            this.bt_Edit.Name = "bt_Edit";
            this.bt_Edit.Size = new System.Drawing.Size(116, 23);
            this.bt_Edit.TabIndex = 20;
            this.bt_Edit.Text = "断面リスト編集(&E)...";
            this.bt_Edit.UseVisualStyleBackColor = true;
            this.bt_Edit.Click += new System.EventHandler(this.Bt_Edit_Click);
            // 
            // bt_Add
            // 
            this.bt_Add.Location = new System.Drawing.Point(132, 364);
            this.bt_Add.Name = "bt_Add";
            this.bt_Add.Size = new System.Drawing.Size(75, 23);
            this.bt_Add.TabIndex = 19;
            this.bt_Add.Text = "追加(&A)";
            this.bt_Add.UseVisualStyleBackColor = true;
            this.bt_Add.Click += new System.EventHandler(this.Bt_Add_Click);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(38, 107);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(57, 12);
            this.label4.TabIndex = 22;
            this.label4.Text = "シート枠幅";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(38, 129);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(65, 12);
            this.label5.TabIndex = 23;
            this.label5.Text = "シート枠高さ";
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(173, 107);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(31, 12);
            this.label6.TabIndex = 26;
            this.label6.Text = "[mm]";
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(173, 129);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(31, 12);
            this.label7.TabIndex = 27;
            this.label7.Text = "[mm]";
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.Location = new System.Drawing.Point(455, 26);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(27, 12);
            this.label8.TabIndex = 28;
            this.label8.Text = "0 →";
            // 
            // label9
            // 
            this.label9.AutoSize = true;
            this.label9.Location = new System.Drawing.Point(452, 42);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(17, 12);
            this.label9.TabIndex = 29;
            this.label9.Text = "↓";
            // 
            // lbWidth1
            // 
            this.lbWidth1.AutoSize = true;
            this.lbWidth1.Location = new System.Drawing.Point(125, 107);
            this.lbWidth1.Name = "lbWidth1";
            this.lbWidth1.Size = new System.Drawing.Size(23, 12);
            this.lbWidth1.TabIndex = 30;
            this.lbWidth1.Text = "730";
            // 
            // lbHeight1
            // 
            this.lbHeight1.AutoSize = true;
            this.lbHeight1.Location = new System.Drawing.Point(125, 129);
            this.lbHeight1.Name = "lbHeight1";
            this.lbHeight1.Size = new System.Drawing.Size(23, 12);
            this.lbHeight1.TabIndex = 31;
            this.lbHeight1.Text = "500";
            // 
            // lbWidth2
            // 
            this.lbWidth2.AutoSize = true;
            this.lbWidth2.Location = new System.Drawing.Point(890, 26);
            this.lbWidth2.Name = "lbWidth2";
            this.lbWidth2.Size = new System.Drawing.Size(23, 12);
            this.lbWidth2.TabIndex = 32;
            this.lbWidth2.Text = "730";
            // 
            // lbHeight2
            // 
            this.lbHeight2.AutoSize = true;
            this.lbHeight2.Location = new System.Drawing.Point(448, 263);
            this.lbHeight2.Name = "lbHeight2";
            this.lbHeight2.Size = new System.Drawing.Size(23, 12);
            this.lbHeight2.TabIndex = 33;
            this.lbHeight2.Text = "500";
            // 
            // SheetLayoutForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(939, 408);
            this.Controls.Add(this.lbHeight2);
            this.Controls.Add(this.lbWidth2);
            this.Controls.Add(this.lbHeight1);
            this.Controls.Add(this.lbWidth1);
            this.Controls.Add(this.label9);
            this.Controls.Add(this.label8);
            this.Controls.Add(this.label7);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.label5);
            this.Controls.Add(this.label4);
            this.Controls.Add(this.bt_Delete);
            this.Controls.Add(this.bt_Edit);
            this.Controls.Add(this.bt_Add);
            this.Controls.Add(this.rb_percent);
            this.Controls.Add(this.rb_mm);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.pictureBox1);
            this.Controls.Add(this.cbList);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.tb_SheetName);
            this.Controls.Add(this.DGV_List);
            this.Controls.Add(this.bt_Cancel);
            this.Controls.Add(this.bt_OK);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "SheetLayoutForm";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "シートレイアウト";
            this.Load += new System.EventHandler(this.SheetLayout_Load);
            ((System.ComponentModel.ISupportInitialize)(this.DGV_List)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion

        private System.Windows.Forms.Button bt_Cancel;
        private System.Windows.Forms.Button bt_OK;
        /// <summary>
        /// Its seven columns are addressed by index rather than by name.
        /// </summary>
        private System.Windows.Forms.DataGridView DGV_List;
        private System.Windows.Forms.TextBox tb_SheetName;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.ComboBox cbList;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.RadioButton rb_mm;
        private System.Windows.Forms.RadioButton rb_percent;
        private System.Windows.Forms.Button bt_Delete;
        private System.Windows.Forms.Button bt_Edit;
        private System.Windows.Forms.Button bt_Add;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Label label9;
        private System.Windows.Forms.Label lbWidth1;
        private System.Windows.Forms.Label lbHeight1;
        private System.Windows.Forms.Label lbWidth2;
        private System.Windows.Forms.Label lbHeight2;
        private System.Windows.Forms.DataGridViewTextBoxColumn 詳細;
        private System.Windows.Forms.DataGridViewTextBoxColumn Column1;
        private System.Windows.Forms.DataGridViewTextBoxColumn Column2;
        private System.Windows.Forms.DataGridViewTextBoxColumn Column3;
        private System.Windows.Forms.DataGridViewTextBoxColumn Column4;
        private System.Windows.Forms.DataGridViewTextBoxColumn Column5;
        private System.Windows.Forms.DataGridViewTextBoxColumn 作図リスト種別;
    }
}
