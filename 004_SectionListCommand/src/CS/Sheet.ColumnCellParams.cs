/*
 * Works out where one section drawing sits inside a cell of the section list, and which bar data
 * goes with it. Get_Params_Col_Draw takes the cell's start and end points, its height and width,
 * and the section sizes from a FamilyParamerterStruct_Col. It then centres a box of the section's
 * size in the cell, or in part of the cell when two sections share it. The family type of
 * Info[Infoind] picks which size fields give the height and width, tested in a fixed order where
 * the first match wins. Bar sizes, designations and counts are copied from the B or T fields of
 * the same struct, so the caller gets the box and its bars together.
 */
using System;
using System.Collections.Generic;
using Autodesk.Revit.UI;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.Creation;
using Autodesk.Revit.Attributes;
using static SectionListCommand.Common;
using FamilyType = SectionListCommand.Common.FamilyType;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        /// <summary>
        /// Sets the cell extents and bar data for one column or beam section, or for the B and T
        /// sections side by side. When DanmenNum is 2, D selects the section: 1 gives the first
        /// (B) section and any other value gives the second (T) section. When DanmenNum is zero
        /// or less, nothing is set and every output keeps the zero or empty default below.
        /// </summary>
        internal static void Get_Params_Col_Draw(List<Common.Infostruct> Info, int Infoind, int DanmenNum, int D, FamilyParamerterStruct_Col param1, double Scale, double H_Danmen12, double W_Danmen2, XYZ sp, XYZ ep, double DimensionCorrection, out double XPosLeft, out double XPosRight, out double YPosTop, out double YPosBottom, out double RebarSizeR_F, out double RebarSizeR_H, out string SizeR_F, out string SizeR_H, out int RebarNumMainZ_F1, out int RebarNumMainZ_H1, out int RebarNumMainZ_F2, out int RebarNumMainZ_H2, out int RebarNumMainY_F1, out int RebarNumMainY_H1, out int RebarNumMainY_F2, out int RebarNumMainY_H2, out int RebarNumHoopZ, out int RebarNumHoopY)
        {
            // Defaults are needed because every out parameter must be assigned before return, even
            // if no section is set.
            XPosLeft = 0;
            XPosRight = 0;
            YPosTop = 0;
            YPosBottom = 0;

            RebarSizeR_F = 0;
            RebarSizeR_H = 0;

            // Designations default to empty strings, not null, so callers get a string even when
            // no section is set.
            SizeR_F = "";
            SizeR_H = "";

            RebarNumMainZ_F1 = 0;
            RebarNumMainZ_H1 = 0;

            RebarNumMainZ_F2 = 0;
            RebarNumMainZ_H2 = 0;

            RebarNumMainY_F1 = 0;
            RebarNumMainY_H1 = 0;

            RebarNumMainY_F2 = 0;
            RebarNumMainY_H2 = 0;

            RebarNumHoopZ = 0;
            RebarNumHoopY = 0;

            // This covers single-section and two-section layouts. Each branch assigns every
            // output.
            if (DanmenNum >= 1)
            {
                // Any DanmenNum of 2 or more takes the D path below, so a count above 2 is handled
                // the same as two sections.
                if (DanmenNum == 1)
                {
                    // Info[Infoind] is read only inside the outer branch, so an index out of range
                    // throws ArgumentOutOfRangeException only when DanmenNum is 1 or more. The S
                    // column test comes first, so a type that would also pass a later test still
                    // takes this branch.
                    if (JudgeType.IsS_Column(Info[Infoind].Type) == true)
                    {
                        // S columns fill the cell's full width from sp to ep instead of a centred
                        // box. The top stays at sp.Y, and the bottom sits mm2ft(SumpoLength_4 *
                        // Scale) above the cell's lower edge.
                        YPosTop = sp.Y;
                        YPosBottom = sp.Y-H_Danmen12+ mm2ft(DrawSetting_Common.SumpoLength_4*Scale);

                        XPosLeft = sp.X;
                        XPosRight = ep.X;
                    }
                    else if(JudgeType.IsColumn_Square(Info[Infoind].Type)==true)
                    {
                        // The box is centred vertically, but DimensionCorrection is added only to
                        // the size used for the gap and not to the height, so a positive
                        // correction moves the box up by half of it. For example, with H_Danmen12
                        // = 1.0 and a converted BDz of 0.6, top is sp.Y - 0.2 and bottom is sp.Y -
                        // 0.8. If BDz plus the correction converts to 0.7, top becomes sp.Y - 0.15
                        // and bottom sp.Y - 0.75.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BDz + DimensionCorrection))/ 2;
                        YPosBottom = YPosTop -mm2ft(param1.BDz);

                        // Horizontal centring uses no correction, so the gaps on the left and
                        // right are equal at (W_Danmen2 - width) / 2.
                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BDy)) / 2;
                        XPosRight = XPosLeft + mm2ft(param1.BDy);
                    }
                    else if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type) == true)
                    {
                        // BDy sets both height and width here, so the box is square.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BDy + DimensionCorrection))/ 2;
                        YPosBottom = YPosTop - mm2ft(param1.BDy);

                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BDy))/ 2;
                        XPosRight = XPosLeft + mm2ft(param1.BDy);
                    }
                    else if (Info[Infoind].Type == (int)FamilyType.Beam_Rect)
                    {
                        // Beam_Rect is matched by its exact type value rather than a JudgeType
                        // test. BZA gives the height and BZB the width.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BZA + DimensionCorrection))/ 2;
                        YPosBottom = YPosTop - mm2ft(param1.BZA);

                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BZB))/ 2;
                        XPosRight = XPosLeft + mm2ft(param1.BZB);
                    }
                    else if (JudgeType.IsP_Column(Info[Infoind].Type) == true)
                    {
                        // BYA sets both height and width, so the box is square.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BYA + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.BYA);

                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BYA)) / 2;
                        XPosRight = XPosLeft + mm2ft(param1.BYA);
                    }
                    else
                    {
                        // Every type not matched above lands here, with BYA as the height and BYB
                        // as the width.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BYA + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.BYA);

                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BYB)) / 2;
                        XPosRight = XPosLeft + mm2ft(param1.BYB);
                    }

                    // GetRebarKeisu turns each main bar designation and the drawing Scale into a
                    // number, while SizeR_F and SizeR_H keep the designation strings themselves.
                    // The F and H values come from separate fields.
                    RebarSizeR_F = GetRebarKeisu(param1.BMainKei_F, Scale);
                    RebarSizeR_H = GetRebarKeisu(param1.BMainKei_H, Scale);

                    SizeR_F = param1.BMainKei_F;
                    SizeR_H = param1.BMainKei_H;

                    // Counts are copied as given from the B-prefixed fields of param1.
                    RebarNumMainZ_F1 = param1.BMainnzNum_F1;
                    RebarNumMainZ_H1 = param1.BMainnzNum_H1;

                    RebarNumMainZ_F2 = param1.BMainnzNum_F2;
                    RebarNumMainZ_H2 = param1.BMainnzNum_H2;

                    RebarNumMainY_F1 = param1.BMainnyNum_F1;
                    RebarNumMainY_H1 = param1.BMainnyNum_H1;

                    RebarNumMainY_F2 = param1.BMainnyNum_F2;
                    RebarNumMainY_H2 = param1.BMainnyNum_H2;

                    RebarNumHoopZ = param1.BHoopnzNum;
                    RebarNumHoopY = param1.BHoopnyNum;
                }
                else if (D == 1)
                {
                    // A D of 1 picks the B section, drawn in the left part of the cell.
                    if (JudgeType.IsS_Column(Info[Infoind].Type) == true)
                    {
                        YPosTop = sp.Y;
                        YPosBottom = sp.Y - H_Danmen12 + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale);

                        XPosLeft = sp.X;
                        // S columns split the cell at the midpoint of sp.X and ep.X, and the B
                        // section takes the left half.
                        XPosRight = (sp.X+ep.X)/2;
                    }
                    else if (JudgeType.IsColumn_Square(Info[Infoind].Type) == true)
                    {
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BDz + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.BDz);

                        // The spare width g = W_Danmen2 - (B + T) is split into one quarter left
                        // of B, one half between B and T, and one quarter right of T, to match the
                        // 3/4 offset in the T branch. For example, W_Danmen2 = 1.0 with B and T
                        // each 0.3 gives g = 0.4, so B spans sp.X + 0.1 to sp.X + 0.4 and T spans
                        // sp.X + 0.6 to sp.X + 0.9.
                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BDy + param1.TDy)) *1 / 4;
                        XPosRight = XPosLeft + mm2ft(param1.BDy);
                    }
                    else if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type) == true)
                    {
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BDy + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.BDy);

                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BDy + param1.TDy)) * 1 / 4;
                        XPosRight = XPosLeft + mm2ft(param1.BDy);
                    }
                    else
                    {
                        // Every type other than S, square and cylinder columns, including
                        // Beam_Rect and P columns, uses BYA and BYB here and TYA and TYB in the T
                        // branch.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.BYA + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.BYA);

                        XPosLeft = sp.X + (W_Danmen2 - mm2ft(param1.BYB + param1.TYB)) * 1 / 4;
                        XPosRight = XPosLeft + mm2ft(param1.BYB);
                    }

                    // The B section takes the same B-prefixed bar fields as the single-section
                    // path.
                    RebarSizeR_F = GetRebarKeisu(param1.BMainKei_F, Scale);
                    RebarSizeR_H = GetRebarKeisu(param1.BMainKei_H, Scale);

                    SizeR_F = param1.BMainKei_F;
                    SizeR_H = param1.BMainKei_H;

                    RebarNumMainZ_F1 = param1.BMainnzNum_F1;
                    RebarNumMainZ_H1 = param1.BMainnzNum_H1;

                    RebarNumMainZ_F2 = param1.BMainnzNum_F2;
                    RebarNumMainZ_H2 = param1.BMainnzNum_H2;

                    RebarNumMainY_F1 = param1.BMainnyNum_F1;
                    RebarNumMainY_H1 = param1.BMainnyNum_H1;

                    RebarNumMainY_F2 = param1.BMainnyNum_F2;
                    RebarNumMainY_H2 = param1.BMainnyNum_H2;

                    RebarNumHoopZ = param1.BHoopnzNum;
                    RebarNumHoopY = param1.BHoopnyNum;
                }
                else
                {
                    if (JudgeType.IsS_Column(Info[Infoind].Type) == true)
                    {
                        YPosTop = sp.Y;
                        YPosBottom = sp.Y - H_Danmen12 + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale);

                        // The S column T section takes the right half, from the midpoint to ep.X.
                        XPosLeft = (sp.X + ep.X) / 2;
                        XPosRight = ep.X;
                    }
                    else if (JudgeType.IsColumn_Square(Info[Infoind].Type) == true)
                    {
                        // Only the height and width switch to T fields. The horizontal offset
                        // still adds the B width, so the T box starts after B plus three quarters
                        // of the spare width.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.TDz + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.TDz);

                        XPosLeft = sp.X + mm2ft(param1.BDy) + (W_Danmen2 - mm2ft(param1.BDy + param1.TDy)) * 3 / 4;
                        XPosRight = XPosLeft + mm2ft(param1.TDy);
                    }
                    else if (JudgeType.IsColumn_Sylinder(Info[Infoind].Type) == true)
                    {
                        // TDy sets both height and width here, in the same way BDy does in the B
                        // branch.
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.TDy + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.TDy);

                        XPosLeft = sp.X + mm2ft(param1.BDy) + (W_Danmen2 - mm2ft(param1.BDy + param1.TDy)) * 3 / 4;
                        XPosRight = XPosLeft + mm2ft(param1.TDy);
                    }
                    else
                    {
                        YPosTop = sp.Y - (H_Danmen12 - mm2ft(param1.TYA + DimensionCorrection)) / 2;
                        YPosBottom = YPosTop - mm2ft(param1.TYA);

                        XPosLeft = sp.X + mm2ft(param1.BYB) + (W_Danmen2 - mm2ft(param1.BYB + param1.TYB)) * 3 / 4;
                        XPosRight = XPosLeft + mm2ft(param1.TYB);
                    }

                    // Bar sizes, designations and counts now come from the T-prefixed fields of
                    // param1.
                    RebarSizeR_F = GetRebarKeisu(param1.TMainKei_F, Scale);
                    RebarSizeR_H = GetRebarKeisu(param1.TMainKei_H, Scale);

                    SizeR_F = param1.TMainKei_F;
                    SizeR_H = param1.TMainKei_H;

                    RebarNumMainZ_F1 = param1.TMainnzNum_F1;
                    RebarNumMainZ_H1 = param1.TMainnzNum_H1;

                    RebarNumMainZ_F2 = param1.TMainnzNum_F2;
                    RebarNumMainZ_H2 = param1.TMainnzNum_H2;

                    RebarNumMainY_F1 = param1.TMainnyNum_F1;
                    RebarNumMainY_H1 = param1.TMainnyNum_H1;

                    RebarNumMainY_F2 = param1.TMainnyNum_F2;
                    RebarNumMainY_H2 = param1.TMainnyNum_H2;

                    RebarNumHoopZ = param1.THoopnzNum;
                    RebarNumHoopY = param1.THoopnyNum;
                }
            }
        }
    }
}
