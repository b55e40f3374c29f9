/*
 * Lays out a section list table over one or more Revit sheet instances and records, for each
 * sheet, which column range and row range of the table it shows. ListLayout reads the frame size
 * from the first sheet's family type and trims it to the drawable area. It publishes that area and
 * the frame heights to shared Common fields. It then takes one of three paths: one sheet per
 * detail entry in the detail-output modes, a grid split of columns by width and rows by height, or
 * a wrap of the single source row into several rows. Sheets are added through Create_Sheet as
 * content overflows, and the resulting SheetInfo list is stored in the Common field for the
 * category.
 */
using Autodesk.Revit.DB;
using System;
using System.Collections.Generic;
using System.Linq;
using static SectionListCommand.Common;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        /// <summary>
        /// 表のレイアウト
        /// </summary>
        internal static void ListLayout(ref ElementId[,] DrawList, List<ElementId> sheetlist, ref double[] WidthList, ref SheetRowInfo[] SheetRowInfo, DrawSettingStruct set, string category, List<string> namelist, Document doc, ref int[,] DrawList_InfoInd, List<int> LayoutNumYOKO, List<int> LayoutNumTATE)
        {
            // Precondition: sheetlist holds at least one element, and its first element is a
            // FamilyInstance whose type carries the frame and title-block parameters read below.
            // That first sheet's frame sets the area used for every sheet of this table.
            FamilyInstance sfi = doc.GetElement(sheetlist[0]) as FamilyInstance;

            // sheetinfo collects one entry per sheet in the order sheets are closed. OneSheetInfo
            // is the entry still being filled, and it is added to the list only when its sheet
            // closes.
            List<SheetInfo> sheetinfo = new List<SheetInfo>();
            SheetInfo OneSheetInfo = new SheetInfo();
            OneSheetInfo.eID = sfi.Id;
            OneSheetInfo.SheetNo = 1;
            // The first sheet's name has the number directly after the suffix, while every sheet
            // created later is named with " - " before its number.
            if (SCNPData.OptionFlag3 && category == Texts.Category_SBB)
            {
                OneSheetInfo.name = Texts.Category_SBB_Option3 + "断面表1";

            }
            else
            {
                OneSheetInfo.name = category + "断面表1";
            }
            // WstartIdx is the first column the sheet shows. HendIdx starts at row 1, so row 0 is
            // left out unless it has a height (see startRow below). In the row split, HendIdx
            // holds the lower row index and HstartIdx the higher one.
            OneSheetInfo.WstartIdx = 0;
            OneSheetInfo.HendIdx = 1;

            // The three lengths come from Revit internal units through ft2mm: the frame width and
            // height, and the height of the title block band, which is later taken off the usable
            // height.
            double waku_W = ft2mm(sfi.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble(), 0);
            double waku_H = ft2mm(sfi.Symbol.LookupParameter(Texts.ListParameter_Height_Waku).AsDouble(), 0);
            double hyoudai_H = ft2mm(sfi.Symbol.LookupParameter(Texts.ListParameter_Height_Hyoudai).AsDouble(), 0);

            // The title height counts only while the common Title setting is on. sokumenW stays
            // zero, and headerH is filled in by SetListHeightWidth.
            double daimenH = set.H_Title;    //タグの高さを取得
            double sokumenW = 0;
            double headerH = 0;

            if (!Common.DrawSetting_Common.Title)
            {
                daimenH = 0;
            }

            // Example: an 800 x 550 frame with a 50 high title block and a 20 high title gives an
            // area of 800 x 480.
            double drawAreaW = waku_W - sokumenW;
            double drawAreaH = waku_H - hyoudai_H - daimenH;

            // In LayoutMode 0 with DrawArea set, the user area replaces the frame area only where
            // it is smaller. Continuing the example, H_DrawArea 400 gives 380 because the title
            // height is taken off it too, and W_DrawArea 700 gives 700. A user value at or above
            // the frame size is ignored.
            if (set.DrawArea && set.LayoutMode == 0)
            {
                if (set.H_DrawArea - daimenH < waku_H - hyoudai_H - daimenH)
                {
                    drawAreaH = set.H_DrawArea - daimenH;
                }
                if (set.W_DrawArea < waku_W)
                {
                    drawAreaW = set.W_DrawArea;
                }
            }

            int sheetlistCount = 0;
            double tekkotsuWakuH = 0;
            bool isContainsNemaki = false;

            // Only SCC checks for base-fixing data, and only when one of its two section options
            // is on; the result is passed to SetListHeightWidth.
            if (category == Texts.Category_SCC)
            {
                if (set.KouzouNemaki_Section || set.HogoNemaki_Section)
                {
                    isContainsNemaki = ExistNemaki(Common.Info_CCC, set);
                }
            }

            // SetListHeightWidth can change headerH, the area and tekkotsuWakuH through ref, so
            // every value derived from them below must be computed after this call.
            SetListHeightWidth(category, set, SheetRowInfo, ref headerH, ref drawAreaW, ref drawAreaH, ref tekkotsuWakuH, isContainsNemaki);
            
            // This caps a sheet at 9999 columns, so in practice only the width test splits
            // columns.
            sheetlistCount = 9999;

            // sheetCount counts column sheets in the grid path. FlagD becomes the running sheet
            // number once rows split, and FlagB counts rows placed in the current band. FlagC
            // counts source columns consumed in the wrap path.
            int sheetCount = 1;
            int sheetCellCount = 1;
            int maxSheetCell = 0;

            double sizeW_Sum = 0;
            double sizeH_Sum = 0;

            int sizeW_Num = 0;
            int FlagA = 0;
            int FlagB = 1;
            int FlagC = 1;
            int FlagD = 1;
            double ssssHeight = 0;
            double sizeH_Sum_old = 0;

            // Layout counts of zero or less fall back to 10 across and 5 down.
            if (set.LayOutNumYOKO <= 0)
            {
                set.LayOutNumYOKO = 10;
            }
            if (set.LayOutNumTATE <= 0)
            {
                set.LayOutNumTATE = 5;
            }

            // These shared fields carry the final area, header height and per-row steel heights
            // for use outside this method. SRCHeight and SHeight are reset on every call so that
            // values from a previous category do not remain.
            Common.DrawAreaYOKO = drawAreaW;
            Common.DrawAreaTATE = drawAreaH;
            Common.H_Item = headerH;
            Common.SRCHeight = 0;
            Common.SHeight = 0;
            // Example: for CCC or RCSS with TekkotsuWaku and HojoWaku on, H_Tekkotsu 40 and
            // H_Rebar_Hojo 25 give SRCHeight 105 and SHeight 80. The categories in the next branch
            // add H_Tekkotsu once, which gives 40 for both.
            if (category == Texts.Category_CCC || category == Texts.Category_RCSS)    //S造、SRC造
            {
                if (set.TekkotsuWaku)
                {
                    Common.SRCHeight = Common.SRCHeight + set.H_Tekkotsu * 2;
                }
                if (set.HojoWaku)
                {
                    Common.SRCHeight = Common.SRCHeight + set.H_Rebar_Hojo;
                }
                if (set.TekkotsuWaku)
                {
                    Common.SHeight = Common.SHeight + set.H_Tekkotsu * 2;
                }
            }
            else if (category == Texts.Category_GGG || category == Texts.Category_HECOS || category == Texts.Category_BBB || category == Texts.Category_FGG || category == Texts.Category_FBB)
            {
                if (set.TekkotsuWaku)
                {
                    Common.SRCHeight = Common.SRCHeight + set.H_Tekkotsu;
                }
                if (set.TekkotsuWaku)
                {
                    Common.SHeight = Common.SHeight + set.H_Tekkotsu;
                }
            }

            // For SCC, the shared height is raised by TekkotuDanmenSizeH1 once for DanmenWaku and
            // once more when Danmen2Waku is 0 or 2. The local drawAreaH that drives the splits
            // below is not changed.
            if (category == Texts.Category_SCC)
            {
                if (set.DanmenWaku)
                {
                    Common.DrawAreaTATE = Common.DrawAreaTATE + Common.TekkotuDanmenSizeH1; //断面形状の高さ分を加味して描画範囲を拡げている
                }

                if (set.Danmen2Waku == 0 || set.Danmen2Waku == 2)
                {
                    Common.DrawAreaTATE = Common.DrawAreaTATE + Common.TekkotuDanmenSizeH1; //断面形状の高さ分を加味して描画範囲を拡げている
                }
            }

            // These two fields hold what the area leaves of the frame. With the 800 x 480 area and
            // a 50 high title block, DrawAreaYOKO2 is 0 and DrawAreaTATE2 is 550 - (480 + 50) =
            // 20.
            Common.DrawAreaYOKO2 = waku_W - Common.DrawAreaYOKO;
            Common.DrawAreaTATE2 = waku_H - (Common.DrawAreaTATE + hyoudai_H);

            //出力レイアウトで詳細な設計情報を出力
            if ((ComandMode == CommandType.StraightExport && set.LayoutMode == 1) || ComandMode == CommandType.LayoutDraw)

            {
                //詳細な設計情報をリスト化した変数を用意
                List<DetailSettingStruct> Detail_Info = new List<DetailSettingStruct>();

                // The detail-output path picks the category's detail list from Common. A category
                // not named here leaves the list empty.
                if (category == Texts.Category_FGG)
                {
                    Detail_Info = Common.DetailInfo_FGG;
                }
                else if (category == Texts.Category_FBB)
                {
                    Detail_Info = Common.DetailInfo_FBB;
                }
                else if (category == Texts.Category_GGG)
                {
                    Detail_Info = Common.DetailInfo_GGG;
                }
                else if (category == Texts.Category_BBB)
                {
                    Detail_Info = Common.DetailInfo_BBB;
                }
                else if (category == Texts.Category_CCC)
                {
                    Detail_Info = Common.DetailInfo_CCC;
                }
                else if (category == Texts.Category_SGG)
                {
                    Detail_Info = Common.DetailInfo_SGG;
                }
                else if (category == Texts.Category_SBB)
                {
                    Detail_Info = Common.DetailInfo_SBB;
                }
                else if (category == Texts.Category_SCC)
                {
                    Detail_Info = Common.DetailInfo_SCC;
                }
                else if (category == Texts.Category_WWW)
                {
                    Detail_Info = Common.DetailInfo_WWW;
                }
                else if (category == Texts.Category_BWW)
                {
                    Detail_Info = Common.DetailInfo_BWW;
                }
                else if (category == Texts.Category_SLA)
                {
                    Detail_Info = Common.DetailInfo_SLA;
                }
                else if (category == Texts.Category_SSS)
                {
                    Detail_Info = Common.DetailInfo_SSS;
                }
                else if (category == Texts.Category_FF1)
                {
                    Detail_Info = Common.DetailInfo_FF1;
                }
                else if (category == Texts.Category_FF2)
                {
                    Detail_Info = Common.DetailInfo_FF2;
                }
                else if (category == Texts.Category_RCSS)
                {
                    Detail_Info = Common.DetailInfo_RCSS;
                }
                else if (category == Texts.Category_HECOS)
                {
                    Detail_Info = Common.DetailInfo_HECOS;
                }

                // Progress is set to Count - 1 steps, one for each loop pass after entry 0. At
                // least one entry is required, because entry 0 is handled before the loop. Each
                // call gets the first sheet's id and the sheetinfo list by ref.
                Common.SetGuage(category + "枠数計算中", Detail_Info.Count - 1);
                sfi = doc.GetElement(sheetlist[0]) as FamilyInstance;
                AddNewSheetFromDetail(Detail_Info[0], sfi.Id, category, ref sheetinfo);
                for (int i = 1; i < Detail_Info.Count; i++)
                {
                    Common.DecGuage(category + "枠数計算中 ");
                    sheetCount += 1;
                    AddNewSheetFromDetail(Detail_Info[i], sfi.Id, category, ref sheetinfo);
                }
            }
            //出力レイアウトで指定断面・補助筋を一覧させる場合
            else if (category == Texts.Category_GGG || category == Texts.Category_HECOS || category == Texts.Category_CCC || category == Texts.Category_SGG || category == Texts.Category_SCC || category == Texts.Category_SLA || category == Texts.Category_WWW || category == Texts.Category_BWW || (SCNPData.OptionFlag3 && category == Texts.Category_SBB) || category == Texts.Category_SSS || category == Texts.Category_RCSS)
            {
                // Grid path: columns are first split into column sheets by width, then rows are
                // split into bands by height, and each band repeats every column sheet. Progress
                // is set from the two upper bounds and decremented once per pass of either loop,
                // retried passes included.
                Common.SetGuage(category + "枠数計算中", WidthList.GetUpperBound(0) + SheetRowInfo.GetUpperBound(0));
                for (int i = 0; i <= WidthList.GetUpperBound(0); i++)
                {
                    Common.DecGuage(category + "枠数計算中 ");
                    //これまでの幅＋記載する列の幅
                    double sizeW_sa = 0;
                    // For SLA, WWW, BWW, SSS and SBB under OptionFlag3, columns count as zero
                    // width, so all of them land on one column sheet. Under OptionFlag3, WWW and
                    // BWW count their widths again.
                    if (category == Texts.Category_SLA || category == Texts.Category_WWW || category == Texts.Category_BWW || (( SCNPData.OptionFlag3 ) && category == Texts.Category_SBB) || category == Texts.Category_SSS)
                    {
                        sizeW_sa = 0;
                        if (SCNPData.OptionFlag3)
                        {
                            if (category == Texts.Category_WWW || category == Texts.Category_BWW)
                            {
                                sizeW_sa = WidthList[i];
                            }
                        }
                    }
                    else
                    {
                        sizeW_sa = WidthList[i];
                    }

                    // The running width is floored to three decimals before it is compared with
                    // the area; for example, 123.45678 becomes 123.456.
                    sizeW_Sum = sizeW_Sum + sizeW_sa;
                    sizeW_Sum = Math.Floor(sizeW_Sum * 1000) / 1000;

                    // Example with drawAreaW 400 and widths 100, 150, 120, 80: the sums 100, 250
                    // and 370 fit but 450 does not. The else branch steps i back to 2, closes
                    // sheet 1 with WendIdx 2, and opens sheet 2 at WstartIdx 3. The next pass then
                    // places column 3 there as the last column.
                    if (drawAreaW >= sizeW_Sum && sizeW_Num < sheetlistCount)
                    {
                        sizeW_Num += 1;
                        //寄せ調整：記載可能の範囲内なら容量調整をここで行い、指定幅を拡張する
                        if (Math.Round(drawAreaW - sizeW_Sum, 3) < 5)
                        {
                            WidthList[i] = WidthList[i] + Math.Round(drawAreaW - sizeW_Sum, 3);
                            sizeW_Sum = sizeW_Sum + Math.Round(drawAreaW - sizeW_Sum, 3);
                        }

                        // The last column only closes the column range of the open sheet. That
                        // entry is added to sheetinfo later, by the row loop.
                        if (i == WidthList.GetUpperBound(0))
                        {
                            OneSheetInfo.WendIdx = i;
                        }
                    }
                    else
                    {
                        // Stepping i back makes the for loop retry, on the new sheet, the column
                        // that did not fit. When the sheet is still empty (sizeW_Num 0), the
                        // column is wider than the whole area. It is then not retried: it ends the
                        // closing sheet as its only column, and the next sheet starts after it.
                        if (sizeW_Num != 0)
                        {
                            i--;               //No.をズラス
                        }
                        sizeW_Num = 0;
                        sizeW_Sum = 0;
                        sheetCount += 1;
                        //次のシート追加
                        Create_Sheet(set.ListFile, sheetCount, category, doc, 2);
                        sfi = doc.GetElement(sheetlist[sheetlist.Count - 1]) as FamilyInstance;
                        //前の列数(i個)を格納  

                        OneSheetInfo.WendIdx = i;
                        if (SCNPData.OptionFlag4)
                        {
                            OneSheetInfo.DanSGG = 3;    //SGG用断面表である
                        }
                        else
                        {
                            OneSheetInfo.DanSGG = 4;    //SCC用断面表である
                        }
                        // The closed sheet is added before OneSheetInfo is replaced, so its values
                        // stay in the list. The new entry starts at i + 1, which after the step
                        // back is the retried column.
                        sheetinfo.Add(OneSheetInfo);
                        OneSheetInfo = new SheetInfo();

                        OneSheetInfo.eID = sfi.Id;
                        OneSheetInfo.SheetNo = sheetCount;
                        if (SCNPData.OptionFlag3 && category == Texts.Category_SBB)
                        {
                            OneSheetInfo.name = Texts.Category_SBB_Option3 + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                        }
                        else
                        {
                            OneSheetInfo.name = category + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                        }
                        OneSheetInfo.WstartIdx = i + 1;
                    }
                }

                // Row phase: FlagD starts at the number of column sheets and grows to the highest
                // sheet number. FlagB 0 marks an empty band. An empty band always takes its first
                // row even if that row alone overflows, so the loop cannot retry the same row
                // forever.
                FlagD = sheetCount;
                sizeH_Sum = 0;
                FlagB = 0;
                OneSheetInfo.HendIdx = 1;


                // Row 0 is included only when it has a nonzero height, and it then becomes the
                // first row of the first band.
                int startRow = 1;
                bool firstOverflow = true;
                if (SheetRowInfo[0].height != 0)
                {

                    startRow = 0;
                    OneSheetInfo.HendIdx = 0;
                }

                for (int i = startRow; i <= SheetRowInfo.GetUpperBound(0); i++)
                {
                    Common.DecGuage(category + "枠数計算中 ");
                    // Each branch gives the row's own height before the header is added. SGG rows
                    // take only the header. SLA, WWW and BWW take H_Rebar, and SBB under
                    // OptionFlag3 takes H_Fugo; both are written back with SetHeight. WWW and BWW
                    // under OptionFlag3, and SSS, keep their stored height.
                    sizeH_Sum_old = 0;
                    if (category == Texts.Category_SGG)
                    {
                        sizeH_Sum_old = 0;
                    }
                    else if (category == Texts.Category_SLA || category == Texts.Category_WWW || category == Texts.Category_BWW || (SCNPData.OptionFlag3 && category == Texts.Category_SBB || category == Texts.Category_SSS))
                    {
                        if (category == Texts.Category_SLA || category == Texts.Category_WWW || category == Texts.Category_BWW)
                        {
                            if (SCNPData.OptionFlag3 && (category == Texts.Category_WWW || category == Texts.Category_BWW))
                            {
                                sizeH_Sum_old = SheetRowInfo[i].height;
                            }
                            else
                            {
                                sizeH_Sum_old = set.H_Rebar;
                                SheetRowInfo[i].SetHeight(sizeH_Sum_old);
                            }
                        }
                        else
                        {
                            if (SCNPData.OptionFlag3 && category == Texts.Category_SBB)
                            {
                                sizeH_Sum_old = set.H_Fugo;
                                SheetRowInfo[i].SetHeight(sizeH_Sum_old);
                            }
                            else
                            {
                                // Only SSS adds its row heights to ssssHeight; the total becomes
                                // the band's SSSSunpoHeight when the band closes.
                                sizeH_Sum_old = SheetRowInfo[i].height;
                                ssssHeight = ssssHeight + sizeH_Sum_old;
                            }

                        }

                        // Without RebarWaku these three categories count no section height,
                        // although the height already written to the row by SetHeight stays.
                        if ((category == Texts.Category_SLA || category == Texts.Category_WWW || category == Texts.Category_BWW) && !set.RebarWaku)
                        {
                            sizeH_Sum_old = 0;
                        }
                    }
                    else
                    {
                        // Other categories use the stored height, or 50 when it is zero. It drops
                        // to zero when SCC has SunpoWaku off, or when any other category has
                        // DanmenWaku off.
                        sizeH_Sum_old = SheetRowInfo[i].height;
                        if (sizeH_Sum_old == 0)
                        {
                            sizeH_Sum_old = 50;
                        }
                        if (category == Texts.Category_SCC)
                        {
                            if (!set.SunpoWaku)
                            {
                                sizeH_Sum_old = 0;
                            }
                        }
                        else
                        {
                            if (set.DanmenWaku == false)
                            {
                                sizeH_Sum_old = 0;
                            }
                        }

                        // Under OptionFlag3 or OptionFlag4, a CCC row with hasDifferentSection
                        // also adds H_BxD, H_Rebar_Main and H_Rebar_Hoop_STP for the enabled
                        // frames. With DanmenWaku on, it adds its stored height a second time.
                        if (SCNPData.OptionFlag3 || SCNPData.OptionFlag4)
                        {
                            if (category == Texts.Category_CCC)
                            {
                                if (SheetRowInfo[i].hasDifferentSection)
                                {
                                    if (set.BxDWaku)
                                    {
                                        sizeH_Sum_old = sizeH_Sum_old + set.H_BxD;
                                    }
                                    if (set.MainWaku)
                                    {
                                        sizeH_Sum_old = sizeH_Sum_old + set.H_Rebar_Main;
                                    }
                                    if (set.Hoop_StpWaku)
                                    {
                                        sizeH_Sum_old = sizeH_Sum_old + set.H_Rebar_Hoop_STP;
                                    }
                                    if (set.DanmenWaku)
                                    {
                                        sizeH_Sum_old = sizeH_Sum_old + SheetRowInfo[i].height;
                                    }
                                }
                            }
                        }

                    }


                    // FF1 and FF2 rows count only the header height.
                    if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
                    {
                        sizeH_Sum_old = 0;
                    }

                    // Every row adds headerH, and the running height is floored to three decimals
                    // in the same way as the width.
                    sizeH_Sum = sizeH_Sum + sizeH_Sum_old + headerH;
                    sizeH_Sum = Math.Floor(sizeH_Sum * 1000) / 1000;

                    // The first group adds nothing more. For rows holding S or SRC, CCC and RCSS
                    // add twice H_Tekkotsu, twice more for a differing-section CCC row, and
                    // H_Rebar_Hojo for SRC rows. The GGG group adds H_Tekkotsu once, plus
                    // H_JointType under OptionFlag2. Example: a GGG row of height 0 with
                    // DanmenWaku on, headerH 20 and H_Tekkotsu 30 adds 50 + 20 + 30 = 100.
                    if (category == Texts.Category_SLA || category == Texts.Category_WWW || category == Texts.Category_BWW || (SCNPData.OptionFlag3 && category == Texts.Category_SBB || category == Texts.Category_SSS))
                    {

                    }
                    else if (SheetRowInfo[i].containsSRC || SheetRowInfo[i].containsS)
                    {
                        if (category == Texts.Category_CCC || category == Texts.Category_RCSS)    //S造、SRC造
                        {
                            if (set.TekkotsuWaku)    //形状図
                            {
                                sizeH_Sum = sizeH_Sum + set.H_Tekkotsu * 2;
                            }
                            if (SCNPData.OptionFlag3 || SCNPData.OptionFlag4)
                            {
                                if (category == Texts.Category_CCC && SheetRowInfo[i].hasDifferentSection && set.TekkotsuWaku)
                                {
                                    sizeH_Sum = sizeH_Sum + set.H_Tekkotsu * 2;
                                }
                            }
                            if (SheetRowInfo[i].containsSRC && set.HojoWaku)
                            {
                                sizeH_Sum = sizeH_Sum + set.H_Rebar_Hojo;
                            }
                        }
                        else if (category == Texts.Category_GGG || category == Texts.Category_HECOS || category == Texts.Category_BBB || category == Texts.Category_FGG || category == Texts.Category_FBB)
                        {
                            if (set.TekkotsuWaku)    //形状図
                            {
                                sizeH_Sum = sizeH_Sum + set.H_Tekkotsu;
                            }

                            //継ぎ手
                            if (SCNPData.OptionFlag2 && set.JointType)
                            {
                                sizeH_Sum = sizeH_Sum + set.H_JointType;
                            }
                        }
                    }


                    if (drawAreaH >= sizeH_Sum || FlagB == 0)
                    {
                        FlagB += 1;
                        // SCC rows are never stretched. For other categories, a leftover under 5
                        // is added to the row just placed through SetHeight, the same way widths
                        // are stretched.
                        if (category != Texts.Category_SCC && Math.Round(drawAreaH - sizeH_Sum, 3) < 5)
                        {
                            SheetRowInfo[i].SetHeight(SheetRowInfo[i].height + Math.Round(drawAreaH - sizeH_Sum, 3));
                            sizeH_Sum = sizeH_Sum + Math.Round(drawAreaH - sizeH_Sum, 3);
                        }

                        // The last row closes the current band. HstartIdx takes the last row
                        // index, and the open entry, which belongs to the band's last column
                        // sheet, is added.
                        if (i == SheetRowInfo.GetUpperBound(0))
                        {
                            OneSheetInfo.HstartIdx = i;
                            if (category == Texts.Category_SSS)
                            {
                                OneSheetInfo.SSSSunpoHeight = ssssHeight;
                                ssssHeight = 0;
                            }

                            if (SCNPData.OptionFlag4)
                            {
                                OneSheetInfo.DanSGG = 3;    //SGG用断面表である
                            }
                            else
                            {
                                OneSheetInfo.DanSGG = 4;    //SCC用断面表である
                            }
                            sheetinfo.Add(OneSheetInfo);
                        }
                    }
                    else
                    {
                        // Under OptionFlag3, the first overflow raises drawAreaH by tekkotsuWakuH,
                        // so every band after the first may be that much taller.
                        if ((SCNPData.OptionFlag3) && firstOverflow == true)
                        {
                            drawAreaH = drawAreaH + tekkotsuWakuH;
                            firstOverflow = false;
                        }
                        // The overflowing row is taken back out of the SSS total, because the step
                        // back places it again in the next band.
                        ssssHeight = ssssHeight - sizeH_Sum_old;
                        if (FlagB != 0)
                        {
                            // The step back makes the next pass retry row i in a new band.
                            // HstartIdx is set after it, so HstartIdx names the last row that fit.
                            i--;               //No.をズラス 
                        }
                        FlagB = 0;

                        sizeH_Sum = 0;

                        OneSheetInfo.HstartIdx = i;
                        if (category == Texts.Category_SSS)
                        {
                            OneSheetInfo.SSSSunpoHeight = ssssHeight;
                            ssssHeight = 0;
                        }


                        // One entry is added and one sheet created for each column sheet. The
                        // first pass adds the open entry of the band just ended. Later passes add
                        // entries made in the pass before, which hold only id, number and name.
                        // The last new entry stays open and gets the retried row as its HendIdx.
                        // All the missing ranges are filled in by the loops after the row phase.
                        for (int i2 = 0; i2 < sheetCount; i2++)  //高さは行数分
                        {
                            if (SCNPData.OptionFlag4)
                            {
                                OneSheetInfo.DanSGG = 3;    //SGG用断面表である
                            }
                            else
                            {
                                OneSheetInfo.DanSGG = 4;    //SCC用断面表である
                            }
                            sheetinfo.Add(OneSheetInfo);

                            // Example with 2 column sheets: the first overflow adds sheet 2's
                            // entry and a bare entry for sheet 3, creates sheets 3 and 4, and
                            // leaves sheet 4 open. Band b, column c thus becomes sheet b x 2 + c +
                            // 1.
                            FlagD += 1;
                            //次のシート追加
                            Create_Sheet(set.ListFile, FlagD, category, doc, 2);
                            sfi = doc.GetElement(sheetlist[sheetlist.Count - 1]) as FamilyInstance;

                            //前の列数(i個)を格納  
                            OneSheetInfo = new SheetInfo();

                            OneSheetInfo.eID = sfi.Id;
                            OneSheetInfo.SheetNo = FlagD;
                            if (SCNPData.OptionFlag3 && category == Texts.Category_SBB)
                            {
                                OneSheetInfo.name = Texts.Category_SBB_Option3 + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                            }
                            else
                            {
                                OneSheetInfo.name = category + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                            }
                        }
                        OneSheetInfo.HendIdx = i + 1;

                        FlagA += 1;
                    }
                }

                // FlagD grew by sheetCount on each overflow, so this division gives the number of
                // bands. sheetinfo is laid out band by band with sheetCount entries each; with
                // sheetCount 2, index 3 is band 1, column 1. The loop copies each column range
                // from band 0 to the same column in every later band.
                int RowSheetCount = FlagD / sheetCount;
                for (int ij = 0; ij < sheetCount; ij++)
                {
                    int tStartL = sheetinfo[ij].WstartIdx;
                    int tEndL = sheetinfo[ij].WendIdx;

                    for (int ik = 1; ik < RowSheetCount; ik++)
                    {
                        int k = ij + ik * sheetCount;

                        SheetInfo tmpL = sheetinfo[k];
                        tmpL.WstartIdx = tStartL;
                        tmpL.WendIdx = tEndL;

                        sheetinfo[k] = tmpL;
                    }
                }

                // Only the last entry of each band, at index ij x sheetCount - 1, received its row
                // range in the row loop. This loop copies that range to the other entries of the
                // band.
                for (int ij = 1; ij <= RowSheetCount; ij++)
                {
                    int k = ij * sheetCount - 1;

                    int tStartL = sheetinfo[k].HstartIdx;
                    int tEndL = sheetinfo[k].HendIdx;

                    for (int ik = 0; ik < sheetCount - 1; ik++)
                    {
                        int l = (ij - 1) * sheetCount + ik;

                        SheetInfo tmpL = sheetinfo[l];
                        tmpL.HstartIdx = tStartL;
                        tmpL.HendIdx = tEndL;

                        sheetinfo[l] = tmpL;
                    }
                }

                //SLAの時
                if(SCNPData.OptionFlag3 && (category == Texts.Category_SLA) && (sheetinfo.Count() > 1))
                {
                    // For SLA under OptionFlag3 with several sheets, each sheet keeps its row
                    // count, but the ranges are handed out from the highest row down. Example:
                    // sheets with rows 1-3 and 4-5 give counts 3 and 2 and hendidx 6. The first
                    // sheet then gets rows 3-5 (HstartIdx 5, HendIdx 3) and the second gets rows
                    // 1-2.
                    int hendidx = 1;
                    List<int> sss = new List<int>() { };
                    for (int i = 0;i < sheetinfo.Count();i++)
                    {
                        sss.Add((sheetinfo[i].HstartIdx - sheetinfo[i].HendIdx) + 1);
                        hendidx = hendidx + (sheetinfo[i].HstartIdx - sheetinfo[i].HendIdx) + 1;
                    }

                    for (int i = 0; i < sheetinfo.Count(); i++)
                    {
                        int tmp = hendidx - 1;
                        int tmp1 = tmp - sss[i] + 1;
                        SheetInfo tmpL = sheetinfo[i];
                        tmpL.HstartIdx = tmp;
                        tmpL.HendIdx = tmp1;

                        sheetinfo[i] = tmpL;

                        hendidx = tmp1;
                    }
                }
            }
            else
            {
                //フィルタリング
                ElementId[,] DrawList_W = new ElementId[999, 999];
                // Wrap path for the remaining categories: the cells of source row 1 of DrawList
                // are poured column by column into rows no wider than the area. Rows are stacked
                // until the height is full, and then a new sheet starts. The working arrays have a
                // fixed size of 999 rows and columns.
                double[] WidthList_W = new double[999];
                double[] HeightList_W = new double[999];
                bool[] is_Fsrc = new bool[999];
                bool[] is_S = new bool[999];

                // Under OptionFlag3, these hold copies of source row 1's Fc and rebar-kind lists.
                // They must be filled before SheetRowInfo is replaced further down.
                List<string> fcList = new List<string>();
                List<string> mainKindList = new List<string>();
                List<string> hoopKindList = new List<string>();

                Common.SetGuage(category + "枠数計算中", WidthList.GetUpperBound(0) + SheetRowInfo.GetUpperBound(0));
                //初めの１品目は必ず配置
                sheetCellCount = 1;
                // Every wrapped row reuses row 1's height, both here and for each new row below.
                // When row 1 has SRC, the first row also counts H_Tekkotsu and, under OptionFlag2,
                // H_JointType.
                HeightList_W[sheetCellCount] = SheetRowInfo[1].height;
                sizeH_Sum_old = HeightList_W[sheetCellCount];
                sizeH_Sum = sizeH_Sum + sizeH_Sum_old + headerH;
                sizeH_Sum = Math.Floor(sizeH_Sum * 1000) / 1000;
                if (SheetRowInfo[1].containsSRC)
                {
                    if (set.TekkotsuWaku)    //形状図
                    {
                        sizeH_Sum = sizeH_Sum + set.H_Tekkotsu;
                    }


                    //継ぎ手
                    if (SCNPData.OptionFlag2 && set.JointType)
                    {
                        sizeH_Sum = sizeH_Sum + set.H_JointType;
                    }
                }
                // The first wrapped row's height gets the same under-5 stretch as in the grid
                // path.
                if (Math.Round(drawAreaH - sizeH_Sum, 3) < 5)
                {
                    HeightList_W[sheetCellCount] = HeightList_W[sheetCellCount] + Math.Round(drawAreaH - sizeH_Sum, 3);
                    sizeH_Sum = sizeH_Sum + Math.Round(drawAreaH - sizeH_Sum, 3);
                }

                for (int i = 0; i <= WidthList.GetUpperBound(0); i++)
                {
                    Common.DecGuage(category + "枠数計算中 ");
                    //これまでの幅＋記載する列の幅
                    double next_width = 0;

                    // sizeW_Num is the slot in the current wrapped row. FlagC is incremented once
                    // per pass, so DrawList[1, FlagC - 1] is always source cell i.
                    WidthList_W[sizeW_Num] = WidthList[i];
                    next_width = WidthList_W[sizeW_Num];

                    sizeW_Sum = sizeW_Sum + next_width;
                    sizeW_Sum = Math.Floor(sizeW_Sum * 1000) / 1000;

                    if (drawAreaW >= sizeW_Sum && sizeW_Num < sheetlistCount)
                    {
                        sizeW_Num += 1;
                        //寄せ調整：記載可能の範囲内なら容量調整をここで行い、指定幅を拡張する
                        if (Math.Round(drawAreaW - sizeW_Sum, 3) < 5)
                        {
                            WidthList_W[sizeW_Num] = WidthList_W[sizeW_Num] + Math.Round(drawAreaW - sizeW_Sum, 3);
                            sizeW_Sum = sizeW_Sum + Math.Round(drawAreaW - sizeW_Sum, 3);
                        }

                        DrawList_W[sheetCellCount, sizeW_Num - 1] = DrawList[1, FlagC - 1];
                        FlagC += 1;

                        // maxSheetCell tracks the widest wrapped row, and it becomes the column
                        // count of the rebuilt arrays.
                        maxSheetCell = Math.Max(maxSheetCell, sizeW_Num);

                        if (i == WidthList.GetUpperBound(0))
                        {
                            OneSheetInfo.HstartIdx = sheetCellCount;
                            OneSheetInfo.WendIdx = maxSheetCell - 1;
                            if (SCNPData.OptionFlag4)
                            {
                                OneSheetInfo.DanSGG = 3;    //SGG用断面表である
                            }
                            else
                            {
                                OneSheetInfo.DanSGG = 4;    //SCC用断面表である
                            }

                            sheetinfo.Add(OneSheetInfo);
                        }
                    }
                    else
                    {
                        // A column that does not fit becomes the first slot of a new wrapped row.
                        // Unlike the grid path, it is not retried, and its width starts the new
                        // running sum.
                        sheetCellCount += 1;
                        sizeW_Sum = next_width;
                        sizeW_Num = 1;
                        DrawList_W[sheetCellCount, sizeW_Num - 1] = DrawList[1, FlagC - 1];
                        FlagC += 1;


                        // The new row's height is added with row 1's S or SRC extras: CCC and RCSS
                        // add twice H_Tekkotsu, and the GGG group adds it once.
                        HeightList_W[sheetCellCount] = sizeH_Sum_old;
                        sizeH_Sum = sizeH_Sum + sizeH_Sum_old + headerH;
                        sizeH_Sum = Math.Floor(sizeH_Sum * 1000) / 1000;
                        if (SheetRowInfo[1].containsS || SheetRowInfo[1].containsSRC)
                        {
                            if (category == Texts.Category_CCC || category == Texts.Category_RCSS)    //S造、SRC造
                            {
                                if (set.TekkotsuWaku)    //形状図
                                {
                                    sizeH_Sum = sizeH_Sum + set.H_Tekkotsu * 2;
                                }
                                if (SheetRowInfo[1].containsSRC)
                                {
                                    if (set.HojoWaku)
                                    {
                                        sizeH_Sum = sizeH_Sum + set.H_Rebar_Hojo;
                                    }
                                }
                            }
                            else if (category == Texts.Category_GGG || category == Texts.Category_HECOS || category == Texts.Category_BBB || category == Texts.Category_FGG || category == Texts.Category_FBB)
                            {
                                if (set.TekkotsuWaku)    //形状図
                                {
                                    sizeH_Sum = sizeH_Sum + set.H_Tekkotsu;
                                }

                            }
                        }

                        if (drawAreaH >= sizeH_Sum)
                        {
                            //高さ方向の寄せ
                            if (Math.Round(drawAreaH - sizeH_Sum, 3) < 5)
                            {
                                HeightList_W[sheetCellCount] = HeightList_W[sheetCellCount] + Math.Round(drawAreaH - sizeH_Sum, 3);
                                sizeH_Sum = sizeH_Sum + Math.Round(drawAreaH - sizeH_Sum, 3);
                            }
                        }
                        else
                        {
                            // When the new row overflows the height, the sheet closes at the
                            // previous row, with HstartIdx set to that row and WendIdx to the
                            // widest row. The new sheet starts with the overflowing row as its
                            // HendIdx and column 0, and its running height restarts at one row
                            // plus the header.
                            sheetCellCount -= 1;

                            //単枚はこの描画で終了
                            sizeH_Sum = sizeH_Sum_old + headerH;

                            OneSheetInfo.HstartIdx = sheetCellCount;
                            OneSheetInfo.WendIdx = maxSheetCell - 1;
                            if (SCNPData.OptionFlag4)
                            {
                                OneSheetInfo.DanSGG = 3;    //SGG用断面表である
                            }
                            else
                            {
                                OneSheetInfo.DanSGG = 4;    //SCC用断面表である
                            }
                            sheetinfo.Add(OneSheetInfo);

                            FlagD += 1;
                            //次のシート追加
                            Create_Sheet(set.ListFile, FlagD, category, doc, 2);
                            sfi = doc.GetElement(sheetlist[sheetlist.Count - 1]) as FamilyInstance;

                            //前の列数(i個)を格納  
                            OneSheetInfo = new SheetInfo();

                            OneSheetInfo.eID = sfi.Id;
                            OneSheetInfo.SheetNo = FlagD;
                            if (SCNPData.OptionFlag3 && category == Texts.Category_SBB)
                            {
                                OneSheetInfo.name = Texts.Category_SBB_Option3 + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                            }
                            else
                            {
                                OneSheetInfo.name = category + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                            }
                            sheetCellCount += 1;
                            OneSheetInfo.HendIdx = sheetCellCount;
                            OneSheetInfo.WstartIdx = sizeW_Num - 1;
                            FlagA += 1;
                        }


                        //最後に配列格納
                        if (i == WidthList.GetUpperBound(0))
                        {
                            // The last source column closes the sheet that is still open.
                            OneSheetInfo.HstartIdx = sheetCellCount;
                            OneSheetInfo.WendIdx = maxSheetCell - 1;

                            if (SCNPData.OptionFlag4)
                            {
                                OneSheetInfo.DanSGG = 3;    //SGG用断面表である
                            }
                            else
                            {
                                OneSheetInfo.DanSGG = 4;    //SCC用断面表である
                            }
                            sheetinfo.Add(OneSheetInfo);
                        }
                    }
                }

                // Every wrapped row takes row 1's S and SRC flags.
                for (int i = 1; i <= sheetCellCount; i++)
                {
                    is_Fsrc[i] = SheetRowInfo[1].containsSRC;
                    is_S[i] = SheetRowInfo[1].containsS;

                }
                // DrawList, WidthList and SheetRowInfo are replaced by arrays sized to the wrapped
                // rows plus an empty row 0, with maxSheetCell columns. Since they are ref
                // parameters, the caller sees the new arrays.
                DrawList = new ElementId[sheetCellCount + 1, maxSheetCell];
                WidthList = new double[maxSheetCell];
                if (SCNPData.OptionFlag3 == true)
                {
                    if(SheetRowInfo.Count() > 1)
                    {
                        fcList.AddRange(SheetRowInfo[1].FcList);
                        mainKindList.AddRange(SheetRowInfo[1].RebarKindList_Main);
                        hoopKindList.AddRange(SheetRowInfo[1].RebarKindList_HoopOrStirrup);
                    }
                }
                // Row 1's lists were copied out above, because this assignment discards the old
                // array.
                SheetRowInfo = new SheetRowInfo[sheetCellCount + 1];

                for (int i = 1; i <= sheetCellCount; i++)
                {
                    for (int j = 0; j <= maxSheetCell - 1; j++)
                    {
                        // Rows are mirrored: wrapped row 1 goes to index sheetCellCount and the
                        // last wrapped row to index 1. WidthList slot j takes the width last
                        // stored in slot j by any wrapped row.
                        DrawList[sheetCellCount + 1 - i, j] = DrawList_W[i, j];
                        WidthList[j] = WidthList_W[j];
                    }
                    SheetRowInfo[i].SetHeight(HeightList_W[i]);
                    SheetRowInfo[i].SetContainsSRC(is_Fsrc[i]);
                    SheetRowInfo[i].SetContainsS(is_S[i]);

                    // Under OptionFlag3, each new row gets its own copies of row 1's lists, then
                    // runs SelectFc and the two standard rebar-kind setters on them.
                    if (SCNPData.OptionFlag3 == true)
                    {
                        SheetRowInfo[i].FcList = new List<string>();
                        SheetRowInfo[i].RebarKindList_Main = new List<string>();
                        SheetRowInfo[i].RebarKindList_HoopOrStirrup = new List<string>();
                        SheetRowInfo[i].FcList.AddRange(fcList);
                        SheetRowInfo[i].RebarKindList_Main.AddRange(mainKindList);
                        SheetRowInfo[i].RebarKindList_HoopOrStirrup.AddRange(hoopKindList);
                        SheetRowInfo[i].SelectFc();
                        SheetRowInfo[i].SetStandardRebarKind_Main();
                        SheetRowInfo[i].SetStandardRebarKind_HoopOrStirrup();
                    }
                }

                // Each entry is rebuilt with its row range mirrored to match DrawList. With 5
                // wrapped rows, a sheet that held rows 1-3 (HendIdx 1, HstartIdx 3) gets HendIdx 3
                // and HstartIdx 5. Names are rebuilt in the " - n" form, sheet 1 included.
                for (int i = 0; i < sheetinfo.Count(); i++)
                {
                    OneSheetInfo = new SheetInfo();
                    OneSheetInfo.SheetNo = sheetinfo[i].SheetNo;
                    if (SCNPData.OptionFlag3 && category == Texts.Category_SBB)
                    {
                        OneSheetInfo.name = Texts.Category_SBB_Option3 + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                    }
                    else
                    {
                        OneSheetInfo.name = category + "断面表 - " + OneSheetInfo.SheetNo.ToString();
                    }
                    OneSheetInfo.WendIdx = sheetinfo[i].WendIdx;
                    OneSheetInfo.WstartIdx = sheetinfo[i].WstartIdx;

                    OneSheetInfo.eID = sheetinfo[i].eID;



                    OneSheetInfo.HendIdx = sheetCellCount + 1 - sheetinfo[i].HstartIdx;
                    OneSheetInfo.HstartIdx = sheetCellCount + 1 - sheetinfo[i].HendIdx;

                    if (SCNPData.OptionFlag4)
                    {
                        OneSheetInfo.DanSGG = 3;    //SGG用断面表である
                    }
                    else
                    {
                        OneSheetInfo.DanSGG = 4;    //SCC用断面表である
                    }
                    sheetinfo[i] = OneSheetInfo;
                }

                // infoIndex takes the new array sizes. Row 0 is never written, so it stays all
                // zero.
                int[,] infoIndex = new int[SheetRowInfo.Count(), WidthList.Count()];
                int wgAB = 1;
                int hrAB = 0;
                // The info indexes of the single source row are refilled row by row, wrapping at
                // WidthList.Length, mirrored like the rows of DrawList above.
                for (int i = 0; i <= DrawList_InfoInd.GetUpperBound(1); i++)
                {
                    // Example with three columns and two wrapped rows: source entries 0-2 fill row
                    // 2, and entries 3-5 fill row 1.
                    infoIndex[sheetCellCount + 1 - wgAB, hrAB] = DrawList_InfoInd[1, i];
                    if (hrAB == WidthList.Length - 1)
                    {
                        wgAB += 1;
                        hrAB = 0;
                    }
                    else
                    {
                        hrAB += 1;
                    }
                }
                DrawList_InfoInd = infoIndex;
            }

            // The result replaces the stored SheetInfo list of the category. A category not named
            // in this chain keeps whatever list it had.
            if (category == Texts.Category_CCC)
            {
                Common.SheetInfo_CCC = sheetinfo;
            }
            else if (category == Texts.Category_GGG)
            {
                Common.SheetInfo_GGG = sheetinfo;
            }
            else if (category == Texts.Category_BBB)
            {
                Common.SheetInfo_BBB = sheetinfo;
            }
            else if (category == Texts.Category_FGG)
            {
                Common.SheetInfo_FGG = sheetinfo;
            }
            else if (category == Texts.Category_FBB)
            {
                Common.SheetInfo_FBB = sheetinfo;
            }
            else if (category == Texts.Category_SCC)
            {
                Common.SheetInfo_SCC = sheetinfo;
            }
            else if (category == Texts.Category_SGG)
            {
                Common.SheetInfo_SGG = sheetinfo;
            }
            else if (category == Texts.Category_SBB)
            {
                Common.SheetInfo_SBB = sheetinfo;
            }
            else if (category == Texts.Category_SLA)
            {
                Common.SheetInfo_SLA = sheetinfo;
            }
            else if (category == Texts.Category_WWW)
            {
                Common.SheetInfo_WWW = sheetinfo;
            }
            else if (category == Texts.Category_BWW)
            {
                Common.SheetInfo_BWW = sheetinfo;
            }
            else if (category == Texts.Category_SSS)
            {
                Common.SheetInfo_SSS = sheetinfo;
            }
            else if (category == Texts.Category_FF1)
            {
                Common.SheetInfo_FF1 = sheetinfo;
            }
            else if (category == Texts.Category_FF2)
            {
                Common.SheetInfo_FF2 = sheetinfo;
            }
            else if (category == Texts.Category_RCSS)
            {
                Common.SheetInfo_RCSS = sheetinfo;
            }
            else if (category == Texts.Category_HECOS)
            {
                Common.SheetInfo_HECOS = sheetinfo;
            }
        }
    }
}
