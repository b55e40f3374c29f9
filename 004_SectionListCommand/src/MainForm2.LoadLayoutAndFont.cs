/*
 * Reads drawing settings from text lines of the form "key = value" into shared static state on
 * Common. LoadLayoutSetting walks the lines with one index that every section advances by hand.
 * The layout section creates the LayoutSheet objects and their detail blocks. The later sections
 * (sheet numbers, per-column and per-row extras, flags) then fill values into those blocks in
 * sheet, block, column or row order, so they only have something to fill once the layout section
 * has been read. LoadFontSetting reads text sizes and width coefficients from a Shift_JIS file and
 * falls back to defaults that depend on SCNPData.OptionFlag3. GetTexts and GetText pull out the
 * value after the first '=' of a line.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using SectionListCommand.CS;
using SectionListCommand;
using System.IO;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Clears the DanmenWaku flag on the BRA, BWW, SSS and SLA draw settings. It then touches a
        /// different set of settings depending on SCNPData.OptionFlag3.
        /// </summary>
        void SetDrawSettingDefault()
        {
            Common.DrawSetting_BRA.DanmenWaku = false;
            Common.DrawSetting_BWW.DanmenWaku = false;
            Common.DrawSetting_SSS.DanmenWaku = false;
            Common.DrawSetting_SLA.DanmenWaku = false;
            // With OptionFlag3 only the SBB frame is cleared. Without it, both SCC flags are
            // switched on and the WWW frame is cleared.
            if (SCNPData.OptionFlag3)
            {
                Common.DrawSetting_SBB.DanmenWaku = false;
            }
            else
            {
                Common.DrawSetting_SCC.SugataSCC = true;
                Common.DrawSetting_SCC.SugataSCCWaku = true;
                Common.DrawSetting_WWW.DanmenWaku = false;
            }
        }

        //レイアウト設定
        bool LoadLayoutSetting(string[] LineText)
        {
            // Any exception in the loop, such as indexing past the end of LineText when a count in
            // the file promises more lines than exist, makes the method return false. Sheets
            // already added to Common.LayoutSheets before the failure stay there.
            try
            {
                LayoutSheet LSheet = null;
                List<Common.DetailRowStruct> rlist;
                List<Common.DetailColumnStruct> clist;
                Common.DetailRowStruct RowS;
                Common.DetailColumnStruct ColS;

                Common.SunpouType ZumenPageNoSunpou;
                Common.SunpouType St_Type;
                Common.SunpouType Td_Type;

                string ZumenFrameTypeName;
                string LayoutPageName;
                string SecListTypeName;
                string SecListTableSunpouName;

                bool Layout_Bool;
                bool columnEnabled;

                // Section keys are matched against the start of each line with StartsWith, and the
                // first key that matches decides the branch.
                string Atext = Texts.Category_DrawLayout;
                string Btext = Texts.Category_SectionList;
                string Ctext = Texts.Category_SheetNo;
                string DCtext = Texts.Category_DetailExColumn;
                string DRtext = Texts.Category_DetailExRow;
                string DDA = Texts.Category_DetailDanSGG;
                string DDB = Texts.Category_DetailDisp_SCC;
                string DDC = Texts.Category_DetailType_Instance_Name;
                string DDD = Texts.Category_DetailExColumn_LocationName;
                string DDE = Texts.Category_DetailExColumn_LocationName2;
                string DDF = Texts.Category_DetailHantenFlg;

                // Lsheet_Num is kept from the layout section so that the sheet-number section
                // later reads exactly one line per sheet.
                int Lsheet_Num = 0;
                int Lsheet_Detail_Num = 0;
                int SheetCnt;
                int ColumnCount = 0;
                int DrawRangeRow;
                int DrawRangeColumn;
                int DetailNum;

                //文字列取得用
                string[] data;

                double SecListPageSize_X;
                double SecListPageSize_Y;
                double SecListMoveSize_X;
                double SecListMoveSize_Y;

                int I3;

                // Default value handed to SetDetailSetting_Option for every detail block built
                // here. The DanSGG section below also reuses this variable, resetting it to 0 and
                // leaving it holding the last value it parsed.
                int I_rai = SCNPData.OptionFlag3 ? 4 : 3;

                //LayoutSheets
                Common.LayoutSheets = new List<LayoutSheet>();

                // Each branch reads its own run of lines by incrementing i. Branches that read a
                // run end with i-- so that the loop's own i++ lands on the first line they did not
                // consume.
                for (int i = 0; i < LineText.Length; i++)
                {
                    //レイアウト設定
                    if (LineText[i].StartsWith(Atext))
                    {
                        // The value after '=' on the layout header line holds the number of layout
                        // sheets that follow.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            // If parsing fails, TryParse stores 0, so no sheets are built and the
                            // lines below the header are then scanned as ordinary lines.
                            int.TryParse(data[0], out Lsheet_Num);//レイアウトシート数を保存
                            // Every sheet uses six fixed lines: one skipped line, the draw flag,
                            // the frame type name, the page name, the page-number unit and the
                            // detail block count. Its detail blocks follow those lines.
                            for (int LN = 0; LN < Lsheet_Num; LN++) //レイアウトシート数繰り返し
                            {
                                // This line is stepped over without being read.
                                i++;

                                i++;
                                // Only the exact value "作図する" turns drawing on for the sheet; any
                                // other text, including an empty value, gives false.
                                if (GetText(LineText[i]) == "作図する") Layout_Bool = true;
                                else Layout_Bool = false;

                                i++;
                                ZumenFrameTypeName = GetText(LineText[i]);

                                i++;
                                LayoutPageName = GetText(LineText[i]);

                                i++;
                                // The exact value "長さ" selects millimetre units and anything else
                                // selects Rate. The same rule is used for the two detail unit
                                // lines below.
                                if (GetText(LineText[i]) == "長さ") ZumenPageNoSunpou = Common.SunpouType.mm;
                                else ZumenPageNoSunpou = Common.SunpouType.Rate;

                                //レイアウトシート作成
                                LSheet = new LayoutSheet(LayoutPageName, ZumenFrameTypeName, ZumenPageNoSunpou);
                                // DrawFlag is set after construction because the constructor only
                                // takes the name, frame type and unit.
                                LSheet.DrawFlag = Layout_Bool;

                                //レイアウトシート内詳細ブロック数
                                i++;
                                // Number of detail blocks inside this sheet; a parse failure gives
                                // 0 blocks.
                                int.TryParse(GetText(LineText[i]), out Lsheet_Detail_Num);
                                // Fixed part of each block: type name, table size name, column
                                // count, four sizes, an optional title-frame line, a skipped line,
                                // two unit lines and two range lines. Then a column count with two
                                // lines per column, and a row count with three lines per row.
                                // Example: with a title line, 2 columns and 1 row, a block uses 7
                                // + 1 + 5 + (1 + 4) + (1 + 3) = 22 lines.
                                for (int j = 0; j < Lsheet_Detail_Num; j++)
                                {
                                    #region 断面リスト
                                    // Reset for every block so that a disabled title frame in one
                                    // block does not carry over to the next.
                                    columnEnabled = true;

                                    i++;
                                    SecListTypeName = GetText(LineText[i]);

                                    i++;
                                    SecListTableSunpouName = GetText(LineText[i]);

                                    //列数
                                    i++;
                                    // ColumnCount is stored only when the block has both rows and
                                    // columns. The later row sections use it instead of the real
                                    // column count for the FGG, FBB, BBB and SBB categories.
                                    int.TryParse(GetText(LineText[i]), out ColumnCount);

                                    i++;
                                    // Page size and move size values become 0 when they do not
                                    // parse.
                                    double.TryParse(GetText(LineText[i]), out SecListPageSize_X);
                                    i++;
                                    double.TryParse(GetText(LineText[i]), out SecListPageSize_Y);
                                    i++;
                                    double.TryParse(GetText(LineText[i]), out SecListMoveSize_X);
                                    i++;
                                    double.TryParse(GetText(LineText[i]), out SecListMoveSize_Y);

                                    //断面リストタイトル枠
                                    i++;
                                    // The title-frame line is optional. Its expected prefix
                                    // carries the 1-based block number, so the second block looks
                                    // for "断面リスト2：タイトル枠 = ".
                                    if (LineText[i].StartsWith($"断面リスト{j + 1}：タイトル枠 = "))
                                    {
                                        // Only "作図しない" switches the title frame off; any other
                                        // value keeps it on.
                                        if (GetText(LineText[i]) == "作図しない")
                                        {
                                            columnEnabled = false;
                                        }
                                    }
                                    else
                                    {
                                        // The line is not a title-frame line, so the index steps
                                        // back and the line is read as the next field. The flag
                                        // then comes from the common Title setting instead of the
                                        // file.
                                        i--;
                                        columnEnabled = Common.DrawSetting_Common.Title;
                                    }

                                    //断面リストシート
                                    LSheet.AddDetailSetting(SecListTableSunpouName, SecListTypeName, SecListPageSize_X, SecListPageSize_Y, SecListMoveSize_X, SecListMoveSize_Y, columnEnabled);
                                    #endregion

                                    #region 詳細
                                    // A line that is stepped over without being read.
                                    i++;

                                    //作図単位
                                    i++;
                                    // St_Type and Td_Type are both passed on to SetDetailSetting
                                    // for this block.
                                    if (GetText(LineText[i]) == "長さ") St_Type = Common.SunpouType.mm;
                                    else St_Type = Common.SunpouType.Rate;

                                    //単位換え用
                                    i++;
                                    if (GetText(LineText[i]) == "長さ") Td_Type = Common.SunpouType.mm;
                                    else Td_Type = Common.SunpouType.Rate;

                                    //横列
                                    i++;
                                    // Drawing range counts; 0 when they do not parse.
                                    int.TryParse(GetText(LineText[i]), out DrawRangeRow);

                                    //縦列
                                    i++;
                                    int.TryParse(GetText(LineText[i]), out DrawRangeColumn);

                                    //詳細リスト列取得
                                    clist = new List<Common.DetailColumnStruct>();

                                    i++;
                                    // Number of column entries. Each entry takes a name line and a
                                    // size line.
                                    int.TryParse(GetText(LineText[i]), out DetailNum);
                                    for (int k = 0; k < DetailNum; k++)
                                    {
                                        // Starts each column from default values, so no field
                                        // carries over from the previous column.
                                        ColS = default(Common.DetailColumnStruct);

                                        i++;
                                        ColS.Name = GetText(LineText[i]);

                                        i++;
                                        // A size that does not parse is stored as 0.
                                        double.TryParse(GetText(LineText[i]), out ColS.Sunpou);

                                        // With OptionFlag3, every column starts with the automatic
                                        // level text and "自動" location names. The DetailExColumn
                                        // and location sections may overwrite these later.
                                        if (SCNPData.OptionFlag3)
                                        {
                                            ColS.DanmenKaiNeme = Common.AutoSetKaiString;
                                            ColS.LocationName = "自動";
                                            ColS.LocationName2 = "自動";
                                        }

                                        // Columns are kept in file order. The later column
                                        // sections rely on this order when they assign one line
                                        // per column.
                                        clist.Add(ColS);
                                    }

                                    //詳細リスト行取得
                                    rlist = new List<Common.DetailRowStruct>();

                                    //詳細リスト行情報設定
                                    i++;
                                    // DetailNum is reused here as the number of row entries, each
                                    // three lines long.
                                    int.TryParse(GetText(LineText[i]), out DetailNum);
                                    for (int k = 0; k < DetailNum; k++)
                                    {
                                        RowS = default(Common.DetailRowStruct);

                                        //データ
                                        i++;
                                        // The name lines are read with devideFlg false, so text
                                        // after a comma stays part of the name.
                                        RowS.Name1 = GetText(LineText[i], false);

                                        i++;
                                        RowS.Name2 = GetText(LineText[i], false);

                                        i++;
                                        // A row size that does not parse is stored as 0.
                                        double.TryParse(GetText(LineText[i]), out RowS.Sunpou);

                                        // Without OptionFlag3 the per-column lists of the row are
                                        // left unset at this stage. Only the row sections later in
                                        // the file create them.
                                        if (SCNPData.OptionFlag3)
                                        {
                                            //各ファイル呼び出し部ごとの設定が可能になったため、手前で初期化しておく。
                                            RowS.PositionName1 = new List<string>();
                                            RowS.PositionName2 = new List<string>();
                                            RowS.PositionName3 = new List<string>();
                                            RowS.DanmenCount = new List<int>();
                                            RowS.Type_Instance_Name = new List<string>();
                                            RowS.HantenFlg = new List<bool>();

                                            //3.1.7.4までの設定では、次のデータが未存在(EndOfFile)
                                            if (i + 1 < LineText.Length)
                                            {
                                                // Looks one line ahead and steps back in both
                                                // branches, so i ends where it started. If the last
                                                // row is also the last line of the file, this
                                                // look-ahead is skipped and the lists stay empty.
                                                i++;
                                                // A following "：断面数" line means per-column row data
                                                // comes later in the file, so the lists are left
                                                // empty for those sections to fill.
                                                if (LineText[i].Contains("：断面数"))
                                                {
                                                    // Undo the look-ahead so the next read sees this
                                                    // line again.
                                                    i--;
                                                }
                                                else
                                                {
                                                    //行状詳細作成時
                                                    i--;
                                                    // No per-row section follows, so each list gets one
                                                    // default per column: count 0, empty positions, "自動"
                                                    // and no reversal. Example: 3 columns give 3 entries
                                                    // in each of the six lists.
                                                    for (int l = 0; l < clist.Count; l++)
                                                    {
                                                        RowS.DanmenCount.Add(0);
                                                        RowS.PositionName1.Add("");
                                                        RowS.PositionName2.Add("");
                                                        RowS.PositionName3.Add("");
                                                        RowS.Type_Instance_Name.Add("自動");
                                                        RowS.HantenFlg.Add(false);
                                                    }
                                                }
                                            }
                                        }
                                        // Rows are stored in file order, which the later row
                                        // sections depend on.
                                        rlist.Add(RowS);
                                    }

                                    //レイアウトシートに情報設定
                                    if (rlist.Count > 0 && clist.Count > 0)
                                    {
                                        // The target index is Count - 1, the entry
                                        // AddDetailSetting just appended. When rows or columns are
                                        // empty, that entry keeps only what AddDetailSetting gave
                                        // it.
                                        LSheet.SetDetailSetting(LSheet.DetailSettingList.Count - 1, St_Type, Td_Type, rlist, clist, columnEnabled, 0, 0);
                                        // Stored so that the later row sections can size their
                                        // per-row lists for the FGG, FBB, BBB and SBB categories.
                                        LSheet.SetDetailSetting_ColumnCount(LSheet.DetailSettingList.Count - 1, ColumnCount);
                                        // I_rai is 4 with OptionFlag3 and 3 without, unless a
                                        // DanSGG section read earlier has changed it.
                                        LSheet.SetDetailSetting_Option(LSheet.DetailSettingList.Count - 1, DrawRangeRow, DrawRangeColumn, I_rai, true, true, true, true, Common.TekkotuDanmenSizeH1, Common.TekkotuDanmenSizeH1, Common.TekkotuDanmenSizeH1);
                                    }
                                    #endregion
                                }
                                // The sheet is added only after all its blocks are parsed. A
                                // failure partway through therefore leaves this sheet out of the
                                // list.
                                Common.LayoutSheets.Add(LSheet);
                            }
                        }
                    }
                    else if (LineText[i].StartsWith(Ctext))
                    {
                        // Sheet numbers are read one line per sheet. The first value comes from
                        // this header line itself, and the rest from the lines that follow it.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            // SheetCnt walks Common.LayoutSheets in the same order as LN. If fewer
                            // sheets exist than Lsheet_Num, the index throws and the method
                            // returns false.
                            SheetCnt = 0;
                            for (int LN = 0; LN < Lsheet_Num; LN++)//レイアウトシート数繰り返し
                            {
                                // GetText keeps only the text before the first comma of each line.
                                Common.LayoutSheets[SheetCnt].SheetNo = GetText(LineText[i]);
                                i++;
                                SheetCnt++;
                            }
                            // The loop has already moved one past the last sheet-number line. Step
                            // back so the outer loop's increment lands on it.
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DCtext))
                    {
                        // One line per column is read, starting with this header line, across
                        // every sheet, then every block, then every column in its stored order.
                        // Example: 2 sheets with one block of 3 columns each use 6 lines.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    for (int k = 0; k < Common.LayoutSheets[l].DetailSettingList[j].Column.Count; k++)
                                    {
                                        // Once the lines run out, the remaining columns keep the
                                        // values they already had.
                                        if (i < LineText.Length)
                                        {
                                            // The struct is copied into the local variable, so the
                                            // write-back below is what changes the stored column.
                                            ColS = Common.LayoutSheets[l].DetailSettingList[j].Column[k];
                                            ColS.DanmenKaiNeme = GetText(LineText[i]);
                                            // "最下階断面" is stored as the shared automatic level text
                                            // rather than as literal text.
                                            if (ColS.DanmenKaiNeme == "最下階断面")
                                            {
                                                ColS.DanmenKaiNeme = Common.AutoSetKaiString;
                                            }
                                            i++;
                                            Common.LayoutSheets[l].DetailSettingList[j].Column[k] = ColS;
                                        }
                                    }
                                }
                            }
                            // Step back so that the outer loop's increment lands on the first line
                            // after the last one consumed.
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DRtext))
                    {
                        // For every row of every block, reads one group of four lines per entry: a
                        // section count and three position names. The entry count is ColumnCount
                        // for the FGG, FBB, BBB and SBB categories, and the real number of columns
                        // otherwise.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    for (int k = 0; k < Common.LayoutSheets[l].DetailSettingList[j].Row.Count; k++)
                                    {
                                        // The row struct is copied out, rebuilt and written back
                                        // at the end of the inner loop.
                                        RowS = Common.LayoutSheets[l].DetailSettingList[j].Row[k];
                                        var category = Common.LayoutSheets[l].DetailSettingList[j].Category;

                                        //各ファイル呼び出し部ごとの設定が可能になったため、手前で初期化しておく。
                                        RowS.PositionName1 = new List<string>();
                                        RowS.PositionName2 = new List<string>();
                                        RowS.PositionName3 = new List<string>();
                                        RowS.DanmenCount = new List<int>();

                                        if (i < LineText.Length)
                                        {
                                            int _a = 0;
                                            int _b;
                                            // Example: a category outside this set with 3 columns
                                            // and 2 rows uses 2 × 3 × 4 = 24 lines. A block in the
                                            // set with ColumnCount 5 uses 5 groups per row
                                            // whatever its column list holds.
                                            if (category == Texts.Category_FGG ||
                                                category == Texts.Category_FBB ||
                                                category == Texts.Category_BBB ||
                                                category == Texts.Category_SBB
                                                )
                                            {
                                                _b = Common.LayoutSheets[l].DetailSettingList[j].ColumnCount;
                                            }
                                            else
                                            {
                                                _b = Common.LayoutSheets[l].DetailSettingList[j].Column.Count();
                                            }

                                            // Only the check before this loop looks at the end of
                                            // the array. Running out of lines inside the loop
                                            // throws, and the method returns false.
                                            for (int _c = 0; _c < _b; _c++)
                                            {
                                                // A count that does not parse is added as 0, so the
                                                // list keeps one entry per group.
                                                int.TryParse(GetText(LineText[i]), out _a);
                                                RowS.DanmenCount.Add(_a);
                                                i++;
                                                RowS.PositionName1.Add(GetText(LineText[i]));
                                                i++;
                                                RowS.PositionName2.Add(GetText(LineText[i]));
                                                i++;
                                                RowS.PositionName3.Add(GetText(LineText[i]));
                                                i++;
                                            }
                                        }
                                        // Stores the rebuilt row struct back into the row list.
                                        Common.LayoutSheets[l].DetailSettingList[j].Row[k] = RowS;
                                    }
                                }
                            }
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DDA))
                    {
                        // I_rai is cleared here and then reused as the parse target. It ends
                        // holding the last value read, which any later layout section would pick
                        // up.
                        I_rai = 0;

                        // One line per detail block, in sheet and then block order, starting with
                        // this header line.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    if (i < LineText.Length)
                                    {
                                        // The detail struct is copied, its DanSGG set, and the
                                        // copy stored back into the list.
                                        Common.DetailSettingStruct DS = Common.LayoutSheets[l].DetailSettingList[j];
                                        int.TryParse(GetText(LineText[i]), out I_rai);
                                        DS.DanSGG = I_rai;
                                        Common.LayoutSheets[l].DetailSettingList[j] = DS;
                                        i++;
                                    }
                                }
                            }
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DDB))
                    {
                        // Seven lines per detail block: four draw flags compared against "作図する",
                        // then three integer heights.
                        data = GetTexts(LineText[i]);
                        I3 = 0;
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    // The end-of-data check runs only once per block. If a block's
                                    // seven lines run past the end, the index throws and the
                                    // method returns false.
                                    if (i < LineText.Length)
                                    {
                                        Common.DetailSettingStruct DS = Common.LayoutSheets[l].DetailSettingList[j];

                                        if (GetText(LineText[i]) == "作図する") Layout_Bool = true;
                                        else Layout_Bool = false;
                                        DS.SugataSCC = Layout_Bool;

                                        i++;
                                        if (GetText(LineText[i]) == "作図する") Layout_Bool = true;
                                        else Layout_Bool = false;
                                        DS.BottomSCC = Layout_Bool;

                                        i++;
                                        if (GetText(LineText[i]) == "作図する") Layout_Bool = true;
                                        else Layout_Bool = false;
                                        DS.BPLTopSCC = Layout_Bool;

                                        i++;
                                        if (GetText(LineText[i]) == "作図する") Layout_Bool = true;
                                        else Layout_Bool = false;
                                        DS.BPLBottomSCC = Layout_Bool;

                                        i++;
                                        // Heights that do not parse are stored as 0.
                                        int.TryParse(GetText(LineText[i]), out I3);
                                        DS.H_Bottom = I3;
                                        i++;
                                        int.TryParse(GetText(LineText[i]), out I3);
                                        DS.H_BPL_T = I3;
                                        i++;
                                        int.TryParse(GetText(LineText[i]), out I3);
                                        DS.H_BPL_B = I3;
                                        i++;

                                        // Without OptionFlag3, SugataSCC is forced on after
                                        // reading, whatever the file says.
                                        if (!SCNPData.OptionFlag3)
                                        {
                                            //基礎用は除く
                                            DS.SugataSCC = true;
                                        }

                                        Common.LayoutSheets[l].DetailSettingList[j] = DS;
                                    }
                                }
                            }
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DDC))
                    {
                        // For every row, reads one type or instance name line per entry. The entry
                        // count is chosen by category in the same way as in the section-count
                        // rows.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    for (int k = 0; k < Common.LayoutSheets[l].DetailSettingList[j].Row.Count; k++)
                                    {
                                        RowS = Common.LayoutSheets[l].DetailSettingList[j].Row[k];

                                        var category = Common.LayoutSheets[l].DetailSettingList[j].Category;

                                        //各ファイル呼び出し部ごとの設定が可能になったため、手前で初期化しておく。
                                        RowS.Type_Instance_Name = new List<string>();

                                        if (i < LineText.Length)
                                        {
                                            int _a;
                                            if (category == Texts.Category_FGG ||
                                                category == Texts.Category_FBB ||
                                                category == Texts.Category_BBB ||
                                                category == Texts.Category_SBB
                                                )
                                            {
                                                _a = Common.LayoutSheets[l].DetailSettingList[j].ColumnCount;
                                            }
                                            else
                                            {
                                                _a = Common.LayoutSheets[l].DetailSettingList[j].Column.Count();
                                            }

                                            for (int _b = 0; _b < _a; _b++)
                                            {
                                                // Names are read with comma splitting, so only the
                                                // text before the first comma is kept.
                                                RowS.Type_Instance_Name.Add(GetText(LineText[i]));
                                                i++;
                                            }
                                        }
                                        Common.LayoutSheets[l].DetailSettingList[j].Row[k] = RowS;
                                    }
                                }
                            }
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DDD))
                    {
                        // One line per column, in the same sheet, block and column order as the
                        // DetailExColumn section, filling LocationName.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    for (int k = 0; k < Common.LayoutSheets[l].DetailSettingList[j].Column.Count; k++)
                                    {
                                        if (i < LineText.Length)
                                        {
                                            ColS = Common.LayoutSheets[l].DetailSettingList[j].Column[k];
                                            ColS.LocationName = GetText(LineText[i]);
                                            i++;
                                            Common.LayoutSheets[l].DetailSettingList[j].Column[k] = ColS;
                                        }
                                    }
                                }
                            }
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DDE))
                    {
                        // The same walk as the previous section, filling LocationName2 instead.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    for (int k = 0; k < Common.LayoutSheets[l].DetailSettingList[j].Column.Count; k++)
                                    {
                                        if (i < LineText.Length)
                                        {
                                            ColS = Common.LayoutSheets[l].DetailSettingList[j].Column[k];
                                            ColS.LocationName2 = GetText(LineText[i]);
                                            i++;
                                            Common.LayoutSheets[l].DetailSettingList[j].Column[k] = ColS;
                                        }
                                    }
                                }
                            }
                            i--;
                        }
                    }
                    else if (LineText[i].StartsWith(DDF))
                    {
                        // For every row, reads one reversal flag line per entry, with the entry
                        // count chosen by category as above.
                        data = GetTexts(LineText[i]);
                        if (data.Length > 0)
                        {
                            for (int l = 0; l < Common.LayoutSheets.Count; l++)
                            {
                                for (int j = 0; j < Common.LayoutSheets[l].DetailSettingList.Count; j++)
                                {
                                    for (int k = 0; k < Common.LayoutSheets[l].DetailSettingList[j].Row.Count; k++)
                                    {
                                        RowS = Common.LayoutSheets[l].DetailSettingList[j].Row[k];
                                        var category = Common.LayoutSheets[l].DetailSettingList[j].Category;

                                        //各ファイル呼び出し部ごとの設定が可能になったため、手前で初期化しておく。
                                        RowS.HantenFlg = new List<bool>();

                                        if (i < LineText.Length)
                                        {
                                            bool _a = false;
                                            int _b;
                                            if (category == Texts.Category_FGG ||
                                                category == Texts.Category_FBB ||
                                                category == Texts.Category_BBB ||
                                                category == Texts.Category_SBB
                                                )
                                            {
                                                _b = Common.LayoutSheets[l].DetailSettingList[j].ColumnCount;
                                            }
                                            else
                                            {
                                                _b = Common.LayoutSheets[l].DetailSettingList[j].Column.Count();
                                            }

                                            for (int _c = 0; _c < _b; _c++)
                                            {
                                                // Only the exact value "する" gives true; any other
                                                // text gives false.
                                                if (GetText(LineText[i]) == "する")
                                                {
                                                    _a = true;
                                                }
                                                else
                                                {
                                                    _a = false;
                                                }
                                                RowS.HantenFlg.Add(_a);
                                                i++;
                                            }
                                        }
                                        Common.LayoutSheets[l].DetailSettingList[j].Row[k] = RowS;
                                    }
                                }
                            }
                            i--;
                        }
                    }
                }
            }
            catch
            {
                // Swallows the exception and reports failure through the return value.
                return false;
            }
            return true;
        }

        //文字情報
        void LoadFontSetting(string FilePath)
        {
            //文字情報
            try
            {
                //デフォルトはShiftJIS
                if (System.IO.File.Exists(FilePath))
                {
                    // Registers the code-page encodings so that GetEncoding("Shift_JIS") can
                    // resolve on runtimes that do not include them by default.
                    System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance);
                    // Lines are split on '\n' only. The '\r' left on each line is removed later by
                    // GetText.
                    string[] LineText = System.IO.File.ReadAllText(FilePath, System.Text.Encoding.GetEncoding("Shift_JIS")).Split('\n');

                    // Keys are found with Contains, and the first matching branch wins for each
                    // line. Fields whose keys are absent keep whatever value they held before the
                    // call.
                    for (int i = 0; i < LineText.Length; i++)
                    {
                        if (LineText[i].Contains("文字サイズ1"))
                        {
                            // TryParse writes 0 when a value does not parse. The zero checks below
                            // then replace that 0 with a default.
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_15);
                        }
                        else if (LineText[i].Contains("文字サイズ2"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_2);
                        }
                        else if (LineText[i].Contains("文字サイズ3A"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_3);
                        }
                        else if (LineText[i].Contains("文字サイズ3B"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_32);
                        }
                        else if (LineText[i].Contains("文字サイズ4"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_4);
                        }
                        else if (LineText[i].Contains("文字サイズ_45"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_45);
                        }
                        else if (LineText[i].Contains("文字サイズ5"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_5);
                        }
                        else if (LineText[i].Contains("文字サイズ6"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_6);
                        }
                        else if (LineText[i].Contains("文字サイズ8"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.Tsize_8);
                        }
                        else if (LineText[i].Contains("幅係数1"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_15);
                        }
                        else if (LineText[i].Contains("幅係数2"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_2);
                        }
                        else if (LineText[i].Contains("幅係数3A"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_3);
                        }
                        else if (LineText[i].Contains("幅係数3B"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_32);
                        }
                        else if (LineText[i].Contains("幅係数4"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_4);
                        }
                        else if (LineText[i].Contains("幅係数_45"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_45);
                        }
                        else if (LineText[i].Contains("幅係数5"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_5);
                        }
                        else if (LineText[i].Contains("幅係数6"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_6);
                        }
                        else if (LineText[i].Contains("幅係数8"))
                        {
                            double.TryParse(GetText(LineText[i]), out Common.HabaKeisuu1_8);
                        }
                    }

                    // After reading, each field that is still 0 gets a default. With OptionFlag3,
                    // sizes 3A and 3B fall back to 3, size 4 to 4 and every width coefficient to
                    // 1. The other sizes use their _Def constants.
                    if (SCNPData.OptionFlag3)
                    {
                        double _a = 3;
                        double _b = 4;
                        double _c = 1;

                        if (Common.Tsize_15 == 0)
                        {
                            Common.Tsize_15 = Common.Tsize_15_Def;
                        }
                        if (Common.Tsize_2 == 0)
                        {
                            Common.Tsize_2 = Common.Tsize_2_Def;
                        }
                        if (Common.Tsize_3 == 0)
                        {
                            Common.Tsize_3 = _a;
                        }
                        if (Common.Tsize_32 == 0)
                        {
                            Common.Tsize_32 = _a;
                        }
                        if (Common.Tsize_4 == 0)
                        {
                            Common.Tsize_4 = _b;
                        }
                        if (Common.Tsize_45 == 0)
                        {
                            Common.Tsize_45 = Common.Tsize_45_Def;
                        }
                        if (Common.Tsize_5 == 0)
                        {
                            Common.Tsize_5 = Common.Tsize_5_Def;
                        }
                        if (Common.Tsize_6 == 0)
                        {
                            Common.Tsize_6 = Common.Tsize_6_Def;
                        }
                        if (Common.Tsize_8 == 0)
                        {
                            Common.Tsize_8 = Common.Tsize_8_Def;
                        }
                        if (Common.HabaKeisuu1_15 == 0)
                        {
                            Common.HabaKeisuu1_15 = _c;
                        }
                        if (Common.HabaKeisuu1_2 == 0)
                        {
                            Common.HabaKeisuu1_2 = _c;
                        }
                        if (Common.HabaKeisuu1_3 == 0)
                        {
                            Common.HabaKeisuu1_3 = _c;
                        }
                        if (Common.HabaKeisuu1_32 == 0)
                        {
                            Common.HabaKeisuu1_32 = _c;
                        }
                        if (Common.HabaKeisuu1_4 == 0)
                        {
                            Common.HabaKeisuu1_4 = _c;
                        }
                        if (Common.HabaKeisuu1_45 == 0)
                        {
                            Common.HabaKeisuu1_45 = _c;
                        }
                        if (Common.HabaKeisuu1_5 == 0)
                        {
                            Common.HabaKeisuu1_5 = _c;
                        }
                        if (Common.HabaKeisuu1_6 == 0)
                        {
                            Common.HabaKeisuu1_6 = _c;
                        }
                        if (Common.HabaKeisuu1_8 == 0)
                        {
                            Common.HabaKeisuu1_8 = _c;
                        }
                    }
                    else
                    {
                        // Without OptionFlag3, each zero field falls back to its own _Def
                        // constant.
                        if (Common.Tsize_15 == 0)
                        {
                            Common.Tsize_15 = Common.Tsize_15_Def;
                        }
                        if (Common.Tsize_2 == 0)
                        {
                            Common.Tsize_2 = Common.Tsize_2_Def;
                        }
                        if (Common.Tsize_3 == 0)
                        {
                            Common.Tsize_3 = Common.Tsize_3_Def;
                        }
                        if (Common.Tsize_32 == 0)
                        {
                            Common.Tsize_32 = Common.Tsize_32_Def;
                        }
                        if (Common.Tsize_4 == 0)
                        {
                            Common.Tsize_4 = Common.Tsize_4_Def;
                        }
                        if (Common.Tsize_45 == 0)
                        {
                            Common.Tsize_45 = Common.Tsize_45_Def;
                        }
                        if (Common.Tsize_5 == 0)
                        {
                            Common.Tsize_5 = Common.Tsize_5_Def;
                        }
                        if (Common.Tsize_6 == 0)
                        {
                            Common.Tsize_6 = Common.Tsize_6_Def;
                        }
                        if (Common.Tsize_8 == 0)
                        {
                            Common.Tsize_8 = Common.Tsize_8_Def;
                        }
                        if (Common.HabaKeisuu1_15 == 0)
                        {
                            Common.HabaKeisuu1_15 = Common.HabaKeisuu1_15_Def;
                        }
                        if (Common.HabaKeisuu1_2 == 0)
                        {
                            Common.HabaKeisuu1_2 = Common.HabaKeisuu1_2_Def;
                        }
                        if (Common.HabaKeisuu1_3 == 0)
                        {
                            Common.HabaKeisuu1_3 = Common.HabaKeisuu1_3_Def;
                        }
                        if (Common.HabaKeisuu1_32 == 0)
                        {
                            Common.HabaKeisuu1_32 = Common.HabaKeisuu1_32_Def;
                        }
                        if (Common.HabaKeisuu1_4 == 0)
                        {
                            Common.HabaKeisuu1_4 = Common.HabaKeisuu1_4_Def;
                        }
                        if (Common.HabaKeisuu1_45 == 0)
                        {
                            Common.HabaKeisuu1_45 = Common.HabaKeisuu1_45_Def;
                        }
                        if (Common.HabaKeisuu1_5 == 0)
                        {
                            Common.HabaKeisuu1_5 = Common.HabaKeisuu1_5_Def;
                        }
                        if (Common.HabaKeisuu1_6 == 0)
                        {
                            Common.HabaKeisuu1_6 = Common.HabaKeisuu1_6_Def;
                        }
                        if (Common.HabaKeisuu1_8 == 0)
                        {
                            Common.HabaKeisuu1_8 = Common.HabaKeisuu1_8_Def;
                        }
                    }
                }
                else
                {
                    // With no file, every field is overwritten with its default, not just the zero
                    // ones. The values chosen follow the same OptionFlag3 split as above.
                    if (SCNPData.OptionFlag3)
                    {
                        double _a = 3;
                        double _b = 4;
                        double _c = 1;

                        Common.Tsize_15 = Common.Tsize_15_Def;
                        Common.Tsize_2 = Common.Tsize_2_Def;
                        Common.Tsize_3 = _a;
                        Common.Tsize_32 = _a;
                        Common.Tsize_4 = _b;
                        Common.Tsize_45 = Common.Tsize_45_Def;
                        Common.Tsize_5 = Common.Tsize_5_Def;
                        Common.Tsize_6 = Common.Tsize_6_Def;
                        Common.Tsize_8 = Common.Tsize_8_Def;
                        Common.HabaKeisuu1_15 = _c;
                        Common.HabaKeisuu1_2 = _c;
                        Common.HabaKeisuu1_3 = _c;
                        Common.HabaKeisuu1_32 = _c;
                        Common.HabaKeisuu1_4 = _c;
                        Common.HabaKeisuu1_45 = _c;
                        Common.HabaKeisuu1_5 = _c;
                        Common.HabaKeisuu1_6 = _c;
                        Common.HabaKeisuu1_8 = _c;
                    }
                    else
                    {
                        Common.Tsize_15 = Common.Tsize_15_Def;
                        Common.Tsize_2 = Common.Tsize_2_Def;
                        Common.Tsize_3 = Common.Tsize_3_Def;
                        Common.Tsize_32 = Common.Tsize_32_Def;
                        Common.Tsize_4 = Common.Tsize_4_Def;
                        Common.Tsize_45 = Common.Tsize_45_Def;
                        Common.Tsize_5 = Common.Tsize_5_Def;
                        Common.Tsize_6 = Common.Tsize_6_Def;
                        Common.Tsize_8 = Common.Tsize_8_Def;
                        Common.HabaKeisuu1_15 = Common.HabaKeisuu1_15_Def;
                        Common.HabaKeisuu1_2 = Common.HabaKeisuu1_2_Def;
                        Common.HabaKeisuu1_3 = Common.HabaKeisuu1_3_Def;
                        Common.HabaKeisuu1_32 = Common.HabaKeisuu1_32_Def;
                        Common.HabaKeisuu1_4 = Common.HabaKeisuu1_4_Def;
                        Common.HabaKeisuu1_45 = Common.HabaKeisuu1_45_Def;
                        Common.HabaKeisuu1_5 = Common.HabaKeisuu1_5_Def;
                        Common.HabaKeisuu1_6 = Common.HabaKeisuu1_6_Def;
                        Common.HabaKeisuu1_8 = Common.HabaKeisuu1_8_Def;
                    }
                }
            }
            catch
            {
            }
        }

        //テキストを入れる
        string[] GetTexts(string LineText)
        {
            // Only the first '='; any later '=' stays in the value. With no '=', IndexOf gives -1
            // and the whole line is used.
            int Lindex = LineText.IndexOf("=");

            // '\r' is removed before Common.NoSpc is applied to the value text.
            string Str = Common.NoSpc(LineText.Substring(Lindex + 1).Replace("\r", ""));

            // Split always returns at least one element, so an empty value gives a single empty
            // string.
            return Str.Split(',');
        }

        //テキストを入れる1つ
        string GetText(string LineText, bool devideFlg = true)
        {
            // Uses the same extraction as GetTexts: the text after the first '=', with '\r'
            // removed and passed through Common.NoSpc.
            int Lindex = LineText.IndexOf("=");
            string Str = LineText.Substring(Lindex + 1);
            Str = Str.Replace("\r", "");
            Str = Common.NoSpc(Str);

            // With devideFlg true, only the part before the first comma is returned. With false,
            // the whole value is returned, commas included.
            if (devideFlg)
            {
                string[] Strs_ = Str.Split(',');

                if (Strs_.Length > 0)
                {
                    // Example: the value "12,34" returns "12" when devideFlg is true and "12,34"
                    // when it is false.
                    return Strs_[0];
                }
                else
                {
                    return "";
                }
            }
            else
            {
                return Str;
            }
        }
    }
}
