/*
 * Section sizes for a section-list sheet are computed here, turning each drawn cell of a
 * row-by-column grid of element ids into a row height and a column width. For girder-like
 * categories, each non-null cell is matched to its Info entry, measured through Check_Param_Gir
 * against the members above (row i + 1) and below (row i − 1), and the results are written back
 * into the Info list, the SheetRowInfo rows and the Width array. Category-specific passes then
 * unify depths, layout codes and widths, and mark the ends of identical runs. The wall, slab and
 * SBB methods instead derive the usable horizontal drawing width from the drawing area or the
 * sheet family's frame width, minus the frame columns that are switched on, and leave it in
 * DrawAreaYOKO. All three methods start the progress gauge with SetGuage, and because Info holds
 * structs, every change goes through a local copy that is assigned back by index.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using static SectionListCommand.Common;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        #region 断面リスト作成用メンバー・メソッド

        /// <summary>
        /// 梁の断面サイズを集計表に挿入する
        /// </summary>
        /// <param name="Info"></param>
        /// <param name="SheetRowInfo"></param>
        /// <param name="Width"></param>
        /// <param name="drawlist"></param>
        /// <returns></returns>
        internal static bool Set_Danmen_Size_Gir(string category, List<Infostruct> Info, ref SheetRowInfo[] SheetRowInfo, ref double[] Width, ElementId[,] drawlist, int[,] drawlist_InfoInd, DrawSettingStruct set, Document doc)
        {
            // Timing starts here and is only reported when TestTimer is set; the measured span
            // covers the whole sizing pass, including the element collectors used for grid names.
            DateTime before = DateTime.Now;
            TimeSpan span;

            // D1, D2 and D3 receive the widths of up to three sections from Check_Param_Gir. After
            // scaling, D2 is overwritten with the total cell width, so past the 総サイズ計算 step it no
            // longer means the second section.
            double D1 = 0, D2 = 0, D3 = 0;
            // h1, h2 and h3 receive the heights of the same sections. Dmax is their maximum before
            // scaling, and the row height is their maximum after scaling.
            double h1 = 0, h2 = 0, h3 = 0;
            // M2 is the running maximum of Dmax over every matched cell of every row. Categories
            // other than GGG and HECOS copy it to all Info entries at the end.
            double M2 = 0;
            // min, maxwidth and minwidth start at the extreme values so that the first real cell
            // always replaces them. maxwidth is later copied to every column on foundation and BBB
            // sheets.
            double min = Double.MaxValue;
            double maxwidth = 0;
            double minwidth = Double.MaxValue;
            // WidthTemp holds, per row, the largest section depth seen in that row. For girder and
            // HECOS sheets it later replaces each member's Dmax, so one row shares a single depth.
            double[] WidthTemp = new double[drawlist.GetUpperBound(0) + 1];
            // LCRList records the Same_LCR code of every cell. Steel girder sheets later scan a
            // whole column of it to pick one common layout code and width for that column.
            int[,] LCRList = new int[drawlist.GetUpperBound(0) + 1, drawlist.GetUpperBound(1) + 1];

            // bitmap_U and bitmap_D say whether the member matches the member above or below. They
            // are out values of Check_Param_Gir, and afterwards only the OptionFlag3 edge-type
            // test can change them, and then only to false.
            bool bitmap_U = false;
            bool bitmap_D = false;
            // Same_LCR only grows through Math.Max, so it ends as the widest layout in the sheet:
            // 1 for one section, 2 for two, 3 for three. The SBB branch maps it to a column width
            // multiplier.
            int Same_LCR = 1;
            // Same_LCR1 is the section count implied by one cell's code. It is recomputed for each
            // cell before it is folded into Same_LCR.
            int Same_LCR1 = 1;
            // temp_LCR is the layout code Check_Param_Gir returns for the cell. The sizing below
            // treats 1, 2, 31, 32 and 4020 specially and lets every other value, such as 21 or 4,
            // fall into the three-section sum.
            int temp_LCR = 0;

            // temp_Type tells Check_Param_Gir which kind of pass it is making. It is always
            // assigned inside the repeat loop before the call.
            int temp_Type;

            Infostruct storage;

            // targetID is the element measured in the current pass, tempID the matching element in
            // row i + 1 and nextD the one in row i − 1. A null neighbour id means there is nothing
            // to compare on that side.
            ElementId targetID;
            ElementId nextD;
            ElementId tempID;

            // param receives the current member's family parameters, while paramU and paramD carry
            // the neighbours' parameters into and out of Check_Param_Gir by ref.
            FamilyParamerterStruct_Gir param = new FamilyParamerterStruct_Gir();
            FamilyParamerterStruct_Gir paramU = new FamilyParamerterStruct_Gir();
            FamilyParamerterStruct_Gir paramD = new FamilyParamerterStruct_Gir();

            // Uinfo and Dinfo are copies of the neighbours' Info entries. When no neighbour is
            // found they stay default, and their Type is still passed to Check_Param_Gir.
            Infostruct Uinfo;
            Infostruct Dinfo;

            // InfoCount is the number of passes made per cell. It is 2 only for an SRC girder that
            // has both eID2 and sID2, so the second element is measured as well.
            int InfoCount = 1;

            // Rows are walked from the top index down to 0, the same order as the main loop below.
            // The SRC and steel flags are cleared first because the main loop only ever sets them
            // to true.
            for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
            {
                SheetRowInfo[i].SetContainsSRC(false);
                SheetRowInfo[i].SetContainsS(false);

                WidthTemp[i] = 0;
            }

            //====寸法の初期化====
            double[,] H1_min_H_Gir = new double[drawlist.GetUpperBound(1) + 1, 3];
            // The four tables are indexed by column and by section position 0 to 2, and are handed
            // by ref to Check_Param_Gir together with the column index j. After the main loop the
            // SGG/SBB step turns each min/max pair into a depth string.
            double[,] H1_max_H_Gir = new double[drawlist.GetUpperBound(1) + 1, 3];
            double[,] H2_min_H_Gir = new double[drawlist.GetUpperBound(1) + 1, 3];
            double[,] H2_max_H_Gir = new double[drawlist.GetUpperBound(1) + 1, 3];
            for (int i = 0; i <= drawlist.GetUpperBound(1); i++)
            {
                for (int k = 0; k <= 2; k++)
                {
                    // Max starts at MinValue and min at MaxValue, so any depth recorded into a
                    // slot replaces the seed. A slot that receives no depth keeps both seeds, and
                    // they compare unequal in the string step.
                    H1_max_H_Gir[i, k] = Double.MinValue;
                    H1_min_H_Gir[i, k] = Double.MaxValue;
                    H2_max_H_Gir[i, k] = Double.MinValue;
                    H2_min_H_Gir[i, k] = Double.MaxValue;
                }
            }
            //========================
            //=====キーバーの設定=====
            int key_now = 0;
            // The gauge total must equal the number of DecGuage calls, which happen once per
            // non-null cell that has a matching Info entry.
            for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
            {
                for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                {
                    if (drawlist[i, j] != null)
                    {
                        key_now++;
                    }
                }
            }
            // SetGuage has to run before the first DecGuage in the main loop, since it sets the
            // label and the total that DecGuage then steps through.
            SetGuage(category + "断面サイズ計算中", key_now);
            //========================
            for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
            {

                // Rows are visited from the top index down and columns from 0 up, so when row i is
                // processed, row i + 1 has already stored its ParamGir, Same flags and LCR code.
                for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                {
                    // Null cells are skipped entirely: they add nothing to Width or the row
                    // height, and their LCRList slot stays 0.
                    if (drawlist[i, j] != null)
                    {
                        // Only an Info entry whose element id and row index both match the cell is
                        // used. The break at the end of this block stops the search at the first
                        // match.
                        for (int k = 0; k < Info.Count; k++)
                        {
                            // The row index is compared as well as the id, so an entry for the
                            // same element in another row is not used for this cell. With no
                            // match, the cell changes nothing.
                            if ((Info[k].eID == drawlist[i, j]) && (Info[k].RowInd == i))
                            {
                                DecGuage(category + "断面サイズ計算中 ");
                                if (Info[k].IsSRCGirder())
                                {
                                    // The SRC and steel flags are row-wide: one matching member is
                                    // enough to set them, and nothing clears them after the reset
                                    // loop.
                                    SheetRowInfo[i].SetContainsSRC(true);
                                }
                                if (Info[k].IsSteelGirder())
                                {
                                    SheetRowInfo[i].SetContainsS(true);
                                }
                                // FamilyParamerterStruct_Gir can be set to null further down, so
                                // it is a reference type. A new instance for every cell keeps the
                                // object already stored in the previous cell's ParamGir from being
                                // altered by this cell's call.
                                param = new FamilyParamerterStruct_Gir();
                                paramU = new FamilyParamerterStruct_Gir();
                                paramD = new FamilyParamerterStruct_Gir();
                                Uinfo = new Common.Infostruct();
                                Dinfo = new Common.Infostruct();
                                storage = Info[k];
                                // storage is a copy of a struct element of the list, so every
                                // change to it has to be written back through Info[k] = storage
                                // before the loop moves on.
                                storage.Same_TB = false;
                                // Same_LCR is reset to 1 here, but it is always replaced by
                                // temp_LCR before storage is written back.
                                storage.Same_LCR = 1;
                                targetID = drawlist[i, j];

                                // Neighbour ids are cleared for every cell so nothing from the
                                // previous cell reaches Check_Param_Gir. On the first pass
                                // SetPatamUD_Gir fills them through ref.
                                tempID = null;
                                nextD = null;
                                bitmap_U = false;
                                bitmap_D = false;
                                temp_LCR = 1;

                                // temp_Type is chosen on the first pass: 3 when there is no second
                                // element, 1 for an SRC pair or for types 301 and 302, and 2
                                // otherwise. The second pass always uses 2.
                                if (Info[k].eID2 == null || Info[k].sID2 == null)
                                {
                                    // When only one of the two secondary ids is present, the
                                    // member is treated as having no second element.
                                    InfoCount = 1;
                                }
                                else
                                {
                                    // A second pass is made only for SRC types. A non-SRC member
                                    // with both secondary ids still gets one pass, with temp_Type
                                    // 1 or 2.
                                    if (JudgeType.IsSRC_Girder(Info[k].Type))
                                    {
                                        InfoCount = 2;
                                    }
                                    else
                                    {
                                        InfoCount = 1;
                                    }
                                }

                                // Check_Param_Gir's out values overwrite h1 to D3, temp_LCR and
                                // both bitmaps on each pass. For a two-pass SRC member, everything
                                // after this loop therefore reflects the eID2 pass, while param
                                // keeps whatever both calls left in it.
                                for (int repeat = 1; repeat <= InfoCount; repeat++)
                                {
                                    if (repeat == 1)
                                    {
                                        if (Info[k].eID2 == null || Info[k].sID2 == null)
                                        {
                                            temp_Type = 3;
                                        }
                                        else
                                        {
                                            if (InfoCount == 2)
                                            {
                                                temp_Type = 1;
                                            }
                                            else
                                            {
                                                // Types 301 and 302 get the same first-pass type as
                                                // an SRC pair, even though they make only one pass.
                                                if (Info[k].Type == 301 || Info[k].Type == 302)
                                                {
                                                    temp_Type = 1;
                                                }
                                                else
                                                {
                                                    temp_Type = 2;
                                                }
                                            }
                                        }


                                        targetID = Info[k].eID;
                                        // SetPatamUD_Gir fills the parameters and Info of the
                                        // members above (U) and below (D). Check_Param_Gir
                                        // compares against them to set bitmap_U and bitmap_D.
                                        SetPatamUD_Gir(i, j, category, drawlist, drawlist_InfoInd, Info,
                                            ref paramU, ref paramD, ref tempID, ref nextD, ref Uinfo, ref Dinfo);

                                    }
                                    else
                                    {
                                        // The second pass looks up neighbours itself through
                                        // drawlist_InfoInd and compares against their eID2. An SRC
                                        // member is therefore matched against the second elements
                                        // of the members above and below.
                                        targetID = Info[k].eID2;
                                        temp_Type = 2;

                                        //最上行
                                        if (i == drawlist.GetUpperBound(0))
                                        {
                                            // The top row has no row i + 1, so there is no member
                                            // above.
                                            tempID = null;
                                            // On the top row only SGG and SBB compare with the
                                            // member below; other categories clear nextD.
                                            if (category == Texts.Category_SGG || category == Texts.Category_SBB)
                                            {
                                                // drawlist_InfoInd holds -1 or another negative
                                                // value for an empty cell. Every index into Info is
                                                // guarded by a >= 0 check.
                                                if (drawlist_InfoInd[i - 1, j] >= 0)
                                                {
                                                    // A neighbour without a second element gives a null
                                                    // eID2, which leaves nextD null and skips the lookup
                                                    // of its parameters.
                                                    nextD = Info[drawlist_InfoInd[i - 1, j]].eID2;
                                                }
                                                else
                                                {
                                                    nextD = null;
                                                }
                                                if (nextD != null)
                                                {
                                                    if (drawlist_InfoInd[i - 1, j] >= 0)
                                                    {
                                                        // Row i − 1 is handled after row i in this loop, so
                                                        // the ParamGir read here is whatever that entry held
                                                        // when this call began or was given by an earlier
                                                        // write-back.
                                                        paramD = Info[drawlist_InfoInd[i - 1, j]].ParamGir;
                                                        Dinfo = Info[drawlist_InfoInd[i - 1, j]];
                                                    }
                                                    else
                                                    {
                                                        paramD = new FamilyParamerterStruct_Gir();
                                                        Dinfo = new Infostruct();
                                                    }
                                                }
                                            }
                                            else
                                            {
                                                nextD = null;
                                            }
                                            //最下行
                                        }
                                        else if (i == 0)
                                        {
                                            // Row 0 is the bottom row: only the member above, from
                                            // row i + 1, is looked up, and nextD is cleared.
                                            if (drawlist_InfoInd[i + 1, j] >= 0)
                                            {
                                                tempID = Info[drawlist_InfoInd[i + 1, j]].eID2;
                                            }
                                            else
                                            {
                                                tempID = null;
                                            }
                                            if (tempID != null)
                                            {
                                                if (drawlist_InfoInd[i + 1, j] >= 0)
                                                {
                                                    // Row i + 1 is processed before row i, so the entry
                                                    // read here may already carry the ParamGir stored
                                                    // for that row earlier in this call.
                                                    paramU = Info[drawlist_InfoInd[i + 1, j]].ParamGir;
                                                    Uinfo = Info[drawlist_InfoInd[i + 1, j]];
                                                }
                                                else
                                                {
                                                    paramU = new FamilyParamerterStruct_Gir();
                                                    Uinfo = new Infostruct();
                                                }
                                            }
                                            nextD = null;
                                        }
                                        else
                                        {
                                            // Interior rows always look above. The member below is
                                            // looked up only for SCC.
                                            if (drawlist_InfoInd[i + 1, j] >= 0)
                                            {
                                                tempID = Info[drawlist_InfoInd[i + 1, j]].eID2;
                                            }
                                            else
                                            {
                                                tempID = null;
                                            }
                                            if (tempID != null)
                                            {
                                                if (drawlist_InfoInd[i + 1, j] >= 0)
                                                {
                                                    paramU = Info[drawlist_InfoInd[i + 1, j]].ParamGir;
                                                    Uinfo = Info[drawlist_InfoInd[i + 1, j]];
                                                }
                                                else
                                                {
                                                    paramU = new FamilyParamerterStruct_Gir();
                                                    Uinfo = new Infostruct();
                                                }
                                            }

                                            // On interior rows the member below is only taken for
                                            // the SCC category. Every other category clears nextD.
                                            if (category == Texts.Category_SCC)
                                            {
                                                if (drawlist_InfoInd[i - 1, j] >= 0)
                                                {
                                                    nextD = Info[drawlist_InfoInd[i - 1, j]].eID2;
                                                }
                                                else
                                                {
                                                    nextD = null;
                                                }
                                                if (nextD != null)
                                                {
                                                    if (drawlist_InfoInd[i - 1, j] >= 0)
                                                    {
                                                        paramD = Info[drawlist_InfoInd[i - 1, j]].ParamGir;
                                                        Dinfo = Info[drawlist_InfoInd[i - 1, j]];
                                                    }
                                                    else
                                                    {
                                                        paramD = new FamilyParamerterStruct_Gir();
                                                        Dinfo = new Infostruct();
                                                    }
                                                }
                                            }
                                            else
                                            {
                                                nextD = null;
                                            }
                                        }
                                    }


                                    //----------

                                    Check_Param_Gir(Info[k].Type, Uinfo.Type, Dinfo.Type,
                                                      targetID, tempID, nextD, doc,
                                                      out bitmap_U, out bitmap_D, out temp_LCR,
                                                      out h1, out D1, out h3, out D2, out h2, out D3,
                                                      ref H1_max_H_Gir, ref H1_min_H_Gir, ref H2_max_H_Gir, ref H2_min_H_Gir,
                                                      j, ref param, ref paramU, ref paramD, temp_Type, repeat, category, Info[k].Fc);

                                    // With OptionFlag3 set, a member only counts as the same as
                                    // its neighbour if both edge types match. A mismatch above
                                    // clears bitmap_U and one below clears bitmap_D.
                                    if (SCNPData.OptionFlag3)
                                    {
                                        // The indices default to −1 at the sheet edges, so the top
                                        // row never compares above and row 0 never compares below.
                                        // This test runs after every pass of the repeat loop.
                                        int preIndex = -1;
                                        int nextIndex = -1;
                                        if (i != drawlist.GetUpperBound(0)) { nextIndex = drawlist_InfoInd[i + 1, j]; }
                                        if (i != 0) { preIndex = drawlist_InfoInd[i - 1, j]; }

                                        // nextIndex comes from row i + 1 and therefore guards
                                        // bitmap_U; preIndex comes from row i − 1 and guards
                                        // bitmap_D.
                                        if (nextIndex >= 0)
                                        {
                                            if (Info[k].EdgeTypee_Inatance != Info[nextIndex].EdgeTypee_Inatance || Info[k].EdgeTypes_Inatance != Info[nextIndex].EdgeTypes_Inatance)
                                            {
                                                bitmap_U = false;
                                            }
                                        }
                                        if (preIndex >= 0)
                                        {
                                            if (Info[k].EdgeTypee_Inatance != Info[preIndex].EdgeTypee_Inatance || Info[k].EdgeTypes_Inatance != Info[preIndex].EdgeTypes_Inatance)
                                            {
                                                bitmap_D = false;
                                            }
                                        }
                                    }


                                }

                                //端部CM情報送信
                                if (SCNPData.OptionFlag3)
                                {
                                    // Concrete strength is only pushed for members that are not
                                    // steel. The rebar and joint kinds from param are pushed for
                                    // every member; SelectFc and the SetStandard calls below
                                    // reduce them per row.
                                    if (!(JudgeType.IsS_Girder(Info[k].Type)))
                                    {
                                        //材料強度
                                        SheetRowInfo[i].PushFc(Info[k].Fc);
                                    }

                                    //主筋種類
                                    SheetRowInfo[i].PushRebarKind_Main(param.MainRebarKind);
                                    //帯筋種類
                                    SheetRowInfo[i].PushRebarKind_HoopOrStirrup(param.STPRebarKind);
                                    //S継手符号
                                    SheetRowInfo[i].PushRebarKind_SHokyo(param.SHokyoKind_S);
                                    // Both the start and end joint kinds go into the same row
                                    // list, so every member adds two entries before
                                    // SetStandardRebarKind_SHokyo reduces them.
                                    SheetRowInfo[i].PushRebarKind_SHokyo(param.SHokyoKind_E);
                                }

                                /*--------------------------*/
                                param.Fugo = Info[k].Name;
                                // Neighbour parameters that Check_Param_Gir changed are written
                                // back into Info so that their Fugo and ParamGir persist. This
                                // relies on the neighbour index being valid whenever the id is
                                // non-null.
                                if (nextD != null)
                                {
                                    // The neighbour's own Name is set as Fugo before its
                                    // parameters are stored back, so the object written to the
                                    // neighbour's entry carries that neighbour's mark.
                                    paramD.Fugo = Dinfo.Name;
                                    Dinfo.ParamGir = paramD;
                                    Info[drawlist_InfoInd[i - 1, j]] = Dinfo;
                                }
                                if (tempID != null)
                                {
                                    paramU.Fugo = Uinfo.Name;
                                    Uinfo.ParamGir = paramU;
                                    Info[drawlist_InfoInd[i + 1, j]] = Uinfo;
                                }

                                // The cell's own result is only placed in the copy here. It
                                // reaches Info at the Info[k] = storage step further down, after
                                // the neighbours' write-backs.
                                storage.ParamGir = param;
                                storage.Same_U = bitmap_U;
                                storage.Same_D = bitmap_D;
                                // Same_Top and Same_Bottom are cleared for every cell; only the
                                // SameFL = 2 pass for SGG and SBB sets them again.
                                storage.Same_Top = false;
                                storage.Same_Bottom = false;
                                // temp_LCR here is the value from the last pass of the repeat
                                // loop.
                                storage.Same_LCR = temp_LCR;
                                //--------------------------

                                if (GridNameSetting.GridNameSettingType != PositionFrameSetting.PositionFrameSettingType.UseCustomName)
                                {

                                    string TempStr1;
                                    string TempStr2;
                                    string TempStr3;
                                    string TempStr4;

                                    // A new GridNameStruct is made for every cell, and Init is
                                    // called before any AddGrid, so grid names from another member
                                    // are not mixed in.
                                    GridNameStruct GridNameTemp = new GridNameStruct();
                                    GridNameTemp.Init();

                                    //始端

                                    foreach (var eId in storage.sIDList)
                                    {
                                        // Element ids are unique within a Revit document, so for
                                        // each id in sIDList the query yields at most one
                                        // FamilyInstance. An id that is not a family instance adds
                                        // nothing.
                                        var FIs = new FilteredElementCollector(doc).OfClass(typeof(FamilyInstance)).Select(c => new { e = c, fi = c as FamilyInstance }).Where(c => eId == c.e.Id).Select(c => c.fi);
                                        foreach (FamilyInstance fi in FIs)
                                        {

                                            //始端
                                            TempStr1 = GetParameter(fi, "始端側通軸X");
                                            TempStr2 = GetParameter(fi, "始端側通軸Y");

                                            //終端
                                            TempStr3 = GetParameter(fi, "終端側通軸X");
                                            TempStr4 = GetParameter(fi, "終端側通軸Y");
                                            // AddGrid receives the start-side X and Y grid names
                                            // and the end-side X and Y grid names of each
                                            // instance, read by parameter name through
                                            // GetParameter.
                                            GridNameTemp.AddGrid(TempStr1, TempStr2, TempStr3, TempStr4);
                                        }
                                    }

                                    // With custom grid names this is skipped, and the entry keeps
                                    // the GridName it already had.
                                    storage.GridName = GridNameTemp;
                                }

                                // Dmax is the deepest of the three section heights in model units;
                                // it is taken before h1, h2 and h3 are scaled below.
                                storage.Dmax = Math.Max(Math.Max(h1, h2), h3);
                                // M2 uses the unscaled Dmax, so it is in the same units as
                                // WidthTemp.
                                M2 = Math.Max(M2, storage.Dmax);

                                //最大寸法再取得
                                WidthTemp[i] = Math.Max(WidthTemp[i], storage.Dmax);


                                // Heights are converted to sheet size: divide by the scale, then
                                // add a dimension margin of SumpoLength_4 × 1.5 × 2.5 when the
                                // dimension sits above, or × 2.2 otherwise. For example, with h1 =
                                // 600, Scale = 20 and SumpoLength_4 = 4: 30 + 15 = 45.0 (or 30 +
                                // 13.2 = 43.2).
                                if (set.Dim_Up)
                                {
                                    h1 = Math.Round(h1 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.5, 1);
                                    h3 = Math.Round(h3 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.5, 1);
                                    h2 = Math.Round(h2 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.5, 1);
                                }
                                else
                                {
                                    h1 = Math.Round(h1 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1);
                                    h3 = Math.Round(h3 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1);
                                    h2 = Math.Round(h2 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1);
                                }

                                // The section widths always use the 2.2 factor, whatever Dim_Up
                                // says. For example, D1 = 800 at Scale 20 with SumpoLength_4 = 4
                                // gives 40 + 13.2 = 53.2.
                                D1 = Math.Round(D1 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1);
                                D2 = Math.Round(D2 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1);
                                D3 = Math.Round(D3 / set.Scale + DrawSetting_Common.SumpoLength_4 * 1.5 * 2.2, 1);

                                //総サイズ計算

                                if (temp_LCR == 1)
                                {
                                    // One section: the total width is the first section's width
                                    // alone.
                                    D2 = D1;
                                }
                                else if (temp_LCR == 2)
                                {
                                    // For cantilever types of any material, code 2 pairs the first
                                    // and third widths instead of the first and second.
                                    if (JudgeType.IsRC_Girder_Canti(Info[k].Type)
                                        || JudgeType.IsS_Girder_Canti(Info[k].Type)
                                        || JudgeType.IsSRC_Girder_Canti(Info[k].Type)
                                        )
                                    {
                                        D2 = D1 + D3;
                                    }
                                    else
                                    {
                                        D2 = D1 + D2;
                                    }
                                }
                                else if (temp_LCR == 31 || temp_LCR == 32)
                                {
                                    // Codes 31 and 32 also pair the first and third sections.
                                    D2 = D1 + D3;
                                }
                                else if (temp_LCR == 4020)
                                {
                                    D2 = D1 + D2;
                                }
                                else
                                {
                                    // All other codes, including 21 and 4, add all three widths.
                                    // For example, D1 = 53.2, D2 = 40 and D3 = 40 give 133.2.
                                    D2 = D1 + D2 + D3;
                                }

                                //足元柱梁配筋対応
                                if (category == Texts.Category_GGG
                                    || category == Texts.Category_HECOS
                                    || category == Texts.Category_BBB)
                                    D2 = D2 + 12;


                                /* 鉄骨材一覧表対応--------------*/
                                if (DrawSteelMaterial)
                                {

                                    // When steel material tables are drawn, each section gets at
                                    // least MinimumSteelSectionWidth. The multiplier mirrors the
                                    // section count above: 1, 2, or 3. For example, with temp_LCR
                                    // 31 and a minimum of 50, D2 is at least 100.
                                    int mul_SMat;
                                    switch (temp_LCR)
                                    {
                                        case 1:
                                            mul_SMat = 1;
                                            break;
                                        case 2:
                                        case 31:
                                        case 32:
                                            mul_SMat = 2;
                                            break;
                                        default:
                                            // 4020 is handled in the default branch because it is
                                            // not a case label. Like 2, 31 and 32 it counts as two
                                            // sections; every other code counts as three.
                                            if (temp_LCR == 4020)
                                            {
                                                mul_SMat = 2;
                                            }
                                            else
                                            {
                                                mul_SMat = 3;
                                            }
                                            break;
                                    }

                                    D2 = Math.Max(D2, MinimumSteelSectionWidth * mul_SMat);

                                }

                                /*--------------------------------*/

                                SheetRowInfo[i].SetHeight(Math.Max(SheetRowInfo[i].height, Math.Max(Math.Max(h1, h2), h3)));

                                // With OptionFlag3, steel members on these sheets get 15 more
                                // width for end information.
                                if ((category == Texts.Category_GGG
                                    || category == Texts.Category_HECOS
                                    || category == Texts.Category_FGG
                                    || category == Texts.Category_BBB
                                    || category == Texts.Category_FBB
                                    ))
                                {
                                    //端部CM運用
                                    if (SCNPData.OptionFlag3)
                                    {
                                        // Steel is tested by member type here, not by the row's
                                        // ContainsS flag.
                                        if (JudgeType.IsS_Girder(Info[k].Type))

                                        {
                                            // The 15 is added after the steel minimum, so that
                                            // minimum does not absorb it.
                                            D2 = D2 + 15;
                                        }
                                    }
                                }

                                // Column width and row height only ever grow, so each ends at the
                                // largest member in that column or row.
                                Width[j] = Math.Max(D2, Width[j]);
                                // maxwidth follows the column widths as they grow, and the
                                // foundation and BBB step at the end gives its value to every
                                // column.
                                maxwidth = Math.Max(maxwidth, Width[j]);
                                minwidth = Math.Min(minwidth, Width[j]);
                                min = Math.Min(min, SheetRowInfo[i].height);
                                // Writing storage back here is what makes ParamGir, Same_U,
                                // Same_D, Same_LCR, GridName and Dmax visible to the later passes,
                                // which read them from Info.
                                Info[k] = storage;
                                // LCRList keeps the raw code from Check_Param_Gir, before the
                                // column unification below changes any Info entry.
                                LCRList[i, j] = storage.Same_LCR;
                                // Codes of 4 or in the 4000s count as three sections, except 4020,
                                // which counts as two. A code of 1 counts as one section and every
                                // other code counts as two.
                                if (storage.Same_LCR == 4 || storage.Same_LCR / 1000 == 4)
                                {
                                    if (storage.Same_LCR == 4020)
                                    {
                                        Same_LCR1 = 2;
                                    }
                                    else
                                    {
                                        Same_LCR1 = 3;
                                    }
                                }
                                else if (storage.Same_LCR == 1)
                                {
                                    Same_LCR1 = 1;
                                }
                                else
                                {
                                    Same_LCR1 = 2;
                                }
                                // For example, cells coded 1, 31 and 4001 give counts of 1, 2 and
                                // 3, since 4001 / 1000 is 4 in integer division, so Same_LCR ends
                                // at 3.
                                Same_LCR = Math.Max(Same_LCR, Same_LCR1);
                                // The break ends the Info search at the first matching entry, so a
                                // second entry with the same id and row is never processed.
                                break;
                            }
                        }

                    }

                }
                //端部CM情報補完
                if (SCNPData.OptionFlag3)
                {
                    // These run once per row, after all of its cells have pushed their values, so
                    // each row is reduced from its own members only.
                    SheetRowInfo[i].SelectFc();
                    SheetRowInfo[i].SetStandardRebarKind_Main();
                    SheetRowInfo[i].SetStandardRebarKind_HoopOrStirrup();
                    SheetRowInfo[i].SetStandardRebarKind_SHokyo();
                }

            }


            // Girder and HECOS sheets take their Dmax per row. Every other category gets the
            // overall maximum M2 on every entry, including entries that were not drawn.
            if ((category == Texts.Category_GGG || category == Texts.Category_HECOS))
            {
                // The same id-and-row match as in the main loop is used, but without a break, so
                // every matching entry gets the row depth.
                for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
                {
                    for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                    {
                        if (drawlist[i, j] != null)
                        {
                            for (int k = 0; k < Info.Count; k++)
                            {
                                if ((Info[k].eID == drawlist[i, j]) && (Info[k].RowInd == i))
                                {
                                    storage = Info[k];
                                    // For example, a row holding members with Dmax 600 and 750
                                    // gives every matched member in that row a Dmax of 750.
                                    storage.Dmax = WidthTemp[i];
                                    Info[k] = storage;

                                }
                            }

                        }
                    }
                }
            }
            else
            {
                for (int k = 0; k < Info.Count; k++)
                {
                    storage = Info[k];
                    storage.Dmax = M2;
                    Info[k] = storage;
                }
            }

            //断面サイズ文字列を取得
            if (category == Texts.Category_SGG || category == Texts.Category_SBB)
            {
                // Depth strings are built for every column and all three section positions,
                // whether or not that column held a member.
                for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                {
                    for (int k = 0; k <= 2; k++)
                    {
                        string h1Str = "";
                        string h2Str = "";

                        //左右位置での梁せいを取得
                        if (H1_min_H_Gir[j, k] == H1_max_H_Gir[j, k])
                        {
                            // Equal min and max give a single value.
                            h1Str = H1_max_H_Gir[j, k].ToString();
                        }
                        else
                        {
                            // Otherwise the range is written with a full-width tilde: min 500 and
                            // max 700 give "500～700".
                            h1Str = H1_min_H_Gir[j, k].ToString() + "～" + H1_max_H_Gir[j, k].ToString();
                        }
                        if (H2_min_H_Gir[j, k] == H2_max_H_Gir[j, k])
                        {
                            h2Str = H2_max_H_Gir[j, k].ToString();
                        }
                        else
                        {
                            h2Str = H2_min_H_Gir[j, k].ToString() + "～" + H2_max_H_Gir[j, k].ToString();
                        }


                        // Only SGG stores the strings, in tables indexed by column and position.
                        if (category == Texts.Category_SGG)
                        {
                            Sunpo_SGG_A[j, k] = h1Str;
                            Sunpo_SGG_B[j, k] = h2Str;
                        }
                    }
                }



                // The loop stops at i > 0, so row 0 keeps its computed height.
                for (int i = drawlist.GetUpperBound(0); i > 0; i--)
                {
                    // Rows above row 0 get a fixed steel-section height in place of the measured
                    // one.
                    if (SCNPData.OptionFlag4)
                    {
                        SheetRowInfo[i].SetHeight(TekkotuDanmenSizeH1_MitOP);
                    }
                    else
                    {
                        SheetRowInfo[i].SetHeight(TekkotuDanmenSizeH1);
                    }

                    // This runs after the first SetHeight, so with OptionFlag3 and a non-default
                    // layout the simplified height wins.
                    if (SCNPData.OptionFlag3)
                    {
                        if (set.DrawLayoutMode != DrawLayoutMode.Default)
                        {
                            SheetRowInfo[i].SetHeight(TekkotuDanmenSizeH_SimOP);
                        }
                    }
                }

                for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                {
                    // The base width depends on the options. With OptionFlag3 and a non-default
                    // layout, it is 110 minus the widths of the frames that are turned off.
                    int mul_Width = Common.TekkotuDanmenSizeH1;
                    // pSGG stays null for a column with no matched member, and on SGG sheets that
                    // null is what ParamGir_SGG receives.
                    FamilyParamerterStruct_Gir pSGG = null;

                    if (SCNPData.OptionFlag3)
                    {
                        if (set.DrawLayoutMode == DrawLayoutMode.Default)
                        {
                            // With OptionFlag3 in the default layout the base width is a flat 100,
                            // replacing TekkotuDanmenSizeH1.
                            mul_Width = 100;
                        }
                        else
                        {
                            // For example, with the remarks, position and joint frames all off and
                            // widths of 20, 15 and 10, the base is 110 − 45 = 65.
                            mul_Width = 100 + 10;
                            if (set.BikouWaku == false)
                            {
                                mul_Width = mul_Width - set.W_Bikou;
                            }
                            if (set.IchiWaku == false)
                            {
                                mul_Width = mul_Width - set.W_Ichi;
                            }
                            if (set.Joint == false)
                            {
                                mul_Width = mul_Width - set.W_Joint;
                            }
                        }

                    }

                    if (category == Texts.Category_SBB)
                    {
                        // Same_LCR is the sheet-wide maximum, so every SBB column gets the same
                        // width. For example, a base of 100 with Same_LCR 2 gives 200 for each
                        // column.
                        switch (Same_LCR)
                        {
                            case 3: case 4:
                                Width[j] = mul_Width * 3;
                                break;
                            case 2:
                                Width[j] = mul_Width * 2;
                                break;
                            default:
                                Width[j] = mul_Width;
                                break;
                        }
                    }
                    else
                    {
                        // The SGG column layout code is decided from every row in the column. Code
                        // 4, or code 2 combined with 31 or 32, or 31 together with 32, means three
                        // sections (×3 width). 2 or 21 means two, and 31 or 32 alone means two.
                        bool have2 = false;
                        bool have21 = false;
                        bool havei1 = false;
                        bool havei2 = false;
                        bool have4 = false;
                        // Empty cells keep 0 in LCRList and set none of the flags.
                        for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
                        {
                            if (LCRList[i, j] == 2)
                            {
                                have2 = true;
                            }
                            else if (LCRList[i, j] == 21)
                            {
                                have21 = true;
                            }
                            else if (LCRList[i, j] == 31)
                            {
                                havei1 = true;
                            }
                            else if (LCRList[i, j] == 32)
                            {
                                havei2 = true;
                            }
                            else if (LCRList[i, j] == 4)
                            {
                                have4 = true;
                            }

                        }

                        // A second scan is needed because the column's flags must be complete
                        // before any member's code is rewritten.
                        for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
                        {
                            if (drawlist[i, j] != null)
                            {
                                for (int k = 0; k < Info.Count; k++)
                                {
                                    if ((Info[k].eID == drawlist[i, j]) && (Info[k].RowInd == i))
                                    {
                                        // pSGG keeps the parameters of the topmost member in the
                                        // column, since the rows are scanned from the top down.
                                        if (pSGG == null)
                                        {
                                            pSGG = Info[k].ParamGir;
                                        }
                                    }
                                }
                                // The unified code is written back to each member only in the
                                // default layout without OptionFlag4, so every member in the
                                // column draws the same section count.
                                if (SCNPData.OptionFlag3 == false
                                    || set.DrawLayoutMode == DrawLayoutMode.Default
                                    )
                                {
                                    if (!(SCNPData.OptionFlag4))
                                    {
                                        for (int k = 0; k < Info.Count; k++)
                                        {
                                            if ((Info[k].eID == drawlist[i, j] && Info[k].RowInd == i))
                                            {
                                                // The order of tests gives 21 priority over 2 for
                                                // the members, while the width step below treats 2
                                                // and 21 alike.
                                                if (have4 || ((have2 && (havei1 || havei2)) || (havei1 && havei2 == true)))
                                                {
                                                    storage = Info[k];
                                                    storage.Same_LCR = 4;
                                                    Info[k] = storage;

                                                }
                                                else if (have21)
                                                {
                                                    storage = Info[k];
                                                    storage.Same_LCR = 21;
                                                    Info[k] = storage;
                                                }
                                                else if (have2)
                                                {
                                                    storage = Info[k];
                                                    storage.Same_LCR = 2;
                                                    Info[k] = storage;
                                                }
                                                else if (havei1)
                                                {
                                                    storage = Info[k];
                                                    storage.Same_LCR = 31;
                                                    Info[k] = storage;
                                                }
                                                else if (havei2)
                                                {
                                                    storage = Info[k];
                                                    storage.Same_LCR = 32;
                                                    Info[k] = storage;
                                                }
                                                else
                                                {
                                                    storage = Info[k];
                                                    storage.Same_LCR = 1;
                                                    Info[k] = storage;
                                                }
                                            }
                                        }
                                    }

                                }

                            }
                        }
                        // ParamGir_SGG and Same_LCR_SGG are written per column and only for SGG;
                        // the SBB branch writes neither.
                        ParamGir_SGG[j] = pSGG;

                        if (have4 || ((have2 && (havei1 || havei2)) || (havei1 && havei2 == true)))
                        {
                            Width[j] = mul_Width * 3;
                            // Same_LCR_SGG records 2 for a column whose only code is 21, while its
                            // members were set to 21 above. For example, a column with codes 2 and
                            // 31 gets three times the base width and code 4.
                            Same_LCR_SGG[j] = 4;
                        }
                        else if (have2 || have21)
                        {
                            Width[j] = mul_Width * 2;
                            Same_LCR_SGG[j] = 2;
                        }
                        else if (havei1)
                        {
                            Width[j] = mul_Width * 2;
                            Same_LCR_SGG[j] = 31;
                        }
                        else if (havei2)
                        {
                            Width[j] = mul_Width * 2;
                            Same_LCR_SGG[j] = 32;
                        }
                        else
                        {
                            Width[j] = mul_Width;
                            Same_LCR_SGG[j] = 1;
                        }
                        // These layout modes and OptionFlag4 override the width just derived from
                        // the section count.
                        if (set.DrawLayoutMode == DrawLayoutMode.SimOpA_SGG)
                        {
                            // For example, a base of 100 gives 110 under SimOpA_SGG and 135 under
                            // SimOpB_SGG, whatever the section count.
                            Width[j] = mul_Width * 1.1;
                        }
                        else if (set.DrawLayoutMode == DrawLayoutMode.SimOpB_SGG)
                        {
                            Width[j] = mul_Width * 1.35;
                        }
                        else if (SCNPData.OptionFlag4)
                        {
                            // OptionFlag4 sets a fixed width only when neither simplified layout
                            // is chosen.
                            Width[j] = TekkotuDanmenSizeW1_MitOP;
                        }
                    }


                }


                //---
                //各梁において対応が完全な場合、図番の挿入を行わない。
                for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                {
                    // Runs are marked only when SameFL is 2; otherwise Same_Top and Same_Bottom
                    // stay false from the main loop.
                    if (set.SameFL == 2)
                    {
                        // The downward scan arms S_temp_u at a member that differs from the one
                        // above but matches the one below. It marks the next member that matches
                        // on both sides as Same_Top, and disarms at a member that matches above
                        // only. For example, from the top, A (U false, D true), B and C (both
                        // true), then D (U true, D false) mark only B.
                        bool S_temp_u = false;
                        // S_temp_d starts armed, so in the upward scan the lowest member that
                        // matches on both sides is marked even if no run end was seen below it.
                        bool S_temp_d = true;
                        for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
                        {
                            if (drawlist[i, j] != null)
                            {
                                for (int k = 0; k < Info.Count; k++)
                                {

                                    if ((Info[k].eID == drawlist[i, j]) && (Info[k].RowInd == i))
                                    {
                                        if ((!Info[k].Same_U && Info[k].Same_D))
                                        {
                                            S_temp_u = true;
                                        }
                                        if (S_temp_u && (Info[k].Same_U && Info[k].Same_D))
                                        {
                                            storage = Info[k];
                                            storage.Same_Top = true;
                                            Info[k] = storage;
                                            S_temp_u = false;
                                        }
                                        if ((Info[k].Same_U && !Info[k].Same_D))
                                        {
                                            S_temp_u = false;
                                        }
                                    }
                                }

                            }
                        }

                        // The upward scan mirrors the downward one: a member that matches above
                        // only arms it, the next member that matches on both sides gets
                        // Same_Bottom, and a member that matches below only disarms it. In the
                        // same example, scanning from row 0, D arms and C is marked.
                        for (int i = 0; i <= drawlist.GetUpperBound(0); i++)
                        {
                            if (drawlist[i, j] != null)
                            {
                                for (int k = 0; k < Info.Count; k++)
                                {

                                    if ((Info[k].eID == drawlist[i, j]) && (Info[k].RowInd == i))
                                    {
                                        if ((Info[k].Same_U && !Info[k].Same_D))
                                        {
                                            S_temp_d = true;
                                        }
                                        if (S_temp_d && (Info[k].Same_U && Info[k].Same_D))
                                        {
                                            storage = Info[k];
                                            storage.Same_Bottom = true;
                                            Info[k] = storage;
                                            S_temp_d = false;
                                        }
                                        if (!Info[k].Same_U && Info[k].Same_D)
                                        {
                                            S_temp_d = false;
                                        }
                                    }
                                }

                            }
                        }
                    }
                }

            }

            // Foundation girder, foundation beam and BBB sheets use one common width for all
            // columns: the widest cell found.
            if (category == Texts.Category_FGG || category == Texts.Category_FBB || category == Texts.Category_BBB)
            {
                // The loop index runs over columns, dimension 1 of drawlist, even though it is
                // named i.
                for (int i = 0; i <= drawlist.GetUpperBound(1); i++)
                {
                    // Every column receives the largest width found in the main loop, so narrower
                    // columns are widened to match.
                    Width[i] = maxwidth;
                }
            }

            span = DateTime.Now - before;
            if (TestTimer)
            {
                // The elapsed time is formatted as hours, minutes and seconds, each passed through
                // IntToStr2.
                string s = MainForm2.IntToStr2(span.Hours) + "時間"
                    + MainForm2.IntToStr2(span.Minutes) + "分"
                    + MainForm2.IntToStr2(span.Seconds) + "秒";
                // The category literals here must match the category strings passed in, or no
                // timing text is stored.
                switch (category)
                {
                    // Each listed category label stores its text in its own field. Any other
                    // category leaves every field unchanged.
                    case "大梁":
                        strSetDanmenSizeGir = "SetDanmenSizeCol(" + category + ")：" + s;
                        break;
                    case "小梁":
                        strSetDanmenSizeGir_B = "SetDanmenSizeCol(" + category + ")：" + s;
                        break;
                    case "鉄骨大梁":
                        strSetDanmenSizeGir_S = "SetDanmenSizeCol(" + category + ")：" + s;
                        break;
                    case "基礎大梁":
                        strSetDanmenSizeGir_F = "SetDanmenSizeCol(" + category + ")：" + s;
                        break;
                    case "基礎小梁":
                        strSetDanmenSizeGir_FB = "SetDanmenSizeCol(" + category + ")：" + s;
                        break;
                    case "二次部材":
                        strSetDanmenSizeGir_SB = "SetDanmenSizeCol(" + category + ")：" + s;
                        break;
                }
            }

            // The method returns true on every path that completes, so the result carries no
            // failure information.
            return true;
        }

        /// <summary>
        /// スラブまたは壁の断面サイズを集計表に挿入する
        /// </summary>
        /// <param name="category"></param>
        /// <param name="Info"></param>
        /// <param name="SheetRowInfo"></param>
        /// <param name="Width1"></param>
        /// <param name="Width2"></param>
        /// <param name="drawlist"></param>
        /// <param name="drawlist_InfoInd"></param>
        /// <param name="set"></param>
        /// <param name="doc"></param>
        /// <param name="sheetlist"></param>
        /// <returns></returns>
        internal static bool Set_Danmen_Size_Wall_Slab(string category, List<Infostruct> Info, ref SheetRowInfo[] SheetRowInfo, ref double[] Width1, ref double[] Width2, ElementId[,] drawlist, int[,] drawlist_InfoInd, DrawSettingStruct set, Document doc, List<ElementId> sheetlist)
        {
            List<SheetInfo> sheet_info = new List<SheetInfo>();
            // Only the first sheet family's frame width is used. The sheet list must be non-empty,
            // and the element must be a FamilyInstance that has that parameter.
            var temp = doc.GetElement(sheetlist[0]) as FamilyInstance;


            // The frame width is read from the first sheet's family type as a Revit internal
            // length, which is in feet, and passed through ft2mm.
            double basedW = Common.ft2mm(temp.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble(), 0);

            //====キーバーの設定=====
            int key_now = 0;
            for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
            {
                for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                {
                    if (drawlist[i, j] != null)
                    {
                        key_now++;
                    }
                }
            }
            // The gauge total is the number of non-null cells, counted the same way as in the
            // girder method.
            SetGuage(category + "断面サイズ計算中", key_now);
            //========================
            double SumpoLengthTemp = 0;
            // The usable drawing width is the drawing area, or else the frame width, minus each
            // frame column that is turned on. For example, 400 − 30 (Fugo) − 20 (Depth) = 350.
            if (set.DrawArea)
            {
                // With a drawing area set, its width replaces the frame width as the starting
                // value.
                SumpoLengthTemp = set.W_DrawArea;
            }
            else
            {
                SumpoLengthTemp = basedW;
            }

            // Each frame column that is switched on is subtracted once; frames that are off take
            // no space.
            if (set.FugoWaku)
            {
                SumpoLengthTemp = SumpoLengthTemp - set.W_Fugo;
            }
            if (set.DepthWaku)
            {
                SumpoLengthTemp = SumpoLengthTemp - set.W_Depth;
            }
            // The position frame is deducted only for SLA and BWW.
            if (category == Texts.Category_SLA || category == Texts.Category_BWW)
            {
                if (set.IchiWaku)
                {
                    SumpoLengthTemp = SumpoLengthTemp - set.W_Ichi;
                }
            }
            // The remarks frame is subtracted for every category, unlike the position frame.
            if (set.BikouWaku)
            {
                SumpoLengthTemp = SumpoLengthTemp - set.W_Bikou;
            }

            // Walls split the half width into 2 and 4 parts. For example, 350 gives 87.5 and
            // 43.75. BWW uses a fifth, and SLA uses a quarter with OptionFlag3 or a sixth
            // otherwise.
            if (category == Texts.Category_WWW)
            {
                Width1[0] = (SumpoLengthTemp / 2) / 2;
                Width2[0] = (SumpoLengthTemp / 2) / 4;
            }
            else if (category == Texts.Category_BWW)
            {
                Width1[0] = (SumpoLengthTemp) / 5;
            }
            else if (category == Texts.Category_SLA)
            {
                // For SLA, OptionFlag3 selects a quarter of the width: 350 gives 87.5 instead of
                // about 58.33.
                if (SCNPData.OptionFlag3)
                {
                    Width1[0] = (SumpoLengthTemp) / 4;
                }
                else
                {
                    Width1[0] = (SumpoLengthTemp) / 6;
                }
            }


            // DrawAreaYOKO keeps the usable width for later layout.
            DrawAreaYOKO = SumpoLengthTemp;

            // Only Width1[0], Width2[0] for walls and DrawAreaYOKO are written; the Info list and
            // row data are left as they are.
            return true;
        }

        /// <summary>
        /// 小梁の断面サイズを集計表に挿入する
        /// </summary>
        /// <param name="category"></param>
        /// <param name="Info"></param>
        /// <param name="SheetRowInfo"></param>
        /// <param name="Width1"></param>
        /// <param name="Width2"></param>
        /// <param name="drawlist"></param>
        /// <param name="drawlist_InfoInd"></param>
        /// <param name="set"></param>
        /// <param name="doc"></param>
        /// <param name="sheetlist"></param>
        /// <returns></returns>
        internal static bool Set_Danmen_Size_SBB(string category, List<Infostruct> Info, ref SheetRowInfo[] SheetRowInfo, ref double[] Width1, ref double[] Width2, ElementId[,] drawlist, int[,] drawlist_InfoInd,
           DrawSettingStruct set, Document doc, List<ElementId> sheetlist)
        {
            List<SheetInfo> sheet_info = new List<SheetInfo>();
            // As in the wall and slab method, only the first sheet in sheetlist supplies the frame
            // width.
            var temp = doc.GetElement(sheetlist[0]) as FamilyInstance;

            double basedW = Common.ft2mm(temp.Symbol.LookupParameter(Texts.ListParameter_Width_Waku).AsDouble(), 0);

            //====キーバーの設定=====
            int key_now = 0;
            for (int i = drawlist.GetUpperBound(0); i >= 0; i--)
            {
                for (int j = 0; j <= drawlist.GetUpperBound(1); j++)
                {
                    if (drawlist[i, j] != null)
                    {
                        key_now++;
                    }
                }
            }
            SetGuage(category + "断面サイズ計算中", key_now);
            //========================


            double SumpoLengthTemp = 0;
            if (set.DrawArea)
            {
                SumpoLengthTemp = set.W_DrawArea;
            }
            else
            {
                SumpoLengthTemp = basedW;
            }
            // Unlike walls and slabs, the position frame is never deducted here.
            if (set.FugoWaku)
            {
                // For example, a 400 frame with Fugo 30, Depth 20 and Bikou 25 switched on leaves
                // 325.
                SumpoLengthTemp = SumpoLengthTemp - set.W_Fugo;
            }
            if (set.DepthWaku)
            {
                SumpoLengthTemp = SumpoLengthTemp - set.W_Depth;
            }
            if (set.BikouWaku)
            {
                SumpoLengthTemp = SumpoLengthTemp - set.W_Bikou;
            }
            // No Width1 or Width2 entry is set here; DrawAreaYOKO is the only value this method
            // produces.
            DrawAreaYOKO = SumpoLengthTemp;
            // Returns true on every completed path.
            return true;

        }
        #endregion
    }
}
