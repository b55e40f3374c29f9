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
        /// Fields are written only for the groups that mode selects: 1 reads the bar fields, 2 the
        /// steel fields, and 3 reads both. Fields in groups that are skipped keep whatever the
        /// caller left in the by-ref struct. The blanking by type further down runs in every mode,
        /// so it can zero fields that this call never read.
        /// </summary>
        internal static void Get_Params_Col(Document doc, ref Common.FamilyParamerterStruct_Col parameters, Common.FamilySettingStruct_Common_Col set, FamilySymbol symbol, int type, int mode, bool b_gn = false)
        {
            FamilySymbol symbol2 = symbol;
            bool paramExist = false;
            parameters.Fugo = Get_Param_String_Symbol(Common.FamilySetting_Common.Fugo, symbol2, ref paramExist);
            if (mode == 1 || mode == 3)
            {
                parameters.HaikinTypey = Get_Param_String_Symbol(set.HaikinTypey, symbol2, ref paramExist);
                parameters.HaikinTypez = Get_Param_String_Symbol(set.HaikinTypez, symbol2, ref paramExist);
                parameters.SubNumny = Get_Param_Integer_Symbol(set.SubNumny, symbol2);
                parameters.SubNumnz = Get_Param_Integer_Symbol(set.SubNumnz, symbol2);
                parameters.SubKeiny = Get_Param_Double_Symbol(set.SubKeiny, symbol2, false);
                parameters.SubKeinz = Get_Param_Double_Symbol(set.SubKeinz, symbol2, false);
            }
            if (mode == 2 || mode == 3)
            {
                parameters.Ky = Get_Param_Double_Symbol(set.Ky, symbol2, false);
                parameters.Ry = Get_Param_Double_Symbol(set.Ry, symbol2, false);
                parameters.Kz = Get_Param_Double_Symbol(set.Kz, symbol2, false);
                parameters.Rz = Get_Param_Double_Symbol(set.Rz, symbol2, false);
                parameters.ConcKindCFT = Get_Param_String_Symbol(set.ConcKindCFT, symbol2, ref paramExist);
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
                parameters.BDy = Get_Param_Double_Symbol(set.BDy, symbol2, false);
                parameters.BDz = Get_Param_Double_Symbol(set.BDz, symbol2, false);
                parameters.BMainKei_F = Get_Param_String_Symbol(set.BMainKei_F, symbol2, ref paramExist);
                parameters.BMainKei_H = Get_Param_String_Symbol(set.BMainKei_H, symbol2, ref paramExist);
                parameters.BMainnyNum_F1 = Get_Param_Integer_Symbol(set.BMainnyNum_F1, symbol2);
                parameters.BMainnyNum_H1 = Get_Param_Integer_Symbol(set.BMainnyNum_H1, symbol2);
                parameters.BMainnyNum_F2 = Get_Param_Integer_Symbol(set.BMainnyNum_F2, symbol2);
                parameters.BMainnyNum_H2 = Get_Param_Integer_Symbol(set.BMainnyNum_H2, symbol2);
                parameters.BMainnzNum_F1 = Get_Param_Integer_Symbol(set.BMainnzNum_F1, symbol2);
                parameters.BMainnzNum_H1 = Get_Param_Integer_Symbol(set.BMainnzNum_H1, symbol2);
                parameters.BMainnzNum_F2 = Get_Param_Integer_Symbol(set.BMainnzNum_F2, symbol2);
                parameters.BMainnzNum_H2 = Get_Param_Integer_Symbol(set.BMainnzNum_H2, symbol2);
                parameters.BHoopKei = Get_Param_String_Symbol(set.BHoopKei, symbol2, ref paramExist);
                parameters.BHoopnyNum = Get_Param_Integer_Symbol(set.BHoopnyNum, symbol2);
                parameters.BHoopnzNum = Get_Param_Integer_Symbol(set.BHoopnzNum, symbol2);
                parameters.BHoopPich = Get_Param_Double_Symbol(set.BHoopPich, symbol2, false);
                parameters.BHoopKIGO = Get_Param_String_Symbol(set.BHoopKIGO, symbol2, ref paramExist);
            }
            if (mode == 2 || mode == 3)
            {
                parameters.BYA = Get_Param_Double_Symbol(set.BYA, symbol2, false);
                parameters.BYB = Get_Param_Double_Symbol(set.BYB, symbol2, false);
                parameters.BYt1 = Get_Param_Double_Symbol(set.BYt1, symbol2, false);
                parameters.BYt2 = Get_Param_Double_Symbol(set.BYt2, symbol2, false);
                parameters.BYShape = Get_Param_String_Symbol(set.BYShape, symbol2, ref paramExist);
                parameters.BZA = Get_Param_Double_Symbol(set.BZA, symbol2, false);
                parameters.BZB = Get_Param_Double_Symbol(set.BZB, symbol2, false);
                parameters.BZt1 = Get_Param_Double_Symbol(set.BZt1, symbol2, false);
                parameters.BZt2 = Get_Param_Double_Symbol(set.BZt2, symbol2, false);
                parameters.BZShape = Get_Param_String_Symbol(set.BZShape, symbol2, ref paramExist);
                parameters.BSKind = Get_Param_String_Symbol(set.BSKind, symbol2, ref paramExist);
                // When no steel kind is set, the name of the first material id that resolves to an
                // element is used. The order is whatever GetMaterialIds returns. If no id
                // resolves, the value stays "".
                if (parameters.BSKind == "")
                {
                    ICollection<ElementId> materialIds = symbol2.GetMaterialIds(false);
                    foreach (ElementId material_id in materialIds)
                    {
                        Element element = doc.GetElement(material_id);
                        if (element != null)
                        {
                            parameters.BSKind = element.Name;
                            break;
                        }
                    }
                }
            }
            if (JudgeType.IsColumn_Square(type))
            {
                // This is the perimeter count for a square column. Corner bars are shared between
                // the two faces, hence the -4. Each second row adds only the bars beyond its two
                // ends. Example: F1 ny=4, nz=4, F2 ny=3, nz=2 gives (4+4)*2-4 + (1+0)*2 = 14.
                parameters.BMainNum_F = (parameters.BMainnyNum_F1 + parameters.BMainnzNum_F1) * 2 - 4 + (Math.Max(0, parameters.BMainnyNum_F2 - 2) + Math.Max(0, parameters.BMainnzNum_F2 - 2)) * 2;
                // Counts in the H direction are summed with no corner correction. Example: 2+2+0+0
                // gives (4)*2 = 8.
                parameters.BMainNum_H = (parameters.BMainnyNum_H1 + parameters.BMainnzNum_H1 + parameters.BMainnyNum_H2 + parameters.BMainnzNum_H2) * 2;
                // Under OptionFlag3, a second row of more than 3 bars on either face removes 4
                // more from the total. With the example above and F2 ny=4, the total is
                // 12+(2+0)*2-4 = 12.
                if (SCNPData.OptionFlag3 && (parameters.BMainnyNum_F2 > 3 || parameters.BMainnzNum_F2 > 3))
                {
                    parameters.BMainNum_F -= 4;
                }
            }
            else if (JudgeType.IsColumn_Sylinder(type))
            {
                // A cylinder uses only the ny counts. Any nz values that were read do not enter
                // the totals.
                parameters.BMainNum_F = parameters.BMainnyNum_F1 + parameters.BMainnyNum_F2;
                parameters.BMainNum_H = parameters.BMainnyNum_H1 + parameters.BMainnyNum_H2;
            }
            if (mode == 1 || mode == 3)
            {
                parameters.TDy = Get_Param_Double_Symbol(set.TDy, symbol2, false);
                parameters.TDz = Get_Param_Double_Symbol(set.TDz, symbol2, false);
                parameters.TMainKei_F = Get_Param_String_Symbol(set.TMainKei_F, symbol2, ref paramExist);
                parameters.TMainKei_H = Get_Param_String_Symbol(set.TMainKei_H, symbol2, ref paramExist);
                parameters.TMainnyNum_F1 = Get_Param_Integer_Symbol(set.TMainnyNum_F1, symbol2);
                parameters.TMainnyNum_H1 = Get_Param_Integer_Symbol(set.TMainnyNum_H1, symbol2);
                parameters.TMainnyNum_F2 = Get_Param_Integer_Symbol(set.TMainnyNum_F2, symbol2);
                parameters.TMainnyNum_H2 = Get_Param_Integer_Symbol(set.TMainnyNum_H2, symbol2);
                parameters.TMainnzNum_F1 = Get_Param_Integer_Symbol(set.TMainnzNum_F1, symbol2);
                parameters.TMainnzNum_H1 = Get_Param_Integer_Symbol(set.TMainnzNum_H1, symbol2);
                parameters.TMainnzNum_F2 = Get_Param_Integer_Symbol(set.TMainnzNum_F2, symbol2);
                parameters.TMainnzNum_H2 = Get_Param_Integer_Symbol(set.TMainnzNum_H2, symbol2);
                parameters.THoopKei = Get_Param_String_Symbol(set.THoopKei, symbol2, ref paramExist);
                parameters.THoopnyNum = Get_Param_Integer_Symbol(set.THoopnyNum, symbol2);
                parameters.THoopnzNum = Get_Param_Integer_Symbol(set.THoopnzNum, symbol2);
                parameters.THoopPich = Get_Param_Double_Symbol(set.THoopPich, symbol2, false);
                parameters.THoopKIGO = Get_Param_String_Symbol(set.THoopKIGO, symbol2, ref paramExist);
            }
            if (mode == 2 || mode == 3)
            {
                parameters.TYA = Get_Param_Double_Symbol(set.TYA, symbol2, false);
                parameters.TYB = Get_Param_Double_Symbol(set.TYB, symbol2, false);
                parameters.TYt1 = Get_Param_Double_Symbol(set.TYt1, symbol2, false);
                parameters.TYt2 = Get_Param_Double_Symbol(set.TYt2, symbol2, false);
                parameters.TYShape = Get_Param_String_Symbol(set.TYShape, symbol2, ref paramExist);
                parameters.TZA = Get_Param_Double_Symbol(set.TZA, symbol2, false);
                parameters.TZB = Get_Param_Double_Symbol(set.TZB, symbol2, false);
                parameters.TZt1 = Get_Param_Double_Symbol(set.TZt1, symbol2, false);
                parameters.TZt2 = Get_Param_Double_Symbol(set.TZt2, symbol2, false);
                parameters.TZShape = Get_Param_String_Symbol(set.TZShape, symbol2, ref paramExist);
                parameters.TSKind = Get_Param_String_Symbol(set.TSKind, symbol2, ref paramExist);
                // This is the same material-name fallback as for BSKind, applied to the top steel
                // kind.
                if (parameters.TSKind == "")
                {
                    ICollection<ElementId> materialIds = symbol2.GetMaterialIds(false);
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
                parameters.TMainNum_F = (parameters.TMainnyNum_F1 + parameters.TMainnzNum_F1) * 2 - 4 + (Math.Max(0, parameters.TMainnyNum_F2 - 2) + Math.Max(0, parameters.TMainnzNum_F2 - 2)) * 2;
                parameters.TMainNum_H = (parameters.TMainnyNum_H1 + parameters.TMainnzNum_H1 + parameters.TMainnyNum_H2 + parameters.TMainnzNum_H2) * 2;
                if (SCNPData.OptionFlag3 && (parameters.TMainnyNum_F2 > 3 || parameters.TMainnzNum_F2 > 3))
                {
                    parameters.TMainNum_F -= 4;
                }
            }
            else if (JudgeType.IsColumn_Sylinder(type))
            {
                parameters.TMainNum_F = parameters.TMainnyNum_F1 + parameters.TMainnyNum_F2;
                parameters.TMainNum_H = parameters.TMainnyNum_H1 + parameters.TMainnyNum_H2;
            }
            // Blanking happens after all reads and totals, so it overrides values the family does
            // carry. Types 1 and 2 clear every steel, CFT and Sub field but keep the bar data.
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
                // For SRC cylinder types only the y dimension is kept, so the z dimensions are
                // zeroed. The same check is repeated in each branch below.
                if (JudgeType.IsSRC_Column_Sylinder(type))
                {
                    parameters.BDz = 0.0;
                    parameters.TDz = 0.0;
                }
            }
            else if (type == 101 || type == 201)
            {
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
                // Only 104 zeroes these four values. 103, 203 and 204 keep every section field,
                // and this is the only branch that leaves ConcKindCFT as read.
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
                // Only the CFT kind is cleared here. All section dimensions stay as read.
                parameters.ConcKindCFT = "";
            }
            else if (JudgeType.IsHT_ColumnSquare(type) || JudgeType.IsHT_Column_Sylinder(type))
            {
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
            if (SCNPData.OptionFlag2)
            {
                if (mode == 1 || mode == 3)
                {
                    List<string> list = new List<string>();
                    list.Clear();
                    list.Add("HOOPタイプ");
                    // Hoop type names are looked up by these literal parameter names, not through
                    // set. A one-item list is built so the same list-based reader can be reused.
                    parameters.HoopType = Get_Param_String_Symbol(list, symbol2, ref paramExist);
                    list.Clear();
                    list.Add("T_HOOPタイプ");
                    parameters.THoopType = Get_Param_String_Symbol(list, symbol2, ref paramExist);
                }
            }
            if (SCNPData.OptionFlag3)
            {
                if (mode == 1 || mode == 3)
                {
                    // StructKind is read only under OptionFlag3 with mode 1 or 3. The RCST
                    // override below therefore never applies in mode 2.
                    parameters.StructKind = Get_Param_String_Symbol(set.StructKind, symbol2, ref paramExist);
                    // For RCST the y-direction bar counts are read again, and the main-bar totals
                    // are rebuilt from the y counts alone. This replaces the square-column formula
                    // used earlier. It must stay after both total blocks, or those blocks would
                    // overwrite it.
                    if (parameters.StructKind == "RCST")
                    {
                        parameters.TMainnyNum_F1 = Get_Param_Integer_Symbol(set.TMainnyNum_F1, symbol2);
                        parameters.TMainnyNum_H1 = Get_Param_Integer_Symbol(set.TMainnyNum_H1, symbol2);
                        parameters.TMainNum_F = parameters.TMainnyNum_F1 + parameters.TMainnyNum_F2;
                        parameters.TMainNum_H = parameters.TMainnyNum_H1 + parameters.TMainnyNum_H2;
                        parameters.BMainnyNum_F1 = Get_Param_Integer_Symbol(set.BMainnyNum_F1, symbol2);
                        parameters.BMainnyNum_H1 = Get_Param_Integer_Symbol(set.BMainnyNum_H1, symbol2);
                        parameters.BMainNum_F = parameters.BMainnyNum_F1 + parameters.BMainnyNum_F2;
                        parameters.BMainNum_H = parameters.BMainnyNum_H1 + parameters.BMainnyNum_H2;
                    }
                    parameters.MatKind = Get_Param_String_Symbol(set.MatKind, symbol2, ref paramExist);
                    parameters.TMatKind = Get_Param_String_Symbol(set.TMatKind, symbol2, ref paramExist);
                    parameters.BMatKind = Get_Param_String_Symbol(set.BMatKind, symbol2, ref paramExist);
                    parameters.HojoTekkinKei = Get_Param_String_Symbol(set.HojoTekkinKei, symbol2, ref paramExist);
                    parameters.HusagiAthu = Get_Param_Double_Symbol(set.HusagiAthu, symbol2, false);
                    parameters.HusagiMatRCSS = Get_Param_String_Symbol(set.HusagiMatRCSS, symbol2, ref paramExist);
                    parameters.HusagiAthuRCST = Get_Param_Double_Symbol(set.HusagiAthuRCST, symbol2, false);
                    parameters.PAthuRCST = Get_Param_Double_Symbol(set.PAthuRCST, symbol2, false);
                    parameters.HusagiMatRCST = Get_Param_String_Symbol(set.HusagiMatRCST, symbol2, ref paramExist);
                    parameters.PMatRCST = Get_Param_String_Symbol(set.PMatRCST, symbol2, ref paramExist);
                    parameters.MainRebarKind_2nd = Get_Param_String_Symbol(set.MainRebarKind_2nd, symbol2, ref paramExist);
                    parameters.MainRebarKind = Get_Param_String_Symbol(set.MainRebarKind, symbol2, ref paramExist);
                    parameters.HoopRebarKind = Get_Param_String_Symbol(set.HoopRebarKind, symbol2, ref paramExist);
                    parameters.BMainRebarKind_2nd = Get_Param_String_Symbol(set.BMainRebarKind_2nd, symbol2, ref paramExist);
                    parameters.BMainRebarKind = Get_Param_String_Symbol(set.BMainRebarKind, symbol2, ref paramExist);
                    parameters.TMainRebarKind_2nd = Get_Param_String_Symbol(set.TMainRebarKind_2nd, symbol2, ref paramExist);
                    parameters.TMainRebarKind = Get_Param_String_Symbol(set.TMainRebarKind, symbol2, ref paramExist);
                    parameters.TPanelHoopKei = Get_Param_String_Symbol(set.TPanelHoopKei, symbol2, ref paramExist);
                    parameters.TPanelHoopXNum = Get_Param_Integer_Symbol(set.TPanelHoopXNum, symbol2);
                    parameters.TPanelHoopYNum = Get_Param_Integer_Symbol(set.TPanelHoopYNum, symbol2);
                    parameters.TPanelHoopPitch = Get_Param_Double_Symbol(set.TPanelHoopPitch, symbol2, false);
                    parameters.TPanelHoopKind = Get_Param_String_Symbol(set.TPanelHoopKind, symbol2, ref paramExist);
                    parameters.AxialKei_Top_X = Get_Param_String_Symbol(set.AxialKei_Top_X, symbol2, ref paramExist);
                    parameters.AxialNum_Top_X = Get_Param_Integer_Symbol(set.AxialNum_Top_X, symbol2);
                    parameters.AxialKind_Top_X = Get_Param_String_Symbol(set.AxialKind_Top_X, symbol2, ref paramExist);
                    parameters.AxialPos_Top_X = Get_Param_Double_Symbol(set.AxialPos_Top_X, symbol2, false);
                    parameters.AxialKei_Top_Y = Get_Param_String_Symbol(set.AxialKei_Top_Y, symbol2, ref paramExist);
                    parameters.AxialNum_Top_Y = Get_Param_Integer_Symbol(set.AxialNum_Top_Y, symbol2);
                    parameters.AxialKind_Top_Y = Get_Param_String_Symbol(set.AxialKind_Top_Y, symbol2, ref paramExist);
                    parameters.AxialPos_Top_Y = Get_Param_Double_Symbol(set.AxialPos_Top_Y, symbol2, false);
                    parameters.AxialKei_Bottom_X = Get_Param_String_Symbol(set.AxialKei_Bottom_X, symbol2, ref paramExist);
                    parameters.AxialNum_Bottom_X = Get_Param_Integer_Symbol(set.AxialNum_Bottom_X, symbol2);
                    parameters.AxialKind_Bottom_X = Get_Param_String_Symbol(set.AxialKind_Bottom_X, symbol2, ref paramExist);
                    parameters.AxialPos_Bottom_X = Get_Param_Double_Symbol(set.AxialPos_Bottom_X, symbol2, false);
                    parameters.AxialKei_Bottom_Y = Get_Param_String_Symbol(set.AxialKei_Bottom_Y, symbol2, ref paramExist);
                    parameters.AxialNum_Bottom_Y = Get_Param_Integer_Symbol(set.AxialNum_Bottom_Y, symbol2);
                    parameters.AxialKind_Bottom_Y = Get_Param_String_Symbol(set.AxialKind_Bottom_Y, symbol2, ref paramExist);
                    parameters.AxialPos_Bottom_Y = Get_Param_Double_Symbol(set.AxialPos_Bottom_Y, symbol2, false);
                    parameters.YoseX = Get_Param_bool_Symbol(set.YoseX, symbol2);
                    parameters.YoseY = Get_Param_bool_Symbol(set.YoseY, symbol2);
                    parameters.TopHoopKei = Get_Param_String_Symbol(set.TopHoopKei, symbol2, ref paramExist);
                    parameters.TopHoopNum = Get_Param_Integer_Symbol(set.TopHoopNum, symbol2);
                    parameters.TopHoopKind = Get_Param_String_Symbol(set.TopHoopKind, symbol2, ref paramExist);
                    parameters.BPanelHoopKei = Get_Param_String_Symbol(set.BPanelHoopKei, symbol2, ref paramExist);
                    parameters.BPanelHoopXNum = Get_Param_Integer_Symbol(set.BPanelHoopXNum, symbol2);
                    parameters.BPanelHoopYNum = Get_Param_Integer_Symbol(set.BPanelHoopYNum, symbol2);
                    parameters.BPanelHoopPitch = Get_Param_Double_Symbol(set.BPanelHoopPitch, symbol2, false);
                    parameters.BPanelHoopKind = Get_Param_String_Symbol(set.BPanelHoopKind, symbol2, ref paramExist);
                    parameters.HasHookTop = Get_Param_bool_Symbol(set.HasHookTop, symbol2);
                    parameters.TugiteKeisu = Get_Param_Double_Symbol(set.TugiteKeisu, symbol2, false);
                    parameters.L2_Keisu = Get_Param_Integer_Symbol(set.L2_Keisu, symbol2);
                }
                if (mode == 2 || mode == 3)
                {
                    // The steel shape, base plate, anchor bolt and note fields are read only when
                    // OptionFlag3 is set.
                    parameters.SteelShape = Get_Param_String_Symbol(set.SteelShape, symbol2, ref paramExist);
                    parameters.BPLName = Get_Param_String_Symbol(set.BPLName, symbol2, ref paramExist);
                    parameters.ABoltName = Get_Param_String_Symbol(set.ABoltName, symbol2, ref paramExist);
                    parameters.BottomBikou = Get_Param_String_Symbol(set.BottomBikou, symbol2, ref paramExist);
                    parameters.BPL_D = Get_Param_Double_Symbol(set.BPL_D, symbol2, false);
                    parameters.BPL_B = Get_Param_Double_Symbol(set.BPL_B, symbol2, false);
                    parameters.BPL_H = Get_Param_Double_Symbol(set.BPL_H, symbol2, false);
                    // The list is rebuilt on every call and filled from every family instance in
                    // the document, not only from instances of this symbol.
                    parameters.JointLevelList = new List<double>();
                    FilteredElementCollector source = new FilteredElementCollector(doc).OfClass(typeof(FamilyInstance));
                    double jointLevel = 0.0;
                    string fugo = "";
                    Parameter parameter = null;
                    var source2 = from g in (IEnumerable<Element>)source
                                  select new
                                  {
                                      E = g,
                                      F = (FamilyInstance)g
                                  } into c
                                  where c.E.Category.Id.Value == -2008035
                                  select c;
                    var enumerable = source2;
                    foreach (var item in enumerable)
                    {
                        // Reset for each instance, so a mark from the previous iteration cannot
                        // carry over when no Fugo parameter has a value.
                        fugo = "";
                        int count = Common.FamilySetting_Common.Fugo.Count;
                        // The Fugo names are tried in order, and the first one with a non-empty
                        // value wins. A null AsString result is treated as "".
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
                        // Marks that start with "P" are skipped and add no joint level.
                        if (fugo.StartsWith("P"))
                        {
                            continue;
                        }
                        // If the dictionary holds this mark, the instance must have a matching
                        // value in that built-in parameter or it is skipped. An instance that
                        // lacks the parameter is not skipped.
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
                        parameter = item.F.LookupParameter("S柱ジョイント位置");
                        if (parameter != null)
                        {
                            jointLevel = parameter.AsDouble();
                            // Zero is treated as "no joint" and is never added. Duplicates are
                            // detected on the converted mm value, so two foot values that convert
                            // to the same mm value are stored once. The list keeps the order in
                            // which instances are found.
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
