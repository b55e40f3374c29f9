/*
 * Turns the shared layout and font settings held in Common and SCNPData into plain-text settings
 * logs. Every output line has the form "label：key = value". SaveLayoutSetting walks sheets, then
 * their detail settings, then the columns and rows of each detail, and appends to the caller's
 * string through a ref parameter. When SCNPData.OptionFlag3 is set, it makes further full passes
 * over the same tree for the extended fields. SaveFontSetting formats the nine text sizes and nine
 * width coefficients and writes them straight to a Shift_JIS file. Both methods catch every
 * exception: the first reports it by returning false, and the second ends silently.
 */
using Autodesk.Revit.UI;
using System.Linq;
using System.Windows.Forms;

namespace SectionListCommand
{
    public partial class MainForm2 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Appends the layout log to text without clearing it, so the caller decides what comes
        /// first. Returns true only if the whole walk finishes; any exception along the way ends it
        /// early with false.
        /// </summary>
        private bool SaveLayoutSetting(ref string text)

        {

            // Starts false, so any path that leaves through the catch reports failure.
            bool result = false;

            try
            {







                // These two category labels prefix every line: the draw-layout label goes on
                // sheet-level entries and the section-list label on detail-level entries.
                string S_DrawLayout = CS.Texts.Category_DrawLayout;
                string S_SectionList = CS.Texts.Category_SectionList;


                // The sheet count is written before the sheet blocks, so a reader knows how many
                // blocks follow. With zero sheets this header is the only layout output.
                text += string.Format("{0}：シート数 = {1}\r\n", S_DrawLayout, Common.LayoutSheets.Count);

                // Sheets are numbered from 1 in the output (I_SheetNo + 1), so index 0 appears as
                // "…1".
                for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                {
                    // A blank line opens each sheet block so the blocks read apart.
                    text += "\r\n";

                    // The bool is logged as Japanese "draw" or "don't draw" text, not True/False.
                    if (Common.LayoutSheets[I_SheetNo].DrawFlag == true)
                        text += string.Format("{0}{1}：作図フラグ = {2}\r\n", S_DrawLayout, I_SheetNo + 1, "作図する");
                    else
                        text += string.Format("{0}{1}：作図フラグ = {2}\r\n", S_DrawLayout, I_SheetNo + 1, "作図しない");

                    text += string.Format("{0}{1}：シートファミリ名 = {2}\r\n", S_DrawLayout, I_SheetNo + 1, Common.LayoutSheets[I_SheetNo].SheetFamilyName);
                    text += string.Format("{0}{1}：シート名 = {2}\r\n", S_DrawLayout, I_SheetNo + 1, Common.LayoutSheets[I_SheetNo].SheetName);

                    // Only SunpouType.mm prints as the length text; every other enum value falls
                    // to the else branch and prints as the ratio text.
                    if (Common.LayoutSheets[I_SheetNo].SunpouType == Common.SunpouType.mm)
                        text += string.Format("{0}{1}：寸法タイプ = {2}\r\n", S_DrawLayout, I_SheetNo + 1, "長さ");
                    else
                        text += string.Format("{0}{1}：寸法タイプ = {2}\r\n", S_DrawLayout, I_SheetNo + 1, "比");

                    // The detail count precedes the detail entries, matching the sheet-count
                    // pattern above.
                    text += string.Format("{0}{1}：断面リスト数 = {2}\r\n", S_DrawLayout, I_SheetNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList.Count);

                    // Detail numbering restarts at 1 for each sheet, so the same label appears
                    // under different sheets. Only the enclosing sheet block tells them apart.
                    for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                    {
                        text += string.Format("{0}{1}：断面リスト名 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].SheetName);
                        text += string.Format("{0}{1}：断面リストカテゴリ = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Category);
                        text += string.Format("{0}{1}：断面リスト列数 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].ColumnCount);
                        // Top, Left, WakuWidth and WakuHeight are written with their default
                        // ToString, unlike the fixed "0.0" format used for fonts.
                        text += string.Format("{0}{1}：断面リスト上端 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Top);
                        text += string.Format("{0}{1}：断面リスト左端 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Left);
                        text += string.Format("{0}{1}：断面リスト枠幅 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].WakuWidth);
                        text += string.Format("{0}{1}：断面リスト枠高さ = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].WakuHeight);

                        // Each bool flag below is turned into fixed words: title frame draw/don't
                        // draw, set done/not done.
                        if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Title == true)
                            text += string.Format("{0}{1}：タイトル枠 = {2}\r\n", S_SectionList, I_DetailNo + 1, "作図する");
                        else
                            text += string.Format("{0}{1}：タイトル枠 = {2}\r\n", S_SectionList, I_DetailNo + 1, "作図しない");

                        if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].SetFlag == true)
                            text += string.Format("{0}{1}：セット = {2}\r\n", S_SectionList, I_DetailNo + 1, "済");
                        else
                            text += string.Format("{0}{1}：セット = {2}\r\n", S_SectionList, I_DetailNo + 1, "未");

                        // The column and row dimension types follow the same rule as the
                        // sheet-level one: mm prints as length text, anything else as ratio text.
                        if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].SunpouTypeC == Common.SunpouType.mm)
                            text += string.Format("{0}{1}：寸法タイプ列 = {2}\r\n", S_SectionList, I_DetailNo + 1, "長さ");
                        else
                            text += string.Format("{0}{1}：寸法タイプ列 = {2}\r\n", S_SectionList, I_DetailNo + 1, "比");

                        if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].SunpouTypeR == Common.SunpouType.mm)
                            text += string.Format("{0}{1}：寸法タイプ行 = {2}\r\n", S_SectionList, I_DetailNo + 1, "長さ");
                        else
                            text += string.Format("{0}{1}：寸法タイプ行 = {2}\r\n", S_SectionList, I_DetailNo + 1, "比");

                        text += string.Format("{0}{1}：断面リストオプション1 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Option1);
                        text += string.Format("{0}{1}：断面リストオプション2 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Option2);

                        // The column count is written before the per-column lines so the entries
                        // can be matched up when read back.
                        text += string.Format("{0}{1}：列数 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column.Count);

                        // Column lines carry only the column index (列1, 列2, …). They say nothing
                        // about their detail except by where they sit in the text.
                        for (int i = 0; i < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column.Count; i++)
                        {
                            text += string.Format("{0}列{1}：列名 = {2}\r\n", S_SectionList, i + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column[i].Name);
                            text += string.Format("{0}列{1}：寸法 = {2}\r\n", S_SectionList, i + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column[i].Sunpou);
                        }

                        // Rows follow the same count-then-entries pattern. Each row logs two names
                        // and a dimension.
                        text += string.Format("{0}{1}：行数 = {2}\r\n", S_SectionList, I_DetailNo + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row.Count);

                        for (int y = 0; y < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row.Count; y++)
                        {
                            text += string.Format("{0}行{1}：行名1 = {2}\r\n", S_SectionList, y + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[y].Name1);
                            text += string.Format("{0}行{1}：行名2 = {2}\r\n", S_SectionList, y + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[y].Name2);
                            text += string.Format("{0}行{1}：寸法 = {2}\r\n", S_SectionList, y + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[y].Sunpou);
                        }
                    }
                }


                // The extended sections are written only when OptionFlag3 is true. Each section
                // below makes its own full pass over every sheet and detail, so the fields come
                // out grouped by kind, not by detail.
                if (SCNPData.OptionFlag3 == true)
                {
                    // A blank line separates the extended sections from the layout blocks above.
                    text += "\r\n";

                    // All sheet numbers come out together, one per sheet, numbered from 1.
                    for (int i = 0; i < Common.LayoutSheets.Count; i++)
                        text += string.Format("{0}{1}：シート番号 = {2}\r\n", CS.Texts.Category_SheetNo, i + 1, Common.LayoutSheets[i].SheetNo);

                    // These labels use only the column index. For example, two sheets each with
                    // one detail of two columns give labels 1, 2, 1, 2, and only the traversal
                    // order (sheet, detail, column) tells them apart.
                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            for (int i = 0; i < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column.Count; i++)
                            {
                                text += string.Format("{0}{1}：断面階名 = {2}\r\n",
                                    CS.Texts.Category_DetailExColumn, i + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column[i].DanmenKaiNeme);
                            }
                        }
                    }

                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            for (int i = 0; i < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row.Count; i++)
                            {
                                // The inner bound comes from DanmenCount.Count(), which is why
                                // System.Linq is imported. PositionName1, PositionName2 and
                                // PositionName3 are read at the same index y, so each must hold at
                                // least as many entries as DanmenCount. If one holds fewer, an
                                // index exception ends the method with false.
                                for (int y = 0; y < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].DanmenCount.Count(); y++)
                                {
                                    // The label number is the row index and the bracketed number
                                    // is the 1-based section index within that row.
                                    text += string.Format("{0}{1}：断面数【{2}】 = {3}\r\n", CS.Texts.Category_DetailExRow, i + 1, y + 1,
                                        Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].DanmenCount[y]);

                                    text += string.Format("{0}{1}：断面名1【{2}】 = {3}\r\n", CS.Texts.Category_DetailExRow, i + 1, y + 1,
                                        Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].PositionName1[y]);

                                    text += string.Format("{0}{1}：断面名2【{2}】 = {3}\r\n", CS.Texts.Category_DetailExRow, i + 1, y + 1,
                                        Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].PositionName2[y]);

                                    text += string.Format("{0}{1}：断面名3【{2}】 = {3}\r\n", CS.Texts.Category_DetailExRow, i + 1, y + 1,
                                        Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].PositionName3[y]);
                                }
                            }
                        }
                    }


                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            // Here the first number is the sheet and the bracketed number is the
                            // detail. For example, sheet 2, detail 3 prints as "…2：断数【3】".
                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDanSGG, I_SheetNo + 1, I_DetailNo + 1,
                                Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].DanSGG);
                        }
                    }

                    // This initial value is overwritten before every use in the loop below.
                    string work_s = "作図する";




                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            // Each of the four draw flags is turned into draw/don't-draw text and
                            // logged under its own category label. All four share the same
                            // sheet/detail numbering.
                            if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].SugataSCC == true)
                                work_s = "作図する"; else work_s = "作図しない";

                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDisp_SugataSCC,
                                I_SheetNo + 1, I_DetailNo + 1, work_s);


                            if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].BottomSCC == true)
                                work_s = "作図する"; else work_s = "作図しない";

                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDisp_BottomSCC,
                                I_SheetNo + 1, I_DetailNo + 1, work_s);


                            if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].BPLTopSCC == true)
                                work_s = "作図する"; else work_s = "作図しない";

                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDisp_BPLTopSCC,
                                I_SheetNo + 1, I_DetailNo + 1, work_s);


                            if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].BPLBottomSCC == true)
                                work_s = "作図する"; else work_s = "作図しない";

                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDisp_BPLBottomSCC,
                                I_SheetNo + 1, I_DetailNo + 1, work_s);


                            // ds is only read here, to pull the height value shown next.
                            Common.DetailSettingStruct ds = Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo];

                            // H_Bottom, H_BPL_T and H_BPL_B are written with default ToString, so
                            // their text follows the value's own type and the current culture.
                            work_s = ds.H_Bottom.ToString();

                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDisp_H_BottomSCC,
                                I_SheetNo + 1, I_DetailNo + 1, work_s);


                            ds = Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo];

                            work_s = ds.H_BPL_T.ToString();

                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDisp_H_BPLTopSCC,
                                I_SheetNo + 1, I_DetailNo + 1, work_s);

                            ds = Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo];

                            work_s = ds.H_BPL_B.ToString();

                            text += string.Format("{0}{1}：断数【{2}】 = {3}\r\n", CS.Texts.Category_DetailDisp_H_BPLBottomSCC,
                                I_SheetNo + 1, I_DetailNo + 1, work_s);
                        }
                    }


                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            for (int i = 0; i < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row.Count; i++)
                            {
                                // Again bounded by DanmenCount, so Type_Instance_Name must have at
                                // least that many entries at each row.
                                for (int y = 0; y < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].DanmenCount.Count(); y++)
                                {
                                    text += string.Format("{0}{1}：タイプ_インスタンス名【{2}】 = {3}\r\n", CS.Texts.Category_DetailType_Instance_Name, i + 1, y + 1,
                                        Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].Type_Instance_Name[y]);
                                }
                            }
                        }
                    }




                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            for (int i = 0; i < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row.Count; i++)
                            {
                                for (int y = 0; y < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].DanmenCount.Count(); y++)
                                {
                                    // Defaults to "don't". It becomes "do" only when the reverse
                                    // flag at this same index y is true. HantenFlg is bounded by
                                    // DanmenCount just like the arrays above.
                                    string work = "しない";

                                    if (Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Row[i].HantenFlg[y] == true)
                                        work = "する";

                                    text += string.Format("{0}{1}：反転フラグ【{2}】 = {3}\r\n", CS.Texts.Category_DetailHantenFlg, i + 1, y + 1, work);
                                }
                            }
                        }
                    }


                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            for (int i = 0; i < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column.Count; i++)
                            {
                                // Location names use the same per-column numbering as the
                                // section-level names above, again repeating across details.
                                text += string.Format("{0}{1}：位置名 = {2}\r\n",
                                    CS.Texts.Category_DetailExColumn_LocationName, i + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column[i].LocationName);
                            }
                        }
                    }

                    for (int I_SheetNo = 0; I_SheetNo < Common.LayoutSheets.Count; I_SheetNo++)
                    {
                        for (int I_DetailNo = 0; I_DetailNo < Common.LayoutSheets[I_SheetNo].DetailSettingList.Count; I_DetailNo++)
                        {
                            for (int i = 0; i < Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column.Count; i++)
                            {
                                // The second location name is a separate pass, so every
                                // LocationName line comes before any LocationName2 line.
                                text += string.Format("{0}{1}：位置名2 = {2}\r\n",
                                    CS.Texts.Category_DetailExColumn_LocationName2, i + 1, Common.LayoutSheets[I_SheetNo].DetailSettingList[I_DetailNo].Column[i].LocationName2);
                            }
                        }
                    }
                }



                // Reached only after every append has succeeded.
                result = true;

            }
            catch
            {
                // Each += wrote through the ref parameter, so the caller's text keeps every line
                // appended before the exception. The false result is the only sign that the log is
                // cut short.
                result = false;
            }

            return result;
        }
        /// <summary>
        /// Builds its own text from scratch and writes it to FilePath, replacing any file already
        /// there. No result is returned, so a failure cannot be seen by the caller.
        /// </summary>
        private void SaveFontSetting(string FilePath)

        {
            // Starts empty, so the file holds only the font settings.
            string text = "";

            try
            {
                // Each line is "共通：", the font category, a size label, then the value with one
                // decimal place. For example, 3 prints as "3.0" and 2.54 as "2.5", using the
                // current culture's decimal separator.
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize15 + Common.Tsize_15.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize2 + Common.Tsize_2.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize3 + Common.Tsize_3.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize32 + Common.Tsize_32.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize4 + Common.Tsize_4.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize45 + Common.Tsize_45.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize5 + Common.Tsize_5.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize6 + Common.Tsize_6.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_FontSize8 + Common.Tsize_8.ToString("0.0") + "\r\n";

                // Width coefficients use the same prefix and "0.0" format. The nine entries pair
                // one-to-one with the nine text sizes above, by the same suffixes.
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu15 + Common.HabaKeisuu1_15.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu2 + Common.HabaKeisuu1_2.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu3 + Common.HabaKeisuu1_3.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu32 + Common.HabaKeisuu1_32.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu4 + Common.HabaKeisuu1_4.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu45 + Common.HabaKeisuu1_45.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu5 + Common.HabaKeisuu1_5.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu6 + Common.HabaKeisuu1_6.ToString("0.0") + "\r\n";
                text += "共通：" + CS.Texts.Category_Font + " " + CS.Texts.SettingLog_Habakeisu8 + Common.HabaKeisuu1_8.ToString("0.0") + "\r\n";


                // The file ends with a trailing blank line.
                text += "\r\n";




                // Shift_JIS comes from the code-pages provider, and the provider must be
                // registered before GetEncoding is called. Without it, on .NET Core-based runtimes
                // GetEncoding("Shift_JIS") throws. The catch below would swallow that, and no file
                // would be written.
                System.Text.Encoding.RegisterProvider(System.Text.CodePagesEncodingProvider.Instance);

                // WriteAllText creates or overwrites the file in one call, encoding the text as
                // Shift_JIS so the Japanese labels keep that byte form.
                System.IO.File.WriteAllText(FilePath, text, System.Text.Encoding.GetEncoding("Shift_JIS"));
            }
            catch
            {

            }

        }
    }
}
