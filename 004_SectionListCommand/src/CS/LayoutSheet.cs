/*
 * Holds one layout sheet's settings (name, family name, number, draw flag, dimension target and a
 * list of per-category detail settings) and edits list entries by index. Static helpers do the
 * per-category work that fills and colours a DataGridView. GetKai_Fugo picks the layout mode flags
 * for a category and either restores cached LayoutTATE and LayoutYOKO strings or computes them
 * behind a modal ProgressForm, then builds the draw list. The SetDGVValue overloads read those
 * Common flags and strings and the DrawList, write cell marks, and colour each cell by how many
 * other same-category detail settings in Common.LayoutSheets claim it. So SetLayoutMode, or
 * GetKai_Fugo which calls it, has to run before any grid method for that category.
 */
using Autodesk.Revit.DB;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using View = Autodesk.Revit.DB.View;

namespace SectionListCommand.CS
{
    /// <summary>
    /// LayoutSheet格納クラス
    /// </summary>
    class LayoutSheet : ICloneable
    {
        public string SheetName { get; set; }//シート名

        public string SheetFamilyName { get; set; }//シートファミリ名

        public bool DrawFlag { get; set; }//断面図作図フラグ

        /// <summary>
        /// Starts empty in the constructor. Every SetDetailSetting method addresses entries by
        /// position, so an index must be below Count or the List indexer throws; AddDetailSetting
        /// is the only method here that grows the list.
        /// </summary>
        public List<Common.DetailSettingStruct> DetailSettingList { get; set; }//カテゴリーごとの詳細設定情報

        public Common.SunpouType SunpouType { get; set; }//寸法値の作図対象

        /// <summary>
        /// Set to an empty string by the constructor. Clone keeps it as is, but Copy carries it
        /// over only when SCNPData.OptionFlag3 is true.
        /// </summary>
        public string SheetNo { get; set; }//シート番号

        public LayoutSheet(string sheetName, string sheetFamilyName, Common.SunpouType sunpouType)
        {
            // DrawFlag is not a constructor argument, so a new sheet starts with the bool default
            // false and only Copy or a caller sets it.
            SheetName = sheetName;
            SheetFamilyName = sheetFamilyName;
            SunpouType = sunpouType;
            SheetNo = "";
            DetailSettingList = new List<Common.DetailSettingStruct>();
        }

        //LayoutSheetの複製を作成する
        public LayoutSheet Clone()
        {
            //コピー先のインスタンスを作成
            LayoutSheet copy = (LayoutSheet)this.MemberwiseClone();
            // Both memberwise clones point at this sheet's own DetailSettingList, so the loop
            // below reads the source entries. The copy then gets a list object of its own, so
            // adding or removing entries on one sheet does not change the other.
            LayoutSheet original = (LayoutSheet)this.MemberwiseClone();
            copy.DetailSettingList = new List<Common.DetailSettingStruct>();
            for (int i = 0; i < original.DetailSettingList.Count; i++)
            {
                // Entries go in as they are, without the per-entry Clone that Copy uses, so the
                // Row and Column lists held by each entry stay shared with the source sheet.
                copy.DetailSettingList.Add(original.DetailSettingList[i]);
            }
            return copy;
        }

        object ICloneable.Clone()
        {
            // Routes ICloneable callers to the typed Clone, so they get the same separate-list
            // copy with SheetNo kept.
            return Clone();
        }

        /// <summary>
        /// LayoutSheetのCopyを作成する
        /// </summary>
        public LayoutSheet Copy()
        {
            // Building through the constructor resets SheetNo to an empty string and DrawFlag to
            // false. SheetNo is restored only under OptionFlag3, while DrawFlag is restored just
            // below in every case.
            LayoutSheet copyLayoutSheet = new LayoutSheet(SheetName, SheetFamilyName, SunpouType);
            //初期値取得選択時のみ、シート番号を的てい追加パラメータにいれる
            if (SCNPData.OptionFlag3)
            {
                copyLayoutSheet.SheetNo = SheetNo;
            }

            copyLayoutSheet.DrawFlag = DrawFlag;
            // Replaces the empty list made by the constructor, then fills it with the result of
            // each entry's own Clone instead of the entries themselves, so this copy is deeper
            // than the one Clone makes.
            copyLayoutSheet.DetailSettingList = new List<Common.DetailSettingStruct>();
            for (int i = 0; i < DetailSettingList.Count; i++)
            {
                copyLayoutSheet.DetailSettingList.Add(DetailSettingList[i].Clone());
            }
            return copyLayoutSheet;
        }

        /// <summary>
        /// 詳細設定情報を作成する
        /// </summary>
        public void AddDetailSetting(string category, string name, double top, double left, double width, double height, bool titleFlag)
        {
            Common.DetailSettingStruct detailSetting;
            detailSetting = new Common.DetailSettingStruct();
            // Init runs before any field is filled, so every field not set below keeps the value
            // Init gives it, including SetFlag and the Row and Column lists until SetDetailSetting
            // supplies them.
            detailSetting.Init();
            // Entries created under Category_SBB_Option3 are stored as Category_SBB. The overlap
            // checks in SetDGVValue compare Category against the category being edited, so both
            // kinds of entry are counted against each other as one category.
            if (category == Texts.Category_SBB_Option3) {
                detailSetting.Category = Texts.Category_SBB;
            } else {
                detailSetting.Category = category;
            }
            detailSetting.SheetName = name;
            detailSetting.Top = top;
            detailSetting.Left = left;
            detailSetting.WakuWidth = width;
            detailSetting.WakuHeight = height;
            detailSetting.Title = titleFlag;
            // Appended at the end, so the order of AddDetailSetting calls decides the index that
            // the SetDetailSetting methods later use for this entry.
            DetailSettingList.Add(detailSetting);
        }

        /// <summary>
        /// 詳細設定情報を作成する
        /// </summary>
        public void SetDetailSetting(int index, Common.SunpouType typeC, Common.SunpouType typeR, List<Common.DetailRowStruct> row, List<Common.DetailColumnStruct> column, bool titleFlag, int option1 = 0, int option2 = 0)
        {
            // Changes are made on a local variable taken from the list and stored back at the same
            // index at the end. Without that last store, whether the list keeps the change would
            // depend on the element being a reference type.
            Common.DetailSettingStruct detailSetting = DetailSettingList[index];
            // SetFlag is set to true here and nowhere else in this class, so this overload is what
            // marks an entry as configured. The Row and Column arguments are stored as the same
            // list objects the caller passed in, not copies of them.
            detailSetting.SetFlag = true;
            detailSetting.SunpouTypeC = typeC;
            detailSetting.SunpouTypeR = typeR;
            detailSetting.Row = row;
            detailSetting.Column = column;
            // option1 and option2 default to 0, so calling this overload without them resets both
            // options on the entry to 0 rather than leaving the old values.
            detailSetting.Option1 = option1;
            detailSetting.Option2 = option2;
            detailSetting.Title = titleFlag;
            DetailSettingList[index] = detailSetting;
        }

        /// <summary>
        /// 詳細設定情報を更新する
        /// </summary>
        public void SetDetailSetting(int index, string name, double top, double left, double width, double height)
        {
            // Touches only the name and frame position and size. SetFlag, the Row and Column
            // lists, the options and Title keep their earlier values.
            Common.DetailSettingStruct detailSetting = DetailSettingList[index];
            detailSetting.SheetName = name;
            detailSetting.Top = top;
            detailSetting.Left = left;
            detailSetting.WakuWidth = width;
            detailSetting.WakuHeight = height;
            DetailSettingList[index] = detailSetting;
        }

        /// <summary>
        /// 詳細設定の単列図数を更新する
        /// </summary>
        public void SetDetailSetting_ColumnCount(int index, int columnCount)
        {
            // Updates only ColumnCount, using the same read, change and store-back pattern as the
            // other setters.
            Common.DetailSettingStruct detailSetting = DetailSettingList[index];
            detailSetting.ColumnCount = columnCount;
            DetailSettingList[index] = detailSetting;
        }

        /// <summary>
        /// 詳細設定のOption情報を更新する
        /// </summary>
        public void SetDetailSetting_Option(int index, int option1, int option2, int DanSGG, bool SugataSCC, bool BottomSCC, bool BPLTopSCC, bool BPLBottomSCC, int H_Bottom, int H_BPL_T, int H_BPL_B)
        {
            // Every option value passed in overwrites the entry's stored one; no field is left out
            // or checked. SugataSCC matters later, because under OptionFlag3 the overlap checks
            // count SCC entries only when it is true.
            Common.DetailSettingStruct detailSetting = DetailSettingList[index];

            detailSetting.Option1 = option1;
            detailSetting.Option2 = option2;

            detailSetting.DanSGG = DanSGG;

            detailSetting.SugataSCC = SugataSCC;

            detailSetting.BottomSCC = BottomSCC;

            detailSetting.BPLTopSCC = BPLTopSCC;

            detailSetting.BPLBottomSCC = BPLBottomSCC;

            detailSetting.H_Bottom = H_Bottom;

            detailSetting.H_BPL_T = H_BPL_T;

            detailSetting.H_BPL_B = H_BPL_B;

            DetailSettingList[index] = detailSetting;
        }

        /// <summary>
        /// 経間、縦、横、符号、凡例を取得する
        /// 　CalcLayoutスレッドを呼び出す。
        /// </summary>
        public static void GetKai_Fugo(string category)
        {
            //符号を保存したかを取得
            bool setFugo = GetSetFugoFlag(category);

            // レイアウトモードを指定する
            SetLayoutMode(category);

            // 経間、縦、横、符号（芋図の場合は位置情報）が取得済みかをチェックする
            if (Common.SetKai && setFugo)
            {
                // The cached path needs both Common.SetKai and the category's own saved flag.
                // GetKai_Fugo_New sets SetKai for any category, so a category opened for the first
                // time still reaches the calculation branch, because its own flag is still false.
                SetKai_Fugo(category);
            }
            else
            {
                // Either branch leaves Common.LayoutTATE and Common.LayoutYOKO holding this
                // category's strings before SetDrawList runs.
                GetKai_Fugo_New(category);
            }
            // 作図リストを作成する
            Common.SetDrawList(category);
        }

        /// <summary>
        /// Maps a category to its saved flag in Common. Category_BRA and any category not listed
        /// return false, so GetKai_Fugo runs the calculation for them on every call.
        /// </summary>
        private static bool GetSetFugoFlag(string category)
        {
            // Checks stop at the first category that matches; categories are compared as plain
            // strings.
            if (category == Texts.Category_FGG) return Common.SetFugo_FGG;
            if (category == Texts.Category_FBB) return Common.SetFugo_FBB;
            if (category == Texts.Category_GGG) return Common.SetFugo_GGG;
            if (category == Texts.Category_BBB) return Common.SetFugo_BBB;
            if (category == Texts.Category_CCC) return Common.SetFugo_CCC;
            if (category == Texts.Category_SGG) return Common.SetFugo_SGG;
            if (category == Texts.Category_SBB) return Common.SetFugo_SBB;
            if (category == Texts.Category_SCC) return Common.SetFugo_SCC;
            if (category == Texts.Category_SLA) return Common.SetFugo_SLA;
            if (category == Texts.Category_WWW) return Common.SetFugo_WWW;
            if (category == Texts.Category_BWW) return Common.SetFugo_BWW;
            if (category == Texts.Category_SSS) return Common.SetFugo_SSS;
            if (category == Texts.Category_FF1) return Common.SetFugo_FF1;
            if (category == Texts.Category_FF2) return Common.SetFugo_FF2;

            // Reached for Category_BRA and for unknown strings.
            return false;
        }

        /// <summary>
        /// レイアウトモードをセットする。
        /// 　経間、縦、横、符号、凡例を取得する
        /// 　　CalcLayoutスレッドを呼び出す。
        /// </summary>
        internal static void SetLayoutMode(string category)
        {
            //レイアウト計算の条件（作図カテゴリー、現在経過番目）を格納
            //　（カテゴリー毎に実行必要な条件が異なるため、内側・外側で共通化できないための対応）
            Common.LayoutCalcCategory = category;

            // All six mode flags are cleared first, so flags left over from the previous category
            // cannot mix with the new one. At the end, GGG, CCC and BRA have none of them set, and
            // the grid methods then take their default path.
            Common.LayoutModeS = false;
            Common.LayoutModeF = false;
            Common.LayoutModeMoji1 = false;
            Common.LayoutModeMoji2 = false;
            Common.LayoutModeMoji3 = false;
            Common.LayoutModeMoji4 = false;
            // SGG and SCC are the only categories that set LayoutModeS.
            if (category == Texts.Category_SGG || category == Texts.Category_SCC)
            {
                Common.LayoutModeS = true;
            }
            // SBB switches mode on SCNPData.OptionFlag3: without it, SBB uses LayoutModeF; with
            // it, SBB uses LayoutModeMoji1 in the next block.
            if (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_BBB || (!SCNPData.OptionFlag3 && category == Texts.Category_SBB))
            {
                Common.LayoutModeF = true;
            }
            if (category == Texts.Category_SLA || category == Texts.Category_BWW || (SCNPData.OptionFlag3 && category == Texts.Category_SBB))
            {
                // Every Moji mode resets Common.startR to 0. The other modes leave startR at
                // whatever value it already had.
                Common.startR = 0;
                Common.LayoutModeMoji1 = true;
            }
            if (category == Texts.Category_WWW)
            {
                Common.startR = 0;
                Common.LayoutModeMoji2 = true;
                // WWW is the only category that can set LayoutModeMoji4, and only when OptionFlag3
                // is on. In that case both Moji2 and Moji4 are true, and the branches below that
                // test Moji4 first take precedence.
                Common.LayoutModeMoji4 = SCNPData.OptionFlag3;
            }
            if (category == Texts.Category_SSS)
            {
                Common.startR = 0;
                Common.LayoutModeMoji3 = true;
            }
            // FF1 and FF2 share the F mode with FGG, FBB and BBB.
            if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
            {
                Common.LayoutModeF = true;
            }

            // Every per-category LayoutMode is cleared to 0, and at most the one matching category
            // is raised to 1 below. A category not in this list leaves all of them at 0.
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
            if (category == Texts.Category_FGG)
            {
                Common.DrawSetting_FGG.LayoutMode = 1;
                // Each match returns at once, since only one category can equal the argument.
                return;
            }
            if (category == Texts.Category_FBB)
            {
                Common.DrawSetting_FBB.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_GGG)
            {
                Common.DrawSetting_GGG.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_BBB)
            {
                Common.DrawSetting_BBB.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_CCC)
            {
                Common.DrawSetting_CCC.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_SGG)
            {
                Common.DrawSetting_SGG.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_SBB)
            {
                Common.DrawSetting_SBB.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_BRA)
            {
                Common.DrawSetting_BRA.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_SCC)
            {
                Common.DrawSetting_SCC.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_SLA)
            {
                Common.DrawSetting_SLA.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_WWW)
            {
                Common.DrawSetting_WWW.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_BWW)
            {
                Common.DrawSetting_BWW.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_SSS)
            {
                Common.DrawSetting_SSS.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_FF1)
            {
                Common.DrawSetting_FF1.LayoutMode = 1;
                return;
            }
            if (category == Texts.Category_FF2)
            {
                Common.DrawSetting_FF2.LayoutMode = 1;
            }

        }

        /// <summary>
        /// 経間、縦、横、符号を取得する
        /// 　GetKai_Fugoスレッドを呼び出す。
        /// </summary>
        private static void GetKai_Fugo_New(string category)
        {
            //経間、縦、横の初期化
            Common.LayoutYOKO = "";
            // Both strings are cleared before the dialog runs. If they come back empty, the guard
            // at the top of each SetDGVValue overload returns false instead of filling the grid.
            Common.LayoutTATE = "";

            if (category == Texts.Category_SSS)
            {
                // SSS gets fresh lists here. The Moji3 branch of SetDGVValue reads Info_SSS_Layout
                // and RowCountSSS at the same index, so the two lists are read as a matching pair.
                Common.Info_SSS_Layout = new List<Common.Infostruct>();
                Common.RowCountSSS = new List<string>();
            }
            // 経間、縦、横を取得する
            Common.ComandMode = Common.CommandType.CalcLayout2;
            // ComandMode is assigned before the dialog opens. ShowDialog is modal and does not
            // return until the form closes, so everything below runs only after that work is done;
            // the form is disposed right after.
            Common.pgsf = new ProgressForm();
            Common.pgsf.ShowDialog();
            Common.pgsf.Dispose();

            // Revit操作終了
            Common.SetKai = true;

            //改ページで文字列格納するときに“／改ページ／”になり改行文字とコンフリクトしてしまうので対策
            Common.LayoutYOKO = Common.LayoutYOKO.Replace("\n", ",");
            // Newlines become commas, so "A\nB" is stored as "A,B", before the strings are
            // reshaped and cached.
            Common.LayoutTATE = Common.LayoutTATE.Replace("\n", ",");

            // F mode and Moji4 replace LayoutTATE with the literal Dummy1 and keep LayoutYOKO.
            // Moji1, Moji2 and Moji3 move the list to LayoutTATE and put Dummy1 in LayoutYOKO; for
            // example, a LayoutYOKO of "A,B" becomes LayoutTATE "A,B" and LayoutYOKO "Dummy1".
            // Moji4 is tested before the other Moji flags, so WWW under OptionFlag3 takes that
            // branch. S mode and modeless categories keep both strings as computed.
            if (Common.LayoutModeF)
            {
                Common.LayoutTATE = "Dummy1";
            } else if (Common.LayoutModeMoji4) {
                Common.LayoutTATE = "Dummy1"; 
            } else if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
            {
                Common.LayoutTATE = Common.LayoutYOKO;
                Common.LayoutYOKO = "Dummy1";
            }

            //取得した経間、縦、横、符号を保存
            if (category == Texts.Category_FGG)
            {
                // The reshaped strings are what gets cached, so SetKai_Fugo can restore them later
                // without redoing the swap. BRA has no cache slot, which matches GetSetFugoFlag
                // returning false for it.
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
            }
        }

        /// <summary>
        /// 経間、縦、横、符号を取得する
        /// 　１回取得処理を実行したと想定
        /// </summary>
        private static void SetKai_Fugo(string category)
        {
            //保存した経間、縦、横、符号を取得
            if (category == Texts.Category_FGG)
            {
                // Copies the strings saved by GetKai_Fugo_New back into the working strings. An
                // unlisted category leaves them unchanged, but GetKai_Fugo only reaches this
                // method when the category's saved flag is true.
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
            }
        }

        /// <summary>
        /// 作図設定情報を取得する
        /// </summary>
        internal static Common.DrawSettingStruct GetDrawSetting(string category)
        {
            // Returns the Common draw setting for the category. BRA is not listed, so it falls
            // through with the other unknown categories.
            if (category == Texts.Category_FGG) return Common.DrawSetting_FGG;
            if (category == Texts.Category_FBB) return Common.DrawSetting_FBB;
            if (category == Texts.Category_GGG) return Common.DrawSetting_GGG;
            if (category == Texts.Category_BBB) return Common.DrawSetting_BBB;
            if (category == Texts.Category_CCC) return Common.DrawSetting_CCC;
            if (category == Texts.Category_SGG) return Common.DrawSetting_SGG;
            if (category == Texts.Category_SBB) return Common.DrawSetting_SBB;
            if (category == Texts.Category_SCC) return Common.DrawSetting_SCC;
            if (category == Texts.Category_SLA) return Common.DrawSetting_SLA;
            if (category == Texts.Category_WWW) return Common.DrawSetting_WWW;
            if (category == Texts.Category_BWW) return Common.DrawSetting_BWW;
            if (category == Texts.Category_SSS) return Common.DrawSetting_SSS;
            if (category == Texts.Category_FF1) return Common.DrawSetting_FF1;
            if (category == Texts.Category_FF2) return Common.DrawSetting_FF2;
            // For BRA or an unknown category the result is a newly made default value, not the
            // field in Common, so changes to it do not reach Common.
            Common.DrawSettingStruct result = new Common.DrawSettingStruct();
            return result;
        }

        /// <summary>
        /// 入力位置が詳細情報を作図する範囲内化どうかをチェックする
        /// </summary>
        internal static bool ContainsKai(string[] LayoutTATEs, string kai1, string kai2, int row)
        {
            // Both searches scan the whole array without stopping, so if a name appears more than
            // once the last position wins. For example, with LayoutTATEs [X, Y, Z, Y], kai1 X and
            // kai2 Y give index1 0 and index2 3.
            int index1 = -1;
            int index2 = -1;
            for (int i = 0; i < LayoutTATEs.Length; i++)
            {
                if (LayoutTATEs[i] == kai1)
                {
                    index1 = i;
                }
                if (LayoutTATEs[i] == kai2)
                {
                    index2 = i;
                }
            }

            // A name not found in the array means the range cannot be placed, so the row is
            // reported as outside it.
            if (index1 == -1 || index2 == -1)
            {
                return false;
            }

            // Both ends are included. With index1 0, index2 3 and row 2 the result is true. If
            // kai1 lies after kai2, no row can satisfy both tests and the result is false.
            if (index1 <= row && row <= index2)
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// DataGridViewの内容をセットする
        /// 　ドラッグ操作後
        /// </summary>
        internal static bool SetDGVValue(DataGridView DGV_List, Common.DetailSettingStruct DetailSetting, string[] LayoutYOKOs, string[] LayoutTATEs)
        {
            //DataGridViewの初期化はしない
            //カテゴリーによって行列を逆にするかどうかを判断
            //中間横桁の場合は入力箇所を複数にしない
            if (Common.LayoutYOKO.Contains(",slmsplitstring,") == false || Common.LayoutTATE.Contains(",slmsplitstring,") == false)
            {
                // The emptiness checks run unless both Common strings contain the
                // ",slmsplitstring," marker. Without Dummy1 in either string, an empty string on
                // either side returns false; Dummy1 in LayoutYOKO with an empty LayoutTATE returns
                // false, and so does the mirror case. The checks read the Common strings, not the
                // arrays passed in.
                if (Common.LayoutYOKO.Contains("Dummy1") == false && Common.LayoutTATE.Contains("Dummy1") == false)
                {
                    if (Common.LayoutYOKO == "" || Common.LayoutTATE == "")
                    {
                        return false;
                    }
                }
                else if (Common.LayoutYOKO.Contains("Dummy1") == true && Common.LayoutTATE == "")
                {
                    return false;
                }
                else if (Common.LayoutYOKO == "" && Common.LayoutTATE.Contains("Dummy1") == true)
                {
                    return false;
                }
            }

            // These are reset for every cell inside the column loop.
            int overlapCount;
            int indexX;
            string overlapToolTips;

            //初期値のセット
            int indexR = 0;
            // Every row and every column is visited, and the grid's current contents are not
            // cleared first.
            for (int i = 0; i < DGV_List.RowCount; i++)
            {
                //行のセット
                if (Common.LayoutModeF || Common.LayoutModeMoji4)
                {
                    // F and Moji4 rows get a blank header, and indexR stays 0 for every row.
                    DGV_List.Rows[i].HeaderCell.Value = "";
                }
                else if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                {
                    // Moji rows take headers from LayoutTATEs in the same order, so LayoutTATEs
                    // must have at least RowCount entries.
                    indexR = i;
                    DGV_List.Rows[i].HeaderCell.Value = LayoutTATEs[indexR];
                }
                else
                {
                    // Other modes fill headers in reverse. With RowCount 3, row 0 shows
                    // LayoutTATEs[2] and row 2 shows LayoutTATEs[0], and indexR keeps that
                    // reversed position for the range check below.
                    indexR = DGV_List.RowCount - i - 1;
                    DGV_List.Rows[i].HeaderCell.Value = LayoutTATEs[indexR];
                }

                for (int k = 0; k < DGV_List.ColumnCount; k++)
                {
                    // Counts rows from the bottom: with RowCount 3, row 0 gives 3 and row 2 gives
                    // 1. GetDGVValue receives this value and the next one up, together with the
                    // column and the row count.
                    indexX = DGV_List.RowCount - i;
                    //初期値の作図情報を取得する(遅いので最適化の必要あり)
                    //　転置したので単位横桁だけ作図しないといけない
                    if (Common.LayoutModeMoji4)
                    {
                        //png画像挿入対応
                        if (Common.DrawList[k + 1, 0] != null)
                        {
                            // In Moji4 mode the mark is chosen from DrawList alone: "○" when the
                            // entry at first index k+1, second index 0 is set, otherwise "-".
                            SetDGVCellValue(DGV_List, "○", i, k);
                        }
                        else
                        {
                            SetDGVCellValue(DGV_List, "-", i, k);
                        }
                    }
                    else
                    {
                        SetDGVCellValue(DGV_List, Common.GetDGVValue(indexX, indexX + 1, k, DGV_List.RowCount, DetailSetting.Category), i, k);
                    }
                    // The overlap count starts again for each cell. A cell's colour then depends
                    // on matches from other detail settings only, never on its own entry.
                    overlapCount = 0;
                    overlapToolTips = "";
                    // Every detail setting on every sheet in Common.LayoutSheets is checked,
                    // including those on the sheet being edited.
                    for (int m = 0; m < Common.LayoutSheets.Count; m++)
                    {
                        for (int l = 0; l < Common.LayoutSheets[m].DetailSettingList.Count; l++)
                        {
                            int count;
                            // In F mode the count is 1, so the Row list is never read and each
                            // entry can match at most once per column name. In other modes each
                            // Row entry is tested separately.
                            if (Common.LayoutModeF)
                            {
                                count = 1;
                            }
                            else
                            {
                                count = Common.LayoutSheets[m].DetailSettingList[l].Row.Count;
                            }
                            // Only entries of the same category are compared. An entry whose
                            // SheetName equals the one being edited is skipped, so the entry being
                            // edited does not count against itself.
                            if (Common.LayoutSheets[m].DetailSettingList[l].Category == DetailSetting.Category)
                            {
                                if (Common.LayoutSheets[m].DetailSettingList[l].SheetName != DetailSetting.SheetName)
                                {
                                    // Under OptionFlag3, SCC entries count only when their
                                    // SugataSCC is true. Without OptionFlag3, and for every other
                                    // category, entries count without that check.
                                    if (!SCNPData.OptionFlag3 || (Common.LayoutSheets[m].DetailSettingList[l].Category != Texts.Category_SCC || Common.LayoutSheets[m].DetailSettingList[l].SugataSCC))
                                    {
                                        for (int j = 0; j < count; j++)
                                        {
                                            bool isContains;
                                            // Moji and F modes skip the range test and count every
                                            // Row entry. The other modes count a Row entry only
                                            // when this row's position in LayoutTATEs lies between
                                            // its two end names.
                                            if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                                            {
                                                isContains = true;
                                            }
                                            else if (Common.LayoutModeF)
                                            {
                                                isContains = true;
                                            }
                                            else
                                            {
                                                isContains = ContainsKai(LayoutTATEs, Common.LayoutSheets[m].DetailSettingList[l].Row[j].Name1, Common.LayoutSheets[m].DetailSettingList[l].Row[j].Name2, indexR);
                                            }
                                            if (isContains == true)
                                            {
                                                // Moji modes without Moji4 match on the row: the
                                                // row's LayoutTATEs label must equal the entry's
                                                // first name. Every other case matches the column
                                                // label LayoutYOKOs[k] against each Column name of
                                                // the entry.
                                                if ((Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3) && !Common.LayoutModeMoji4)
                                                {
                                                    //２行目以降の表示
                                                    if (LayoutTATEs[indexR] == Common.LayoutSheets[m].DetailSettingList[l].Row[j].Name1)
                                                    {
                                                        overlapCount += 1;
                                                        if (overlapToolTips != "")
                                                        {
                                                            overlapToolTips = overlapToolTips + "\n";
                                                        }
                                                        // Each match adds one tooltip line in the form
                                                        // "sheet name：detail name", with lines joined by a
                                                        // newline.
                                                        overlapToolTips = overlapToolTips + string.Format("{0}：{1}", Common.LayoutSheets[m].SheetName, Common.LayoutSheets[m].DetailSettingList[l].SheetName);
                                                    }
                                                }
                                                else
                                                {
                                                    for (int k2 = 0; k2 < Common.LayoutSheets[m].DetailSettingList[l].Column.Count; k2++)
                                                    {
                                                        //２行目以降の表示
                                                        if (LayoutYOKOs[k] == Common.LayoutSheets[m].DetailSettingList[l].Column[k2].Name)
                                                        {
                                                            overlapCount += 1;
                                                            if (overlapToolTips != "")
                                                            {
                                                                overlapToolTips = overlapToolTips + "\n";
                                                            }
                                                            overlapToolTips = overlapToolTips + string.Format("{0}：{1}", Common.LayoutSheets[m].SheetName, Common.LayoutSheets[m].DetailSettingList[l].SheetName);
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }

                    // One claim colours the cell with RegistBackColor and more than one with red.
                    // With none, this overload leaves the cell's colour and tooltip as they were;
                    // the other overload resets them.
                    if (overlapCount == 1)
                    {
                        DGV_List.Rows[i].Cells[k].Style.BackColor = Common.RegistBackColor;
                        DGV_List.Rows[i].Cells[k].ToolTipText = overlapToolTips;
                    }
                    else if (overlapCount > 1)
                    {
                        DGV_List.Rows[i].Cells[k].Style.BackColor = System.Drawing.Color.Red;
                        DGV_List.Rows[i].Cells[k].ToolTipText = overlapToolTips;
                    }
                }
            }
            // Returns true once every cell has been processed; false comes only from the guard
            // above.
            return true;
        }

        /// <summary>
        /// DataGridViewの内容をセットする
        /// 　Listクリック選択後（ドラッグ操作前）
        /// </summary>
        internal static bool SetDGVValue(DataGridView DGV_List, Common.DetailSettingStruct DetailSetting, string[] LayoutYOKOs, string[] LayoutTATEs, int startIndexC, int startIndexR, int danmenCount, int currentRow = -1)
        {
            // Same empty-string guard as the other overload, based on the Common strings and the
            // Dummy1 literal.
            if (Common.LayoutYOKO.Contains(",slmsplitstring,") == false || Common.LayoutTATE.Contains(",slmsplitstring,") == false)
            {
                if (Common.LayoutYOKO.Contains("Dummy1") == false && Common.LayoutTATE.Contains("Dummy1") == false)
                {
                    if (Common.LayoutYOKO == "" || Common.LayoutTATE == "")
                    {
                        return false;
                    }
                }
                else if (Common.LayoutYOKO.Contains("Dummy1") == true && Common.LayoutTATE == "")
                {
                    return false;
                }
                else if (Common.LayoutYOKO == "" && Common.LayoutTATE.Contains("Dummy1") == true)
                {
                    return false;
                }
            }

            int overlapCount, indexY, indexX, indexTempR;
            string overlapToolTips;

            //初期値のセット
            int tempStartIndexR = GetIndexR(DGV_List, startIndexR, LayoutTATEs);
            // tempStartIndexR, taken on the line above, is the label position of the first row
            // processed. Rows run from startIndexR up to RowCount minus danmenCount, exclusive:
            // with RowCount 10 and danmenCount 2 the last row is 7. A currentRow of 0 or more
            // limits the work to that single row.
            for (int i = startIndexR; i < DGV_List.RowCount - danmenCount; i++)
            {
                if ((currentRow < 0) || (i == currentRow))
                {
                    // Gives the row label's position in LayoutTATEs. It is 0 in F and Moji4 modes
                    // whatever the row holds, and -1 when the label cell is empty or not found.
                    indexTempR = GetIndexR(DGV_List, i, LayoutTATEs);
                    // Columns before startIndexC are neither rewritten nor recoloured.
                    for (int k = startIndexC; k < DGV_List.ColumnCount; k++)
                    {
                        //カウント初期化
                        overlapCount = 0;
                        overlapToolTips = "";

                        //ドラックアンドドロップ直後のDGVのの横線のIndex情報
                        if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                        {
                            if (!Common.LayoutModeMoji4)
                            {
                                // Moji modes without Moji4 have a single column position, so
                                // indexX is fixed at 0 and only the row position can fail.
                                indexX = 0;
                            }
                            else
                            {
                                indexX = GetIndexC(DGV_List, i, k, LayoutYOKOs);
                            }
                        }
                        else
                        {
                            // GetIndexC looks up the column label from grid row 1, or from the
                            // cell itself in F mode.
                            indexX = GetIndexC(DGV_List, i, k, LayoutYOKOs);
                        }

                        //単断面の一部を作図対象にしても作図できないようにする
                        if (indexTempR < 0 || indexX < 0)
                        {
                            // When either position is missing, F and Moji4 cells keep their
                            // content. Other modes show "-", and Moji3 always writes it into
                            // columns 1 and 2 whatever k is.
                            if (Common.LayoutModeF == false && !Common.LayoutModeMoji4)
                            {
                                if (Common.LayoutModeMoji3)
                                {
                                    SetDGVCellValue(DGV_List, "-", i, 1);
                                    SetDGVCellValue(DGV_List, "-", i, 2);
                                }
                                else
                                {
                                    SetDGVCellValue(DGV_List, "-", i, k);
                                }

                            }
                        }
                        else
                        {
                            // F and Moji4 cells are never rewritten here; only their colour and
                            // tooltip are updated further down.
                            if (Common.LayoutModeF == false && !Common.LayoutModeMoji4)
                            {
                                //初期値の作図情報を取得する(遅いので最適化の必要あり)
                                bool exists = false;
                                // DrawList is read with the row position plus one as its first
                                // index and the column position as its second.
                                if (Common.DrawList[indexTempR + 1, indexX] != null)
                                {//A_SLMモードパターン２
                                    exists = true;
                                }
                                if (Common.LayoutModeMoji3)
                                {
                                    if (exists == true)
                                    {
                                        // Finds the first Info_SSS_Layout entry whose Name equals
                                        // the cell's text. The DataGridView indexer takes the
                                        // column first, so DGV_List[k, i] is column k of row i.
                                        // Column 1 gets that entry's Name_Draw, left-aligned and
                                        // left editable, and column 2 gets RowCountSSS at the same
                                        // index. If no entry matches, both columns keep their old
                                        // content.
                                        for (int mojiIndex = 0; mojiIndex < Common.Info_SSS_Layout.Count; mojiIndex++)
                                        {
                                            if (DGV_List[k, i].Value.ToString() == Common.Info_SSS_Layout[mojiIndex].Name)
                                            {
                                                SetDGVCellValue(DGV_List, Common.Info_SSS_Layout[mojiIndex].Name_Draw, i, 1, false, DataGridViewContentAlignment.MiddleLeft);
                                                SetDGVCellValue(DGV_List, Common.RowCountSSS[mojiIndex], i, 2);
                                                break;
                                            }
                                        }
                                    }
                                    else
                                    {
                                        SetDGVCellValue(DGV_List, "-", i, 1);
                                        SetDGVCellValue(DGV_List, "-", i, 2);
                                    }
                                }
                                else
                                {
                                    if (exists == true)
                                    {
                                        // The row above gives indexY. GetDGVValue then receives
                                        // this row's position, that row's position and the first
                                        // row's position, each plus one, along with the column
                                        // position.
                                        indexY = GetIndexR(DGV_List, i - 1, LayoutTATEs);
                                        SetDGVCellValue(DGV_List, Common.GetDGVValue(indexTempR + 1, indexY + 1, indexX, tempStartIndexR + 1, DetailSetting.Category), i, k);
                                    }
                                    else
                                    {
                                        SetDGVCellValue(DGV_List, "-", i, k);
                                    }
                                }
                            }

                            //既に作図済みの情報と重複するかをチェックする
                            for (int m = 0; m < Common.LayoutSheets.Count; m++)
                            {
                                // The overlap check runs for every cell with valid positions, in
                                // every mode, whether or not its content was rewritten above.
                                for (int l = 0; l < Common.LayoutSheets[m].DetailSettingList.Count; l++)
                                {
                                    // The SCC and SugataSCC filter is the same as in the other
                                    // overload; here it is applied before the category and name
                                    // test, which gives the same result.
                                    if (!SCNPData.OptionFlag3 || (Common.LayoutSheets[m].DetailSettingList[l].Category != Texts.Category_SCC || Common.LayoutSheets[m].DetailSettingList[l].SugataSCC))
                                    {
                                        //中間地点横桁用の詳細設定情報の場合、１回只け処理したい
                                        int count;
                                        if (Common.LayoutModeF)
                                        {
                                            count = 1;
                                        }
                                        else
                                        {
                                            count = Common.LayoutSheets[m].DetailSettingList[l].Row.Count;
                                        }
                                        // Only entries of the same category with a different
                                        // SheetName are counted, so the entry being edited does
                                        // not count against itself.
                                        if (Common.LayoutSheets[m].DetailSettingList[l].Category == DetailSetting.Category && Common.LayoutSheets[m].DetailSettingList[l].SheetName != DetailSetting.SheetName)
                                        {
                                            for (int j = 0; j < count; j++)
                                            {
                                                bool isContains;
                                                if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                                                {
                                                    isContains = true;
                                                }
                                                else if (Common.LayoutModeF)
                                                {
                                                    isContains = true;
                                                }
                                                else
                                                {
                                                    // The range test uses the row's label position, not
                                                    // its grid row number, so it still works after rows
                                                    // are rearranged.
                                                    isContains = ContainsKai(LayoutTATEs, Common.LayoutSheets[m].DetailSettingList[l].Row[j].Name1, Common.LayoutSheets[m].DetailSettingList[l].Row[j].Name2, indexTempR);
                                                }

                                                if (isContains == true)
                                                {
                                                    if (Common.LayoutModeMoji1 || Common.LayoutModeMoji2 || Common.LayoutModeMoji3)
                                                    {
                                                        // In the Moji modes, the row label column (0 for Moji3,
                                                        // 1 otherwise) holds the label that is compared.
                                                        if (DGV_List.Rows[i].Cells[Common.LayoutModeMoji3 ? 0 : 1].Value.ToString() == Common.LayoutSheets[m].DetailSettingList[l].Row[j].Name1)
                                                        {
                                                            overlapCount += 1;
                                                            if (overlapToolTips != "")
                                                            {
                                                                overlapToolTips = overlapToolTips + "\n";
                                                            }
                                                            overlapToolTips = overlapToolTips + string.Format("{0}：{1}", Common.LayoutSheets[m].SheetName, Common.LayoutSheets[m].DetailSettingList[l].SheetName);
                                                        }
                                                    }
                                                    else
                                                    {
                                                        for (int k2 = 0; k2 < Common.LayoutSheets[m].DetailSettingList[l].Column.Count; k2++)
                                                        {
                                                            // Outside the Moji modes the column label is read
                                                            // from grid row 1 of column k, the same row
                                                            // GetIndexC uses, and matched against each Column
                                                            // name of the entry.
                                                            if (DGV_List.Rows[1].Cells[k].Value.ToString() == Common.LayoutSheets[m].DetailSettingList[l].Column[k2].Name)
                                                            {
                                                                overlapCount += 1;
                                                                if (overlapToolTips != "")
                                                                {
                                                                    overlapToolTips = overlapToolTips + "\n";
                                                                }
                                                                overlapToolTips = overlapToolTips + string.Format("{0}：{1}", Common.LayoutSheets[m].SheetName, Common.LayoutSheets[m].DetailSettingList[l].SheetName);
                                                            }
                                                        }
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }

                        // Every visited cell gets a colour: RegistBackColor for one claim,
                        // OverlapBackColor for several, and NormalBackColor with an empty tooltip
                        // for none. Running this overload again on a row therefore clears colours
                        // left by earlier passes.
                        if (overlapCount == 1)
                        {
                            DGV_List.Rows[i].Cells[k].Style.BackColor = Common.RegistBackColor;
                            DGV_List.Rows[i].Cells[k].ToolTipText = overlapToolTips;
                        }
                        else if (overlapCount > 1)
                        {
                            DGV_List.Rows[i].Cells[k].Style.BackColor = Common.OverlapBackColor;
                            DGV_List.Rows[i].Cells[k].ToolTipText = overlapToolTips;
                        }
                        else
                        {
                            DGV_List.Rows[i].Cells[k].Style.BackColor = Common.NormalBackColor;
                            DGV_List.Rows[i].Cells[k].ToolTipText = "";
                        }
                    }
                }
            }
            return true;
        }
        /// <summary>
        /// DGVの値をセットする
        /// </summary>
        internal static void SetDGVCellValue(DataGridView DGV_List, string value, int r, int c, bool ReadOnly = true, DataGridViewContentAlignment align = DataGridViewContentAlignment.MiddleCenter)
        {
            // r is the row and c the column. By default the cell is made read-only and centred;
            // only the Name_Draw text in the Moji3 branch above is left editable and left-aligned.
            DGV_List.Rows[r].Cells[c].Value = value;
            DGV_List.Rows[r].Cells[c].ReadOnly = ReadOnly;
            DGV_List.Rows[r].Cells[c].Style.Alignment = align;
        }
        /// <summary>
        /// シートファミリ名からシートのサイズを取得する
        /// </summary>
        internal static void GetSheetSize(ref double width, ref double height, string SheetFamilyName)
        {
            // The first family whose name matches supplies both values. When none matches, width
            // and height keep the values the caller passed in by ref.
            for (int i = 0; i < Common.SheetFamilyInfos.Count; i++)
            {
                if (Common.SheetFamilyInfos[i].Name == SheetFamilyName)
                {
                    width = Common.SheetFamilyInfos[i].Width;
                    height = Common.SheetFamilyInfos[i].Height;
                    return;
                }
            }
        }

        /// <summary>
        /// valueがLayoutsに入ってるかをチェックして、位置を取得する
        /// </summary>
        internal static int GetIndex(string value, string[] Layouts)
        {
            // Returns the first matching position, unlike ContainsKai, which keeps the last. For
            // example, "B" in [A, B, B] gives 1; a name not present gives -1.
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
        /// 指定した行列内が経間数で編集されるかどうかを取得する
        /// </summary>
        internal static int GetIndexC(DataGridView DGV_List, int r, int c, string[] LayoutYOKOs)
        {
            // In F mode the cell itself holds the name to look up. In other modes the name comes
            // from grid row 1 of column c, so r is not used. An empty cell returns -1.
            if (Common.LayoutModeF)
            {
                if (DGV_List.Rows[r].Cells[c].Value == null)
                {
                    return -1;
                }
                return GetIndex(DGV_List.Rows[r].Cells[c].Value.ToString(), LayoutYOKOs);
            }
            if (DGV_List.Rows[1].Cells[c].Value == null)
            {
                return -1;
            }
            return GetIndex(DGV_List.Rows[1].Cells[c].Value.ToString(), LayoutYOKOs);
        }

        /// <summary>
        /// 指定した行列内が経間数で編集されるかどうかを取得する
        /// </summary>
        internal static int GetIndexR(DataGridView DGV_List, int r, string[] LayoutTATEs)
        {
            // The label column is 0 in Moji3 mode and 1 otherwise.
            int TATEcol;
            if (Common.LayoutModeMoji3)
            {
                TATEcol = 0;
            }
            else
            {
                TATEcol = 1;
            }
            // F and Moji4 modes report position 0 for every row, so in those modes a row can never
            // make SetDGVValue take its missing-position path.
            if (Common.LayoutModeF || Common.LayoutModeMoji4)
            {
                return 0;
            }
            // An empty label cell gives -1, as does a label that is not in LayoutTATEs.
            if (DGV_List.Rows[r].Cells[TATEcol].Value == null)
            {
                return -1;
            }
            return GetIndex(DGV_List.Rows[r].Cells[TATEcol].Value.ToString(), LayoutTATEs);
        }
    }
}
