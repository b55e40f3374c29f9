/*
 * Keeps one layout sheet's list of detail-drawing entries and fills a DataGridView that shows
 * which rows and columns each detail covers. Callers create an instance, add entries, edit them by
 * index and duplicate the sheet with Clone or Copy. The static half runs on shared state in
 * Common. GetKai_Fugo sets the layout mode flags for a category, then either computes the row and
 * column label strings behind a modal progress dialog or restores that category's cached pair, and
 * then builds the draw list. The SetDGVValue overloads need that state in place: they write cell
 * values from it and colour each cell by how many other details of the same category already claim
 * it.
 */
using Autodesk.Revit.DB;
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace SectionListCommand.CS.SectionListCommand.CS
{
    // 配置図シートクラス
    class LayoutSheet : ICloneable
    {
        // シート名
        public string SheetName { get; set; }

        // シート用ファミリーの名前
        public string SheetFamilyName { get; set; }

        // 配置図作成フラグ
        public bool DrawFlag { get; set; }

        // 詳細図設定リスト
        public List<Common.DetailSettingStruct> DetailSettingList { get; set; }

        // スパンの方向
        public Common.SunpouType SunpouType { get; set; }

        // コンストラクタ
        public LayoutSheet(string sheetName, string sheetFamilyName, Common.SunpouType sunpouType)
        {
            SheetName = sheetName;
            SheetFamilyName = sheetFamilyName;
            SunpouType = sunpouType;
            // The list starts empty. AddDetailSetting appends to it, and the index-based setters
            // need the entry to exist already.
            DetailSettingList = new List<Common.DetailSettingStruct>();
        }

        // 複製する
        public LayoutSheet Clone()
        {
            // Both copies are shallow. The second is read only for its list, which is still the
            // source's list, so the loop copies the source's entries into a fresh list. Entries
            // are added as they are, so the Row and Column lists inside each entry stay shared
            // with the source. Copy clones each entry instead.
            LayoutSheet layoutSheet = (LayoutSheet)this.MemberwiseClone();
            LayoutSheet layout = (LayoutSheet)this.MemberwiseClone();

            layoutSheet.DetailSettingList = new List<Common.DetailSettingStruct>();
            for (int i = 0; i < layout.DetailSettingList.Count; i++)
            {
                layoutSheet.DetailSettingList.Add(layout.DetailSettingList[i]);
            }

            return layoutSheet;
        }

        /// <summary>
        /// The explicit interface form gives ICloneable callers the same shallow-entry copy as the
        /// typed Clone.
        /// </summary>
        object ICloneable.Clone()
        {
            return this.Clone();
        }

        // 配置図シートを複製する
        public LayoutSheet Copy()
        {
            // Builds through the constructor rather than MemberwiseClone, so only the three
            // constructor values and DrawFlag carry over before the list is rebuilt.
            LayoutSheet layoutSheet = new LayoutSheet(SheetName, SheetFamilyName, SunpouType);
            layoutSheet.DrawFlag = DrawFlag;

            layoutSheet.DetailSettingList = new List<Common.DetailSettingStruct>();
            for (int i = 0; i < this.DetailSettingList.Count; i++)
            {
                // Each entry goes through its own Clone. This is the one difference from Clone
                // above, which adds entries as they are.
                layoutSheet.DetailSettingList.Add(this.DetailSettingList[i].Clone());
            }

            return layoutSheet;
        }

        // 詳細図を追加する
        public void AddDetailSetting(string category, string name, double top, double left, double width, double height, bool titleFlag)
        {
            // Init runs before any field is set. Whatever it sets up therefore stays for the
            // fields not assigned below, such as Row, Column and the options, which
            // SetDetailSetting fills later.
            var setting = new Common.DetailSettingStruct();
            setting.Init();

            // SBBオプション3がチェックされていたら、category>SBBとする
            if (category == Texts.Category_SBB_Option3)
            {
                // The option-3 SBB category is stored as plain SBB, so the overlap search in
                // SetDGVValue, which matches on Category, treats the two as one. SetLayoutMode
                // then picks text-list or default-column mode from SCNPData.OptionFlag3, not from
                // the category.
                setting.Category = Texts.Category_SBB;
            }
            else
            {
                setting.Category = category;
            }
            setting.SheetName = name;
            setting.Top = top;
            setting.Left = left;
            setting.WakuWidth = width;
            setting.WakuHeight = height;
            setting.Title = titleFlag;
            // The entry goes to the end, so its index for the SetDetailSetting methods equals the
            // list count before this call.
            DetailSettingList.Add(setting);
        }

        // 詳細図を変更する
        public void SetDetailSetting(int index, Common.SunpouType typeC, Common.SunpouType typeR, List<Common.DetailRowStruct> row, List<Common.DetailColumnStruct> column, bool titleFlag, int option1=0, int option2=0)
        {
            // Reads the entry, edits the local copy and stores it back at the end. The store keeps
            // the change even if entries are copied by value. An index outside the list throws
            // ArgumentOutOfRangeException from the List indexer.
            Common.DetailSettingStruct setting = DetailSettingList[index];
            // Only this overload turns SetFlag on. The other setters leave it as it was.
            setting.SetFlag = true;
            setting.SunpouTypeC = typeC;
            setting.SunpouTypeR = typeR;
            // Both lists are kept by reference, so later changes the caller makes to them show up
            // in this entry.
            setting.Row = row;
            setting.Column = column;
            // The options default to 0, so a call that omits them resets any earlier option
            // values.
            setting.Option1 = option1;
            setting.Option2 = option2;
            setting.Title = titleFlag;

            DetailSettingList[index] = setting;
        }
        /// <summary>
        /// Changes only the name and frame placement. SetFlag, rows, columns and options keep their
        /// values. The write-back and index rule are the same as in the overload above.
        /// </summary>
        public void SetDetailSetting(int index, string name, double top, double left, double width, double height)
        {
            Common.DetailSettingStruct setting = DetailSettingList[index];
            setting.SheetName = name;
            setting.Top = top;
            setting.Left = left;
            setting.WakuWidth = width;
            setting.WakuHeight = height;

            DetailSettingList[index] = setting;
        }
        /// <summary>
        /// Touches only ColumnCount, with the same write-back and index rule.
        /// </summary>
        public void SetDetailSetting_ColumnCount(int index, int columnCount)
        {
            Common.DetailSettingStruct setting = DetailSettingList[index];
            setting.ColumnCount = columnCount;
            DetailSettingList[index] = setting;
        }
        /// <summary>
        /// Same option step as the first overload, but it leaves SetFlag, rows and columns alone.
        /// </summary>
        public void SetDetailSetting_Option(int index, int option1, int option2)
        {
            Common.DetailSettingStruct setting = DetailSettingList[index];
            setting.Option1 = option1;
            setting.Option2 = option2;
            DetailSettingList[index] = setting;
        }

        // 開き番号の画面に表示されるものを取得する
        public static void GetKai_Fugo(string category)
        {
            // モード設定
            bool setFugoFlag = GetSetFugoFlag(category);
            // The mode flags are set on every call, cached or not, because GetIndexR, GetIndexC
            // and both SetDGVValue overloads read them later. The cached flag was read just
            // before, and SetLayoutMode does not change it.
            SetLayoutMode(category);

            // Recomputes when Common.SetKai is false or this category has no cached pair yet;
            // otherwise the saved strings are copied back. For example, after FGG has been
            // computed, a call for FBB still recomputes if SetFugo_FBB is still false.
            if (!Common.SetKai || !setFugoFlag)
            {
                // 開口番号を取得する
                GetKai_Fugo_New(category);
            }
            else
            {
                // 開口番号のデータをセットする
                SetKai_Fugo(category);
            }

            // 用途リスト作成
            Common.SetDrawList(category);
        }
        /// <summary>
        /// Maps a category to its cache flag. Any category not listed, such as BRA or RCSS, gets
        /// false, so GetKai_Fugo recomputes it on every call.
        /// </summary>
        private static bool GetSetFugoFlag(string category)
        {
            bool setFlag = false;
            if (category == Texts.Category_FGG) { setFlag = Common.SetFugo_FGG; }
            if (category == Texts.Category_FBB) { setFlag = Common.SetFugo_FBB; }
            if (category == Texts.Category_GGG) { setFlag = Common.SetFugo_GGG; }
            if (category == Texts.Category_HECOS) { setFlag = Common.SetFugo_HECOS; }
            if (category == Texts.Category_BBB) { setFlag = Common.SetFugo_BBB; }
            if (category == Texts.Category_CCC) { setFlag = Common.SetFugo_CCC; }
            if (category == Texts.Category_SGG) { setFlag = Common.SetFugo_SGG; }
            if (category == Texts.Category_SBB) { setFlag = Common.SetFugo_SBB; }
            if (category == Texts.Category_SCC) { setFlag = Common.SetFugo_SCC; }
            if (category == Texts.Category_SLA) { setFlag = Common.SetFugo_SLA; }
            if (category == Texts.Category_WWW) { setFlag = Common.SetFugo_WWW; }
            if (category == Texts.Category_BWW) { setFlag = Common.SetFugo_BWW; }
            if (category == Texts.Category_SSS) { setFlag = Common.SetFugo_SSS; }
            if (category == Texts.Category_FF1) { setFlag = Common.SetFugo_FF1; }
            if (category == Texts.Category_FF2) { setFlag = Common.SetFugo_FF2; }

            return setFlag;
        }
        /// <summary>
        /// Clears the shared mode flags and sets them for the category. GGG, CCC, HECOS, BRA and
        /// RCSS set none of the six flags. That leaves them in the default layout, whose row
        /// headers SetDGVValue lists bottom to top.
        /// </summary>
        internal static void SetLayoutMode(string category)
        {
            // Records the category these flags were last set for.
            Common.LayoutCalcCategory = category;

            Common.LayoutModeS = false;
            Common.LayoutModeF = false;
            Common.LayoutModeMoji1 = false;
            Common.LayoutModeMoji2 = false;
            Common.LayoutModeMoji3 = false;
            Common.LayoutModeMoji4 = false;

            if (category == Texts.Category_SGG || category == Texts.Category_SCC) { Common.LayoutModeS = true; }
            // SBB lands here only when SCNPData.OptionFlag3 is off. With it on, SBB takes the
            // text-list mode below.
            if (category == Texts.Category_FGG ||
                category == Texts.Category_FBB ||
                category == Texts.Category_BBB ||
                (!SCNPData.OptionFlag3 && category == Texts.Category_SBB)) { Common.LayoutModeF = true; }
            // Each text-list mode also resets Common.startR to 0.
            if (category == Texts.Category_SLA ||
                category == Texts.Category_BWW ||
                (SCNPData.OptionFlag3 && category == Texts.Category_SBB)) 
            { 
                Common.startR = 0; 
                Common.LayoutModeMoji1 = true; 
            }
            if (category == Texts.Category_WWW) 
            { 
                Common.startR = 0; 
                Common.LayoutModeMoji2 = true;
                // Moji4 is only ever set together with Moji2. A test of Moji1 || Moji2 || Moji3
                // therefore also matches WWW with option 3, so code that must tell them apart adds
                // a Moji4 check, as the first SetDGVValue does.
                Common.LayoutModeMoji4 = SCNPData.OptionFlag3;
            }
            if (category == Texts.Category_SSS) 
            {
                Common.startR = 0; 
                Common.LayoutModeMoji3 = true;
            }
            if (category == Texts.Category_FF1 || category == Texts.Category_FF2) { Common.LayoutModeF = true; }

            // Every per-category setting is cleared first, so afterwards at most the current
            // category has LayoutMode 1. An unlisted category leaves them all at 0.
            Common.DrawSetting_FGG.LayoutMode = 0;
            Common.DrawSetting_FBB.LayoutMode = 0;
            Common.DrawSetting_GGG.LayoutMode = 0;
            Common.DrawSetting_BBB.LayoutMode = 0;
            Common.DrawSetting_CCC.LayoutMode = 0;
            Common.DrawSetting_SGG.LayoutMode = 0;
            Common.DrawSetting_SBB.LayoutMode = 0;
            Common.DrawSetting_BRA.LayoutMode = 0;
            Common.DrawSetting_SCC.LayoutMode = 0;
            Common.DrawSetting_SLA.LayoutMode = 0;
            Common.DrawSetting_WWW.LayoutMode = 0;
            Common.DrawSetting_BWW.LayoutMode = 0;
            Common.DrawSetting_SSS.LayoutMode = 0;
            Common.DrawSetting_FF1.LayoutMode = 0;
            Common.DrawSetting_FF2.LayoutMode = 0;
            Common.DrawSetting_RCSS.LayoutMode = 0;
            Common.DrawSetting_HECOS.LayoutMode = 0;

            // Each branch returns, so only the first matching category is marked.
            if (category == Texts.Category_FGG) { Common.DrawSetting_FGG.LayoutMode = 1; return; }
            if (category == Texts.Category_FBB) { Common.DrawSetting_FBB.LayoutMode = 1; return; } 
            if (category == Texts.Category_GGG) { Common.DrawSetting_GGG.LayoutMode = 1; return; } 
            if (category == Texts.Category_BBB) { Common.DrawSetting_BBB.LayoutMode = 1; return; } 
            if (category == Texts.Category_CCC) { Common.DrawSetting_CCC.LayoutMode = 1; return; } 
            if (category == Texts.Category_SGG) { Common.DrawSetting_SGG.LayoutMode = 1; return; } 
            if (category == Texts.Category_SBB) { Common.DrawSetting_SBB.LayoutMode = 1; return; } 
            if (category == Texts.Category_BRA) { Common.DrawSetting_BRA.LayoutMode = 1; return; } 
            if (category == Texts.Category_SCC) { Common.DrawSetting_SCC.LayoutMode = 1; return; } 
            if (category == Texts.Category_SLA) { Common.DrawSetting_SLA.LayoutMode = 1; return; } 
            if (category == Texts.Category_WWW) { Common.DrawSetting_WWW.LayoutMode = 1; return; } 
            if (category == Texts.Category_BWW) { Common.DrawSetting_BWW.LayoutMode = 1; return; } 
            if (category == Texts.Category_SSS) { Common.DrawSetting_SSS.LayoutMode = 1; return; } 
            if (category == Texts.Category_FF1) { Common.DrawSetting_FF1.LayoutMode = 1; return; } 
            if (category == Texts.Category_FF2) { Common.DrawSetting_FF2.LayoutMode = 1; return; } 
            if (category == Texts.Category_RCSS) { Common.DrawSetting_RCSS.LayoutMode = 1; return; } 
            if (category == Texts.Category_HECOS) { Common.DrawSetting_HECOS.LayoutMode = 1; return; }
        }
        private static void GetKai_Fugo_New(string category)
        {
            // Both strings are emptied before the dialog, so anything they hold afterwards was
            // produced while it was open. If nothing is produced they stay empty. After the mode
            // handling below, the data check in SetDGVValue then rejects them in every mode.
            Common.LayoutYOKO = "";
            Common.LayoutTATE = "";

            if (category == Texts.Category_SSS)
            {
                // These two lists are replaced with new empty ones before the dialog. The second
                // SetDGVValue reads them at the same position ii, so entry ii of each must belong
                // together.
                Common.Info_SSS_Layout = new List<Common.Infostruct>();
                Common.RowCountSSS = new List<string>();
            }

            // 開き番号リストを取得する
            Common.ComandMode = Common.CommandType.CalcLayout2;

            // ShowDialog blocks until the form closes, and Dispose follows at once. ComandMode is
            // set to CalcLayout2 for the whole time the dialog runs.
            Common.pgsf = new ProgressForm();
            Common.pgsf.ShowDialog();
            Common.pgsf.Dispose();

            // Set after the dialog returns, whatever it produced. The global flag alone does not
            // mean this category has data, which is why GetKai_Fugo also checks the per-category
            // flag.
            Common.SetKai = true;

            // Newlines become the ,slmsplitstring, marker, so "A\nB" turns into
            // "A,slmsplitstring,B". The data check in SetDGVValue looks for this marker to tell a
            // list of two or more labels from a single one.
            Common.LayoutYOKO = Common.LayoutYOKO.Replace("\n", ",slmsplitstring,");
            Common.LayoutTATE = Common.LayoutTATE.Replace("\n", ",slmsplitstring,");

            if (Common.LayoutModeF)
            {
                // In F mode the row labels are replaced by the single entry Dummy1. This matches
                // GetIndexR, which returns row position 0 in this mode.
                Common.LayoutTATE = "Dummy1";
            }
            else if (Common.LayoutModeMoji4)
            {
                // WWW with option 3 is handled like F here: one Dummy1 row label, while the
                // computed column labels stay.
                Common.LayoutTATE = "Dummy1";
            }
            else if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
            {
                // The text-list modes move the computed labels to the row axis and keep Dummy1 as
                // the only column label. For example, computed YOKO "A,slmsplitstring,B" becomes
                // TATE, and YOKO becomes "Dummy1".
                Common.LayoutTATE = Common.LayoutYOKO;
                Common.LayoutYOKO = "Dummy1";
            }

            // Saves the processed pair in this category's cache and sets its flag, so the next
            // GetKai_Fugo for it goes through SetKai_Fugo instead of the dialog. BRA and RCSS have
            // no cache slot.
            if (category == Texts.Category_FGG)
            {
                Common.SetFugo_FGG = true;
                Common.LayoutTATE2_FGG = Common.LayoutTATE;
                Common.LayoutYOKO2_FGG = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_FBB)
            {
                Common.SetFugo_FBB = true;
                Common.LayoutTATE2_FBB = Common.LayoutTATE;
                Common.LayoutYOKO2_FBB = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_GGG)
            {
                Common.SetFugo_GGG = true;
                Common.LayoutTATE2_GGG = Common.LayoutTATE;
                Common.LayoutYOKO2_GGG = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_HECOS)
            {
                Common.SetFugo_HECOS = true;
                Common.LayoutTATE2_HECOS = Common.LayoutTATE;
                Common.LayoutYOKO2_HECOS = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_BBB)
            {
                Common.SetFugo_BBB = true;
                Common.LayoutTATE2_BBB = Common.LayoutTATE;
                Common.LayoutYOKO2_BBB = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_CCC)
            {
                Common.SetFugo_CCC = true;
                Common.LayoutTATE2_CCC = Common.LayoutTATE;
                Common.LayoutYOKO2_CCC = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_SGG)
            {
                Common.SetFugo_SGG = true;
                Common.LayoutTATE2_SGG = Common.LayoutTATE;
                Common.LayoutYOKO2_SGG = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_SBB)
            {
                Common.SetFugo_SBB = true;
                Common.LayoutTATE2_SBB = Common.LayoutTATE;
                Common.LayoutYOKO2_SBB = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_SCC)
            {
                Common.SetFugo_SCC = true;
                Common.LayoutTATE2_SCC = Common.LayoutTATE;
                Common.LayoutYOKO2_SCC = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_SLA)
            {
                Common.SetFugo_SLA = true;
                Common.LayoutTATE2_SLA = Common.LayoutTATE;
                Common.LayoutYOKO2_SLA = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_WWW)
            {
                Common.SetFugo_WWW = true;
                Common.LayoutTATE2_WWW = Common.LayoutTATE;
                Common.LayoutYOKO2_WWW = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_BWW)
            {
                Common.SetFugo_BWW = true;
                Common.LayoutTATE2_BWW = Common.LayoutTATE;
                Common.LayoutYOKO2_BWW = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_SSS)
            {
                Common.SetFugo_SSS = true;
                Common.LayoutTATE2_SSS = Common.LayoutTATE;
                Common.LayoutYOKO2_SSS = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_FF1)
            {
                Common.SetFugo_FF1 = true;
                Common.LayoutTATE2_FF1 = Common.LayoutTATE;
                Common.LayoutYOKO2_FF1 = Common.LayoutYOKO;
                return;
            }
            if (category == Texts.Category_FF2)
            {
                Common.SetFugo_FF2 = true;
                Common.LayoutTATE2_FF2 = Common.LayoutTATE;
                Common.LayoutYOKO2_FF2 = Common.LayoutYOKO;
                return;
            }
        }
        /// <summary>
        /// Copies a cached pair back into the shared LayoutTATE and LayoutYOKO. The pair was stored
        /// after the marker replacement and the mode swap, so nothing is reprocessed here. A
        /// category without a slot leaves both strings as they were.
        /// </summary>
        private static void SetKai_Fugo(string category)
        {
            if (category == Texts.Category_FGG)
            {
                Common.LayoutTATE = Common.LayoutTATE2_FGG;
                Common.LayoutYOKO = Common.LayoutYOKO2_FGG;
                return;
            }
            if (category == Texts.Category_FBB)
            {
                Common.LayoutTATE = Common.LayoutTATE2_FBB;
                Common.LayoutYOKO = Common.LayoutYOKO2_FBB;
                return;
            }
            if (category == Texts.Category_GGG)
            {
                Common.LayoutTATE = Common.LayoutTATE2_GGG;
                Common.LayoutYOKO = Common.LayoutYOKO2_GGG;
                return;
            }
            if (category == Texts.Category_HECOS)
            {
                Common.LayoutTATE = Common.LayoutTATE2_HECOS;
                Common.LayoutYOKO = Common.LayoutYOKO2_HECOS;
                return;
            }
            if (category == Texts.Category_BBB)
            {
                Common.LayoutTATE = Common.LayoutTATE2_BBB;
                Common.LayoutYOKO = Common.LayoutYOKO2_BBB;
                return;
            }
            if (category == Texts.Category_CCC)
            {
                Common.LayoutTATE = Common.LayoutTATE2_CCC;
                Common.LayoutYOKO = Common.LayoutYOKO2_CCC;
                return;
            }
            if (category == Texts.Category_SGG)
            {
                Common.LayoutTATE = Common.LayoutTATE2_SGG;
                Common.LayoutYOKO = Common.LayoutYOKO2_SGG;
                return;
            }
            if (category == Texts.Category_SBB)
            {
                Common.LayoutTATE = Common.LayoutTATE2_SBB;
                Common.LayoutYOKO = Common.LayoutYOKO2_SBB;
                return;
            }
            if (category == Texts.Category_SCC)
            {
                Common.LayoutTATE = Common.LayoutTATE2_SCC;
                Common.LayoutYOKO = Common.LayoutYOKO2_SCC;
                return;
            }
            if (category == Texts.Category_SLA)
            {
                Common.LayoutTATE = Common.LayoutTATE2_SLA;
                Common.LayoutYOKO = Common.LayoutYOKO2_SLA;
                return;
            }
            if (category == Texts.Category_WWW)
            {
                Common.LayoutTATE = Common.LayoutTATE2_WWW;
                Common.LayoutYOKO = Common.LayoutYOKO2_WWW;
                return;
            }
            if (category == Texts.Category_BWW)
            {
                Common.LayoutTATE = Common.LayoutTATE2_BWW;
                Common.LayoutYOKO = Common.LayoutYOKO2_BWW;
                return;
            }
            if (category == Texts.Category_SSS)
            {
                Common.LayoutTATE = Common.LayoutTATE2_SSS;
                Common.LayoutYOKO = Common.LayoutYOKO2_SSS;
                return;
            }
            if (category == Texts.Category_FF1)
            {
                Common.LayoutTATE = Common.LayoutTATE2_FF1;
                Common.LayoutYOKO = Common.LayoutYOKO2_FF1;
                return;
            }
            if (category == Texts.Category_FF2)
            {
                Common.LayoutTATE = Common.LayoutTATE2_FF2;
                Common.LayoutYOKO = Common.LayoutYOKO2_FF2;
                return;
            }
        }

        // 配置図描画設定を取得する
        internal static Common.DrawSettingStruct GetDrawSetting(string category)
        {
            // Returns the stored setting for the category. BRA and RCSS, which SetLayoutMode does
            // mark, are not listed here, so like any unknown category they get a new default
            // instance.
            if (category == Texts.Category_FGG) { return Common.DrawSetting_FGG; }
            if (category == Texts.Category_FBB) { return Common.DrawSetting_FBB; }
            if (category == Texts.Category_GGG) { return Common.DrawSetting_GGG; }
            if (category == Texts.Category_BBB) { return Common.DrawSetting_BBB; }
            if (category == Texts.Category_CCC) { return Common.DrawSetting_CCC; }
            if (category == Texts.Category_SGG) { return Common.DrawSetting_SGG; }
            if (category == Texts.Category_SBB) { return Common.DrawSetting_SBB; }
            if (category == Texts.Category_SCC) { return Common.DrawSetting_SCC; }
            if (category == Texts.Category_SLA) { return Common.DrawSetting_SLA; }
            if (category == Texts.Category_WWW) { return Common.DrawSetting_WWW; }
            if (category == Texts.Category_BWW) { return Common.DrawSetting_BWW; }
            if (category == Texts.Category_SSS) { return Common.DrawSetting_SSS; }
            if (category == Texts.Category_FF1) { return Common.DrawSetting_FF1; }
            if (category == Texts.Category_FF2) { return Common.DrawSetting_FF2; }
            if (category == Texts.Category_HECOS) { return Common.DrawSetting_HECOS; }

            return new Common.DrawSettingStruct();
        }

        // 行が開口番号の範囲内にあるか判定する
        internal static bool ContainsKai(string[] LayoutTATEs, string kai1, string kai2, int row)
        {
            // Finds the positions of both labels and keeps the last match for each, since the loop
            // never stops early. Returns true only if both exist and row lies between them,
            // inclusive. With labels [a, b, c, d], kai1 "b" and kai2 "d", row 2 gives 1 <= 2 <= 3,
            // so true, while row 0 gives false. If kai1 comes after kai2, no row passes.
            int KaiIndex1 = -1, KaiIndex2 = -1;
            for (int i = 0; i < LayoutTATEs.Length; i++)
            {
                if (LayoutTATEs[i] == kai1)
                {
                    KaiIndex1 = i;
                }
                if (LayoutTATEs[i] == kai2)
                {
                    KaiIndex2 = i;
                }
            }

            if (KaiIndex1 == -1 || KaiIndex2 == -1)
            {
                return false;
            }
            else
            {
                if (KaiIndex1 <= row && row <= KaiIndex2)
                {
                    return true;
                }
            }
            return false;
        }

        // DataGridViewに値をセットする
        internal static bool SetDGVValue(DataGridView DGV_List, Common.DetailSettingStruct DetailSetting, string[] LayoutYOKOs, string[] LayoutTATEs)
        {
            // データチェック
            if (!Common.LayoutYOKO.Contains(",slmsplitstring,") || !Common.LayoutTATE.Contains(",slmsplitstring,"))
            {
                // This check runs only when at least one shared string has no marker, meaning it
                // holds at most one label. It tests the shared strings, not the arrays passed in.
                // With no Dummy1 on either side, an empty string on either side fails.
                if (!Common.LayoutYOKO.Contains("Dummy1") && !Common.LayoutTATE.Contains("Dummy1"))
                {
                    if (Common.LayoutYOKO == "" || Common.LayoutTATE == "")
                    {
                        return false;
                    }
                }
                else
                {
                    // && binds tighter than ||, so this fails only when one side is Dummy1 and the
                    // other is empty.
                    if (Common.LayoutYOKO.Contains("Dummy1") && Common.LayoutTATE == "" ||
                        Common.LayoutYOKO == "" && Common.LayoutTATE.Contains("Dummy1"))
                    {
                        return false;
                    }
                }
            }

            int r1, cy;
            // indexY starts at 0 and is never changed in F or Moji4 mode. It is also the row
            // position used by ContainsKai and by the text-list label comparison below.
            int indexY = 0;
            int sheetCount;
            bool valFlag;

            string message;

            // 開き番号を出力する
            for (int r0 = 0; r0 < DGV_List.RowCount; r0++)
            {
                // Row headers are blank in F and Moji4. The text-list modes list labels top to
                // bottom; the default lists them bottom to top, so with 3 rows the top row (r0 =
                // 0) shows LayoutTATEs[2]. Outside F and Moji4, LayoutTATEs needs at least
                // RowCount entries, or the array lookup throws.
                if (Common.LayoutModeF || Common.LayoutModeMoji4)
                {
                    DGV_List.Rows[r0].HeaderCell.Value = "";
                }
                else if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                {
                    indexY = r0;
                    DGV_List.Rows[r0].HeaderCell.Value = LayoutTATEs[indexY];
                }
                else
                {
                    indexY = DGV_List.RowCount - r0 - 1;
                    DGV_List.Rows[r0].HeaderCell.Value = LayoutTATEs[indexY];
                }

                for (int c = 0; c < DGV_List.ColumnCount; c++)
                {
                    // r1 counts rows from the bottom, starting at 1. With 4 rows, r0 = 0 gives r1
                    // = 4 and the last row gives r1 = 1.
                    r1 = DGV_List.RowCount - r0;
                    if (Common.LayoutModeMoji4)
                    {
                        // Moji4 only marks whether DrawList has an entry at [c + 1, 0]: ○ if so, -
                        // if not.
                        if (Common.DrawList[c + 1, 0] != null)
                        {
                            SetDGVCellValue(DGV_List, "○", r0, c);
                        }
                        else
                        {
                            SetDGVCellValue(DGV_List, "-", r0, c);
                        }
                    }
                    else
                    {
                        // Every other mode asks Common.GetDGVValue, passing the bottom-up row
                        // number r1, r1 + 1, the column index, the row count and the category.
                        SetDGVCellValue(DGV_List, Common.GetDGVValue(r1, r1 + 1, c, DGV_List.RowCount, DetailSetting.Category), r0, c);
                    }

                    // The match count and tooltip text start fresh for each cell. They collect
                    // every other detail of the same category, on any layout sheet, that claims
                    // this cell.
                    cy = 0;
                    message = "";
                    // 重複しているものを探す
                    for (int i = 0; i < Common.LayoutSheets.Count; i++)
                    {
                        for (int j = 0; j < Common.LayoutSheets[i].DetailSettingList.Count; j++)
                        {
                            // F mode checks each detail once and never reads its Row list. Other
                            // modes loop once per Row entry, so Row must not be null.
                            if (Common.LayoutModeF)
                            {
                                sheetCount = 1;
                            }
                            else
                            {
                                sheetCount = Common.LayoutSheets[i].DetailSettingList[j].Row.Count;
                            }
                            // Details of the same category count only if their name differs from
                            // the one being edited. Two details that share a name are never
                            // counted against each other.
                            if (Common.LayoutSheets[i].DetailSettingList[j].Category == DetailSetting.Category && Common.LayoutSheets[i].DetailSettingList[j].SheetName != DetailSetting.SheetName)
                            {
                                for (int k = 0; k < sheetCount; k++)
                                {
                                    // Text-list and F modes accept every Row entry. The default
                                    // mode asks ContainsKai whether this grid row lies inside the
                                    // entry's Name1-to-Name2 range.
                                    if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                                    {
                                        valFlag = true;
                                    }
                                    else if (Common.LayoutModeF)
                                    {
                                        valFlag = true;
                                    }
                                    else
                                    {
                                        valFlag = ContainsKai(LayoutTATEs, Common.LayoutSheets[i].DetailSettingList[j].Row[k].Name1, Common.LayoutSheets[i].DetailSettingList[j].Row[k].Name2, indexY);
                                    }
                                    if (valFlag)
                                    {
                                        // Text-list modes other than Moji4 count a detail when its
                                        // row start label equals this row's label. All other modes
                                        // count each of the detail's columns whose name matches
                                        // this grid column's label, once for every Row entry that
                                        // passed above.
                                        if ((Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3) && !Common.LayoutModeMoji4)
                                        {
                                            if (LayoutTATEs[indexY] == Common.LayoutSheets[i].DetailSettingList[j].Row[k].Name1)
                                            {
                                                cy++;
                                                if (message != "")
                                                {
                                                    message += "\n";
                                                }
                                                // Each match adds a line with the layout sheet name,
                                                // a full-width colon and the detail name. The joined
                                                // lines become the cell's tooltip.
                                                message += Common.LayoutSheets[i].SheetName + "：" + Common.LayoutSheets[i].DetailSettingList[j].SheetName;
                                            }
                                        }
                                        else
                                        {
                                            for (int l = 0; l < Common.LayoutSheets[i].DetailSettingList[j].Column.Count; l++)
                                            {
                                                if (LayoutYOKOs[c] == Common.LayoutSheets[i].DetailSettingList[j].Column[l].Name)
                                                {
                                                    cy++;
                                                    if (message != "")
                                                    {
                                                        message += "\n";
                                                    }

                                                    message += Common.LayoutSheets[i].SheetName + "：" + Common.LayoutSheets[i].DetailSettingList[j].SheetName;
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // One match gives RegistBackColor and two or more give red. With no match the
                    // cell keeps its current colour and tooltip, unlike the other overload, which
                    // resets them.
                    if (cy == 1)
                    {
                        DGV_List.Rows[r0].Cells[c].Style.BackColor = Common.RegistBackColor;
                        DGV_List.Rows[r0].Cells[c].ToolTipText = message;
                    }
                    else if (cy > 1)
                    {
                        DGV_List.Rows[r0].Cells[c].Style.BackColor = System.Drawing.Color.Red;
                        DGV_List.Rows[r0].Cells[c].ToolTipText = message;
                    }
                }
            }

            return true;
        }
        /// <summary>
        /// Variant for a grid that holds its own labels. Processing starts at row startIndexR and
        /// column startIndexC and skips the last danmenCount rows. A currentRow of 0 or more limits
        /// the work to that one row, while the default -1 covers all rows.
        /// </summary>
        internal static bool SetDGVValue(DataGridView DGV_List, Common.DetailSettingStruct DetailSetting, string[] LayoutYOKOs, string[] LayoutTATEs, int startIndexC, int startIndexR, int danmenCount, int currentRow = -1)
        {
            // データチェック
            if (!Common.LayoutYOKO.Contains(",slmsplitstring,") || !Common.LayoutTATE.Contains(",slmsplitstring,"))
            {
                // Same data check as the overload above: a one-sided Dummy1 with an empty other
                // side, or an empty side without Dummy1, returns false before any cell is written.
                if (!Common.LayoutYOKO.Contains("Dummy1") && !Common.LayoutTATE.Contains("Dummy1"))
                {
                    if (Common.LayoutYOKO == "" || Common.LayoutTATE == "")
                    {
                        return false;
                    }
                }
                else
                {
                    if (Common.LayoutYOKO.Contains("Dummy1") && Common.LayoutTATE == "" ||
                        Common.LayoutYOKO == "" && Common.LayoutTATE.Contains("Dummy1"))
                    {
                        return false;
                    }
                }
            }

            int c1, cy;
            int indexR1;

            // indexRow is the label position of the first processed row, and it is passed to
            // GetDGVValue for every cell.
            int indexRow = GetIndexR(DGV_List, startIndexR, LayoutTATEs);
            int sheetCount;
            bool valFlag;

            string message;

            // 開き番号を出力する
            for (int r0 = startIndexR; r0 < DGV_List.RowCount - danmenCount; r0++)
            {
                if (currentRow < 0 || r0 == currentRow)
                {
                    // indexR1 is the row label's position in LayoutTATEs. It is 0 in F and Moji4
                    // mode and -1 when the label cell is empty or the label is unknown.
                    indexR1 = GetIndexR(DGV_List, r0, LayoutTATEs);

                    for (int c0 = startIndexC; c0 < DGV_List.ColumnCount; c0++)
                    {
                        cy = 0;
                        message = "";

                        // c1 is the column label's position in LayoutYOKOs. Text-list modes
                        // without Moji4 have only Dummy1 as a column label, so they use 0. The
                        // others look it up through GetIndexC.
                        if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                        {
                            if (!Common.LayoutModeMoji4)
                            {
                                c1 = 0;
                            }
                            else
                            {
                                c1 = GetIndexC(DGV_List, r0, c0, LayoutYOKOs);
                            }
                        }
                        else
                        {
                            c1 = GetIndexC(DGV_List, r0, c0, LayoutYOKOs);
                        }

                        // When the row or column is unknown, cells get - in the modes that show
                        // values. Moji3 writes it into its fixed value columns 1 and 2 instead of
                        // c0. F and Moji4 leave the cell alone, and the cell's colour is reset
                        // further down.
                        if (indexR1 < 0 || c1 < 0)
                        {
                            if (!Common.LayoutModeF && !Common.LayoutModeMoji4)
                            {
                                if (Common.LayoutModeMoji3)
                                {
                                    SetDGVCellValue(DGV_List, "-", r0, 1);
                                    SetDGVCellValue(DGV_List, "-", r0, 2);
                                }
                                else
                                {
                                    SetDGVCellValue(DGV_List, "-", r0, c0);
                                }
                            }
                        }
                        else
                        {
                            if (!Common.LayoutModeF && !Common.LayoutModeMoji4)
                            {
                                bool drawFlag = false;
                                // Values are shown only where DrawList has an entry at row indexR1
                                // + 1 and column c1.
                                if (Common.DrawList[indexR1 + 1, c1] != null)
                                {
                                    drawFlag = true;
                                }
                                if (Common.LayoutModeMoji3)
                                {
                                    if (drawFlag)
                                    {
                                        // Looks up the cell's own text in Info_SSS_Layout and uses
                                        // only the first match. It writes that entry's Name_Draw
                                        // into column 1, left-aligned and editable, and the count
                                        // at the same position in RowCountSSS into column 2. The
                                        // cell must hold a value, since ToString is called on it.
                                        // With no match, columns 1 and 2 keep what they had.
                                        for (int ii = 0; ii < Common.Info_SSS_Layout.Count; ii++)
                                        {
                                            if (DGV_List[c0, r0].Value.ToString() == Common.Info_SSS_Layout[ii].Name)
                                            {
                                                SetDGVCellValue(DGV_List, Common.Info_SSS_Layout[ii].Name_Draw, r0, 1, false, DataGridViewContentAlignment.MiddleLeft);
                                                SetDGVCellValue(DGV_List, Common.RowCountSSS[ii].ToString(), r0, 2);
                                                break;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        SetDGVCellValue(DGV_List, "-", r0, 1);
                                        SetDGVCellValue(DGV_List, "-", r0, 2);
                                    }
                                }
                                else
                                {
                                    if (drawFlag)
                                    {
                                        // indexY is the label position of the row above. This path
                                        // therefore needs r0 >= 1, because Rows[r0 - 1] is read.
                                        // GetDGVValue gets the current row, previous row, column
                                        // and first row positions, with both row positions and the
                                        // first-row position raised by one.
                                        int indexY = GetIndexR(DGV_List, r0 - 1, LayoutTATEs);
                                        SetDGVCellValue(DGV_List, Common.GetDGVValue(indexR1 + 1, indexY + 1, c1, indexRow + 1, DetailSetting.Category), r0, c0);
                                    }
                                    else
                                    {
                                        SetDGVCellValue(DGV_List, "-", r0, c0);
                                    }
                                }
                            }

                            // 重複しているものを探す
                            for (int i = 0; i < Common.LayoutSheets.Count; i++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[i].DetailSettingList.Count; j++)
                                {
                                    // The overlap search matches the other overload, except that
                                    // ContainsKai is given indexR1.
                                    if (Common.LayoutModeF)
                                    {
                                        sheetCount = 1;
                                    }
                                    else
                                    {
                                        sheetCount = Common.LayoutSheets[i].DetailSettingList[j].Row.Count;
                                    }
                                    if (Common.LayoutSheets[i].DetailSettingList[j].Category == DetailSetting.Category && Common.LayoutSheets[i].DetailSettingList[j].SheetName != DetailSetting.SheetName)
                                    {
                                        for (int k = 0; k < sheetCount; k++)
                                        {
                                            if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                                            {
                                                valFlag = true;
                                            }
                                            else if (Common.LayoutModeF)
                                            {
                                                valFlag = true;
                                            }
                                            else
                                            {
                                                valFlag = ContainsKai(LayoutTATEs, Common.LayoutSheets[i].DetailSettingList[j].Row[k].Name1, Common.LayoutSheets[i].DetailSettingList[j].Row[k].Name2, indexR1);
                                            }
                                            if (valFlag)
                                            {
                                                // Unlike the other overload, this test does not
                                                // exclude Moji4. WWW with option 3 therefore
                                                // compares row labels, and since GetIndexR gives 0
                                                // in that mode, the label compared is
                                                // LayoutTATEs[0].
                                                if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                                                {
                                                    // Text-list rows compare the row label found by
                                                    // GetIndexR, and default columns carry theirs in row 1,
                                                    // which must hold a value, since ToString is called on it.
                                                    if (LayoutTATEs[indexR1] == Common.LayoutSheets[i].DetailSettingList[j].Row[k].Name1)
                                                    {
                                                        cy++;
                                                        if (message != "")
                                                        {
                                                            message += "\n";
                                                        }
                                                        message += Common.LayoutSheets[i].SheetName + "：" + Common.LayoutSheets[i].DetailSettingList[j].SheetName;
                                                    }
                                                }
                                                else
                                                {
                                                    for (int l = 0; l < Common.LayoutSheets[i].DetailSettingList[j].Column.Count; l++)
                                                    {
                                                        if (DGV_List.Rows[1].Cells[c0].Value.ToString() == Common.LayoutSheets[i].DetailSettingList[j].Column[l].Name)
                                                        {
                                                            cy++;
                                                            if (message != "")
                                                            {
                                                                message += "\n";
                                                            }

                                                            message += Common.LayoutSheets[i].SheetName + "：" + Common.LayoutSheets[i].DetailSettingList[j].SheetName;
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }

                        // Every processed cell gets its colour and tooltip set, including cells
                        // with no match. Rerunning over a row therefore clears stale highlights,
                        // and unknown rows or columns end up with NormalBackColor.
                        if (cy == 1)
                        {
                            DGV_List.Rows[r0].Cells[c0].Style.BackColor = Common.RegistBackColor;
                            DGV_List.Rows[r0].Cells[c0].ToolTipText = message;
                        }
                        else if (cy > 1)
                        {
                            DGV_List.Rows[r0].Cells[c0].Style.BackColor = Common.OverlapBackColor;
                            DGV_List.Rows[r0].Cells[c0].ToolTipText = message;
                        }
                        else
                        {
                            DGV_List.Rows[r0].Cells[c0].Style.BackColor = Common.NormalBackColor;
                            DGV_List.Rows[r0].Cells[c0].ToolTipText = "";
                        }
                    }
                }
            }

            return true;
        }

        // DataGridViewにセル内容をセットする
        internal static void SetDGVCellValue(DataGridView DGV_List, string value, int r, int c, bool ReadOnly = true, DataGridViewContentAlignment align = DataGridViewContentAlignment.MiddleCenter)
        {
            // Value, read-only state and alignment are always set together. By default a cell
            // becomes read-only and centred, which the Moji3 name column overrides.
            DGV_List.Rows[r].Cells[c].Value = value;
            DGV_List.Rows[r].Cells[c].ReadOnly = ReadOnly;
            DGV_List.Rows[r].Cells[c].Style.Alignment = align;
        }

        // 配置図シートのサイズを取得する
        internal static void GetSheetSize(ref double width, ref double height, string SheetFamilyName)
        {
            // 配置図シートサイズを出力する
            for (int i = 0; i < Common.SheetFamilyInfos.Count; i++)
            {
                // Takes the first family with a matching name. If none matches, width and height
                // keep the values the caller passed in, since they are ref parameters written only
                // on a match.
                if (Common.SheetFamilyInfos[i].Name == SheetFamilyName)
                {
                    width = Common.SheetFamilyInfos[i].Width;
                    height = Common.SheetFamilyInfos[i].Height;
                    return;
                }
            }
        }
        /// <summary>
        /// Linear search returning the first exact match, or -1, including for an empty array.
        /// Duplicates resolve to the first match here, while ContainsKai keeps the last.
        /// </summary>
        internal static int GetIndex(string value, string[] Layouts)
        {
            for (int i = 0; i < Layouts.Length; i++)
            {
                if (Layouts[i] == value)
                {
                    return i;
                }
            }

            return -1;
        }
        /// <summary>
        /// F mode reads the column label from the cell itself; other modes read it from row 1 of
        /// the same column. An empty cell or an unknown label gives -1.
        /// </summary>
        private static int GetIndexC(DataGridView DGV_List, int r, int c, string[] LayoutYOKOs)
        {
            if (Common.LayoutModeF)
            {
                if (DGV_List.Rows[r].Cells[c].Value == null)
                {
                    return -1;
                }
                else
                {
                    return GetIndex(DGV_List.Rows[r].Cells[c].Value.ToString(), LayoutYOKOs);
                }
            }
            else
            {
                if (DGV_List.Rows[1].Cells[c].Value == null)
                {
                    return -1;
                }
                else
                {
                    return GetIndex(DGV_List.Rows[1].Cells[c].Value.ToString(), LayoutYOKOs);
                }
            }
        }
        /// <summary>
        /// The label column is 0 in Moji3 and 1 otherwise. F and Moji4 skip the lookup and always
        /// give 0, matching their single Dummy1 row label. r must be a valid row index, and callers
        /// also pass r0 - 1 and startIndexR.
        /// </summary>
        private static int GetIndexR(DataGridView DGV_List, int r, string[] LayoutTATEs)
        {
            int index;
            if (Common.LayoutModeMoji3)
            {
                index = 0;
            }
            else
            {
                index = 1;
            }

            if (Common.LayoutModeF || Common.LayoutModeMoji4)
            {
                return 0;
            }
            else
            {
                if (DGV_List.Rows[r].Cells[index].Value == null)
                {
                    return -1;
                }
                else
                {
                    return GetIndex(DGV_List.Rows[r].Cells[index].Value.ToString(), LayoutTATEs);
                }
            }
        }
    }
}
