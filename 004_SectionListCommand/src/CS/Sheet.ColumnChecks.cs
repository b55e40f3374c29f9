/*
 * Compares a Revit column's family parameters with those of the columns directly above and below
 * it, and packs the results into numeric pattern codes; a girder method does a single neighbour
 * check. Parameter structs are passed by ref and filled through Get_Params_Col only when their
 * Fugo is null (or gn is 2), so a caller can keep and reuse them across calls. Each code adds 100
 * or 200 for the top/bottom check, 10 or 20 for the upper match and 1 or 2 for the lower match.
 * The second column method also adds 1000 or 2000 to tell its section pass from its rebar pass.
 */
using System;
using Autodesk.Revit.DB;
using static SectionListCommand.Common;

namespace SectionListCommand.CS
{
    internal partial class Sheet

    {

        /// <summary>
        /// Fills the dimension outputs, Sunpo_SCC, CFT_Exist[C] and Type_UDTB for the column eID,
        /// then sets Checkflg_U. Steel-column types and RCST columns each get their own branch. For
        /// any other type, Sunpo_SCC and Type_UDTB keep whatever the caller passed in. Returning
        /// early on a null id or a missing symbol leaves every ref output untouched.
        /// </summary>
        private static void Check_Param_Col(string category, int type, int type_U, ElementId eID, ElementId eID_U, ElementId eID_D, Document doc, ref bool Checkflg_U
            , ref int Type_UDTB, ref  bool Checkflg_TB, ref double BDy, ref double TDy, ref double BDz, ref double TDz, ref SteelDimension Sunpo_SCC, ref bool[] CFT_Exist
            , int C, ref FamilyParamerterStruct_Col param, ref FamilyParamerterStruct_Col paramU, ref FamilyParamerterStruct_Col paramD , int mode, int gn
            , string Fc, bool b_RCSS = false, string pri = "", double Wx = 0, double Wy = 0, double Hx = 0, double Hy = 0, bool b_RCST = false)

        {
            // These starting values are always overwritten in the branches that compute Type_UDTB;
            // the stray empty statement does nothing.
            int iFlg_D = 1; int iFlg_U = 1; int iFlg_B = 1; ;
            if (eID == null) return;
            FamilyInstance familyInstance = doc.GetElement(eID) as FamilyInstance;
            FamilySymbol symbol = familyInstance.Symbol;
            if (symbol == null) return;
            // RCSS/RCST callers supply these values directly instead of reading them from the
            // family, so they are written before any reload.
            if (b_RCSS || b_RCST)
            {
                param.pri = pri; param.Wx = Wx; param.Wy = Wy; param.Hx = Hx; param.Hy = Hy;
            }

            // When the upper neighbour is the same element, its already-loaded struct is reused
            // rather than reading the family again.
            if (eID == eID_U)
            {
                param = paramU;
            }

            // A null Fugo marks a struct not loaded yet; gn equal to 2 forces a fresh read even
            // when it is already loaded.
            if (param.Fugo == null || gn == 2)
            {
                Get_Params_Col(doc, ref param, Common.FamilySetting_Common_Col, symbol, type, mode);

                // With OptionFlag3 set, the Fc argument replaces whatever value Get_Params_Col
                // read.
                if (SCNPData.OptionFlag3)
                {
                    param.Fc = Fc;
                }

            }
            // Each steel dimension prefers the Y-direction value and falls back to the Z-direction
            // one when it is exactly zero. For example, BYA = 0 and BZA = 400 give BDz = 400.
            if (JudgeType.IsS_Column(type))
            {
                BDz = param.BYA;
                BDy = param.BYB;
                TDz = param.TYA;
                TDy = param.TYB;
                if (BDz == 0)
                    BDz = param.BZA;
                if (BDy == 0)
                    BDy = param.BZB;
                if (TDz == 0)
                    TDz = param.TZA;
                if (TDy == 0)
                    TDy = param.TZB;
            }
            else
            {
                BDz = param.BDz;
                BDy = param.BDy;
                TDz = param.TDz;
                TDy = param.TDy;
            }

            // The result decides the hundreds digit of Type_UDTB further down.
            Checkflg_TB = Check_Param_Col_TB(param, b_RCSS, b_RCST);

            if (JudgeType.IsS_Column(type) == true)
            {
                Sunpo_SCC = default;

                // Type 4 takes its section from the Z-direction values. Type 6 uses BYA for both A
                // and B and BYt1 for both thicknesses. Every other steel type uses the four
                // Y-direction values.
                if (type == 4)
                {
                    Sunpo_SCC.A = param.BZA;
                    Sunpo_SCC.B = param.BZB;
                    Sunpo_SCC.t1 = param.BZt1;
                    Sunpo_SCC.t2 = param.BZt2;
                }
                else if (type == 6)
                {
                    Sunpo_SCC.A = param.BYA;
                    Sunpo_SCC.B = param.BYA;
                    Sunpo_SCC.t1 = param.BYt1;
                    Sunpo_SCC.t2 = param.BYt1;
                }

                else
                {
                    Sunpo_SCC.A = param.BYA;
                    Sunpo_SCC.B = param.BYB;
                    Sunpo_SCC.t1 = param.BYt1;
                    Sunpo_SCC.t2 = param.BYt2;
                }

                // Any value other than the empty string, null included, marks slot C. This method
                // never resets the slot to false.
                if (param.ConcKindCFT != "")
                {
                    CFT_Exist[C] = true;
                }

                if (Checkflg_TB)
                {
                    iFlg_B = 100;
                }
                else
                {
                    iFlg_B = 200;
                }

 

                //BٌÀ‚ج”»’èڈˆ—‌
                if (eID_U == null)
                {
                    // A missing upper column counts as a mismatch (20).
                    iFlg_U = 20;
                }
                else
                {

                    FamilyInstance familyInstanceU = doc.GetElement(eID_U) as FamilyInstance;
                    FamilySymbol symbolU = familyInstanceU.Symbol;

                    // Unlike param, the neighbour struct is loaded only when empty; gn does not
                    // force a reload here.
                    if (paramU.Fugo == null)
                    {
                        Get_Params_Col(doc, ref paramU, Common.FamilySetting_Common_Col, symbolU, type, mode);
                    }

                    // Equal concrete fill kinds are needed for a match outside the SCC/OptionFlag3
                    // case; OptionFlag4 drops that requirement.
                    bool tFlg = (paramU.ConcKindCFT == param.ConcKindCFT);
                    if (SCNPData.OptionFlag4)
                    {
                        tFlg = true;
                    }

                    // The default is a mismatch; only the checks below can lower it to 10.
                    iFlg_U = 20;
                    // The upper column's bottom values must equal this column's top values. Each
                    // number is rounded to 5 decimals so that floating noise does not break
                    // equality: 399.999999 and 400.000001 both become 400.00000.
                    if (Math.Round(paramU.BDy, 5) == Math.Round(param.TDy, 5) && Math.Round(paramU.BDz, 5) == Math.Round(param.TDz, 5) &&
                        Math.Round(paramU.BYA, 5) == Math.Round(param.TYA, 5) && Math.Round(paramU.BYB, 5) == Math.Round(param.TYB, 5) && Math.Round(paramU.BYt1, 5) == Math.Round(param.TYt1, 5) &&
                        Math.Round(paramU.BYt2, 5) == Math.Round(param.TYt2, 5) && Math.Round(paramU.BZA, 5) == Math.Round(param.TZA, 5) && Math.Round(paramU.BZB, 5) == Math.Round(param.TZB, 5) &&
                        Math.Round(paramU.BZt1, 5) == Math.Round(param.TZt1, 5) && Math.Round(paramU.BZt2, 5) == Math.Round(param.TZt2, 5) && paramU.BYShape == param.TYShape && paramU.BZShape == param.TZShape &&
                        paramU.BSKind == param.TSKind)
                    {


                        // For SCC with OptionFlag3, only the steel shape must match and the
                        // concrete fill kind is ignored.
                        if (SCNPData.OptionFlag3 && category == Texts.Category_SCC)
                        {
                            if (paramU.SteelShape == param.SteelShape)
                            {
                                iFlg_U = 10;

                            }
                        }
                        else
                        {
                            // The unbraced if owns the following if/else, so a false tFlg leaves
                            // iFlg_U at 20. When it is true, OptionFlag3 also demands equal steel
                            // shapes.
                            if (tFlg == true)
                                if (SCNPData.OptionFlag3)
                                {
                                    if (paramU.SteelShape == param.SteelShape)
                                    {
                                        iFlg_U = 10;
                                    }
                                }
                                else
                                {
                                    iFlg_U = 10;
                                }


                        }
                    }

                }

                //BٌÀ‚ج”»’èڈˆ—‌
                if (eID_D == null)
                {
                    // A missing lower column counts as a mismatch (2).
                    iFlg_D = 2;

                }
                else
                {

                    FamilyInstance familyInstanceD = doc.GetElement(eID_D) as FamilyInstance;
                    FamilySymbol symbolD = familyInstanceD.Symbol;

                    if (paramD.Fugo == null)
                    {
                        Get_Params_Col(doc, ref paramD, Common.FamilySetting_Common_Col, symbolD, type, mode);
                    }

                    // Same concrete-kind rule as for the upper neighbour, compared from the lower
                    // side.
                    bool tFlg = (param.ConcKindCFT == paramD.ConcKindCFT);


                    if (SCNPData.OptionFlag4)
                    {
                        tFlg = true;
                    }
                    iFlg_D = 2;
                    // Mirrors the upper check in reverse: this column's bottom values against the
                    // lower column's top values, rounded the same way.
                    if (Math.Round(param.BDy, 5) == Math.Round(paramD.TDy, 5) && Math.Round(param.BDz, 5) == Math.Round(paramD.TDz, 5) &&
                        Math.Round(param.BYA, 5) == Math.Round(paramD.TYA, 5) && Math.Round(param.BYB, 5) == Math.Round(paramD.TYB, 5) && Math.Round(param.BYt1, 5) == Math.Round(paramD.TYt1, 5) &&
                        Math.Round(param.BYt2, 5) == Math.Round(paramD.TYt2, 5) && Math.Round(param.BZA, 5) == Math.Round(paramD.TZA, 5) && Math.Round(param.BZB, 5) == Math.Round(paramD.TZB, 5) &&
                        Math.Round(param.BZt1, 5) == Math.Round(paramD.TZt1, 5) && Math.Round(param.BZt2, 5) == Math.Round(paramD.TZt2, 5) && param.BYShape == paramD.TYShape && param.BZShape == paramD.TZShape &&
                        param.BSKind == paramD.TSKind)
                    {

                        // Same SCC/OptionFlag3 and tFlg rules as the upper check, so a match gives
                        // 1 and anything else stays 2.
                        if (SCNPData.OptionFlag3 && category == Texts.Category_SCC)
                        {
                            if (param.SteelShape == paramD.SteelShape)
                            {
                                iFlg_D = 1;
                            }
                        }
                        else
                        {
                            if (tFlg == true)
                                if (SCNPData.OptionFlag3)
                                {
                                    if (param.SteelShape == paramD.SteelShape)
                                    {
                                        iFlg_D = 1;
                                    }
                                }
                                else
                                {
                                    iFlg_D = 1;
                                }
                        }

                    }
                }
                // Each flag occupies its own decimal digit, so the sum reads as three digits. A
                // top/bottom pass with matches above and below gives 100+10+1 = 111; the opposite
                // gives 200+20+2 = 222.
                Type_UDTB = iFlg_D + iFlg_U + iFlg_B;

            }



            else if (b_RCST)
            {
                // For RCST, both sides take BDy and both thicknesses take HusagiAthuRCST.
                Sunpo_SCC = default;

                Sunpo_SCC.A = param.BDy;
                Sunpo_SCC.B = param.BDy;
                Sunpo_SCC.t1 = param.HusagiAthuRCST;
                Sunpo_SCC.t2 = param.HusagiAthuRCST;

                // Any value other than the empty string marks slot C, as in the steel branch.
                if (param.ConcKindCFT != "")
                {
                    CFT_Exist[C] = true;
                }

                if (Checkflg_TB)
                {
                    iFlg_B = 100;
                }
                else
                {
                    iFlg_B = 200;
                }

                //BٌÀ‚ج”»’èڈˆ—‌
                if (eID_U == null)
                {
                    // A missing upper column counts as a mismatch (20).
                    iFlg_U = 20;
                }
                else
                {

                    FamilyInstance familyInstanceU = doc.GetElement(eID_U) as FamilyInstance;
                    FamilySymbol symbolU = familyInstanceU.Symbol;

                    // The neighbour is loaded only when empty; gn is not considered here.
                    if (paramU.Fugo == null)
                    {
                        Get_Params_Col(doc, ref paramU, Common.FamilySetting_Common_Col, symbolU, type, mode);
                    }

                    // Unlike the steel branch, the concrete fill kind is compared directly, and
                    // neither OptionFlag4 nor the steel shape plays a part.
                    if (Math.Round(paramU.BDy, 5) == Math.Round(param.TDy, 5) && Math.Round(paramU.BDz, 5) == Math.Round(param.TDz, 5) &&
                        Math.Round(paramU.BYA, 5) == Math.Round(param.TYA, 5) && Math.Round(paramU.BYB, 5) == Math.Round(param.TYB, 5) && Math.Round(paramU.BYt1, 5) == Math.Round(param.TYt1, 5) &&
                        Math.Round(paramU.BYt2, 5) == Math.Round(param.TYt2, 5) && Math.Round(paramU.BZA, 5) == Math.Round(param.TZA, 5) && Math.Round(paramU.BZB, 5) == Math.Round(param.TZB, 5) &&
                        Math.Round(paramU.BZt1, 5) == Math.Round(param.TZt1, 5) && Math.Round(paramU.BZt2, 5) == Math.Round(param.TZt2, 5) && paramU.BYShape == param.TYShape && paramU.BZShape == param.TZShape &&
                        paramU.ConcKindCFT == param.ConcKindCFT && paramU.BSKind == param.TSKind)
                    {
                        iFlg_U = 10;
                    }
                    else
                    {
                        iFlg_U = 20;
                    }
                }

                //BٌÀ‚ج”»’èڈˆ—‌
                if (eID_D == null)
                {
                    iFlg_D = 2;

                }
                else
                {

                    // The lower neighbour is loaded lazily in the same way as the upper one.
                    FamilyInstance familyInstanceD = doc.GetElement(eID_D) as FamilyInstance;
                    FamilySymbol symbolD = familyInstanceD.Symbol;

                    if (paramD.Fugo == null)
                    {
                        Get_Params_Col(doc, ref paramD, Common.FamilySetting_Common_Col, symbolD, type, mode);
                    }


                    // This column's bottom is compared with the lower column's top, with the same
                    // fields as the upper check, including the concrete fill kind.
                    if (Math.Round(param.BDy, 5) == Math.Round(paramD.TDy, 5) && Math.Round(param.BDz, 5) == Math.Round(paramD.TDz, 5) &&
                        Math.Round(param.BYA, 5) == Math.Round(paramD.TYA, 5) && Math.Round(param.BYB, 5) == Math.Round(paramD.TYB, 5) && Math.Round(param.BYt1, 5) == Math.Round(paramD.TYt1, 5) &&
                        Math.Round(param.BYt2, 5) == Math.Round(paramD.TYt2, 5) && Math.Round(param.BZA, 5) == Math.Round(paramD.TZA, 5) && Math.Round(param.BZB, 5) == Math.Round(paramD.TZB, 5) &&
                        Math.Round(param.BZt1, 5) == Math.Round(paramD.TZt1, 5) && Math.Round(param.BZt2, 5) == Math.Round(paramD.TZt2, 5) && param.BYShape == paramD.TYShape && param.BZShape == paramD.TZShape &&
                        param.ConcKindCFT == paramD.ConcKindCFT &&
                        param.BSKind == paramD.TSKind)
                    {
                        iFlg_D = 1;
                    }
                    else
                    {
                        iFlg_D = 2;
                    }
                }
                // Same three-digit encoding as the steel branch, e.g. 100+20+1 = 121 when only the
                // upper column differs.
                Type_UDTB = iFlg_D + iFlg_U + iFlg_B;

            }


            // This runs whenever the early returns were not taken, including for types that set no
            // Type_UDTB. It gets type_U, which the rest of this method never reads.
            Checkflg_U = Check_Param_ColUD(eID, eID_U, param, paramU, type_U, doc, category, mode, gn, b_RCSS);


        }

        /// <summary>
        /// ٹâ’¼چ\گ¬–ل‚جبµ’è—p
        /// </summary>
        private static void Check_Param_Col2(int type, int type_U, ElementId eID, ElementId eID_U, ElementId eID_D, Document doc, ref bool Checkflg_U
            , ref int Type_UDTB, ref int Type_UDTB_R, ref bool Checkflg_TB, ref bool Checkflg_TB_L, ref bool Checkflg_TB_R, ref double BDy, ref double TDy, ref double BDz, ref double TDz
            , ref SteelDimension Sunpo_SCC, ref bool[] CFT_Exist
            , int C, ref FamilyParamerterStruct_Col param, ref FamilyParamerterStruct_Col paramU, ref FamilyParamerterStruct_Col paramD 
            , int mode, int gn,string Fc, string pri = "", double Wx = 0, double Wy = 0, double Hx = 0, double Hy = 0, bool b_RCST = false)

        {
            // iFlg_F_R supplies the thousands digit that tells the section pass (1000) from the
            // rebar pass (2000).
            int iFlg_D = 1; int iFlg_U = 1; int iFlg_B = 1; int iFlg_F_R = 1;
            // Returning early leaves every ref output, Type_UDTB_R included, untouched.
            if (eID == null) return;
            FamilyInstance familyInstance = doc.GetElement(eID) as FamilyInstance;
            FamilySymbol symbol = familyInstance.Symbol;
            if (symbol == null) return;

            // RCST callers supply these values directly, so they are stored before the family is
            // read.
            if (b_RCST)
            {
                param.pri = pri; param.Wx = Wx; param.Wy = Wy; param.Hx = Hx; param.Hy = Hy;
            }

            // Reuses the upper neighbour's struct when it is the same element.
            if (eID == eID_U)
            {
                param = paramU;
            }

            // Loads the struct when it is empty, or reloads it when gn is 2; OptionFlag3 then
            // replaces Fc with the argument.
            if (param.Fugo == null || gn == 2)
            {
                Get_Params_Col(doc, ref param, Common.FamilySetting_Common_Col, symbol, type, mode);

                if (SCNPData.OptionFlag3)
                {
                    param.Fc = Fc;
                }

            }

            // Unlike Check_Param_Col, the dimensions are always taken directly, with no Y/Z
            // fallback.
            BDz = param.BDz;
            BDy = param.BDy;
            TDz = param.TDz;
            TDy = param.TDy;

            // Check_Param_Col_TB is called with RCSS fixed to false, and the left/right variants
            // come from Check_Param_Col_TB2 with true and false. Only Checkflg_TB feeds the codes
            // computed below.
            Checkflg_TB = Check_Param_Col_TB(param, false, b_RCST);
            Checkflg_TB_L = Check_Param_Col_TB2(param, true);
            Checkflg_TB_R = Check_Param_Col_TB2(param, false);

            // Codes and Sunpo_SCC are produced only for RCST. For other columns they keep their
            // incoming values, and Checkflg_U is never assigned in this method.
            if (b_RCST == true)
            {
                Sunpo_SCC = default;

                Sunpo_SCC.A = param.BDy;
                Sunpo_SCC.B = param.BDy;
                Sunpo_SCC.t1 = param.HusagiAthuRCST;
                Sunpo_SCC.t2 = param.HusagiAthuRCST;

                if (param.ConcKindCFT != "")
                {
                    CFT_Exist[C] = true;
                }


                // Two passes: the first compares section and material fields, the second compares
                // rebar fields. They share the top/bottom digit but have separate neighbour
                // results.
                for (int i = 1; i <= 2; i++)
                {
                    if (i == 1) iFlg_F_R = 1000;
                    else if (i == 2) iFlg_F_R = 2000;


                    // Checkflg_TB does not change between passes, so both codes get the same
                    // hundreds digit.
                    if (Checkflg_TB)
                    {
                        iFlg_B = 100;
                    }
                    else
                    {
                        iFlg_B = 200;
                    }

                    //BٌÀ‚ج”»’èڈˆ—‌
                    if (eID_U == null)
                    {
                        // A missing upper column is a mismatch in both passes.
                        iFlg_U = 20;
                    }
                    else
                    {

                        FamilyInstance familyInstanceU = doc.GetElement(eID_U) as FamilyInstance;
                        FamilySymbol symbolU = familyInstanceU.Symbol;

                        // Because loading happens only when Fugo is null, the neighbour's family
                        // is normally read on the first pass and reused on the second.
                        if (paramU.Fugo == null)
                        {
                            Get_Params_Col(doc, ref paramU, Common.FamilySetting_Common_Col, symbolU, type, mode);
                        }

                        if (i == 1)
                        {
                            // Section pass: the upper column's bottom against this column's top,
                            // rounded to 5 decimals. It adds material kind, the RCST parameters
                            // PMatRCST and HusagiAthuRCST, and the concrete fill kind.
                            if (Math.Round(paramU.BDy, 5) == Math.Round(param.TDy, 5) && Math.Round(paramU.BDz, 5) == Math.Round(param.TDz, 5) &&
                                Math.Round(paramU.BYA, 5) == Math.Round(param.TYA, 5) && Math.Round(paramU.BYB, 5) == Math.Round(param.TYB, 5) && Math.Round(paramU.BYt1, 5) == Math.Round(param.TYt1, 5) &&
                                Math.Round(paramU.BYt2, 5) == Math.Round(param.TYt2, 5) && Math.Round(paramU.BZA, 5) == Math.Round(param.TZA, 5) && Math.Round(paramU.BZB, 5) == Math.Round(param.TZB, 5) &&
                                Math.Round(paramU.BZt1, 5) == Math.Round(param.TZt1, 5) && Math.Round(paramU.BZt2, 5) == Math.Round(param.TZt2, 5) && paramU.BYShape == param.TYShape && paramU.BZShape == param.TZShape &&
                                paramU.ConcKindCFT == param.ConcKindCFT && paramU.BMatKind == param.TMatKind && paramU.PMatRCST == param.PMatRCST && paramU.HusagiAthuRCST == param.HusagiAthuRCST)
                            {
                                iFlg_U = 10;
                            }
                            else
                            {
                                iFlg_U = 20;
                            }
                        }
                        else if (i == 2)
                        {
                            // Rebar pass: exact comparisons of main bar sizes and counts in both
                            // directions, hoop symbol, size, counts and pitch, BSKind and both
                            // main-rebar kinds, with no rounding.
                            if (paramU.BMainKei_F == param.TMainKei_F && paramU.BMainKei_H == param.TMainKei_H &&
                                paramU.BMainnyNum_F1 == param.TMainnyNum_F1 && paramU.BMainnyNum_H1 == param.TMainnyNum_H1 &&
                                paramU.BMainnyNum_F2 == param.TMainnyNum_F2 && paramU.BMainnyNum_H2 == param.TMainnyNum_H2 &&

                                paramU.BMainnzNum_F1 == param.TMainnzNum_F1 && paramU.BMainnzNum_H1 == param.TMainnzNum_H1 &&
                                paramU.BMainnzNum_F2 == param.TMainnzNum_F2 && paramU.BMainnzNum_H2 == param.TMainnzNum_H2 &&

                                paramU.BHoopKIGO == param.THoopKIGO &&
                                paramU.BHoopKei == param.THoopKei && paramU.BHoopnyNum == param.THoopnyNum && paramU.BHoopnzNum == param.THoopnzNum &&

                                paramU.BHoopPich == param.THoopPich && paramU.BSKind == param.TSKind &&
                                paramU.BMainRebarKind == param.TMainRebarKind && paramU.BMainRebarKind_2nd == param.TMainRebarKind_2nd)
                            {
                                iFlg_U = 10;
                            }
                            else
                            {
                                iFlg_U = 20;
                            }
                        }

                    }

                    //BٌÀ‚ج”»’èڈˆ—‌
                    if (eID_D == null)
                    {
                        // A missing lower column is a mismatch in both passes.
                        iFlg_D = 2;

                    }
                    else
                    {

                        FamilyInstance familyInstanceD = doc.GetElement(eID_D) as FamilyInstance;
                        FamilySymbol symbolD = familyInstanceD.Symbol;

                        // Loaded lazily, like the upper neighbour.
                        if (paramD.Fugo == null)
                        {
                            Get_Params_Col(doc, ref paramD, Common.FamilySetting_Common_Col, symbolD, type, mode);
                        }


                        if (i == 1)
                        {
                            // Section pass in reverse: this column's bottom against the lower
                            // column's top, over the same fields as the upper section check.
                            if (Math.Round(param.BDy, 5) == Math.Round(paramD.TDy, 5) && Math.Round(param.BDz, 5) == Math.Round(paramD.TDz, 5) &&
                                Math.Round(param.BYA, 5) == Math.Round(paramD.TYA, 5) && Math.Round(param.BYB, 5) == Math.Round(paramD.TYB, 5) && Math.Round(param.BYt1, 5) == Math.Round(paramD.TYt1, 5) &&
                                Math.Round(param.BYt2, 5) == Math.Round(paramD.TYt2, 5) && Math.Round(param.BZA, 5) == Math.Round(paramD.TZA, 5) && Math.Round(param.BZB, 5) == Math.Round(paramD.TZB, 5) &&
                                Math.Round(param.BZt1, 5) == Math.Round(paramD.TZt1, 5) && Math.Round(param.BZt2, 5) == Math.Round(paramD.TZt2, 5) && param.BYShape == paramD.TYShape && param.BZShape == paramD.TZShape &&
                                param.ConcKindCFT == paramD.ConcKindCFT && param.BMatKind == paramD.TMatKind && param.PMatRCST == paramD.PMatRCST && param.HusagiAthuRCST == paramD.HusagiAthuRCST)
                            {
                                iFlg_D = 1;
                            }
                            else
                            {
                                iFlg_D = 2;
                            }
                        }
                        else if (i == 2)
                        {

                            // Rebar pass in reverse, over the same fields as the upper rebar
                            // comparison.
                            if (param.BMainKei_F == paramD.TMainKei_F && param.BMainKei_H == paramD.TMainKei_H &&
                                param.BMainnyNum_F1 == paramD.TMainnyNum_F1 && param.BMainnyNum_H1 == paramD.TMainnyNum_H1 &&
                                param.BMainnyNum_F2 == paramD.TMainnyNum_F2 && param.BMainnyNum_H2 == paramD.TMainnyNum_H2 &&

                                param.BMainnzNum_F1 == paramD.TMainnzNum_F1 && param.BMainnzNum_H1 == paramD.TMainnzNum_H1 &&
                                param.BMainnzNum_F2 == paramD.TMainnzNum_F2 && param.BMainnzNum_H2 == paramD.TMainnzNum_H2 &&
                                param.BHoopKIGO == paramD.THoopKIGO &&
                                param.BHoopKei == paramD.THoopKei && param.BHoopnyNum == paramD.THoopnyNum && param.BHoopnzNum == paramD.THoopnzNum &&

                                param.BHoopPich == paramD.THoopPich && param.BSKind == paramD.TSKind &&
                                 param.BMainRebarKind == paramD.TMainRebarKind && param.BMainRebarKind_2nd == paramD.TMainRebarKind_2nd)
                            {
                                iFlg_D = 1;
                            }
                            else
                            {
                                iFlg_D = 2;
                            }
                        }

                    }

                    // The section pass writes Type_UDTB and the rebar pass writes Type_UDTB_R. For
                    // example, all matches with a passing top/bottom check give 1111 and 2111.
                    if (i == 1)
                    {
                        Type_UDTB = iFlg_D + iFlg_U + iFlg_B + iFlg_F_R;

                    }
                    else if (i == 2)
                    {
                        Type_UDTB_R = iFlg_D + iFlg_U + iFlg_B + iFlg_F_R;
                    }


                }
            }
        }


        /// <summary>
        /// Returns whether the girder eID_UD matches param1: false when there is no such element or
        /// it has no symbol, and true at once when it is the same element as eID. param2 is by ref,
        /// so a struct loaded here stays with the caller's variable for later calls.
        /// </summary>
        internal static bool Check_Param_GirUD(ElementId eID, ElementId eID_UD, FamilyParamerterStruct_Gir param1, ref FamilyParamerterStruct_Gir param2, int type, Document doc, int mode, int gn, string category)
        {
            if (eID_UD == null) return false;
            if (eID == eID_UD) return true;
            FamilyInstance familyInstanceUD = doc.GetElement(eID_UD) as FamilyInstance;
            FamilySymbol symbolUD = familyInstanceUD.Symbol;
            if (symbolUD == null) return false;
            // Loads param2 when it is empty or gn is 2. HECOS girders are read through their own
            // reader, which takes no Document.
            if (param2.Fugo == null || gn==2)
            {
                if(category == Texts.Category_HECOS)
                {
                    Get_Params_Gir_HECOS(ref param2, Common.FamilySetting_Common_Gir, symbolUD, type, mode);
                }
                else
                {
                    Get_Params_Gir(doc, ref param2, Common.FamilySetting_Common_Gir, symbolUD, type, mode);
                }
            }

            // The field-by-field comparison itself is done by Check_Param_GirUD_Sub, which also
            // receives the category.
            return Check_Param_GirUD_Sub(param1, param2, category);
        }


    }

}
