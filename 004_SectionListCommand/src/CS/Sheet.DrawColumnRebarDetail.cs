/*
 * Draws one column's reinforcement detail cell in a Revit view. It first builds the main-bar, hoop
 * and panel-hoop label strings, then draws the section once or twice inside the cell bounded by
 * sp, ep, H_Danmen12 and W_Danmen2. Two passes run when the bottom and top sections differ
 * (Same_TB false): the bottom section goes in the left part of the cell and the top section in the
 * right, while a single pass centres one section. Each pass computes placement and steel offsets,
 * checks bar counts, draws the concrete outline with Common.DrawKutai, draws steel with
 * Common.DrawTekkotsu for SRC, and draws bars with Common.DrawRebar_Col. The nemaki drawing comes
 * after the passes, unless an earlier pass returned.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Autodesk.Revit.DB;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        #region 配筋詳細Draw2

        /// <summary>
        /// 配筋詳細表(普)2
        /// </summary>
        internal static void Get_Params_Col_Draw2(List<Common.Infostruct> Info,
                                                  int Infoind,
                                                  double H_Danmen12,
                                                  double W_Danmen2,
                                                  XYZ sp,
                                                  XYZ ep,
                                                  double DimensionCorrection,
                                                  Document doc,
                                                  Autodesk.Revit.DB.View view,
                                                  TextNoteType TNT2,
                                                  TextNoteType TNT3,
                                                  TextNoteType TNT3_2,
                                                  TextNoteType TNT15,
                                                  TextNoteType TNT25,
                                                  DimensionType DimTypeUD1,
                                                  DimensionType DimTypeLR1,
                                                  out string MainStr,
                                                  out string HoopStr,
                                                  out string PanelHoopStr,
                                                  out Common.FamilyParamerterStruct_Col param2,
                                                  bool b_SRC,
                                                  bool existNemaki,
                                                  bool IsBPLTop,
                                                  Common.Infostruct hashiragata = null)
        {
            // The BD*, BY* and BZ* locals hold the current pass's section edges, steel dimensions
            // and offsets. Each pass reassigns the edges to zero and recomputes the rest before
            // any drawing call reads them.
            double BDz_1, BDz_1_2, BDy_1_1, BDy_1_2;
            double BDy_2 = 0;
            double BDz_2 = 0;
            double BZA_2 = 0;
            double BDy_1 = 0;
            double BYA = 0;
            double BYB = 0;
            double BYt1 = 0;
            double BYt2 = 0;
            double BZA = 0;
            double BZB = 0;
            double BZt1 = 0; //Double
            double BZt2 = 0;
            bool b_plus50 = false;
            bool by = false;
            string spmain = Texts.Category_CCC;
            // DrawSetting is read from Common.DrawSetting_CCC, and its Dim_* flags are switched
            // off and restored around DrawTekkotsu below.
            Common.DrawSettingStruct DrawSetting = Common.DrawSetting_CCC;
            Options opt = new Options();
            int scale = DrawSetting.Scale;
            double Lshiri_1_4 = Common.mm2ft(2.5, 0);
            double L5 = Common.mm2ft(2, 0);
            double L7 = Common.mm2ft(3, 0);
            double L10 = Common.mm2ft(4, 0);
            double L15 = Common.mm2ft(4.5, 0);
            double L20 = Common.mm2ft(5, 0);
            double L30 = Common.mm2ft(6, 0);
            double L40 = Common.mm2ft(8, 0);
            // param is initialised and then replaced by the value of
            // Info[Infoind].ParamCol.Clone(), so the Init result does not survive. The string
            // rebuilds and the BDz/TDz overwrites below are made on this value.
            Common.FamilyParamerterStruct_Col param = new Common.FamilyParamerterStruct_Col();
            param.Init();
            param = Info[Infoind].ParamCol.Clone();
            // IsBPLTop selects which end's labels are built: the T* fields for the top, the B*
            // fields otherwise. The builders write back through ref into param. The panel-hoop
            // string is passed to SetHoopStpStr only when SCNPData.OptionFlag3 is set.
            if (IsBPLTop)
            {
                SetMainStr(ref param.TMainStr, param.TMainKei_F, param.TMainKei_H, param.TMainNum_F, param.TMainNum_H, param.TMainRebarKind, param.TMainRebarKind_2nd, SCNPData.OptionFlag3);
                SetHoopStpStr(ref param.THoopStr, param.THoopKIGO, param.THoopKei, param.THoopnyNum, param.THoopnzNum, param.THoopPich, param.HoopRebarKind, SCNPData.OptionFlag3);
                if (SCNPData.OptionFlag3) SetHoopStpStr(ref param.TPanelStr, "", param.TPanelHoopKei, param.TPanelHoopXNum, param.TPanelHoopYNum, param.TPanelHoopPitch, param.TPanelHoopKind, SCNPData.OptionFlag3);
                MainStr = param.TMainStr;
                HoopStr = param.THoopStr;

                // The hoop label gets the leg counts as a prefix only when both counts are
                // positive. For example, counts nz = 4 and ny = 3 give "X4 - Y3 - " followed by
                // the built hoop string. If either count is zero, the plain string stays.
                if (param.THoopnyNum > 0 && param.THoopnzNum > 0)
                {
                    HoopStr = "X" + param.THoopnzNum.ToString() + " - Y" + param.THoopnyNum.ToString() + " - " + param.THoopStr;
                }
                PanelHoopStr = param.TPanelStr;
                // Calc_DrawHOOP_STP rewrites the panel string from its leg counts, with a fixed
                // pitch of 6 passed through Common.ft2mm, and its two numeric outputs are
                // discarded. PanelHoopStr already holds the string from before the call, so it
                // keeps that value when the call yields an empty string.
                double dummy1 = 0, dummy2 = 0, PanelHoopPitch = 6;
                Calc_DrawHOOP_STP(param.TPanelHoopXNum, param.TPanelHoopYNum, param.TPanelStr, Common.ft2mm(PanelHoopPitch, 0), Common.DrawSetting_CCC.SendanType, out param.TPanelStr, out dummy1, out dummy2);
                // Unlike the hoop label, no " - " separator is added here: the Y count is followed
                // directly by the panel string.
                if (param.TPanelStr != "") PanelHoopStr = "X" + param.TPanelHoopXNum.ToString() + " - Y" + param.TPanelHoopYNum.ToString() + param.TPanelStr;
            }
            else
            {
                SetMainStr(ref param.BMainStr, param.BMainKei_F, param.BMainKei_H, param.BMainNum_F, param.BMainNum_H, param.BMainRebarKind, param.BMainRebarKind_2nd, SCNPData.OptionFlag3);
                SetHoopStpStr(ref param.BHoopStr, param.BHoopKIGO, param.BHoopKei, param.BHoopnyNum, param.BHoopnzNum, param.BHoopPich, param.HoopRebarKind, SCNPData.OptionFlag3);
                if (SCNPData.OptionFlag3) SetHoopStpStr(ref param.BPanelStr, "", param.BPanelHoopKei, param.BPanelHoopXNum, param.BPanelHoopYNum, param.BPanelHoopPitch, param.BPanelHoopKind, SCNPData.OptionFlag3);
                MainStr = param.BMainStr;
                HoopStr = param.BHoopStr;

                if (param.BHoopnyNum > 0 && param.BHoopnzNum > 0)
                {
                    HoopStr = "X" + param.BHoopnzNum.ToString() + " - Y" + param.BHoopnyNum.ToString() + " - " + param.BHoopStr; 
                }
                PanelHoopStr = param.BPanelStr;
                // Same panel-hoop handling as the top branch, applied to the B* fields.
                double dummy1 = 0, dummy2 = 0, PanelHoopPitch = 6;
                Calc_DrawHOOP_STP(param.BPanelHoopXNum, param.BPanelHoopYNum, param.BPanelStr, Common.ft2mm(PanelHoopPitch, 0), Common.DrawSetting_CCC.SendanType, out param.BPanelStr, out dummy1, out dummy2);
                if (param.BPanelStr != "") PanelHoopStr = "X" + param.BPanelHoopXNum.ToString() + " - Y" + param.BPanelHoopYNum.ToString() + param.BPanelStr;
            }
            // param2 is assigned before the loop because the loop can return early, and C#
            // requires every out parameter to be set before any return. MainStr, HoopStr and
            // PanelHoopStr are already set above.
            param2 = param;
            int majuuCount = 0;
            // majuuCount is the number of section drawings: one when top and bottom match, two
            // otherwise. A nemaki column whose name starts with "F" is forced to one.
            if (Info[Infoind].Same_TB)
            {
                majuuCount = 1;
            }
            else
            {
                majuuCount = 2;
            }
            if (Info[Infoind].IsNemaki() && Info[Infoind].Name.StartsWith("F"))
            {
                majuuCount = 1;
            }
            for (int MajuukasaneCounter = 1; MajuukasaneCounter <= majuuCount; MajuukasaneCounter++)
            {
                // In the nemaki "F" case the counter is set to 2 on the single pass. That pass
                // therefore reads the top (T*) steel values and tells DrawRebar_Col it is not pass
                // 1, and the increment ends the loop. The tests on majuuCount == 1 still select
                // the bottom-size offsets and the centred placement.
                if (Info[Infoind].IsNemaki() && Info[Infoind].Name.StartsWith("F"))
                    MajuukasaneCounter = 2;
                BDz_1 = 0;
                BDz_1_2 = 0;
                BDy_1_1 = 0;
                BDy_1_2 = 0;
                // b_plus50 is true whenever ConcKindCFT is non-empty; it is only passed on to
                // DrawTekkotsu.
                if (param.ConcKindCFT == "")
                {
                    b_plus50 = false;
                }
                else
                {
                    b_plus50 = true;
                }
                int BHoopnzNum_or_THoopnzNum;
                int BHoopnyNum;
                string MainKei_F;
                string MainKei_H;
                double YPich;
                double ZPich;
                // The sub-bar counts and the key-based coefficients come from the same param
                // fields in both passes. YPich and ZPich are scaled and halved further down.
                int SubNumny = param.SubNumny;
                int SubNumnz = param.SubNumnz;
                YPich = Common.GetRebarKeisu(((int)param.SubKeiny).ToString(), scale);
                ZPich = Common.GetRebarKeisu(((int)param.SubKeinz).ToString(), scale);
                // Pass 1 takes the bottom steel dimensions and any later pass takes the top ones,
                // each passed through Common.mm2ft. They feed DrawTekkotsu and the S-column
                // offsets below.
                if (MajuukasaneCounter == 1)
                {
                    BYA = Common.mm2ft(param.BYA, 0);
                    BYB = Common.mm2ft(param.BYB, 0);
                    BYt1 = Common.mm2ft(param.BYt1, 0);
                    BYt2 = Common.mm2ft(param.BYt2, 0);
                    BZA = Common.mm2ft(param.BZA, 0);
                    BZB = Common.mm2ft(param.BZB, 0);
                    BZt1 = Common.mm2ft(param.BZt1, 0);
                    BZt2 = Common.mm2ft(param.BZt2, 0);
                }
                else
                {
                    BYA = Common.mm2ft(param.TYA, 0);
                    BYB = Common.mm2ft(param.TYB, 0);
                    BYt1 = Common.mm2ft(param.TYt1, 0);
                    BYt2 = Common.mm2ft(param.TYt2, 0);
                    BZA = Common.mm2ft(param.TZA, 0);
                    BZB = Common.mm2ft(param.TZB, 0);
                    BZt1 = Common.mm2ft(param.TZt1, 0);
                    BZt2 = Common.mm2ft(param.TZt2, 0);
                }
                // For S columns the offsets come from the cell size. BDy_2 and BDy_1 split
                // W_Danmen2 by the number of sections, and BZA_2 and BDz_2 are lowered by half of
                // SumpoLength_4 times scale. Example: W_Danmen2 = 10, two sections and BYA = 3
                // give BDy_1 = 2.5 and BDy_2 = (5 - 3) / 2 = 1.
                if (JudgeType.IsS_Column(Info[Infoind].Type))
                {
                    BDz_2 = H_Danmen12 / 2;
                    BZA_2 = (H_Danmen12 - BZA) / 2;
                    BDy_2 = (W_Danmen2 / majuuCount - BYA) / 2;
                    BDy_1 = W_Danmen2 / majuuCount / 2;
                    BZA_2 -= Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * scale, 0) / 2;
                    BDz_2 -= Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * scale, 0) / 2;
                }
                else if (majuuCount == 1)
                {
                    if (Info[Infoind].Type == 112 || Info[Infoind].Type == 212)
                    {
                        BDy_2 = Common.mm2ft(param.BDy - (param.BDy - (param.BYA + param.BZB / 2)) / 2, 0);
                    }
                    else if (Info[Infoind].Type == 113 || Info[Infoind].Type == 213)
                    {
                        BDy_2 = Common.mm2ft((param.BDy - (param.BYA + param.BZB / 2)) / 2, 0);
                    }
                    else
                    {
                        BDy_2 = Common.mm2ft((param.BDy - param.BYA) / 2, 0);
                    }

                    // For round columns BDz is overwritten with BDy before BDz_2 is taken, so the
                    // section is treated as BDy by BDy. The write stays on param, which
                    // DrawRebar_Col later receives.
                    if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                    {
                        param.BDz = param.BDy;
                    }

                    BDz_2 = Common.mm2ft(param.BDz / 2, 0);
                    // The single-section branch matches 106/206 and 107/207, as the two-section
                    // branches do.
                    if (Info[Infoind].Type == 106 || Info[Infoind].Type == 206)
                    {
                        BZA_2 = Common.mm2ft(param.BDz - (param.BDz - (param.BZA + param.BYB / 2)) / 2, 0);
                    }
                    else if (Info[Infoind].Type == 107 || Info[Infoind].Type == 207)
                    {
                        BZA_2 = Common.mm2ft((param.BDz - (param.BZA + param.BYB / 2)) / 2, 0);
                    }
                    else
                    {
                        BZA_2 = Common.mm2ft((param.BDz - param.BZA) / 2, 0);
                    }

                    BDy_1 = Common.mm2ft(param.BDy / 2, 0);
                }
                else if (MajuukasaneCounter == 1)
                {
                    if (Info[Infoind].Type == 112 || Info[Infoind].Type == 212)
                    {
                        BDy_2 = Common.mm2ft(param.BDy - (param.BDy - (param.BYA + param.BZB / 2)) / 2, 0);
                    }
                    else if (Info[Infoind].Type == 113 || Info[Infoind].Type == 213)
                    {
                        BDy_2 = Common.mm2ft((param.BDy - (param.BYA + param.BZB / 2)) / 2, 0);
                    }
                    else
                    {
                        BDy_2 = Common.mm2ft((param.BDy - param.BYA) / 2, 0);
                    }

                    if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                    {
                        param.BDz = param.BDy;
                    }

                    BDz_2 = Common.mm2ft(param.BDz / 2, 0);
                    if (Info[Infoind].Type == 106 || Info[Infoind].Type == 206)
                    {
                        BZA_2 = Common.mm2ft(param.BDz - (param.BDz - (param.BZA + param.BYB / 2)) / 2, 0);
                    }
                    else if (Info[Infoind].Type == 107 || Info[Infoind].Type == 207)
                    {
                        BZA_2 = Common.mm2ft((param.BDz - (param.BZA + param.BYB / 2)) / 2, 0);
                    }
                    else
                    {
                        BZA_2 = Common.mm2ft((param.BDz - param.BZA) / 2, 0);
                    }

                    BDy_1 = Common.mm2ft(param.BDy / 2, 0);
                }
                else
                {
                    // Pass 2 of two uses the top (T*) sizes and shifts each offset by half of TYt2
                    // or TZt2. Example: TDy = 600, TYA = 300 and TYt2 = 20 give (600 - 300 + 20) /
                    // 2 = 160 in the default case, where the bottom formula gives 150.
                    if (Info[Infoind].Type == 112 || Info[Infoind].Type == 212)
                    {
                        BDy_2 = Common.mm2ft((param.TDy - (param.TDy - (param.TYA + param.TZB / 2)) / 2 - param.TYt2 / 2), 0);
                    }
                    else if (Info[Infoind].Type == 113 || Info[Infoind].Type == 213)
                    {
                        BDy_2 = Common.mm2ft(((param.TDy - (param.TYA + param.TZB / 2)) / 2 + param.TYt2 / 2), 0);
                    }
                    else
                    {
                        BDy_2 = Common.mm2ft((param.TDy - param.TYA + param.TYt2) / 2, 0);
                    }

                    // Same round-column overwrite as the bottom branches, here on the top depth
                    // before BDz_2 is taken.
                    if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                    {
                        param.TDz = param.TDy;
                    }

                    BDz_2 = Common.mm2ft(param.TDz / 2, 0);
                    if (Info[Infoind].Type == 106 || Info[Infoind].Type == 206)
                    {
                        BZA_2 = Common.mm2ft(param.TDz - (param.TDz - (param.TZA + param.TYB / 2)) / 2 - param.TZt2 / 2, 0);
                    }
                    else if (Info[Infoind].Type == 107 || Info[Infoind].Type == 207)
                    {
                        BZA_2 = Common.mm2ft(((param.TDz - (param.TZA + param.TYB / 2)) / 2 + param.TZt2 / 2), 0);
                    }
                    else
                    {
                        BZA_2 = Common.mm2ft((param.TDz - param.TZA + param.TZt2) / 2, 0);
                    }
                    BDy_1 = Common.mm2ft(param.TDy / 2, 0);
                }

                // Single placement centres the section in the cell. BDz_1 and BDz_1_2 are its top
                // and bottom edges, and BDy_1_1 and BDy_1_2 its left and right edges.
                // DimensionCorrection enters only the vertical centring, not the height, so it
                // raises both edges by half its value.
                if (majuuCount == 1 || (Info[Infoind].IsNemaki() && Info[Infoind].Name.StartsWith("F") & IsBPLTop))
                {
                    if (JudgeType.IsS_Column(Info[Infoind].Type))
                    {
                        // S columns fill the cell width from sp.X to ep.X, with the bottom edge
                        // raised by SumpoLength_4 times scale.
                        BDz_1 = sp.Y;
                        BDz_1_2 = sp.Y - H_Danmen12 + Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * scale, 0);
                        BDy_1_1 = sp.X;
                        BDy_1_2 = ep.X;
                    }
                    else if (JudgeType.IsColumn_Square(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BDz + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BDz, 0);
                        // Example: W_Danmen2 = 10 and a width of 4 give BDy_1_1 = sp.X + 3 and
                        // BDy_1_2 = sp.X + 7.
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BDy, 0)) / 2;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BDy, 0);
                    }
                    else if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BDy + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BDy, 0);
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BDy, 0)) / 2;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BDy, 0);
                    }
                    else if (Info[Infoind].Type == 4)
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BZA + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BZA, 0);
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BZB, 0)) / 2;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BZB, 0);
                    }
                    else if (JudgeType.IsP_Column(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BYA + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BYA, 0);
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BYA, 0)) / 2;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BYA, 0);
                    }
                    else
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BYA + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BYA, 0);
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BYB, 0)) / 2;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BYB, 0);
                    }
                }
                else if (MajuukasaneCounter == 1)
                {
                    if (JudgeType.IsS_Column(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y;
                        BDz_1_2 = sp.Y - H_Danmen12 + Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * scale, 0);
                        BDy_1_1 = sp.X;
                        BDy_1_2 = (sp.X + ep.X) / 2;
                    }
                    else if (JudgeType.IsColumn_Square(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BDz + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BDz, 0);
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BDy + param.TDy, 0)) * 1 / 4;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BDy, 0);
                    }
                    else if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BDy + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BDy, 0);
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BDy + param.TDy, 0)) * 1 / 4;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BDy, 0);
                    }
                    else
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.BYA + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.BYA, 0);
                        BDy_1_1 = sp.X + (W_Danmen2 - Common.mm2ft(param.BYB + param.TYB, 0)) * 1 / 4;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.BYB, 0);
                    }
                }
                else
                {
                    if (JudgeType.IsS_Column(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y;
                        BDz_1_2 = sp.Y - H_Danmen12 + Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * scale, 0);
                        BDy_1_1 = (sp.X + ep.X) / 2;
                        BDy_1_2 = ep.X;
                    }
                    else if (JudgeType.IsColumn_Square(Info[Infoind].Type))
                    {
                        // The top section's height comes from the top depth, centred the same way
                        // as in pass 1. Its left edge skips the bottom section's width plus three
                        // quarters of the leftover width.
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.TDz + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.TDz, 0);
                        BDy_1_1 = sp.X + Common.mm2ft(param.BDy, 0) + (W_Danmen2 - Common.mm2ft(param.BDy + param.TDy, 0)) * 3 / 4;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.TDy, 0);
                    }
                    else if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.TDy + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.TDy, 0);
                        BDy_1_1 = sp.X + Common.mm2ft(param.BDy, 0) + (W_Danmen2 - Common.mm2ft(param.BDy + param.TDy, 0)) * 3 / 4;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.TDy, 0);
                    }
                    else
                    {
                        BDz_1 = sp.Y - (H_Danmen12 - Common.mm2ft(param.TYA + DimensionCorrection, 0)) / 2;
                        BDz_1_2 = BDz_1 - Common.mm2ft(param.TYA, 0);
                        // This branch uses BYB + TYB, so its spacing matches the square and round
                        // branches.
                        BDy_1_1 = sp.X + Common.mm2ft(param.BYB, 0) + (W_Danmen2 - Common.mm2ft(param.BYB + param.TYB, 0)) * 3 / 4;
                        BDy_1_2 = BDy_1_1 + Common.mm2ft(param.TYB, 0);
                    }
                }
                // 主筋キー取得
                double pich, pich2;
                int znum, ynum, znum2, ynum2;
                int znum3, znum4, ynum3, ynum4;
                // The bottom (B*) bar keys and counts are used for a single section without
                // IsBPLTop, and for pass 1. The top (T*) set is used otherwise, which covers pass
                // 2 and the single nemaki "F" pass under IsBPLTop. With Same_TB and IsBPLTop the
                // counter stays 1, so the bottom set is read.
                if (majuuCount == 1 && !IsBPLTop)
                {
                    pich = Common.GetRebarKeisu(param.BMainKei_F, scale);
                    pich2 = Common.GetRebarKeisu(param.BMainKei_H, scale);
                    MainKei_F = param.BMainKei_F;
                    MainKei_H = param.BMainKei_H;
                    znum = param.BMainnzNum_F1;
                    znum2 = param.BMainnzNum_H1;
                    znum3 = param.BMainnzNum_F2;
                    znum4 = param.BMainnzNum_H2;
                    ynum = param.BMainnyNum_F1;
                    ynum2 = param.BMainnyNum_H1;
                    ynum3 = param.BMainnyNum_F2;
                    ynum4 = param.BMainnyNum_H2;
                    BHoopnzNum_or_THoopnzNum = param.BHoopnzNum;
                    BHoopnyNum = param.BHoopnyNum;
                }
                else if (MajuukasaneCounter == 1)
                {
                    pich = Common.GetRebarKeisu(param.BMainKei_F, scale);
                    pich2 = Common.GetRebarKeisu(param.BMainKei_H, scale);
                    MainKei_F = param.BMainKei_F;
                    MainKei_H = param.BMainKei_H;
                    znum = param.BMainnzNum_F1;
                    znum2 = param.BMainnzNum_H1;
                    znum3 = param.BMainnzNum_F2;
                    znum4 = param.BMainnzNum_H2;
                    ynum = param.BMainnyNum_F1;
                    ynum2 = param.BMainnyNum_H1;
                    ynum3 = param.BMainnyNum_F2;
                    ynum4 = param.BMainnyNum_H2;
                    BHoopnzNum_or_THoopnzNum = param.BHoopnzNum;
                    BHoopnyNum = param.BHoopnyNum;
                }
                else
                {
                    pich = Common.GetRebarKeisu(param.TMainKei_F, scale);
                    pich2 = Common.GetRebarKeisu(param.TMainKei_H, scale);
                    MainKei_F = param.TMainKei_F;
                    MainKei_H = param.TMainKei_H;
                    znum = param.TMainnzNum_F1;
                    znum2 = param.TMainnzNum_H1;
                    znum3 = param.TMainnzNum_F2;
                    znum4 = param.TMainnzNum_H2;
                    ynum = param.TMainnyNum_F1;
                    ynum2 = param.TMainnyNum_H1;
                    ynum3 = param.TMainnyNum_F2;
                    ynum4 = param.TMainnyNum_H2;
                    BHoopnzNum_or_THoopnzNum = param.THoopnzNum;
                    BHoopnyNum = param.THoopnyNum;
                }
                // All four pitch values are halved and passed through Common.mm2ft; YPich and
                // ZPich are also multiplied by scale at this step.
                pich = Common.mm2ft(pich / 2, 0);
                pich2 = Common.mm2ft(pich2 / 2, 0);
                YPich = Common.mm2ft(YPich * scale / 2, 0);
                ZPich = Common.mm2ft(ZPich * scale / 2, 0);

                //エラー判定
                if (Common.DrawErrorMessage_RebarNum(view, doc, BDy_1_1, BDy_1_2, BDz_1, BDz_1_2, scale, znum, znum2, ynum, ynum2, BHoopnzNum_or_THoopnzNum, BHoopnyNum, TNT3, L7 * scale))
                {
                    if (SCNPData.OptionFlag3)
                    {
                        return;
                    }
                }

                DetailCurve dc1 = null;
                DetailCurve dc2 = null;
                DetailCurve dc3 = null;
                DetailCurve dc4 = null;
                DetailCurve dc5 = null;
                DetailCurve dc6 = null;
                DetailCurve dc7 = null;
                DetailCurve dc8 = null;
                // For S columns no concrete outline is drawn, and the eight curves stay null when
                // passed to DrawTekkotsu. Other types get them from DrawKutai.
                if (JudgeType.IsS_Column(Info[Infoind].Type) && !by)
                {
                    dc1 = null;
                    dc2 = null;
                    dc3 = null;
                    dc4 = null;
                    dc5 = null;
                    dc6 = null;
                    dc7 = null;
                    dc8 = null;
                }
                else
                {
                    // Type is temporarily set to 2 for round columns and 1 for every other type,
                    // so DrawKutai reads that code from Info. The real value is restored right
                    // after, so the later JudgeType checks and DrawTekkotsu's type argument see
                    // it. BDz_1 and BDz_1_2 go by ref, so DrawKutai may move them before steel and
                    // bars use them.
                    int Fukin = Info[Infoind].Type;
                    if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                    {
                        Info[Infoind].Type = 2;
                    }
                    else
                    {
                        Info[Infoind].Type = 1;
                    }
                    Common.DrawKutai(Info, Infoind, view, doc, param.Fugo, DimTypeUD1, DimTypeLR1, null, DrawSetting, scale, BDy_1_1, BDy_1_2, ref BDz_1, ref BDz_1_2, DrawSetting.girConc, out dc1, out dc2, out dc3, out dc4, out dc5, out dc6, out dc7, out dc8);
                    Info[Infoind].Type = Fukin;
                }
                // Steel is drawn when the section is SRC.
                if (b_SRC | by)
                {
                    // 鉄骨（寸法線無)
                    bool b_Dim_Left = DrawSetting.Dim_Left;
                    bool b_Dim_Right = DrawSetting.Dim_Right;
                    bool b_Dim_Down = DrawSetting.Dim_Down;
                    bool b_Dim_Up = DrawSetting.Dim_Up;//柱鉄骨着色とJIS図面データが別で取れないので
                                                       //寸法線の書き込みをしないために退避しておいた
                    DrawSetting.Dim_Left = false;
                    DrawSetting.Dim_Right = false;
                    DrawSetting.Dim_Down = false;
                    DrawSetting.Dim_Up = false;
                    Common.DrawTekkotsu(Info[Infoind].Type, view, doc, param.Fugo, DimTypeUD1, DimTypeLR1, BDy_1_1, BDy_1_2, BDz_1, BDz_1_2, dc1, dc2, dc3, dc4, dc5, dc6, dc7, dc8, BYA, BYB, BYt1, BYt2, BZA, BZB, BZt1, BZt2, BDy_2, BDz_2, BZA_2, BDy_1, b_plus50, DrawSetting, scale, DrawSetting.girConc, "", "", TNT3, spmain, false, false, by); // 鉄骨情報を元に Draw します。
                    // Restoring the saved flags right after DrawTekkotsu means the bar drawing and
                    // any later pass read the Dim_* values that were there before.
                    DrawSetting.Dim_Left = b_Dim_Left;
                    DrawSetting.Dim_Right = b_Dim_Right;
                    DrawSetting.Dim_Down = b_Dim_Down;
                    DrawSetting.Dim_Up = b_Dim_Up;
                }
                // OptionFlag3 switches the bar labels from TNT15 to TNT25.
                TextNoteType rebarTNT = TNT15;
                if (SCNPData.OptionFlag3)
                {
                    rebarTNT = TNT25;
                }
                if (by)
                {
                    int D_hanten = 0;
                    double BarLen = L7 * scale;
                    bool IsRCst_Total = false;
                    if ((param.BMatKind == "RCST") || (param.TMatKind == "RCST"))
                    {
                        IsRCst_Total = true;
                    }
                    Common.DrawRebar_Col(Info, Infoind, view, doc, DrawSetting, rebarTNT, param.Fugo, BDy_1_1, BDy_1_2, BDz_1, BDz_1_2, pich, pich2, YPich, ZPich, param, znum, znum2, znum3, znum4, ynum, ynum2, ynum3, ynum4, BHoopnzNum_or_THoopnzNum, BHoopnyNum, SubNumnz, SubNumny, MainKei_F, MainKei_H, scale, ref param.BMainStr, ref param.TMainStr, MajuukasaneCounter == 1, false, D_hanten, IsRCst_Total, TNT3, BarLen, false, false); // 鉄筋情報を元に描画
                }
                else
                {
                    // The last argument tells DrawRebar_Col whether this is pass 1. BMainStr and
                    // TMainStr go by ref, so it may rewrite them on param, while MainStr was fixed
                    // before the loop.
                    Common.DrawRebar_Col(Info, Infoind, view, doc, DrawSetting, rebarTNT, param.Fugo, BDy_1_1, BDy_1_2, BDz_1, BDz_1_2, pich, pich2, YPich, ZPich, param, znum, znum2, znum3, znum4, ynum, ynum2, ynum3, ynum4, BHoopnzNum_or_THoopnzNum, BHoopnyNum, SubNumnz, SubNumny, MainKei_F, MainKei_H, scale, ref param.BMainStr, ref param.TMainStr, MajuukasaneCounter == 1);
                }
            }
            // The nemaki section is drawn once for the whole cell from sp and ep, with param2 and
            // the optional hashiragata, which is null unless the caller passes one.
            if(existNemaki)
            {
                Common.DrawSectionNemaki(Info[Infoind], view, doc, param.Fugo, DrawSetting, sp, ep, param2, TNT3, TNT3_2, TNT2, scale, spmain, hashiragata);
            }
        }
        #endregion
    }
}
