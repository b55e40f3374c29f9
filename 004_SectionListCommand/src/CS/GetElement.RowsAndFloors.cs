/*
 * Turns collected member information records into the grid for a sheet: the floors that make up
 * each row, the member name that owns each column, and the record and element that fill each cell.
 * CalcRows_Wall lays every wall record out in a single row. CalcRows_Col_Gir first derives rows
 * from the selected floor flags, then copies each record once per row it spans, sizes the output
 * arrays, resets the per-category static arrays in Common, and finally fills the cells from the
 * highest row index downward. The remaining helpers settle floor names on a record, bucket and
 * sort member names, order records concrete before steel, and map a column family name to a family
 * type.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using System;
using System.Collections.Generic;
using System.Drawing.Text;
using System.Linq;
using System.Numerics;

namespace SectionListCommand.CS
{
    internal partial class GetElement
    {
        /// <summary>
        /// 壁のみの軸組図を作成する場合の行データ設定
        /// </summary>
        /// <param name="category"></param>
        /// <param name="buffInfo"></param>
        /// <param name="newInfo"></param>
        /// <param name="BoolList"></param>
        /// <param name="RowList"></param>
        /// <param name="NameList"></param>
        /// <param name="DrawList"></param>
        /// <param name="DrawList_InfoInd"></param>
        /// <param name="SheetRowInfo"></param>
        /// <param name="WidthList1"></param>
        /// <param name="WidthList2"></param>
        private static void CalcRows_Wall(string category, List<Common.Infostruct> buffInfo, out List<Common.Infostruct> newInfo, bool[] BoolList, List<RowStruct> RowList, List<string> NameList, out ElementId[,] DrawList, out int[,] DrawList_InfoInd, out Common.SheetRowInfo[] SheetRowInfo, out double[] WidthList1, out double[] WidthList2)
        {
            //気準情報に行データを設定した気準情報を新規に作成する
            newInfo = [];
            newInfo.Clear();
            // Each record gets its own row identity. Level1 and Level2 are both the record's
            // position in buffInfo, and CopyInfostruct receives that position plus one, so the
            // first record becomes row 1.
            for (int i = 0; i < buffInfo.Count; ++i)
            {
                RowStruct struct2 = new()
                {
                    Kai1 = buffInfo[i].Kai1,
                    Kai2 = buffInfo[i].Kai2,
                    Level1 = i,
                    Level2 = i
                };
                Common.Infostruct item = Common.CopyInfostruct(buffInfo[i], struct2, i + 1);
                newInfo.Add(item);
            }

            //1行のみなので、設定
            SheetRowInfo = new Common.SheetRowInfo[1];
            // The sheet has exactly one row, so its height is the fixed wall section height and is
            // not derived from the records.
            SheetRowInfo[0].SetHeight(Common.WallDanmenSizeH);

            //出力設定
            DrawList = new ElementId[1, NameList.Count];
            // The column count equals the number of names. Cells that no name matches keep the
            // array defaults: null in DrawList and 0 in DrawList_InfoInd.
            DrawList_InfoInd = new int[1, NameList.Count];
            WidthList1 = new double[NameList.Count];

            // index counts the EW names that found a record. It is also the next free column for
            // EW names, which are packed from column 0.
            int index = 0;

            //部材リストを名称でソートする
            NameList.Sort();

            //1行に配置されるので、全ての部材を確認して、情報データから最初に見つかったものを設定する
            for (int i = 0; i < NameList.Count; ++i)
            {
                // The sort above reorders the caller's NameList in place using the default string
                // comparer. EW names go to packed columns counted by index, and any other name
                // uses its own sorted position i. Example: W1, EW2 and EW1 sort to EW1, EW2, W1,
                // giving EW1 column 0, EW2 column 1 and W1 column 2.
                if (NameList[i].StartsWith("EW"))
                {
                    for (int j = 0; j < newInfo.Count; ++j)
                    {
                        // Only the first record whose name is exactly equal is used for the
                        // column. Later records with the same name are not placed.
                        if (NameList[i] == newInfo[j].Name)
                        {
                            DrawList[0, index] = newInfo[j].eID;
                            DrawList_InfoInd[0, index] = j;
                            index++;
                            break;
                        }
                    }
                }
                else
                {
                    for (int j = 0; j < newInfo.Count; ++j)
                    {
                        if (NameList[i] == newInfo[j].Name)
                        {
                            DrawList[0, i] = newInfo[j].eID;
                            DrawList_InfoInd[0, i] = j;
                            break;
                        }
                    }
                }
            }

            // WidthList2 holds two counts: the EW names that were placed, and all remaining names.
            // In the example above these are 2 and 1.
            WidthList2 = new double[2];
            WidthList2[0] = index;
            WidthList2[1] = NameList.Count - index;
        }

        /// <summary>
        /// 柱もしくは梁の軸組図を作成する場合の行データ設定
        /// </summary>
        /// <param name="category"></param>
        /// <param name="buffInfo"></param>
        /// <param name="newInfo"></param>
        /// <param name="BoolList"></param>
        /// <param name="RowList"></param>
        /// <param name="NameList"></param>
        /// <param name="DrawList"></param>
        /// <param name="DrawList_InfoInd"></param>
        /// <param name="SheetRowInfo"></param>
        /// <param name="WidthList"></param>
        /// <param name="LVList"></param>
        private static void CalcRows_Col_Gir(string category, List<Common.Infostruct> buffInfo, out List<Common.Infostruct> newInfo, bool[] BoolList,
            List<RowStruct> RowList, List<string> NameList, out ElementId[,] DrawList, out int[,] DrawList_InfoInd, out Common.SheetRowInfo[] SheetRowInfo, out double[] WidthList, List<Common.LVstruct> LVList)
        {
            newInfo = [];
            newInfo.Clear();

            // rowdata carries a row under construction across loop iterations in the pairing
            // branch below. It is opened at one selected boundary and added at the next.
            RowStruct rowdata = new();	//データ行情報

            // TopLevel and LastLevel bound the level range used by the per-level branch below.
            // Both stay 0 when no flag is selected.
            bool first = true;              //行表示処理用フラグ
            int TopLevel = 0, LastLevel = 0;

            //【２】気準別の行データを作成

            //気準名リスト新規作成
            //階間リストボックスにより選択された範囲を設定する
            if (category == Texts.Category_SGG || category == Texts.Category_SCC || category == Texts.Category_RCSS)	//鉄骨、鉄骨階段、RC壁
            {
                // For these three categories each level in the range becomes its own row, with
                // Level1 equal to Level2. When the category's layout mode equals Idx1, the range
                // covers Idx1 through BoolList.Length - Idx1 whatever is selected. The RCSS case
                // reads the SCC drawing setting.
                if (category == Texts.Category_SGG && Common.DrawSetting_SGG.LayoutMode == Common.Idx1
                    || category == Texts.Category_SCC && Common.DrawSetting_SCC.LayoutMode == Common.Idx1
                    || category == Texts.Category_RCSS && Common.DrawSetting_SCC.LayoutMode == Common.Idx1)  //横割の場合は必ずすべて表示させる。
                {
                    TopLevel = 0 + Common.Idx1;
                    LastLevel = BoolList.Length - Common.Idx1;
                }
                else
                {
                    // Otherwise TopLevel is the first selected index shifted by Idx1, and
                    // LastLevel is the last selected index, unshifted.
                    for (int i = 0; i < BoolList.Length; i++)
                    {
                        //選択されている場合は記憶する
                        if (BoolList[i])
                        {
                            if (first)
                            {
                                TopLevel = i + Common.Idx1;
                                first = false;
                            }
                            else
                            {
                                // LastLevel is set only by a second or later selected flag, so a
                                // single selection leaves it at 0.
                                LastLevel = i;
                            }
                        }
                    }
                }

                //最小気準設定
                for (int i = Common.Idx1; i < BoolList.Length; i++)
                {
                    // Only levels inside TopLevel..LastLevel get a row, one row per level, in
                    // ascending order.
                    if (TopLevel <= i && i <= LastLevel)
                    {
                        //初期化          
                        rowdata = new RowStruct();

                        //気準・ＰＬ耐震壁設定
                        rowdata.Level1 = i;
                        rowdata.Level2 = i;

                        // Levels past the end of LVList have no stored name, so the level number
                        // itself becomes the name. Otherwise the name comes from LVList at i -
                        // Idx1.
                        if (i > LVList.Count)
                        {
                            rowdata.Kai1 = i.ToString();
                        }
                        else
                        {
                            rowdata.Kai1 = LVList[i - Common.Idx1].Name;
                        }
                        rowdata.Kai2 = rowdata.Kai1;
                        RowList.Add(rowdata);
                    }
                }
            }

            //気準リストボックスの選択状況でRowDataを作成していく
            else
            {
                // Here the selected flags act as boundaries. Each pair of consecutive selected
                // indices a and b yields one row with Level1 = a + Idx1 and Level2 = b, and b also
                // opens the next row. With selections 0, 2 and 5 the rows are (0 + Idx1, 2) and (2
                // + Idx1, 5). The row opened at the last selection is never added.
                for (int i = 0; i < BoolList.Length; i++)
                {
                    //選択されている場合は記憶する
                    if (BoolList[i])
                    {
                        if (first)
                        {
                            //初期化          
                            rowdata = new RowStruct();
                            rowdata.Level1 = i + Common.Idx1;             //行最上階の軸組図上の階数を記憶
                            // Kai1 is set only when the index lies inside LVList; otherwise it
                            // keeps the RowStruct default.
                            if (i < LVList.Count) rowdata.Kai1 = LVList[i].Name;
                            first = false;
                        }
                        else
                        {
                            rowdata.Level2 = i;                     //行最下階の軸組図上の階数を記憶
                            // Kai2 takes the name at i - Idx1. The guard lets only indices above
                            // Idx0 read it.
                            if (i > Common.Idx0)
                            {
                                rowdata.Kai2 = LVList[i - Common.Idx1].Name;        //行最下階の気準名称を記憶
                            }
                            RowList.Add(rowdata);

                            //初期化          
                            rowdata = new RowStruct();
                            rowdata.Level1 = i + Common.Idx1;                 //次行最上階の軸組図上の階数を一時的に記憶
                            // A boundary equal to LVList.Count has no entry at LVList[i] to name
                            // the next row, so pairing stops there.
                            if (i == LVList.Count)
                            {
                                break;                  //選択された行数に達したら終了
                            }
                            rowdata.Kai1 = LVList[i].Name;     //次行最上階の気準名称を記憶
                        }
                    }
                }
            }

            // judgeflag has one entry per row and records whether any record landed in that row.
            // It is only read for the non-foundation categories.
            bool[] judgeflag = new bool[RowList.Count];
            // These categories keep at most the first two rows. Every record is put into the last
            // kept row with row number Idx1, without any floor-range test.
            if (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_BBB || category == Texts.Category_SBB || category == Texts.Category_FF1 || category == Texts.Category_FF2)
            {
                if (RowList.Count > 2)
                {
                    RowList.RemoveRange(2, RowList.Count - 2);        //並配置で矩障の場合 
                }

                for (int i = 0; i < buffInfo.Count; i++)
                {
                    //柱・梁の行データ(Info RowInd)更新
                    Common.Infostruct infostruct = Common.CopyInfostruct(buffInfo[i], RowList[RowList.Count() - Common.Idx1], Common.Idx1);
                    newInfo.Add(infostruct);
                }
            }

            else

            {
                //気準情報から不要なものを削除し、行データ順にソートした気準情報を新規に作成する

                for (int i = 0; i < RowList.Count; i++)
                {
                    // Bounds are seeded with extreme values so that the first Min and Max below
                    // take the record's own value. Each row is read, changed and stored back into
                    // the list.
                    RowStruct row = RowList[i];
                    row.BottomLevel = double.MaxValue;
                    row.TopLevel = double.MinValue;
                    row.Disp_Joint = false;
                    RowList[i] = row;
                }

                for (int i = 0; i < buffInfo.Count; i++)
                {
                    //行データの階を読み取る
                    for (int j = 0; j < RowList.Count; j++)
                    {
                        // A record is copied once for every row whose floor range lies inside the
                        // record's Level1..Level2, with row number j + Idx1. A record spanning
                        // three rows therefore appears three times in newInfo.
                        if (buffInfo[i].Level1 <= RowList[j].Level1 && RowList[j].Level2 <= buffInfo[i].Level2)
                        {
                            Common.Infostruct infostruct = Common.CopyInfostruct(buffInfo[i], RowList[j], j + Common.Idx1);
                            newInfo.Add(infostruct);

                            // Records whose names start with P or SP leave the row's bounds and
                            // joint flag untouched. Any other record widens the row to cover its
                            // own BottomLevel and TopLevel, and turns Disp_Joint on when it has
                            // the flag set. Example: a row meeting records at 3.0–3.5 and 2.8–3.2
                            // ends with bounds 2.8 and 3.5.
                            judgeflag[j] = true;  //気準情報とすりあわせて、部材の存在を判断するフラグ。

                            //柱以外の場合は通り芯の最大・最小高さを記憶する。同時に継手の表示要否を記憶する
                            RowList[j] = RowList[j] with
                            {
                                BottomLevel = (infostruct.Name.StartsWith("P") || infostruct.Name.StartsWith("SP")) ? RowList[j].BottomLevel : System.Math.Min(RowList[j].BottomLevel, infostruct.BottomLevel),
                                TopLevel = (infostruct.Name.StartsWith("P") || infostruct.Name.StartsWith("SP")) ? RowList[j].TopLevel : System.Math.Max(RowList[j].TopLevel, infostruct.TopLevel),
                                Disp_Joint = (!(infostruct.Name.StartsWith("P") || infostruct.Name.StartsWith("SP")) && infostruct.Disp_Joint) || RowList[j].Disp_Joint
                            };
                        }
                    }
                }
            }

            // Rows that no record spans receive a placeholder record with an empty Name and the
            // row's floor data. Because its name is empty, a placeholder can match every column of
            // its row in the placement loop. When newInfo is empty, no placeholders are added.
            if (newInfo.Count > 0 && category != Texts.Category_FGG && category != Texts.Category_FBB && category != Texts.Category_BBB && category != Texts.Category_SBB && category != Texts.Category_FF1 && category != Texts.Category_FF2)
            {
                //存在しない場合の処理
                for (int i = 0; i < judgeflag.Length; i++)
                {
                    if (!judgeflag[i])
                    {
                        Common.Infostruct infostruct = new Common.Infostruct() { Kai1 = RowList[i].Kai1, Kai2 = RowList[i].Kai2, Level1 = RowList[i].Level1, Level2 = RowList[i].Level2, Name = "", RowInd = i + Common.Idx1 };
                        newInfo.Add(infostruct);
                    }
                }
            }

            //行データ数分行を追加している由縁不明
            SheetRowInfo = new Common.SheetRowInfo[RowList.Count + Common.Idx1];

            //出力設定
            DrawList = new ElementId[RowList.Count + Common.Idx1, NameList.Count];
            // Every per-row output has RowList.Count + Idx1 rows. Sheet row i corresponds to
            // RowList[i - Idx1], and row Idx0 receives no RowList data.
            DrawList_InfoInd = new int[RowList.Count + Common.Idx1, NameList.Count];
            WidthList = new double[NameList.Count];

            //行・部材の存在確認処理のための初期化
            for (int i = 0; i < SheetRowInfo.Count(); i++)
            {
                SheetRowInfo[i] = default;
                SheetRowInfo[i].Init();

                //行データへの設定は１行目を飛ばす
                if (i > Common.Idx0)
                {
                    // A bound of exactly 0 or the seeded extreme value is treated as unset, and the value from Init is kept. A
                    // real level at elevation 0 is therefore also replaced by the default.
                    SheetRowInfo[i].BottomLevel = RowList[i - Common.Idx1].BottomLevel == 0 || RowList[i - Common.Idx1].BottomLevel == double.MaxValue ? SheetRowInfo[i].BottomLevel : RowList[i - Common.Idx1].BottomLevel;
                    SheetRowInfo[i].TopLevel = RowList[i - Common.Idx1].TopLevel == 0 || RowList[i - Common.Idx1].TopLevel == double.MinValue ? SheetRowInfo[i].TopLevel : RowList[i - Common.Idx1].TopLevel;
                    SheetRowInfo[i].Disp_Joint = RowList[i - Common.Idx1].Disp_Joint;
                }
            }

            //略称一覧表を出力する場合は静的変数を初期化しておく
            if (category == Texts.Category_CCC)
            {
                // The category's static arrays in Common are replaced with fresh ones sized from
                // the current names and rows, dropping anything left from an earlier run. Only the
                // branch for the given category runs.
                Common.Fugo_CCC = new string[NameList.Count];
                Common.IsSRCList_CCC = new bool[RowList.Count + Common.Idx1, NameList.Count];
                Common.FloorNameList_CCC = new string[RowList.Count + Common.Idx1];
            }
            else if (category == Texts.Category_GGG)
            {
                Common.Fugo_GGG = new string[NameList.Count];
                Common.IsSRCList_GGG = new bool[RowList.Count + Common.Idx1, NameList.Count];
                Common.FloorNameList_GGG = new string[RowList.Count + Common.Idx1];
            }
            else if (category == Texts.Category_HECOS)
            {
                Common.Fugo_HECOS = new string[NameList.Count];
                Common.IsSRCList_HECOS = new bool[RowList.Count + Common.Idx1, NameList.Count];
                Common.FloorNameList_HECOS = new string[RowList.Count + Common.Idx1];
            }
            else if (category == Texts.Category_FGG)
            {
                // FGG, FBB and BBB keep a full row-by-column grid of names, not one name per
                // column.
                Common.FugoList_FGG = new string[RowList.Count + Common.Idx1, NameList.Count];
                Common.IsSRCList_FGG = new bool[RowList.Count + Common.Idx1, NameList.Count];
            }
            else if (category == Texts.Category_FBB)
            {
                Common.FugoList_FBB = new string[RowList.Count + Common.Idx1, NameList.Count];
                Common.IsSRCList_FBB = new bool[RowList.Count + Common.Idx1, NameList.Count];
            }
            else if (category == Texts.Category_BBB)
            {
                Common.FugoList_BBB = new string[RowList.Count + Common.Idx1, NameList.Count];
                Common.IsSRCList_BBB = new bool[RowList.Count + Common.Idx1, NameList.Count];
            }
            else if (category == Texts.Category_SGG)
            {
                // The SGG and SBB arrays are per column only, with no row dimension.
                Common.Type_SGG = new int[NameList.Count];
                Common.Fugo_SGG = new string[NameList.Count];
                Common.SGG_HaveSidePL = new bool[NameList.Count];
            }
            else if (category == Texts.Category_SBB)
            {
                Common.Type_SBB = new int[NameList.Count];
            }
            else if (category == Texts.Category_SCC)
            {
                Common.Type_SCC = new int[NameList.Count];
                // Height_Level and Level_Names are indexed from Idx1 like the sheet rows.
                // Level_Names has one more slot so the last row can also store the floor above it.
                Common.Height_Level = new double[RowList.Count + Common.Idx1];
                Common.Level_Names = new string[RowList.Count + Common.Idx2];
                Common.Fugo_SCC = new string[NameList.Count];

                //階高さと気準名称を階層分取得
                double buffHeight, buffLevel;

                for (int i = 0; i < RowList.Count; i++)
                {
                    buffHeight = 0;
                    buffLevel = 0;

                    //下階気準がなければ、3000mmにしておく
                    if (RowList[i].Level1 < Common.Idx1)
                    {
                        // Heights are elevation differences multiplied by 1000. A row whose Level1
                        // is below Idx1 gets a fixed 3000. A row whose Level1 exceeds LVList.Count
                        // - Idx1 uses the gap between the last two levels. Any other row uses the
                        // gap between LVList[Level1 - Idx1] and LVList[Level1]. Example:
                        // elevations 3.0 and 6.5 give 3500 before rounding.
                        buffHeight = 0;
                        buffLevel = 3000;
                    }

                    //上階気準がなければ、最上階とその下階との差
                    else if (RowList[i].Level1 > LVList.Count - Common.Idx1)
                    {
                        buffHeight = LVList[LVList.Count - Common.Idx2].Elevation * 1000;
                        buffLevel = LVList[LVList.Count - Common.Idx1].Elevation * 1000;
                    }

                    //通常なら
                    else
                    {
                        buffHeight = LVList[RowList[i].Level1 - Common.Idx1].Elevation * 1000;
                        buffLevel = LVList[RowList[i].Level1].Elevation * 1000;
                    }
                    // The difference goes through ToHalfAdjust with 3 and is stored at i + Idx1,
                    // so Height_Level lines up with the sheet rows.
                    Common.Height_Level[i + Common.Idx1] = Common.ToHalfAdjust(buffLevel - buffHeight, 3);
                    Common.Level_Names[i + Common.Idx1] = LVList[RowList[i].Level1 - Common.Idx1].Name;

                    //最終行は上階の気準名称も記憶する
                    if (i == RowList.Count - Common.Idx1)
                    {
                        // The last row also records the name of the floor above it when LVList has
                        // one, and an empty string when Level1 is already at or past the end.
                        if (RowList[i].Level1 < LVList.Count)
                        {
                            Common.Level_Names[i + Common.Idx2] = LVList[RowList[i].Level1].Name;
                        }
                        else
                        {
                            Common.Level_Names[i + Common.Idx2] = "";
                        }
                    }
                }
            }
            else if (category == Texts.Category_RCSS)
            {
                Common.Fugo_RCSS = new string[NameList.Count];
                Common.IsSRCList_RCSS = new bool[RowList.Count + Common.Idx1, NameList.Count];
                Common.FloorNameList_RCSS = new string[RowList.Count + Common.Idx1];
            }

            //部材情報の格納先を未設定で初期化する
            for (int i = RowList.Count; i > Common.Idx0; i--)
            {
                for (int j = 0; j < NameList.Count; j++)
                {
                    // Cells in rows above Idx0 start at -1, meaning no record index. Row Idx0
                    // keeps the default 0.
                    DrawList_InfoInd[i, j] = -1;
                }
            }

            //進捗ダイアログ：設定
            Common.SetGuage("部材情報整理中", newInfo.Count);

            // Rows are filled from index RowList.Count down to Idx0 + 1; within a row they go
            // column by column, scanning newInfo in order. Because row indices run downward,
            // per-column names such as Fugo_CCC[j] end up holding the value from the lowest-index
            // row that had a named record in that column.
            for (int i = RowList.Count; i > Common.Idx0; i--)
            {
                for (int j = 0; j < NameList.Count; j++)
                {
                    for (int k = 0; k < newInfo.Count; k++)
                    {
                        // Foundation categories skip the floor test entirely. The others require
                        // the record's range to contain the row's range, and the row to have both
                        // floor names.
                        if (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_BBB || category == Texts.Category_SBB || category == Texts.Category_FF1 || category == Texts.Category_FF2
                            || newInfo[k].Level1 <= RowList[i - Common.Idx1].Level1 && RowList[i - Common.Idx1].Level2 <= newInfo[k].Level2
                            && !(RowList[i - Common.Idx1].Kai1 == "" || RowList[i - Common.Idx1].Kai2 == ""))
                        {
                            // A record fits a column when its name equals the column name, or when
                            // it is an empty-named placeholder.
                            if (newInfo[k].Name == NameList[j] || newInfo[k].Name == "")
                            {
                                //進捗ダイアログ：消費処理
                                Common.DecGuage("部材情報整理中 ");

                                //既に情報IDが設定済みの場合は、梁間１フレームのみ許可し、梁通り芯２フレーム目以降は同一部材としてその情報IDを格納させる。
                                if (DrawList[i, j] != (ElementId)null)
                                {
                                    //梁間１フレームのみの符号のため、梁通り芯２フレーム目以降の部材をスキップ。
                                    if (DrawList_InfoInd[i, j] == -1) break;
                                    //梁、通り芯２フレーム目以降のみ　以下処理
                                    Common.Infostruct buff_InfoStuct = newInfo[DrawList_InfoInd[i, j]];
                                    // The first record placed in a cell owns it, and a cell whose
                                    // owner is unnamed (index -1) accepts nothing more. Otherwise
                                    // the next matching record's sID goes into the owner's
                                    // sIDList, which is created on first use, and the owner is
                                    // stored back into newInfo. The break then ends the scan of
                                    // this cell, so later matches for the same cell are not
                                    // reached.
                                    buff_InfoStuct.sIDList ??= [];
                                    buff_InfoStuct.sIDList.Add(newInfo[k].sID);
                                    newInfo[DrawList_InfoInd[i, j]] = buff_InfoStuct;
                                    break;
                                }

                                //未設定の場合に情報を格納する
                                else
                                {
                                    // The first matching record claims the cell with its element
                                    // ID.
                                    DrawList[i, j] = newInfo[k].eID;

                                    //鉄骨柱の記録
                                    if (category == Texts.Category_CCC)
                                    {

                                        // Each category marks its own flag grid from the record.
                                        // CCC and RCSS use IsSRCColumn; the others compare Type
                                        // with Idx401 or Idx460. The foundation categories also
                                        // store the record's name per cell.
                                        if (newInfo[k].IsSRCColumn())
                                        {
                                            //図面化リストにＳＲＣ柱の情報を追加しておく
                                            Common.IsSRCList_CCC[i, j] = true;
                                        }
                                    }

                                    //ＳＲＣ柱の記録
                                    else if (category == Texts.Category_GGG)
                                    {
                                        if (newInfo[k].Type == Common.Idx401) Common.IsSRCList_GGG[i, j] = true;
                                    }
                                    //ＨＥＣＯＳ柱の記録
                                    else if (category == Texts.Category_HECOS)
                                    {
                                        if (newInfo[k].Type == Common.Idx460) Common.IsSRCList_HECOS[i, j] = true;
                                    }
                                    //鉄筋コンクリート造基礎／杭図の符号を記録する
                                    else if (category == Texts.Category_FGG)
                                    {
                                        Common.FugoList_FGG[i, j] = newInfo[k].Name;
                                        if (newInfo[k].Type == Common.Idx401) Common.IsSRCList_FGG[i, j] = true;
                                    }
                                    //鉄骨造基礎／杭図の符号を記録する
                                    else if (category == Texts.Category_FBB)
                                    {
                                        Common.FugoList_FBB[i, j] = newInfo[k].Name;
                                        if (newInfo[k].Type == Common.Idx401) Common.IsSRCList_FBB[i, j] = true;
                                    }
                                    //ＳＲＣ造基礎／杭梁図の符号を記録する
                                    else if (category == Texts.Category_BBB)
                                    {
                                        Common.FugoList_BBB[i, j] = newInfo[k].Name;
                                        if (newInfo[k].Type == Common.Idx401) Common.IsSRCList_BBB[i, j] = true;
                                    }
                                    //鉄筋コンクリート造のＲＣ壁図のＳＲＣ柱を記録する
                                    else if (category == Texts.Category_RCSS)
                                    {
                                        if (newInfo[k].IsSRCColumn()) Common.IsSRCList_RCSS[i, j] = true;
                                    }

                                    // Only named records store their index. A placeholder leaves
                                    // -1, so the cell points to no record.
                                    if (newInfo[k].Name != "")
                                    {
                                        DrawList_InfoInd[i, j] = k;
                                    }
                                    else
                                    {
                                        DrawList_InfoInd[i, j] = -1;
                                    }

                                    //略称一覧表を出力する場合の符号を記録する
                                    if (category == Texts.Category_CCC)
                                    {
                                        // Floor names for the sheet row come from whichever record
                                        // was placed last in that row. The per-column name is
                                        // updated only by named records, so a placeholder never
                                        // blanks out a name.
                                        SheetRowInfo[i].floorName1 = newInfo[k].Kai1;
                                        SheetRowInfo[i].floorName2 = newInfo[k].Kai2;
                                        if (newInfo[k].Name != "")
                                        {
                                            Common.Fugo_CCC[j] = newInfo[k].Name;
                                        }
                                    }

                                    //ＳＲＣ柱略称表を出力する場合の符号を記録する
                                    else if (category == Texts.Category_GGG)
                                    {
                                        SheetRowInfo[i].floorName1 = newInfo[k].Kai1;
                                        SheetRowInfo[i].floorName2 = newInfo[k].Kai2;
                                        if (newInfo[k].Name != "")
                                        {
                                            Common.Fugo_GGG[j] = newInfo[k].Name;
                                        }
                                    }
                                    //ＨＥＣＯＳ柱略称表を出力する場合の符号を記録する
                                    else if (category == Texts.Category_HECOS)
                                    {
                                        SheetRowInfo[i].floorName1 = newInfo[k].Kai1;
                                        SheetRowInfo[i].floorName2 = newInfo[k].Kai2;
                                        if (newInfo[k].Name != "")
                                        {
                                            Common.Fugo_HECOS[j] = newInfo[k].Name;
                                        }
                                    }
                                    //鉄骨造のＳＧ図、ＳＣ図を出力する場合の符号を記録する
                                    else if (category == Texts.Category_SGG)
                                    {
                                        SheetRowInfo[i].floorName1 = newInfo[k].Kai1;
                                        SheetRowInfo[i].floorName2 = newInfo[k].Kai2;
                                        if (newInfo[k].Name != "")
                                        {
                                            //符号は鉄骨梁がなければ、スラブ斜線でしか使われないため、梁がない場合にも更新させていく
                                            Common.Fugo_SGG[j] = newInfo[k].Name;
                                            // Type and the side plate flag follow the same rule as
                                            // the name, so all three per-column values come from
                                            // the same record.
                                            Common.Type_SGG[j] = newInfo[k].Type;
                                            Common.SGG_HaveSidePL[j] = (newInfo[k].HaveSidePL_S || newInfo[k].HaveSidePL_E);
                                        }
                                    }
                                    //鉄骨造のＳＢ図を出力する場合の符号を記録する
                                    //ＳＢ図は符号で梁断面を取得しているため、符号がなければ、Type情報を管理しても意味なし
                                    else if (category == Texts.Category_SBB)
                                    {
                                        if (newInfo[k].Name != "")
                                        {
                                            Common.Type_SBB[j] = newInfo[k].Type;
                                        }
                                    }
                                    //鉄骨造の柱図を出力する場合の符号を記録する
                                    else if (category == Texts.Category_SCC)
                                    {
                                        if (newInfo[k].Name != "")
                                        {
                                            Common.Type_SCC[j] = newInfo[k].Type;
                                        }
                                    }
                                    //鉄筋コンクリート造のＲＣ壁図を出力する場合の符号を記録する
                                    else if (category == Texts.Category_RCSS)
                                    {
                                        SheetRowInfo[i].floorName1 = newInfo[k].Kai1;
                                        SheetRowInfo[i].floorName2 = newInfo[k].Kai2;
                                        if (newInfo[k].Name != "") Common.Fugo_RCSS[j] = newInfo[k].Name;
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// 気準名称の情報を分析する
        /// </summary>
        /// <param name="clm">上階気準と下階気準を設定する部材情報</param>
        /// <param name="symbol">部材図の場合に使用</param>
        private static void DevideFloorString(ref Common.Infostruct clm, FamilySymbol symbol)
        {
            //分割文字は"."
            string buffString = "";

            //数値は自動で前ゼロ設定だが、文字列は自動で入らないので、仕方なくパラメータを検索して軸組図の気準名称を取得する
            Parameter param;

            //上階気準パラメータを探す。
            for (int i = 0; i < Common.FamilySetting_Common.Kai1.Count; i++)
            {
                // Parameter names are tried in the configured order, and the first one present on
                // the symbol wins even if its value is empty. If none is present, clm.Kai1 keeps
                // its value.
                param = symbol.LookupParameter(Common.FamilySetting_Common.Kai1[i]);
                if (param != null)
                {
                    // AsString can return null for a non-string or unset parameter, so an
                    // empty string is passed to ConvKaiName instead.
                    buffString = param.AsString() ?? "";
                    clm.Kai1 = ConvKaiName(buffString);
                    break;
                }
            }

            //下階気準パラメータを探す
            for (int i = 0; i < Common.FamilySetting_Common.Kai2.Count; i++)
            {
                // The lower floor follows the same first-match rule, independently of whether the
                // upper one was found.
                param = symbol.LookupParameter(Common.FamilySetting_Common.Kai2[i]);
                if (param != null)
                {
                    buffString = param.AsString() ?? "";
                    clm.Kai2 = ConvKaiName(buffString);
                    break;
                }
            }
        }

        /// <summary>
        /// 部材の上階気準と下階気準を設定する
        /// </summary>
        /// <param name="infostruct"></param>
        /// <param name="instance"></param>
        internal static void SetKai(ref Common.Infostruct infostruct, FamilyInstance instance)
        {
            //Kai1, Kai2の片方しか取得できなければ、もう一方に合わせる。両方なければレベルから取得。
            bool check1 = true, check2 = true;
            // A name counts as missing when it is null or empty.
            if (infostruct.Kai1 == null || infostruct.Kai1 == "")
            {
                check1 = false;
            }

            if (infostruct.Kai2 == null || infostruct.Kai2 == "")
            {
                check2 = false;
            }

            // When exactly one name is present it is copied to the other, and the method returns.
            // When both are present nothing changes.
            if (!check1 && check2)
            {
                infostruct.Kai1 = infostruct.Kai2;
                return;
            }
            else if (check1 && !check2)
            {
                infostruct.Kai2 = infostruct.Kai1;
                return;
            }
            else if (!check1 && !check2)
            {
                // With both names missing, KaiInd stays -1 unless a matching LV_Origin entry is
                // found. In that case both names become that entry's name; otherwise they stay
                // missing.
                int KaiInd = -1;

                //レベルから求める　（ビュー基準レベルではなく、配置対象のレベルから取得できるか？）
                FamilyInstance _instance = instance;
                ElementId levelID = null;
                bool isNull = false;
                levelID = _instance.LevelId;

                // isNull is true when the instance's LevelId value differs from Idx_1, and that ID
                // is then looked up in LV_Origin. Otherwise the instance's parameters are searched
                // for one with the literal name below, and its element ID is looked up instead.
                if (levelID.Value != Common.Idx_1)
                {
                    isNull = true;
                }

                if (isNull)
                {
                    for (int i = 0; i < Common.LV_Origin.Count; i++)
                    {
                        if (levelID == Common.LV_Origin[i].eID)
                        {
                            KaiInd = i;
                            break;
                        }
                    }
                }
                //パラメータより取得処理有？
                else
                {
                    foreach (Parameter param in instance.Parameters)
                    {
                        if (param.Definition.Name == "参照レベル")
                        {
                            for (int i = 0; i < Common.LV_Origin.Count; i++)
                            {
                                if (param.AsElementId() == Common.LV_Origin[i].eID)
                                {
                                    KaiInd = i;
                                    break;
                                }
                            }
                        }

                        // The parameter loop stops as soon as any parameter has produced a match.
                        if (KaiInd >= 0)
                        {
                            break;
                        }
                    }
                }

                if (KaiInd >= 0)
                {
                    infostruct.Kai1 = Common.LV_Origin[KaiInd].Name;
                    infostruct.Kai2 = Common.LV_Origin[KaiInd].Name;
                }
            }
        }


        /// <summary>
        /// Revitファミリから存在する通り芯略称リストを作成する
        /// </summary>
        /// <param name="name"></param>
        /// <param name="namelist1"></param>
        /// <param name="namelist2"></param>
        /// <param name="namelist3"></param>
        /// <returns></returns>
        internal static bool SetNameList(string name, List<string> namelist1, List<string> namelist2, List<string> namelist3)
        {
            // Names are bucketed by prefix, tested in this order: G goes to namelist1, CG to
            // namelist2, any other C to namelist2 only when OptionFlag3 is on, and everything else
            // to namelist3. The result is true when the name was added and false when its bucket
            // already held it. Example: C3 goes to namelist2 with the option on and to namelist3
            // without it.
            if (name.StartsWith("G"))           //Ｇから始まる
            {
                if (!namelist1.Contains(name))
                {
                    namelist1.Add(name);
                }
                else
                {
                    return false;
                }
            }
            else if (name.StartsWith("CG"))         //ＣＧから始まる
            {
                if (!namelist2.Contains(name))
                {
                    namelist2.Add(name);
                }
                else
                {
                    return false;
                }
            }
            else if (SCNPData.OptionFlag3 && name.StartsWith("C"))     //Ｏ２対応オプション有り、Cから始まる
            {
                if (!namelist2.Contains(name))
                {
                    namelist2.Add(name);
                }
                else
                {
                    return false;
                }
            }
            else
            {
                if (!namelist3.Contains(name))
                {
                    namelist3.Add(name);
                }
                else
                {
                    return false;
                }
            }
            return true;
        }

        /// <summary>
        /// 階差符号用図面内通り芯略称リストのソートを行う
        /// </summary>
        /// <param name="namelist"></param>
        internal static void SortNameList(List<string> namelist)
        {
            // An empty list returns at once, since the merge below starts from namelist[0].
            if (namelist.Count == 0)
            {
                return;
            }

            List<string> buff = [];
            List<string> ali = [], nume = [];
            List<int> sort = [], asort = [];

            //文字列を数値だけ、アルファベットだけに分解し別リストに記憶する
            for (int i = 0; i < namelist.Count; i++)
            {
                // Each name is split into its leading non-digit prefix and its first run of
                // digits; characters after that run are ignored. For A12B3 the prefix is A and the
                // number is 12.
                string buff1 = "";
                string buff2 = "";
                bool digitSeen = false;
                int res = 0;

                var chars = namelist[i].ToCharArray();
                for (int j = 0; j < chars.Length; j++)
                {
                    if (chars[j] >= '0' && chars[j] <= '9')
                    {
                        buff1 += chars[j];
                        digitSeen = true;
                    }
                    else
                    {
                        if (digitSeen)
                        {
                            break;
                        }
                        buff2 += chars[j];
                    }
                }

                // TryParse leaves res at 0 when there are no digits or the run does not fit an
                // int, so such names sort as 0.
                int.TryParse(buff1, out res);

                sort.Add(res);
                ali.Add(buff2);
            }

            // buff and asort always hold one entry per name processed so far, so positions in
            // asort are also positions in buff. Only consecutive names with the same prefix form a
            // group; groups keep their input order and are not merged.
            buff.Add(namelist[0]);
            asort.Add(sort[0]);
            int groupStart = 0;

            for (int i = 1; i < namelist.Count; i++)
            {
                //異なる文字列の場合は、
                if (ali[i] != ali[i - 1])
                {
                    // A prefix change starts a new group at position i, which limits the backward
                    // scan below.
                    groupStart = i;
                    buff.Add(namelist[i]);
                    asort.Add(sort[i]);
                }
                //同じ文字列の場合は、挿入法でソート
                else
                {
                    bool find = false;
                    int index = 0;
                    //昇順でソートさせていく
                    for (int j = i - 1; j >= groupStart; j--)
                    {
                        // The scan walks backward over the current group only. It stops at the
                        // first value that is less than or equal to the new
                        // one.
                        if (sort[i] >= asort[j])
                        {
                            break;
                        }
                        find = true;
                        index = j;
                    }

                    // find means some earlier value in the group is larger, and index is then the
                    // leftmost such position, so equal numbers keep their input order. Example:
                    // X3, X1, X2, Y1 becomes X1, X2, X3, Y1.
                    if (find)
                    {
                        buff.Insert(index, namelist[i]);
                        asort.Insert(index, sort[i]);
                    }
                    else
                    {
                        buff.Add(namelist[i]);
                        asort.Add(sort[i]);
                    }
                }
            }
            // The caller's list is replaced in place with the sorted result.
            namelist.Clear();
            namelist.AddRange(buff);
        }

        /// <summary>
        /// データ上の気準を分析する
        /// </summary>
        /// <param name="KaiName">気準名</param>
        /// <returns>気準名称</returns>
        internal static string ConvKaiName(string KaiName)
        {
            string KaiName2 = "";
            int num = 0;
            bool isNum = true;

            //O2対応オプション有り、数値無視
            if (SCNPData.OptionFlag3)
            {
                KaiName2 = KaiName;
            }
            //数字の後に"."がある場合は、"."以降を気準名称とする
            else if (KaiName.Contains("."))
            {
                // Only a first dot at a position above Idx0 is considered. Every piece of length
                // Idx1 before it must parse as an integer, otherwise the whole name is returned.
                // When all do and text follows the dot, the text after the dot is returned.
                if (KaiName.IndexOf(".") > Common.Idx0)
                {
                    for (int i = Common.Idx0; i < KaiName.IndexOf("."); i++)
                    {
                        if (!int.TryParse(KaiName.Substring(i, Common.Idx1), out num))
                        {
                            isNum = false;
                            KaiName2 = KaiName;
                            break;
                        }
                    }
                    // If the dot is the last character, KaiName2 keeps its initial empty value and
                    // an empty string is returned.
                    if (isNum && KaiName.IndexOf(".") + Common.Idx1 < KaiName.Length)
                    {
                        KaiName2 = KaiName.Substring(KaiName.IndexOf(".") + Common.Idx1);
                    }
                }
                else
                {
                    KaiName2 = KaiName;
                }
            }
            else
            {
                KaiName2 = KaiName;
            }

            return KaiName2;
        }

        /// <summary>
        /// 軸組図作成用情報をコンクリート、鉄骨の順に並べ替える
        /// </summary>
        /// <param name="buffInfo">柱符号情報リスト</param>
        private static List<Common.Infostruct> SortStructureKind(List<Common.Infostruct> buffInfo)
        {
            List<Common.Infostruct> newInfo = [];

            //コンクリート柱
            for (int i = 0; i < buffInfo.Count; i++)
            {
                // Two passes give a stable split: records that are not steel columns come first in
                // their original order, followed by the steel ones in their original order.
                if (!buffInfo[i].IsSteelColumn())
                {
                    newInfo.Add(buffInfo[i]);
                }
            }

            //鉄骨柱
            for (int i = 0; i < buffInfo.Count; i++)
            {
                if (buffInfo[i].IsSteelColumn())
                {
                    newInfo.Add(buffInfo[i]);
                }
            }
            return newInfo;
        }

        /// <summary>
        /// 古いバージョンのオフセットのレベルパラメータから参照気準を取得する指定になっているため、こちらは使っていないの可能性あり
        /// </summary>
        /// <param name="SRCList"></param>
        /// <param name="instance"></param>
        /// <param name="clm"></param>
        private static void GetKaiNameOP4(IList<ColTypeStruct> SRCList, FamilyInstance instance, ref Common.Infostruct clm)
        {
            //下部レベル及び上部レベル取得のためのパラメータ
            Parameter param;

            string Kai1 = "", Kai2 = "";
            // If SRCList already has an entry with this name and upper floor, the record is left
            // untouched.
            foreach (ColTypeStruct col in SRCList)
            {
                if (col.Fugo == clm.Name && col.Kai1 == clm.Kai1)
                {
                    return;
                }
            }

            //内部名称取得
            param = instance.get_Parameter(BuiltInParameter.FAMILY_BASE_LEVEL_PARAM);
            if (param != null)
            {
                // Both levels are read as display strings from the base and top level parameters
                // and then passed through ConvKaiName. A missing parameter leaves that name empty.
                Kai1 = param.AsValueString();
            }

            param = instance.get_Parameter(BuiltInParameter.FAMILY_TOP_LEVEL_PARAM);
            if (param != null)
            {
                Kai2 = param.AsValueString();
            }

            //気準名称取得
            Kai1 = ConvKaiName(Kai1);
            Kai2 = ConvKaiName(Kai2);

            //上下のレベルが異なる場合は、上部レベルの１つ下の気準とする
            if (Kai1 != Kai2)
            {
                // When base and top differ, the top name is replaced by the LV_Origin entry just
                // before the first entry with that name. It stays unchanged if the name is not
                // found or matches the first entry.
                for (int i = 0; i < Common.LV_Origin.Count; i++)
                {
                    if (Common.LV_Origin[i].Name == Kai2 && i > 0)
                    {
                        Kai2 = Common.LV_Origin[i - 1].Name;
                        break;
                    }
                }
            }
            //構造情報へ格納する
            clm.Kai1 = Kai1;
            clm.Kai2 = Kai2;
        }

        /// <summary>
        /// Revit柱部材ファミリ名から対応する柱図family情報を返す
        /// </summary>
        internal static Common.FamilyType GetColumnFamilyType(string familyName)
        {

            // The family kinds are tried in a fixed order: RC, steel, SRC rectangle, SRC circle.
            // The first result that is not NoType wins. The circle result is returned as is, so
            // NoType comes back when nothing matches.
            Common.FamilyType type = Common.FamilyType.NoType;

            //ＲＣ図
            type = GetColumnFamilyType_RC(familyName);
            if (type != Common.FamilyType.NoType)
            {
                return type;
            }

            //Ｓ図
            type = GetColumnFamilyType_Steel(familyName);
            if (type != Common.FamilyType.NoType)
            {
                return type;
            }

            //ＳＲＣ図四角
            type = GetColumnFamilyType_SRC_Rectangle(familyName);
            if (type != Common.FamilyType.NoType)
            {
                return type;
            }

            //ＳＲＣ図丸
            type = GetColumnFamilyType_SRC_Circle(familyName);
            return type;
        }

        /// <summary>
        /// Revit柱部材ファミリ名からＲＣ柱のファミリ種別を返す
        /// </summary>
        /// <param name="familyName"></param>
        /// <returns></returns>
        internal static Common.FamilyType GetColumnFamilyType_RC(string familyName)
        {
            // The appended extension lets the name match the configured family file names; the
            // change stays local to this method. Matching is exact and case-sensitive, and the
            // square list is checked before the cylinder list.
            familyName += ".rfa";                //ファミリファイル名にする

            //四角のチェック
            for (int i = Common.Idx0; i < Common.FamilySetting_Col_RC_Square.FamilyName.Count; i++)
            {
                //ファミリ名が同じもの
                if (Common.FamilySetting_Col_RC_Square.FamilyName[i] == familyName)
                {
                    return Common.FamilyType.C_RC_Square;
                }
            }

            //丸のチェック
            for (int i = Common.Idx0; i < Common.FamilySetting_Col_RC_Sylinder.FamilyName.Count; i++)
            {
                //ファミリ名が同じもの
                if (Common.FamilySetting_Col_RC_Sylinder.FamilyName[i] == familyName)
                {
                    return Common.FamilyType.C_RC_Sylinder;
                }
            }
            return Common.FamilyType.NoType;
        }



    }
}
