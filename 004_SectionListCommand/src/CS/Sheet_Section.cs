/*
 * Computes per-row heights and per-column widths for section list sheets from the drawlist grid of
 * element ids, creates drafting views by name and files them in per-category dictionaries, builds
 * the fugo, kai and level lists that produce each sheet's drafting view names, and places a
 * drafting view on a sheet as a viewport. Each sizing method first counts the non-null drawlist
 * cells for the gauge, then matches grid cells to Info entries by element id and reads family type
 * parameters. The wall and Kiso variants also overwrite the shared DrawAreaYOKO with their summed
 * widths. Set_Fugo_Kai_in_Sheet fills sinfo.DrawElement, and IsViewDrafting_For_ThisSheet later
 * matches view names against its ViewDraftingNames, with or without the ChangeViewDraftingNameChar
 * prefix. PostViewDrafting needs a transaction that has already been started and commits it before
 * it returns.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

using Autodesk.Revit.DB;
using Autodesk.Revit.UI;

using static SectionListCommand.Common;
using Com = SectionListCommand.Common;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        #region 断面リスト作成

        #region 断面サイズ取得
        /// <summary>
        /// 断面図作成前に各ドローエレメントの情報を作成する
        /// </summary>
        /// <param name="category"></param>
        /// <param name="Info"></param>
        /// <param name="SheetRowInfo"></param>
        /// <param name="drawlist"></param>
        /// <param name="drawlist_InfoInd"></param>
        /// <param name="set"></param>
        /// <param name="doc"></param>
        /// <returns></returns>
        internal static bool Set_Danmen_Size_Wall_SLM(
            string category,
            List<Infostruct> Info,
            ref SheetRowInfo[] SheetRowInfo,
            ref double[] Width1,
            ref double[] Width2,
            ElementId[,] drawlist,
            int[,] drawlist_InfoInd,
            DrawSettingStruct set,
            Document doc, List<ElementId> sheetlist)
        {
            // Only the first entry of sheetlist is read, so the list must not be empty and that
            // element must be a FamilyInstance whose symbol has the width parameter.
            var FI = doc.GetElement(sheetlist[0]) as FamilyInstance;
            // Revit stores lengths in feet internally, so the parameter value goes through ft2mm
            // before it is combined with the millimetre settings.
            double 図枠X = ft2mm(FI.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble());
            var FSinfolist = new List<SheetInfo>();

            #region プログレス初期

            // limit is the number of non-null cells in the whole grid. Scanning rows from last to
            // first does not change the count.
            int limit = 0;
            for (int r = drawlist.GetUpperBound(0); r >= 0; r--)
            {
                for (int c = 0; c <= drawlist.GetUpperBound(1); c++)
                {
                    if (drawlist[r, c] != null)
                    {
                        limit++;
                    }
                }
            }

            Com.SetGuage(category + "断面サイズ計算中", limit);
            #endregion


            double 描画範囲 = 0;

            // When set.DrawArea is true, the configured width replaces the width read from the
            // sheet frame.
            if (set.DrawArea)
            {
                描画範囲 = set.W_DrawArea;
            }
            else
            {
                描画範囲 = 図枠X;
            }

            // Subtracts one and a half times set.W_Koumoku. For example, W_Koumoku 20 shrinks the
            // range by 30.
            描画範囲 -= set.W_Koumoku * 3.0 / 2;

            #region Mode別にInfoのサイズを取得し、SheetRowInfoに格納する
            Wall w = null;
            WallType wt = null;
            double y = 0;
            // ptr is reused on every pass. Init resets it, and Get_Params_Wall then fills it again
            // through its out parameter.
            FamilyParamerterStruct_Wal ptr = new FamilyParamerterStruct_Wal();
            // r walks the second dimension of drawlist, and only row 0 of each column is compared
            // with Info. Width1 is indexed by the same r, so it needs at least as many entries as
            // drawlist has columns.
            for (int r = 0; r <= drawlist.GetUpperBound(1); r++)
            {
                for (int i = 0; i < Info.Count; i++)
                {
                    ptr.Init();

                    // Skips null cells, Info entries without an id, and ids that differ. The
                    // comparison uses ElementId's overloaded != operator.
                    if (drawlist[0, r] == null || Info[i].eID == null || drawlist[0, r] != Info[i].eID)
                    {
                        continue;
                    }

                    // For any category other than WWW or BWW, every pass is skipped. No width is
                    // set, and DrawAreaYOKO ends up 0.
                    if (category != Texts.Category_WWW && category != Texts.Category_BWW)
                    {
                        continue;
                    }

                    w = doc.GetElement(Info[i].eID) as Wall;
                    if (w == null)
                    {

                        continue;
                    }

                    wt = w.WallType;
                    if (wt == null)
                    {
                        continue;
                    }

                    // The out parameter replaces the value that Init just reset.
                    Get_Params_Wall(out ptr, FamilySetting_Common_Wal, wt, Info[i].Type);
                    ptr.Fugo = Info[i].Name;

                    // Only Type 501 entries contribute. Other types leave Width1[r] unchanged and
                    // add nothing to y.
                    if (Info[i].Type == 501)
                    {
                        // The width is Depth divided by the drawing scale, plus 3.75 (1.5 × 2.5)
                        // times SumpoLength_4, rounded to one decimal. For example, Depth 200,
                        // Scale 20 and SumpoLength_4 4 give 10 + 15 = 25.0.
                        Width1[r] = System.Math.Round(ptr.Depth / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.5, 1);
                        y += Width1[r];
                    }

                    continue;
                }
            }
            #endregion
            // DrawAreaYOKO is replaced by the sum of all Type 501 widths, not added to.
            DrawAreaYOKO = y;
            return true;
        }
        /// <summary>
        /// Sets the height of each drawlist row in SheetRowInfo from the column or girder
        /// parameters of the Info entries matched in that row. It writes the Same_TB or Same_LCR
        /// result and the parameter struct back into Info, and always returns true.
        /// </summary>
        internal static bool Set_Danmen_Size_SSS(
            string category,
            List<Infostruct> Info,
            ref SheetRowInfo[] SheetRowInfo,
            ElementId[,] drawlist,
            int[,] drawlist_InfoInd,
            DrawSettingStruct set,
            Document doc)
        {
            #region プログレス初期

            int limit = 0;
            for (int r = drawlist.GetUpperBound(0); r >= 0; r--)
            {
                for (int c = 0; c <= drawlist.GetUpperBound(1); c++)
                {
                    if (drawlist[r, c] != null)
                    {
                        limit++;
                    }
                }
            }

            Com.SetGuage(category + "断面サイズ計算中", limit);
            #endregion

            Infostruct info;
            FamilyParamerterStruct_Gir FPS_Gir;
            FamilyParamerterStruct_Col FPS_Col;
            FamilySymbol fs;
            #region Mode別にInfoのサイズを取得し、SheetRowInfoに格納する

            // Rows run from last to first and columns from left to right. Each non-null cell scans
            // Info for the first entry with the same element id.
            for (int r = drawlist.GetUpperBound(0); r >= 0; r--)
            {
                for (int c = 0; c <= drawlist.GetUpperBound(1); c++)
                {
                    if (drawlist[r, c] == null)
                    {
                        continue;
                    }

                    // Because of the break after the write-back, only the first matching Info
                    // entry is processed per cell. An element that appears in several cells is
                    // processed again for each of them.
                    for (int i = 0; i < Info.Count; i++)
                    {
                        if (Info[i].eID != drawlist[r, c])
                        {
                            continue;
                        }

                        #region プログレス更新
                        // The gauge is decremented once per matched cell, which matches the count
                        // of non-null cells made above when every cell finds its Info entry.
                        Com.DecGuage(category + "断面サイズ計算中 ");
                        #endregion

                        // The entry is read into info, updated here, and stored back through
                        // Info[i] = info just before the break.
                        info = Info[i];
                        info.Same_TB = false;
                        // Neutral defaults: a column keeps Same_LCR at 1, and a girder keeps
                        // Same_TB false.
                        info.Same_LCR = 1;

                        // Draw mode 2 is passed to both parameter readers.
                        int _drawMode = 2;

                        bool isColumn = false;
                        // Types 1 through 100 inclusive are treated as columns. Every other type,
                        // including 0 and negative values, goes to the girder branch.
                        if (1 <= Info[i].Type && Info[i].Type <= 100)
                        {
                            isColumn = true;
                        }

                        if (isColumn)
                        {
                            FPS_Col = new FamilyParamerterStruct_Col();

                            if (Info[i].eID == null)
                            {
                                continue;
                            }


                            // The matched element must be a FamilyInstance. Its Symbol supplies
                            // the type parameters that are read.
                            fs = (doc.GetElement(Info[i].eID) as FamilyInstance).Symbol;
                            Get_Params_Col(doc, ref FPS_Col, FamilySetting_Common_Col, fs, Info[i].Type, _drawMode, false);

                            info.Same_TB = Check_Param_Col_TB(FPS_Col);

                            FPS_Col.Fugo = Info[i].Name;

                            info.ParamCol = FPS_Col;
                            // The row height is one H_Sunpo when Check_Param_Col_TB reports the
                            // same values, and two otherwise. SetHeight is called once per matched
                            // cell in row r.
                            if (info.Same_TB)
                            {
                                SheetRowInfo[r].SetHeight(set.H_Sunpo);
                            }
                            else
                            {
                                SheetRowInfo[r].SetHeight(set.H_Sunpo * 2);
                            }
                        }
                        else
                        {
                            FPS_Gir = new FamilyParamerterStruct_Gir();
                            if (Info[i].eID == null)
                            {
                                continue;
                            }
                            fs = (doc.GetElement(Info[i].eID) as FamilyInstance).Symbol;

                            Get_Params_Gir(doc, ref FPS_Gir, FamilySetting_Common_Gir, fs, Info[i].Type, _drawMode);

                            info.Same_LCR = Check_Param_GirLCR(FPS_Gir, Info[i].Type, category);
                            FPS_Gir.Fugo = Info[i].Name;

                            info.ParamGir = FPS_Gir;
                            // Same_LCR 1 gives one H_Sunpo, and 4, 31 or 32 give three. Any other
                            // value gives two. For example, H_Sunpo 5 with Same_LCR 2 sets a
                            // height of 10.
                            if (info.Same_LCR == 1)
                            {
                                SheetRowInfo[r].SetHeight(set.H_Sunpo);
                            }
                            else if (info.Same_LCR == 4 || info.Same_LCR == 31 || info.Same_LCR == 32)
                            {
                                SheetRowInfo[r].SetHeight(set.H_Sunpo * 3);
                            }
                            else
                            {
                                SheetRowInfo[r].SetHeight(set.H_Sunpo * 2);
                            }
                        }

                        Info[i] = info;
                        break;
                    }
                    continue;
                }
            }
            #endregion
            return true;
        }

        /// <summary>
        /// For FF1 and FF2 only, computes each drawlist column's width from the BX parameter plus
        /// the side margins that the enabled dimension options require. It sums the widths into
        /// DrawAreaYOKO.
        /// </summary>
        internal static bool Set_Danmen_Size_Kiso(
            string category,
            List<Infostruct> Info,
            ref SheetRowInfo[] SheetRowInfo,
            ref double[] Width,
            ElementId[,] drawlist,
            int[,] drawlist_InfoInd,
            DrawSettingStruct set,
            Document doc)
        {
            #region プログレス初期

            int limit = 0;
            for (int r = drawlist.GetUpperBound(0); r >= 0; r--)
            {
                for (int c = 0; c <= drawlist.GetUpperBound(1); c++)
                {
                    if (drawlist[r, c] != null)
                    {
                        limit++;
                    }
                }
            }

            Com.SetGuage(category + "断面サイズ計算中", limit);
            #endregion

            // w1, w2, w3 and edge are fixed spacing units that the option gaps below are built
            // from. Only w2 depends on settings, through two DrawSetting_Common values.
            double w1 = 3;

            double w2 = DrawSetting_Common.SumpoLength_4 - DrawSetting_Common.DimensionCorrection;

            double w3 = 2;

            double edge = 0.5;

            #region Mode別にInfoのサイズを取得し、SheetRowInfoに格納する
            double y = 0;
            FamilyParamerterStruct_Kiso ptr = new FamilyParamerterStruct_Kiso();
            for (int r = drawlist.GetUpperBound(0); r >= 0; r--)
            {
                for (int c = 0; c <= drawlist.GetUpperBound(1); c++)
                {
                    if (drawlist[r, c] == null)
                    {
                        continue;
                    }

                    for (int i = 0; i < Info.Count; i++)
                    {
                        // An entry is used only when its id matches the cell and its RowInd equals
                        // the current row, so the same element listed for another row is not
                        // picked up here.
                        if (Info[i].eID != drawlist[r, c] || Info[i].RowInd != r)
                        {
                            continue;
                        }

                        #region プログレス更新
                        Com.DecGuage(category + "断面サイズ計算中 ");
                        #endregion
                        // Other categories still decrement the gauge but leave Width and y
                        // untouched.
                        if (category == Texts.Category_FF1 || category == Texts.Category_FF2)
                        {
                            ptr.Init();
                            // Elements missing from the document are skipped without changing
                            // Width[c].
                            var e = doc.GetElement(Info[i].eID);

                            if (e == null)
                            {
                                continue;
                            }
                            var fam = e as FamilyInstance;
                            if (fam.Symbol == null)
                            {
                                continue;
                            }
                            
                            var fs = (doc.GetElement(Info[i].eID) as FamilyInstance).Symbol;

                            Get_Params_Kiso(out ptr, FamilySetting_Kiso, fs, Info[i].Type);
                            ptr.Fugo = Info[i].Name;

                            // The base width is BX divided by the scale, rounded to one decimal.
                            // It is indexed by column c, so a later matching row in the same
                            // column overwrites Width[c], and each match also adds to y.
                            Width[c] = System.Math.Round(ptr.BX / set.Scale, 1);

                            double width_Edge = 0;

                            double w11 = 0;
                            if (set.SunpoRitumenLevel)
                            {
                                // Level margin. For example, Aki 10 and w2 3 give 10 + 12 + 0.5 +
                                // 12 = 34.5.
                                w11 = set.SunpoRitumenLevelAki + w2 * 4 + edge + w3 * 0.5 * 12;
                            }

                            double w22 = 0;
                            if (set.SunpoRitumenTeichaku)
                            {
                                // Teichaku margin: Aki + w2 + 0.5 + 3.
                                w22 = set.SunpoRitumenTeichakuAki + w2 + edge + w3 * 0.5 * 3;
                            }

                            double w33 = 0;
                            if (set.SunpoHeimenKuiSin)
                            {
                                // Margin for HeimenKuiSin: Aki + 2 × w2 + 0.5 + 2.
                                w33 = set.SunpoHeimenKuiSinAki + w2 * 2 + edge + w3;
                            }

                            // width_Edge is the largest margin among the enabled options, or 0
                            // when none is enabled.
                            width_Edge = System.Math.Round(System.Math.Max(System.Math.Max(w11, w22), w33), 1);

                            double width_Sum = 0;

                            double w44 = 0;
                            if (set.SunpoRitumenHaikin)
                            {
                                // The Haikin margins are Aki + 33 for Ritumen and Aki + 21 for
                                // Heimen. The larger of the two becomes width_Sum.
                                w44 = set.SunpoRitumenHaikinAki + w1 * 11;
                            }

                            double w55 = 0;
                            if (set.SunpoHeimenHaikin)
                            {
                                w55 = set.SunpoHeimenHaikinAki + w1 * 7;
                            }
                            width_Sum = System.Math.Round(System.Math.Max(w44, w55), 1);
                            // The larger of the edge and Haikin margins is added on both sides.
                            // For example, BX 1000 at Scale 50 gives 20, and a margin of 34.5
                            // makes Width[c] 20 + 69 = 89.
                            Width[c] += System.Math.Max(width_Edge, width_Sum) * 2;
                            y += Width[c];
                            var info = Info[i];

                            Info[i] = info;
                        }
                    }
                }
            }
            #endregion
            // Replaces the shared DrawAreaYOKO with the total of all computed column widths.
            DrawAreaYOKO = y;
            return true;
        }

        #endregion

        #region 帳票生成

        /// <summary>
        /// Creates a drafting view named viewName unless ViewDraftingList already has an entry with
        /// that name as its value. The new view is registered in DrawRangeListNew and in the
        /// dictionary for its category.
        /// </summary>
        private static void CreateViewDraftings_FromName(Document doc,
            Dictionary<ViewDrafting, string> ViewDraftingList,
            string viewName, string category, string sheetName)
        {
            // Despite its name, createNewViewDrafting becomes true when the name already exists,
            // and in that case nothing is created.
            bool createNewViewDrafting = false;
            foreach (var item in ViewDraftingList)
            {
                if (item.Value == viewName)
                {
                    createNewViewDrafting = true;
                    break;
                }
            }

            if (createNewViewDrafting == false)
            {
                // The gauge is decremented only when a view is actually created.
                Com.DecGuage(category + "製図ビュー生成中");
                FilteredElementCollector col_vft = new FilteredElementCollector(doc);
                col_vft.OfClass(typeof(ViewFamilyType));
                // First throws InvalidOperationException if the document has no ViewFamilyType of
                // the Drafting family.
                ViewFamilyType vft = col_vft.Cast<ViewFamilyType>().First(vft => vft.ViewFamily == ViewFamily.Drafting);
                ViewDrafting vd = Autodesk.Revit.DB.ViewDrafting.Create(doc, vft.Id);
                vd.Name = viewName;
                // The range entry is keyed by the name read back from the new view.
                CreateNewDrawRnageStruct(DrawRangeListNew, vd.Name, category, sheetName);


                // A category that matches no branch still gets a view and a DrawRangeListNew entry
                // but is added to no dictionary.
                if (category == Texts.Category_CCC)
                {
                    ViewDraftingList_CCC.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_GGG)
                {
                    ViewDraftingList_GGG.Add(vd, vd.Name);

                }
                else if (category == Texts.Category_BBB)
                {
                    ViewDraftingList_BBB.Add(vd, vd.Name);

                }
                else if (category == Texts.Category_FGG)
                {
                    ViewDraftingList_FGG.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_FBB)
                {
                    ViewDraftingList_FBB.Add(vd, vd.Name);

                }
                else if (category == Texts.Category_SCC)
                {
                    ViewDraftingList_SCC.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_SGG)
                {
                    ViewDraftingList_SGG.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_SBB)
                {
                    ViewDraftingList_SBB.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_SLA)
                {
                    ViewDraftingList_SLA.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_WWW)
                {
                    ViewDraftingList_WWW.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_BWW)
                {
                    ViewDraftingList_BWW.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_SSS)
                {
                    ViewDraftingList_SSS.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_FF1)
                {
                    ViewDraftingList_FF1.Add(vd, vd.Name);
                }
                else if (category == Texts.Category_FF2)
                {
                    ViewDraftingList_FF2.Add(vd, vd.Name);
                }
            }
        }

        /// <summary>
        /// Returns true when vd's name, with or without the ChangeViewDraftingNameChar prefix,
        /// matches one of three things. These are the sheet's title view when
        /// DrawSetting_Common.Title is set, the Koumoku view when set.Koumoku is set, or any entry
        /// of sheetInfo.DrawElement.ViewDraftingNames.
        /// </summary>
        private static bool IsViewDrafting_For_ThisSheet(ViewDrafting vd, SheetInfo sheetInfo, string name, string category, DrawSettingStruct set)
        {
            // vd.Name == title
            if (vd.Name == GetViewDraftingName_Title(sheetInfo, category) || vd.Name == ChangeViewDraftingNameChar + GetViewDraftingName_Title(sheetInfo, category))
            {
                // A name that matches the title while Title is off falls through to return false
                // without checking the other names.
                if (DrawSetting_Common.Title)
                {
                    return true;
                }
            }
            // vd.Name == koumoku
            else if (vd.Name == GetViewDraftingName_Koumoku(sheetInfo, category) || vd.Name == ChangeViewDraftingNameChar + GetViewDraftingName_Koumoku(sheetInfo, category))
            {
                if (set.Koumoku)
                {
                    return true;
                }
            }
            else
            {
                for (int i = 0; i < sheetInfo.DrawElement.ViewDraftingNames.Count; i++)
                {
                    if (vd.Name == sheetInfo.DrawElement.ViewDraftingNames[i] ||
                        vd.Name == ChangeViewDraftingNameChar + sheetInfo.DrawElement.ViewDraftingNames[i])
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Linear search of LV_Origin by Name that returns the first matching index. An unknown
        /// name also yields 0, the same result as a match at index 0.
        /// </summary>
        private static int GetLevelIndex(string name)
        {
            for (int i = 0; i < LV_Origin.Count; i++)
            {
                if (name == LV_Origin[i].Name)
                {
                    return i;
                }
            }
            return 0;
        }




        /// <summary>
        /// セクションリストの階、符号、レベルを格納する
        /// </summary>
        /// <param name="sinfo"></param>
        /// <param name="Info"></param>
        /// <param name="DrawList"></param>
        /// <param name="SheetRowInfo"></param>
        private static void Set_Fugo_Kai_in_Sheet(
            ref SheetInfo sinfo,
            List<Infostruct> Info,
            ElementId[,] DrawList,
            SheetRowInfo[] SheetRowInfo, string category)
        {



            // fugo and kai values carry over between iterations except where a branch resets them.
            string fugo = "";
            string kai1 = "";
            string kai2 = "";

            int Level1 = 0;
            int Level2 = 0;

            // Two counters number placeholder entries, one for blank fugo columns and one for
            // blank kai rows. Both start from 1 on every call.
            int cnt_KaimiHukoshi = 0;
            int cnt_KeisyoBlank = 0;

            // DrawElement is replaced by a newly initialized instance, so lists from any earlier
            // call are dropped.
            sinfo.DrawElement = new DrawElementInfo();
            sinfo.DrawElement.Init();

            #region セクションリストの階、符号、レベルを格納

            if (category == Texts.Category_CCC || category == Texts.Category_HECOS || category == Texts.Category_GGG)
            {

                // Rows run downward from HstartIdx to HendIdx, so HstartIdx must be the larger
                // index. If it is smaller, no kai rows are added.
                for (int r = sinfo.HstartIdx; r >= sinfo.HendIdx; r--)
                {
                    if (category == Texts.Category_CCC)
                    {
                        kai1 = SheetRowInfo[r].floorName1;
                        kai2 = SheetRowInfo[r].floorName1;
                    }
                    else //それ以外はTopレベルと同じ
                    {
                        kai1 = SheetRowInfo[r].floorName1;
                        kai2 = SheetRowInfo[r].floorName1;
                    }

                    Level1 = GetLevelIndex(kai1);
                    Level2 = GetLevelIndex(kai2);
                    // In LayoutDraw mode an empty floor name becomes a placeholder made from
                    // sinfo.name, a fixed literal and the counter, and both levels are set to -1.
                    if (ComandMode == CommandType.LayoutDraw && kai1 == "")
                    {

                        cnt_KeisyoBlank++;
                        kai1 = string.Format("{0}白枠{1}", sinfo.name, cnt_KeisyoBlank);
                        kai2 = "";
                        Level1 = -1;
                        Level2 = -1;
                    }

                    // An identical second kai is cleared, so the view name later carries a single
                    // kai.
                    if (kai1 == kai2)
                    {
                        kai2 = "";
                    }

                    sinfo.DrawElement.ListKai1.Add(kai1);
                    sinfo.DrawElement.ListKai2.Add(kai2);
                    sinfo.DrawElement.ListLevel1.Add(Level1);
                    sinfo.DrawElement.ListLevel2.Add(Level2);

                }
                // Columns from WstartIdx to WendIdx index the Common fugo array chosen by
                // category, so WendIdx must lie within that array.
                for (int r = sinfo.WstartIdx; r <= sinfo.WendIdx; r++)
                {
                    if (category == Texts.Category_CCC)
                    {
                        fugo = Common.Fugo_CCC[r];
                    }
                    else if (category == Texts.Category_HECOS)
                    {
                        fugo = Common.Fugo_HECOS[r];
                    }
                    else
                    {
                        fugo = Common.Fugo_GGG[r];
                    }

                    if (ComandMode == CommandType.LayoutDraw && fugo == "")
                    {

                        cnt_KaimiHukoshi++;
                        fugo = string.Format("{0}白枠{1}", sinfo.name, cnt_KaimiHukoshi);
                    }
                    sinfo.DrawElement.ListFugo.Add(fugo);
                }
            }
            else if (category == Texts.Category_SCC)
            {
                // SCC produces one kai pair for the whole sheet: the lowest Level1 and the highest
                // Level2 among matched entries in the sheet's rows. Starting from the extreme
                // values lets the first match set both, unless its levels equal those extremes.
                // With no match, empty kai strings and the extremes are stored.
                kai1 = "";
                kai2 = "";
                Level1 = int.MaxValue;
                Level2 = int.MinValue;
                for (int r = sinfo.HstartIdx; r >= sinfo.HendIdx; r--)
                {
                    for (int c = 0; c <= DrawList.GetUpperBound(1); c++)
                    {
                        for (int i = 0; i < Info.Count; i++)
                        {
                            if (DrawList[r, c] != null && Info[i].eID != null && DrawList[r, c] == Info[i].eID && Info[i].RowInd == r)
                            {
                                if (Level1 > Info[i].Level1)
                                {
                                    kai1 = Info[i].Kai1;
                                    Level1 = Info[i].Level1;
                                }
                                if (Level2 < Info[i].Level2)
                                {
                                    kai2 = Info[i].Kai2;
                                    Level2 = Info[i].Level2;
                                }
                                // Only the first matching Info entry per cell is used.
                                break;
                            }
                        }
                    }
                }

                sinfo.DrawElement.ListKai1.Add(kai1);
                sinfo.DrawElement.ListKai2.Add(kai2);
                sinfo.DrawElement.ListLevel1.Add(Level1);
                sinfo.DrawElement.ListLevel2.Add(Level2);
                // For each column, rows are scanned from the highest index down to 0 and every
                // match overwrites fugo. The fugo from the lowest-numbered matching row therefore
                // wins, even outside the sheet's row range.
                for (int c = sinfo.WstartIdx; c <= sinfo.WendIdx; c++)
                {
                    fugo = "";
                    for (int r = DrawList.GetUpperBound(0); r >= 0; r--)
                    {
                        for (int i = 0; i < Info.Count; i++)
                        {
                            if (DrawList[r, c] != null && Info[i].eID != null && DrawList[r, c] == Info[i].eID && Info[i].RowInd == r)
                            {
                                fugo = Info[i].Name;
                                break;
                            }
                        }

                    }
                    // Only LayoutDraw turns an empty fugo into a numbered placeholder. Otherwise
                    // the empty string is stored.
                    if (ComandMode == CommandType.LayoutDraw && fugo == "")
                    {
                        cnt_KaimiHukoshi++;
                        fugo = string.Format("{0}白枠{1}", sinfo.name, cnt_KaimiHukoshi);
                    }
                    sinfo.DrawElement.ListFugo.Add(fugo);
                }
            }
            else if (category == Texts.Category_SGG)
            {
                // SGG produces one kai pair per row, taken from the last matching cell scanned
                // left to right across all columns. A later match in the same row overwrites an
                // earlier one.
                for (int r = sinfo.HstartIdx; r >= sinfo.HendIdx; r--)
                {
                    kai1 = "";
                    kai2 = "";
                    Level1 = 0;
                    Level2 = 0;
                    for (int c = 0; c <= DrawList.GetUpperBound(1); c++)//水平
                    {
                        for (int i = 0; i < Info.Count; i++)
                        {
                            if (DrawList[r, c] != null && Info[i].eID != null && DrawList[r, c] == Info[i].eID && Info[i].RowInd == r)
                            {
                                kai1 = Info[i].Kai1;
                                kai2 = Info[i].Kai2;
                                Level1 = Info[i].Level1;
                                Level2 = Info[i].Level2;
                                break;
                            }
                        }
                    }

                    // Unlike the CCC, HECOS and GGG branch, a blank row gets a placeholder in
                    // every mode, not only LayoutDraw.
                    if (kai1 == "")
                    {
                        cnt_KeisyoBlank++;
                        kai1 = string.Format("{0}白枠{1}", sinfo.name, cnt_KeisyoBlank);
                        kai2 = "";
                        Level1 = -1;
                        Level2 = -1;
                    }
                    sinfo.DrawElement.ListKai1.Add(kai1);
                    sinfo.DrawElement.ListKai2.Add(kai2);
                    sinfo.DrawElement.ListLevel1.Add(Level1);
                    sinfo.DrawElement.ListLevel2.Add(Level2);
                }
                for (int c = sinfo.WstartIdx; c <= sinfo.WendIdx; c++)
                {
                    fugo = "";
                    for (int r = DrawList.GetUpperBound(0); r >= 0; r--)
                    {
                        for (int i = 0; i < Info.Count; i++)
                        {
                            if (DrawList[r, c] != null && Info[i].eID != null && DrawList[r, c] == Info[i].eID && Info[i].RowInd == r)
                            {
                                fugo = Info[i].Name;
                                break;
                            }
                        }

                    }
                    if (ComandMode == CommandType.LayoutDraw && fugo == "")
                    {
                        cnt_KaimiHukoshi++;
                        fugo = string.Format("{0}白枠{1}", sinfo.name, cnt_KaimiHukoshi);
                    }
                    sinfo.DrawElement.ListFugo.Add(fugo);
                }
            }
            else
            {
                // With SCNPData.OptionFlag3 set, WWW and BWW leave DrawElement initialized but
                // with empty lists.
                if (SCNPData.OptionFlag3)
                {
                    if (category == Texts.Category_WWW || category == Texts.Category_BWW)
                    {
                        return;
                    }
                }
                // Every cell within the sheet's ranges gets one fugo and one view name directly.
                // This branch therefore returns before the fugo-by-kai combination below.
                for (int r = sinfo.HstartIdx; r >= sinfo.HendIdx; r--)
                {
                    for (int c = sinfo.WstartIdx; c <= sinfo.WendIdx; c++)
                    {
                        kai1 = "";
                        kai2 = "";
                        Level1 = 0;
                        Level2 = 0;
                        bool found = false;
                        for (int i = 0; i < Info.Count; i++)
                        {
                            if (DrawList[r, c] != null && Info[i].eID != null && DrawList[r, c] == Info[i].eID)
                            {
                                fugo = Info[i].Name;
                                found = true;
                                break;
                            }
                        }
                        if (found == false)
                        {
                            cnt_KaimiHukoshi++;
                            // Unmatched cells get a placeholder without the sheet name in every
                            // mode. GetViewDraftingName_DummyFugo adds the sheet name to the view
                            // name.
                            fugo = string.Format("白枠{0}", cnt_KaimiHukoshi);
                            sinfo.DrawElement.ListFugo.Add(fugo);
                            sinfo.DrawElement.ViewDraftingNames.Add(GetViewDraftingName_DummyFugo(sinfo, fugo));
                        }
                        else
                        {
                            sinfo.DrawElement.ListFugo.Add(fugo);
                            sinfo.DrawElement.ViewDraftingNames.Add(GetViewDraftingName_FromCategoryFugoKai(category, fugo, "", ""));
                        }
                    }
                }
                return;
            }
            #endregion
            // Names are the cross product with fugo as the outer loop and kai as the inner loop.
            // For example, 3 fugo and 2 kai rows give 6 names ordered f0k0, f0k1, f1k0 and so on.
            // ListKai2 is indexed by k, and every branch adds to it in step with ListKai1.
            for (int f = 0; f < sinfo.DrawElement.ListFugo.Count; f++)
            {
                for (int k = 0; k < sinfo.DrawElement.ListKai1.Count; k++)
                {
                    sinfo.DrawElement.ViewDraftingNames.Add(
                        GetViewDraftingName_FromCategoryFugoKai(category, sinfo.DrawElement.ListFugo[f],
                        sinfo.DrawElement.ListKai1[k], sinfo.DrawElement.ListKai2[k]));
                }
            }


        }

        /// <summary>
        /// The prefix is the Layout text in LayoutDraw mode and the Auto text otherwise, followed
        /// by the sheet name and the title text.
        /// </summary>
        private static string GetViewDraftingName_Title(SheetInfo sheetInfo, string category)
        {
            string status;
            if (ComandMode == CommandType.LayoutDraw)
            {
                status = Texts.ViewDrafting_Layout;
            }
            else
            {
                status = Texts.ViewDrafting_Auto;
            }
            return string.Format("{0}{1}{2}", status, sheetInfo.name, Texts.ViewDrafting_Title);
        }

        /// <summary>
        /// Same pattern as the title name, ending with the Koumoku text instead.
        /// </summary>
        private static string GetViewDraftingName_Koumoku(SheetInfo sheetInfo, string category)
        {
            string status;
            if (ComandMode == CommandType.LayoutDraw)
            {
                status = Texts.ViewDrafting_Layout;
            }
            else
            {
                status = Texts.ViewDrafting_Auto;
            }
            return string.Format("{0}{1}{2}", status, sheetInfo.name, Texts.ViewDrafting_Koumoku);
        }

        /// <summary>
        /// With no kai the name ends at fugo, and with only kai1 it appends _kai1. With kai2 set,
        /// kai1 and kai2 are joined by '-' in LayoutDraw mode but by '_' otherwise. An empty kai1
        /// with a non-empty kai2 takes this last form.
        /// </summary>
        private static string GetViewDraftingName_FromCategoryFugoKai(string category, string fugo, string kai1, string kai2)
        {
            if (ComandMode == CommandType.LayoutDraw)
            {
                if (kai1 == "" && kai2 == "") { return string.Format("{0}{1}断面表_{2}", Texts.ViewDrafting_Layout, category, fugo); }
                else if (kai2 == "") { return string.Format("{0}{1}断面表_{2}_{3}", Texts.ViewDrafting_Layout, category, fugo, kai1); }
                else { return string.Format("{0}{1}断面表_{2}_{3}-{4}", Texts.ViewDrafting_Layout, category, fugo, kai1, kai2); }
            }
            else
            {
                if (kai1 == "" && kai2 == "") { return string.Format("{0}{1}断面表_{2}", Texts.ViewDrafting_Auto, category, fugo); }
                else if (kai2 == "") { return string.Format("{0}{1}断面表_{2}_{3}", Texts.ViewDrafting_Auto, category, fugo, kai1); }
                else { return string.Format("{0}{1}断面表_{2}_{3}_{4}", Texts.ViewDrafting_Auto, category, fugo, kai1, kai2); }
            }
        }

        /// <summary>
        /// Dummy names always use the Layout prefix, whatever the ComandMode.
        /// </summary>
        private static string GetViewDraftingName_DummyFugo(SheetInfo sheetInfo, string fugo)
        {
            return string.Format("{0}{1}_{2}", Texts.ViewDrafting_Layout, sheetInfo.name, fugo);
        }

        /// <summary>
        /// 図面上に製図ビューを配置
        /// </summary>
        /// <param name="doc"></param>
        /// <param name="view"></param>
        /// <param name="transaction"></param>
        /// <param name="CADum"></param>
        /// <param name="sheet"></param>
        /// <param name="maxpointS"></param>
        /// <param name="minpointS"></param>
        /// <param name="x"></param>
        /// <param name="y"></param>
        /// <param name="width"></param>
        /// <param name="height"></param>
        /// <param name="Scale"></param>
        /// <param name="OuterLinesFlag"></param>
        /// <param name="postFlag"></param>
        private static void PostViewDrafting(Document doc, Autodesk.Revit.DB.View view, Autodesk.Revit.DB.Transaction transaction,
            CurveArray CADum, ViewSheet sheet, UV maxpointS, UV minpointS,
            double x, double y, double width, double height, double Scale,
            bool OuterLinesFlag = true, bool postFlag = true)
        {
            // A view that is not a ViewDrafting returns at once, without committing the
            // transaction.
            var vd = view as ViewDrafting;
            if (vd == null)
            {
                return;
            }

            // The view is recorded against the sheet before posting, whether or not postFlag is
            // set.
            AddCleatedViewDraftingDictionary(sheet.Id, vd.Id);

            if (postFlag)
            {
                Parameter param = view.get_Parameter(BuiltInParameter.VIEW_SCALE);
                if (param != null)
                {
                    param.Set(Scale);
                }
                DetailCurveArray detailCurveArray = null;
                // viewPosition is the centre of the min/max box in sheet coordinates, at Z 0.
                var viewPosition = new XYZ((maxpointS.U + minpointS.U) / 2,
                                            (maxpointS.V + minpointS.V) / 2,
                                            0);

                if (CADum != null && CADum.Size > 0)
                {
                    // Temporary detail curves from CADum are drawn in the view before the viewport
                    // is placed. They are deleted again after the first commit.
                    detailCurveArray = doc.Create.NewDetailCurveArray(view, CADum);
                }

                // Regenerating here lets the lookup and placement below see the new curves and
                // scale.
                doc.Regenerate();

                // An existing viewport on this sheet is recentred. One on another sheet is deleted
                // and recreated here, and a missing one is created.
                var viewport = GetViewPort(vd, doc);
                if (viewport == null)
                {
                    viewport = Viewport.Create(doc, sheet.Id, view.Id, viewPosition);
                }
                else if (viewport.OwnerViewId != sheet.Id)
                {
                    Delete_ViewPort(vd, doc);
                    viewport = Viewport.Create(doc, sheet.Id, view.Id, viewPosition);
                }
                else
                    viewport.SetBoxCenter(viewPosition);

                // The move vector is x and y in millimetres, shifted by minus half the box width
                // and plus half the box height, then converted to feet. For example, a box 0.2 ft
                // (60.96 mm) wide shifts x by −30.48 mm. MoveElement treats it as a displacement
                // from the centred position.
                x += ft2mm(-(maxpointS.U - minpointS.U) / 2);
                y += ft2mm((maxpointS.V - minpointS.V) / 2);
                var location2d = new XYZ(mm2ft(x), mm2ft(y), 0);
                ElementTransformUtils.MoveElement(doc, viewport.Id, location2d);

                doc.Regenerate();

                // The first commit keeps the placed viewport. A second transaction named DelDC
                // removes the temporary curves and is committed before the view id is added to
                // CreatedElementIdList.
                transaction.Commit();

                transaction.Start("DelDC");
                if (detailCurveArray != null)
                {
                    foreach (DetailCurve curve in detailCurveArray)
                    {
                        doc.Delete(curve.Id);
                    }
                }

                doc.Regenerate();

                transaction.Commit();

                CreatedElementIdList.Add(view.Id);
            }
            else
            {
                // Without postFlag, nothing is placed and the caller's transaction is only
                // committed.
                transaction.Commit();
            }
            // Outer lines are drawn after the commit, using the same transaction object and box.
            if (OuterLinesFlag)
            {
                CreateOuterLines(doc, view, transaction, sheet, maxpointS, minpointS, Scale);
            }
        }

        #endregion




        #endregion


    }

}
