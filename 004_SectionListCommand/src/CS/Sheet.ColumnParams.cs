/*
 * Reads the type parameters of a column family symbol into a Common.FamilyParamerterStruct_Col,
 * using the name lists in the settings struct to find each value, and derives a few values from
 * them. Get_Params_Col works in fixed stages. It first reads the rebar values (mode 1 or 3) and
 * the steel values (mode 2 or 3), base before top. It then computes total main-bar counts from the
 * per-direction counts, zeroes the fields the type code does not use, and reads extra groups under
 * SCNPData.OptionFlag2 and OptionFlag3. Because the struct is passed by ref, any field a stage
 * does not assign keeps the value it had on entry.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        /// <summary>
        /// mode selects which groups are read: 1 reads the rebar group, 2 reads the steel-section
        /// group and 3 reads both. Any other mode reads only Fugo, then runs the type-based totals
        /// and clearing on whatever the struct already holds. type is a numeric code tested both
        /// directly (1, 2, 101 and so on) and through JudgeType.
        /// </summary>
        internal static void Get_Params_Col(Document doc, ref Common.FamilyParamerterStruct_Col parameters, Common.FamilySettingStruct_Common_Col set, FamilySymbol symbol, int type, int mode, bool b_gn = false)
        {
            // One flag is shared by every string read below, but only the check after the
            // ConcKindCFT read consults it, so its value after any other read has no effect.
            bool paramExist = false;
            // Fugo is looked up with the common setting list rather than the per-call set, and it
            // is read whatever the mode.
            parameters.Fugo = Get_Param_String_Symbol(Common.FamilySetting_Common.Fugo, symbol, ref paramExist);
            if (mode == 1 || mode == 3)
            {
                // Read only in mode 1 or 3; in mode 2 these fields keep their incoming values. For
                // types 1 and 2 the Sub values are zeroed later regardless.
                parameters.HaikinTypey = Get_Param_String_Symbol(set.HaikinTypey, symbol, ref paramExist);
                parameters.HaikinTypez = Get_Param_String_Symbol(set.HaikinTypez, symbol, ref paramExist);
                parameters.SubNumny = Get_Param_Integer_Symbol(set.SubNumny, symbol);
                parameters.SubNumnz = Get_Param_Integer_Symbol(set.SubNumnz, symbol);
                parameters.SubKeiny = Get_Param_Double_Symbol(set.SubKeiny, symbol, false);
                parameters.SubKeinz = Get_Param_Double_Symbol(set.SubKeinz, symbol, false);
            }
            // Steel-side group for mode 2 or 3: the K and R values per direction, then the CFT
            // concrete kind.
            if (mode == 2 || mode == 3)
            {
                parameters.Ky = Get_Param_Double_Symbol(set.Ky, symbol, false);
                parameters.Ry = Get_Param_Double_Symbol(set.Ry, symbol, false);
                parameters.Kz = Get_Param_Double_Symbol(set.Kz, symbol, false);
                parameters.Rz = Get_Param_Double_Symbol(set.Rz, symbol, false);
                // Whatever ConcKindCFT ends up as here, most branches of the type switch below
                // blank it again. The value survives only for types 103, 104, 203 and 204, and for
                // types that no branch matches.
                parameters.ConcKindCFT = Get_Param_String_Symbol(set.ConcKindCFT, symbol, ref paramExist);
                // Get_Param_String_Symbol clears paramExist at the start of every read, so here it
                // tells only whether a ConcKindCFT parameter was found.
                if (paramExist)
                {
                    // Under OptionFlag3 or OptionFlag4, "CFT" is only a fallback for an empty
                    // value. In every other case a set paramExist forces "CFT" and drops whatever was
                    // read.
                    if (SCNPData.OptionFlag3 || SCNPData.OptionFlag4)
                    {
                        if (parameters.ConcKindCFT == "")
                        {
                            parameters.ConcKindCFT = "CFT";
                        }
                    }
                    else
                    {
                        parameters.ConcKindCFT = "CFT";
                    }
                }
            }
            if (mode == 1 || mode == 3)
            {
                // Base rebar values: the BD values, main-bar names, per-direction counts split
                // into 1 and 2 suffixes for F and H, and hoop data. The counts feed the BMainNum
                // totals, which are computed after the steel block.
                parameters.BDy = Get_Param_Double_Symbol(set.BDy, symbol, false);
                parameters.BDz = Get_Param_Double_Symbol(set.BDz, symbol, false);
                parameters.BMainKei_F = Get_Param_String_Symbol(set.BMainKei_F, symbol, ref paramExist);
                parameters.BMainKei_H = Get_Param_String_Symbol(set.BMainKei_H, symbol, ref paramExist);
                parameters.BMainnyNum_F1 = Get_Param_Integer_Symbol(set.BMainnyNum_F1, symbol);
                parameters.BMainnyNum_H1 = Get_Param_Integer_Symbol(set.BMainnyNum_H1, symbol);
                parameters.BMainnyNum_F2 = Get_Param_Integer_Symbol(set.BMainnyNum_F2, symbol);
                parameters.BMainnyNum_H2 = Get_Param_Integer_Symbol(set.BMainnyNum_H2, symbol);
                parameters.BMainnzNum_F1 = Get_Param_Integer_Symbol(set.BMainnzNum_F1, symbol);
                parameters.BMainnzNum_H1 = Get_Param_Integer_Symbol(set.BMainnzNum_H1, symbol);
                parameters.BMainnzNum_F2 = Get_Param_Integer_Symbol(set.BMainnzNum_F2, symbol);
                parameters.BMainnzNum_H2 = Get_Param_Integer_Symbol(set.BMainnzNum_H2, symbol);
                parameters.BHoopKei = Get_Param_String_Symbol(set.BHoopKei, symbol, ref paramExist);
                parameters.BHoopnyNum = Get_Param_Integer_Symbol(set.BHoopnyNum, symbol);
                parameters.BHoopnzNum = Get_Param_Integer_Symbol(set.BHoopnzNum, symbol);
                parameters.BHoopPich = Get_Param_Double_Symbol(set.BHoopPich, symbol, false);
                parameters.BHoopKIGO = Get_Param_String_Symbol(set.BHoopKIGO, symbol, ref paramExist);
            }
            if (mode == 2 || mode == 3)
            {
                // Base steel section: A, B, t1, t2 and a shape string for each of Y and Z.
                // Depending on type, the switch further down zeroes the Y set, the Z set or both.
                parameters.BYA = Get_Param_Double_Symbol(set.BYA, symbol, false);
                parameters.BYB = Get_Param_Double_Symbol(set.BYB, symbol, false);
                parameters.BYt1 = Get_Param_Double_Symbol(set.BYt1, symbol, false);
                parameters.BYt2 = Get_Param_Double_Symbol(set.BYt2, symbol, false);
                parameters.BYShape = Get_Param_String_Symbol(set.BYShape, symbol, ref paramExist);
                parameters.BZA = Get_Param_Double_Symbol(set.BZA, symbol, false);
                parameters.BZB = Get_Param_Double_Symbol(set.BZB, symbol, false);
                parameters.BZt1 = Get_Param_Double_Symbol(set.BZt1, symbol, false);
                parameters.BZt2 = Get_Param_Double_Symbol(set.BZt2, symbol, false);
                parameters.BZShape = Get_Param_String_Symbol(set.BZShape, symbol, ref paramExist);
                parameters.BSKind = Get_Param_String_Symbol(set.BSKind, symbol, ref paramExist);
                // Fallback when the BSKind lookup gives an empty string: take the name of the
                // first material id on the symbol that resolves to an element in doc.
                // GetMaterialIds(false) leaves out paint materials. If no id resolves, or the
                // symbol has none, BSKind stays empty.
                if (parameters.BSKind == "")
                {
                    ICollection<ElementId> materialIds = symbol.GetMaterialIds(false);
                    foreach (ElementId material_id in materialIds)
                    {
                        // An id that resolves to null is skipped and the search moves on to the
                        // next id instead of stopping.
                        Element element = doc.GetElement(material_id);
                        if (element != null)
                        {
                            parameters.BSKind = element.Name;
                            break;
                        }
                    }
                }
            }
            // Totals are computed after both the rebar and steel reads, and they use the count
            // fields whether or not this call read them. In mode 2 the counts are the values the
            // struct held on entry. For a type that is neither square nor cylinder, the totals are
            // left untouched.
            if (JudgeType.IsColumn_Square(type))
            {
                // Worked example: ny_F1 = 4, nz_F1 = 3, ny_F2 = 4, nz_F2 = 0. The first part gives
                // (4+3)*2 - 4 = 10 and the second gives (max(0,2) + max(0,-2))*2 = 4, so
                // BMainNum_F = 14. An F2 count of 0, 1 or 2 adds nothing. With every F count zero
                // the result is -4.
                parameters.BMainNum_F = (parameters.BMainnyNum_F1 + parameters.BMainnzNum_F1) * 2 - 4 + (Math.Max(0, parameters.BMainnyNum_F2 - 2) + Math.Max(0, parameters.BMainnzNum_F2 - 2)) * 2;
                // The four H counts are summed and doubled with no deduction. For example, ny_H1 =
                // 2 and nz_H1 = 2, with both H2 counts 0, gives 8.
                parameters.BMainNum_H = (parameters.BMainnyNum_H1 + parameters.BMainnzNum_H1 + parameters.BMainnyNum_H2 + parameters.BMainnzNum_H2) * 2;
                // Under OptionFlag3, an F2 count above 3 in either direction takes off 4 more, so
                // in the example above ny_F2 = 4 turns 14 into 10. The RCST branch further down
                // can replace this total entirely.
                if (SCNPData.OptionFlag3 && (parameters.BMainnyNum_F2 > 3 || parameters.BMainnzNum_F2 > 3))
                {
                    parameters.BMainNum_F -= 4;
                }
            }
            else if (JudgeType.IsColumn_Sylinder(type))
            {
                // Cylinder totals use only the ny counts and ignore the nz counts. For example,
                // ny_F1 = 8 and ny_F2 = 4 give BMainNum_F = 12.
                parameters.BMainNum_F = parameters.BMainnyNum_F1 + parameters.BMainnyNum_F2;
                parameters.BMainNum_H = parameters.BMainnyNum_H1 + parameters.BMainnyNum_H2;
            }
            if (mode == 1 || mode == 3)
            {
                // The top block mirrors the base block field for field, with T in place of B. This
                // covers the mode gates, the material fallback and the total formulas.
                parameters.TDy = Get_Param_Double_Symbol(set.TDy, symbol, false);
                parameters.TDz = Get_Param_Double_Symbol(set.TDz, symbol, false);
                parameters.TMainKei_F = Get_Param_String_Symbol(set.TMainKei_F, symbol, ref paramExist);
                parameters.TMainKei_H = Get_Param_String_Symbol(set.TMainKei_H, symbol, ref paramExist);
                parameters.TMainnyNum_F1 = Get_Param_Integer_Symbol(set.TMainnyNum_F1, symbol);
                parameters.TMainnyNum_H1 = Get_Param_Integer_Symbol(set.TMainnyNum_H1, symbol);
                parameters.TMainnyNum_F2 = Get_Param_Integer_Symbol(set.TMainnyNum_F2, symbol);
                parameters.TMainnyNum_H2 = Get_Param_Integer_Symbol(set.TMainnyNum_H2, symbol);
                parameters.TMainnzNum_F1 = Get_Param_Integer_Symbol(set.TMainnzNum_F1, symbol);
                parameters.TMainnzNum_H1 = Get_Param_Integer_Symbol(set.TMainnzNum_H1, symbol);
                parameters.TMainnzNum_F2 = Get_Param_Integer_Symbol(set.TMainnzNum_F2, symbol);
                parameters.TMainnzNum_H2 = Get_Param_Integer_Symbol(set.TMainnzNum_H2, symbol);
                parameters.THoopKei = Get_Param_String_Symbol(set.THoopKei, symbol, ref paramExist);
                parameters.THoopnyNum = Get_Param_Integer_Symbol(set.THoopnyNum, symbol);
                parameters.THoopnzNum = Get_Param_Integer_Symbol(set.THoopnzNum, symbol);
                parameters.THoopPich = Get_Param_Double_Symbol(set.THoopPich, symbol, false);
                parameters.THoopKIGO = Get_Param_String_Symbol(set.THoopKIGO, symbol, ref paramExist);
            }
            if (mode == 2 || mode == 3)
            {
                // Top steel section: the same eight dimensions and two shape strings as the base,
                // cleared by the same type branches.
                parameters.TYA = Get_Param_Double_Symbol(set.TYA, symbol, false);
                parameters.TYB = Get_Param_Double_Symbol(set.TYB, symbol, false);
                parameters.TYt1 = Get_Param_Double_Symbol(set.TYt1, symbol, false);
                parameters.TYt2 = Get_Param_Double_Symbol(set.TYt2, symbol, false);
                parameters.TYShape = Get_Param_String_Symbol(set.TYShape, symbol, ref paramExist);
                parameters.TZA = Get_Param_Double_Symbol(set.TZA, symbol, false);
                parameters.TZB = Get_Param_Double_Symbol(set.TZB, symbol, false);
                parameters.TZt1 = Get_Param_Double_Symbol(set.TZt1, symbol, false);
                parameters.TZt2 = Get_Param_Double_Symbol(set.TZt2, symbol, false);
                parameters.TZShape = Get_Param_String_Symbol(set.TZShape, symbol, ref paramExist);
                parameters.TSKind = Get_Param_String_Symbol(set.TSKind, symbol, ref paramExist);
                // Same fallback as for BSKind; it reads the symbol's materials again instead of
                // reusing the earlier result.
                if (parameters.TSKind == "")
                {
                    ICollection<ElementId> materialIds = symbol.GetMaterialIds(false);
                    foreach (ElementId material_id in materialIds)
                    {
                        Element element = doc.GetElement(material_id);
                        if (element != null)
                        {
                            parameters.TSKind = element.Name;
                            break;
                        }
                    }
                }
            }
            if (JudgeType.IsColumn_Square(type))
            {
                // Same formula and worked example as BMainNum_F, applied to the top counts.
                parameters.TMainNum_F = (parameters.TMainnyNum_F1 + parameters.TMainnzNum_F1) * 2 - 4 + (Math.Max(0, parameters.TMainnyNum_F2 - 2) + Math.Max(0, parameters.TMainnzNum_F2 - 2)) * 2;
                parameters.TMainNum_H = (parameters.TMainnyNum_H1 + parameters.TMainnzNum_H1 + parameters.TMainnyNum_H2 + parameters.TMainnzNum_H2) * 2;
                if (SCNPData.OptionFlag3 && (parameters.TMainnyNum_F2 > 3 || parameters.TMainnzNum_F2 > 3))
                {
                    parameters.TMainNum_F -= 4;
                }
            }
            else if (JudgeType.IsColumn_Sylinder(type))
            {
                // As for the base, a cylinder sums only the ny counts.
                parameters.TMainNum_F = parameters.TMainnyNum_F1 + parameters.TMainnyNum_F2;
                parameters.TMainNum_H = parameters.TMainnyNum_H1 + parameters.TMainnyNum_H2;
            }
            // Clearing runs after every read in the core stages, so it overrides values read
            // above. The totals are already computed, so zeroing here does not change them. Types
            // 1 and 2 keep only rebar data: all section dimensions and shapes, both S kinds, the
            // CFT kind and the Sub values are reset.
            if (type == 1 || type == 2)
            {
                parameters.ConcKindCFT = "";
                parameters.BSKind = "";
                parameters.BYA = 0.0;
                parameters.BYB = 0.0;
                parameters.BYt1 = 0.0;
                parameters.BYt2 = 0.0;
                parameters.BYShape = "";
                parameters.BZA = 0.0;
                parameters.BZB = 0.0;
                parameters.BZt1 = 0.0;
                parameters.BZt2 = 0.0;
                parameters.BZShape = "";
                parameters.TSKind = "";
                parameters.TYA = 0.0;
                parameters.TYB = 0.0;
                parameters.TYt1 = 0.0;
                parameters.TYt2 = 0.0;
                parameters.TYShape = "";
                parameters.TZA = 0.0;
                parameters.TZB = 0.0;
                parameters.TZt1 = 0.0;
                parameters.TZt2 = 0.0;
                parameters.TZShape = "";
                parameters.SubNumny = 0;
                parameters.SubNumnz = 0;
                parameters.SubKeiny = 0.0;
                parameters.SubKeinz = 0.0;
                // This JudgeType test recurs in most branches. When it matches, BDz and TDz are
                // zeroed as well, leaving BDy and TDy as the only D values.
                if (JudgeType.IsSRC_Column_Sylinder(type))
                {
                    parameters.BDz = 0.0;
                    parameters.TDz = 0.0;
                }
            }
            else if (type == 101 || type == 201)
            {
                // Types 101 and 201 keep the Y section and drop the Z section and the CFT kind.
                parameters.ConcKindCFT = "";
                parameters.BZA = 0.0;
                parameters.BZB = 0.0;
                parameters.BZt1 = 0.0;
                parameters.BZt2 = 0.0;
                parameters.BZShape = "";
                parameters.TZA = 0.0;
                parameters.TZB = 0.0;
                parameters.TZt1 = 0.0;
                parameters.TZt2 = 0.0;
                parameters.TZShape = "";
                if (JudgeType.IsSRC_Column_Sylinder(type))
                {
                    parameters.BDz = 0.0;
                    parameters.TDz = 0.0;
                }
            }
            else if (type == 102 || type == 202)
            {
                // Types 102 and 202 do the reverse, keeping the Z section and dropping the Y
                // section and the CFT kind.
                parameters.ConcKindCFT = "";
                parameters.BYA = 0.0;
                parameters.BYB = 0.0;
                parameters.BYt1 = 0.0;
                parameters.BYt2 = 0.0;
                parameters.BYShape = "";
                parameters.TYA = 0.0;
                parameters.TYB = 0.0;
                parameters.TYt1 = 0.0;
                parameters.TYt2 = 0.0;
                parameters.TYShape = "";
                if (JudgeType.IsSRC_Column_Sylinder(type))
                {
                    parameters.BDz = 0.0;
                    parameters.TDz = 0.0;
                }
            }
            else if (type == 103 || type == 104 || type == 203 || type == 204)
            {
                // Types 103, 104, 203 and 204 keep both sections and the CFT kind. Only 104, not
                // 204, zeroes BYB, BZt2, TYB and TZt2.
                if (type == 104)
                {
                    parameters.BYB = 0.0;
                    parameters.BZt2 = 0.0;
                    parameters.TYB = 0.0;
                    parameters.TZt2 = 0.0;
                }
                if (JudgeType.IsSRC_Column_Sylinder(type))
                {
                    parameters.BDz = 0.0;
                    parameters.TDz = 0.0;
                }
            }
            else if (type == 105 || type == 205)
            {
                // Types 105 and 205 keep all section data and clear only the CFT kind.
                parameters.ConcKindCFT = "";
            }
            else if (JudgeType.IsHT_ColumnSquare(type) || JudgeType.IsHT_Column_Sylinder(type))
            {
                // These JudgeType branches are reached only when no numeric case above matched. A
                // type that is listed above and also passes one of these tests is handled by the
                // numeric branch, because else-if order decides.
                parameters.ConcKindCFT = "";
                if (JudgeType.IsSRC_Column_Sylinder(type))
                {
                    parameters.BDz = 0.0;
                    parameters.TDz = 0.0;
                }
            }
            else if (JudgeType.IsTH_Column_Square(type) || JudgeType.IsTH_Column_Sylinder(type))
            {
                parameters.ConcKindCFT = "";
                if (JudgeType.IsSRC_Column_Sylinder(type))
                {
                    parameters.BDz = 0.0;
                    parameters.TDz = 0.0;
                }
            }
            // Two hoop-type values are read by fixed parameter names. Each name is passed as a
            // one-element list because the string reader takes a list of names.
            if (SCNPData.OptionFlag2)
            {
                if (mode == 1 || mode == 3)
                {
                    List<string> paramNames = new List<string>();
                    paramNames.Clear();
                    paramNames.Add("HOOPタイプ");
                    parameters.HoopType = Get_Param_String_Symbol(paramNames, symbol, ref paramExist);
                    // The list is cleared and reused so that the second lookup searches only its
                    // own name.
                    paramNames.Clear();
                    paramNames.Add("T_HOOPタイプ");
                    parameters.THoopType = Get_Param_String_Symbol(paramNames, symbol, ref paramExist);
                }
            }
            // OptionFlag3 adds a large set of reads. Mode 1 or 3 reads structure, material and
            // detailed rebar values; mode 2 or 3 reads BPL data and collects joint levels.
            if (SCNPData.OptionFlag3)
            {
                if (mode == 1 || mode == 3)
                {
                    parameters.StructKind = Get_Param_String_Symbol(set.StructKind, symbol, ref paramExist);
                    // For StructKind exactly "RCST", the main-bar totals are recomputed as plain
                    // sums of the y-direction counts. This replaces the square formula and the
                    // OptionFlag3 deduction, even for a square type. For example, TMainnyNum_F1 =
                    // 6 and TMainnyNum_F2 = 2 give TMainNum_F = 8.
                    if (parameters.StructKind == "RCST")
                    {
                        // Only the F1 and H1 counts are re-read, and they are re-read before the
                        // sums; the F2 and H2 terms come from the earlier reads.
                        parameters.TMainnyNum_F1 = Get_Param_Integer_Symbol(set.TMainnyNum_F1, symbol);
                        parameters.TMainnyNum_H1 = Get_Param_Integer_Symbol(set.TMainnyNum_H1, symbol);
                        parameters.TMainNum_F = parameters.TMainnyNum_F1 + parameters.TMainnyNum_F2;
                        parameters.TMainNum_H = parameters.TMainnyNum_H1 + parameters.TMainnyNum_H2;
                        parameters.BMainnyNum_F1 = Get_Param_Integer_Symbol(set.BMainnyNum_F1, symbol);
                        parameters.BMainnyNum_H1 = Get_Param_Integer_Symbol(set.BMainnyNum_H1, symbol);
                        parameters.BMainNum_F = parameters.BMainnyNum_F1 + parameters.BMainnyNum_F2;
                        parameters.BMainNum_H = parameters.BMainnyNum_H1 + parameters.BMainnyNum_H2;
                    }
                    // Direct reads with no derived values: material kinds, rebar kinds, panel
                    // hoops, axial bars for each top/bottom and X/Y pair, top hoop, and the hook
                    // and splice values.
                    parameters.MatKind = Get_Param_String_Symbol(set.MatKind, symbol, ref paramExist);
                    parameters.TMatKind = Get_Param_String_Symbol(set.TMatKind, symbol, ref paramExist);
                    parameters.BMatKind = Get_Param_String_Symbol(set.BMatKind, symbol, ref paramExist);
                    parameters.HojoTekkinKei = Get_Param_String_Symbol(set.HojoTekkinKei, symbol, ref paramExist);
                    parameters.HusagiAthu = Get_Param_Double_Symbol(set.HusagiAthu, symbol, false);
                    parameters.HusagiMatRCSS = Get_Param_String_Symbol(set.HusagiMatRCSS, symbol, ref paramExist);
                    parameters.HusagiAthuRCST = Get_Param_Double_Symbol(set.HusagiAthuRCST, symbol, false);
                    parameters.PAthuRCST = Get_Param_Double_Symbol(set.PAthuRCST, symbol, false);
                    parameters.HusagiMatRCST = Get_Param_String_Symbol(set.HusagiMatRCST, symbol, ref paramExist);
                    parameters.PMatRCST = Get_Param_String_Symbol(set.PMatRCST, symbol, ref paramExist);
                    parameters.MainRebarKind_2nd = Get_Param_String_Symbol(set.MainRebarKind_2nd, symbol, ref paramExist);
                    parameters.MainRebarKind = Get_Param_String_Symbol(set.MainRebarKind, symbol, ref paramExist);
                    parameters.HoopRebarKind = Get_Param_String_Symbol(set.HoopRebarKind, symbol, ref paramExist);
                    parameters.BMainRebarKind_2nd = Get_Param_String_Symbol(set.BMainRebarKind_2nd, symbol, ref paramExist);
                    parameters.BMainRebarKind = Get_Param_String_Symbol(set.BMainRebarKind, symbol, ref paramExist);
                    parameters.TMainRebarKind_2nd = Get_Param_String_Symbol(set.TMainRebarKind_2nd, symbol, ref paramExist);
                    parameters.TMainRebarKind = Get_Param_String_Symbol(set.TMainRebarKind, symbol, ref paramExist);
                    parameters.TPanelHoopKei = Get_Param_String_Symbol(set.TPanelHoopKei, symbol, ref paramExist);
                    parameters.TPanelHoopXNum = Get_Param_Integer_Symbol(set.TPanelHoopXNum, symbol);
                    parameters.TPanelHoopYNum = Get_Param_Integer_Symbol(set.TPanelHoopYNum, symbol);
                    parameters.TPanelHoopPitch = Get_Param_Double_Symbol(set.TPanelHoopPitch, symbol, false);
                    parameters.TPanelHoopKind = Get_Param_String_Symbol(set.TPanelHoopKind, symbol, ref paramExist);
                    parameters.AxialKei_Top_X = Get_Param_String_Symbol(set.AxialKei_Top_X, symbol, ref paramExist);
                    parameters.AxialNum_Top_X = Get_Param_Integer_Symbol(set.AxialNum_Top_X, symbol);
                    parameters.AxialKind_Top_X = Get_Param_String_Symbol(set.AxialKind_Top_X, symbol, ref paramExist);
                    parameters.AxialPos_Top_X = Get_Param_Double_Symbol(set.AxialPos_Top_X, symbol, false);
                    parameters.AxialKei_Top_Y = Get_Param_String_Symbol(set.AxialKei_Top_Y, symbol, ref paramExist);
                    parameters.AxialNum_Top_Y = Get_Param_Integer_Symbol(set.AxialNum_Top_Y, symbol);
                    parameters.AxialKind_Top_Y = Get_Param_String_Symbol(set.AxialKind_Top_Y, symbol, ref paramExist);
                    parameters.AxialPos_Top_Y = Get_Param_Double_Symbol(set.AxialPos_Top_Y, symbol, false);
                    parameters.AxialKei_Bottom_X = Get_Param_String_Symbol(set.AxialKei_Bottom_X, symbol, ref paramExist);
                    parameters.AxialNum_Bottom_X = Get_Param_Integer_Symbol(set.AxialNum_Bottom_X, symbol);
                    parameters.AxialKind_Bottom_X = Get_Param_String_Symbol(set.AxialKind_Bottom_X, symbol, ref paramExist);
                    parameters.AxialPos_Bottom_X = Get_Param_Double_Symbol(set.AxialPos_Bottom_X, symbol, false);
                    parameters.AxialKei_Bottom_Y = Get_Param_String_Symbol(set.AxialKei_Bottom_Y, symbol, ref paramExist);
                    parameters.AxialNum_Bottom_Y = Get_Param_Integer_Symbol(set.AxialNum_Bottom_Y, symbol);
                    parameters.AxialKind_Bottom_Y = Get_Param_String_Symbol(set.AxialKind_Bottom_Y, symbol, ref paramExist);
                    parameters.AxialPos_Bottom_Y = Get_Param_Double_Symbol(set.AxialPos_Bottom_Y, symbol, false);
                    // The Yose flags, and HasHookTop below, are read as booleans through
                    // Get_Param_bool_Symbol.
                    parameters.YoseX = Get_Param_bool_Symbol(set.YoseX, symbol);
                    parameters.YoseY = Get_Param_bool_Symbol(set.YoseY, symbol);
                    parameters.TopHoopKei = Get_Param_String_Symbol(set.TopHoopKei, symbol, ref paramExist);
                    parameters.TopHoopNum = Get_Param_Integer_Symbol(set.TopHoopNum, symbol);
                    parameters.TopHoopKind = Get_Param_String_Symbol(set.TopHoopKind, symbol, ref paramExist);
                    parameters.BPanelHoopKei = Get_Param_String_Symbol(set.BPanelHoopKei, symbol, ref paramExist);
                    parameters.BPanelHoopXNum = Get_Param_Integer_Symbol(set.BPanelHoopXNum, symbol);
                    parameters.BPanelHoopYNum = Get_Param_Integer_Symbol(set.BPanelHoopYNum, symbol);
                    parameters.BPanelHoopPitch = Get_Param_Double_Symbol(set.BPanelHoopPitch, symbol, false);
                    parameters.BPanelHoopKind = Get_Param_String_Symbol(set.BPanelHoopKind, symbol, ref paramExist);
                    parameters.HasHookTop = Get_Param_bool_Symbol(set.HasHookTop, symbol);
                    parameters.TugiteKeisu = Get_Param_Double_Symbol(set.TugiteKeisu, symbol, false);
                    parameters.L2_Keisu = Get_Param_Integer_Symbol(set.L2_Keisu, symbol);
                }
                if (mode == 2 || mode == 3)
                {
                    // SteelShape, the BPL and ABolt names, BottomBikou and the BPL dimensions are
                    // read directly from the symbol.
                    parameters.SteelShape = Get_Param_String_Symbol(set.SteelShape, symbol, ref paramExist);
                    parameters.BPLName = Get_Param_String_Symbol(set.BPLName, symbol, ref paramExist);
                    parameters.ABoltName = Get_Param_String_Symbol(set.ABoltName, symbol, ref paramExist);
                    parameters.BottomBikou = Get_Param_String_Symbol(set.BottomBikou, symbol, ref paramExist);
                    parameters.BPL_D = Get_Param_Double_Symbol(set.BPL_D, symbol, false);
                    parameters.BPL_B = Get_Param_Double_Symbol(set.BPL_B, symbol, false);
                    parameters.BPL_H = Get_Param_Double_Symbol(set.BPL_H, symbol, false);
                    // A new list is created on every call, so levels left from an earlier call on
                    // the same struct are discarded.
                    parameters.JointLevelList = new List<double>();
                    // Scans every FamilyInstance in the whole document, not only instances of
                    // symbol, so the collected levels do not depend on which symbol was passed in.
                    FilteredElementCollector source = new FilteredElementCollector(doc).OfClass(typeof(FamilyInstance));
                    double jointLevel = 0.0;
                    string fugo = "";
                    Parameter parameter = null;
                    // Keeps only instances whose category id equals -2008035. The cast to
                    // FamilyInstance cannot fail, because the collector holds only that class.
                    var source2 = from g in (IEnumerable<Element>)source
                                  select new
                                  {
                                      E = g,
                                      F = (FamilyInstance)g
                                  } into c
                                  where c.E.Category.Id.Value == -2008035
                                  select c;
                    foreach (var item in source2)
                    {
                        // fugo is reset for each instance so that a value found on the previous
                        // instance never carries over.
                        fugo = "";
                        int count = Common.FamilySetting_Common.Fugo.Count;
                        // Fugo names are tried in list order on the instance's symbol. The first
                        // parameter holding a non-empty string wins; a null string is turned into
                        // an empty one, so the search continues.
                        for (int i = 0; i < count; i++)
                        {
                            Parameter parameter2 = item.F.Symbol.LookupParameter(Common.FamilySetting_Common.Fugo[i]);
                            if (parameter2 != null)
                            {
                                fugo = parameter2.AsString() ?? "";
                                if (fugo != null && !(fugo == ""))
                                {
                                    break;
                                }
                            }
                        }
                        // Instances whose fugo begins with an upper-case "P" contribute no joint
                        // levels.
                        if (fugo.StartsWith("P"))
                        {
                            continue;
                        }
                        // When fugo has an entry in InstanceNameLocationDic, the instance is kept
                        // only if built-in parameter -1002563 holds that exact string. An instance
                        // lacking the parameter is kept, and a fugo with no entry is never
                        // filtered by location.
                        if (Common.InstanceNameLocationDic.ContainsKey(fugo))
                        {
                            parameter = item.F.get_Parameter((BuiltInParameter)(-1002563L));
                            if (parameter != null)
                            {
                                string location = parameter.AsString();
                                if (Common.InstanceNameLocationDic[fugo] != location)
                                {
                                    continue;
                                }
                            }
                        }
                        // The joint position is an instance parameter looked up by a fixed name;
                        // an instance without it adds nothing.
                        parameter = item.F.LookupParameter("S柱ジョイント位置");
                        if (parameter != null)
                        {
                            jointLevel = parameter.AsDouble();
                            // A zero raw value is skipped. Duplicates are detected on the
                            // converted value, so two raw values that convert to the same number
                            // add only one entry. The list keeps the order in which instances are
                            // enumerated and is not sorted.
                            if (jointLevel != 0.0 && !parameters.JointLevelList.Contains(Common.ft2mm(jointLevel, 0)))
                            {
                                parameters.JointLevelList.Add(Common.ft2mm(jointLevel, 0));
                            }
                        }
                    }
                }
            }
        }
    }
}
