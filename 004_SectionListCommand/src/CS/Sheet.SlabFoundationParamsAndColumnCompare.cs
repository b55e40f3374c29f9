/*
 * Reads structural parameter values from Revit floor types and family symbols into parameter
 * structs, and compares column parameter sets to decide whether two sections match. The two
 * readers take a settings struct that supplies the parameter name for each field, read each value
 * through a typed getter, and return a freshly initialised struct through an out argument.
 * Check_Param_ColUD compares a column against a second column element, reading the second one's
 * parameters through Get_Params_Col when they are not yet loaded, and hands the field comparison
 * to Check_Param_ColUD_Sub. Check_Param_Col_TB and Check_Param_Col_TB2 compare the bottom (B)
 * fields of one struct against its top (T) fields. The static SCNPData.OptionFlag3 and OptionFlag4
 * settings widen or narrow the set of fields compared.
 */
namespace SectionListCommand.CS
{
    using Autodesk.Revit.DB;
    using Autodesk.Revit.UI;
    using SectionListCommand;
    using System;
    using System.Windows.Forms;

    internal partial class Sheet
    {
        private static void Get_Params_Slab(out Common.FamilyParamerterStruct_Sla parameters, Common.FamilySettingStruct_Common_Sla @set, Autodesk.Revit.DB.FloorType fType, int type)
        {

            // Init runs before any field is assigned, so fields this method does not set keep
            // whatever Init gives them.
            parameters = new Common.FamilyParamerterStruct_Sla();
            parameters.Init();

            // The symbol (Fugo) name comes from the shared Common.FamilySetting_Common setting,
            // not from @set, so every slab type reads it under the same parameter name.
            parameters.Fugo = Sheet.Get_Param_String_Floor(Common.FamilySetting_Common.Fugo, fType);

            // When the depth parameter reads as exactly 0.0, the depth is instead taken from the
            // type's compound structure through GetLayerWidth. For example, a type whose depth
            // parameter gives 0.0 gets the value GetLayerWidth computes from its layers, while any
            // non-zero reading is kept as is.
            parameters.Depth = Sheet.Get_Param_Double_Floor(@set.Depth, fType, false);
            if (parameters.Depth == 0.0)
                parameters.Depth = Sheet.GetLayerWidth(fType.GetCompoundStructure());

            // These three values are single doubles read with the flag false and have no fallback,
            // so a zero reading stays zero.
            parameters.DeckPLDepth = Sheet.Get_Param_Double_Floor(@set.DeckPLDepth, fType, false);
            parameters.PLDepth = Sheet.Get_Param_Double_Floor(@set.PLDepth, fType, false);
            parameters.MizoB = Sheet.Get_Param_Double_Floor(@set.MizoB, fType, false);

            // The top reinforcement is read as a grid of S/L, A/B and position groups. Each group
            // has D1 and D2 values, read with the flag true, and a Pitch value, read with the flag
            // false. Adding a group means adding all three reads with the same flag pattern.
            parameters.Top_S_A_Out_D1 = Sheet.Get_Param_Double_Floor(@set.Top_S_A_Out_D1, fType, true);
            parameters.Top_S_A_Out_D2 = Sheet.Get_Param_Double_Floor(@set.Top_S_A_Out_D2, fType, true);
            parameters.Top_S_A_Out_Pitch = Sheet.Get_Param_Double_Floor(@set.Top_S_A_Out_Pitch, fType, false);
            parameters.Top_S_A_Center_D1 = Sheet.Get_Param_Double_Floor(@set.Top_S_A_Center_D1, fType, true);
            parameters.Top_S_A_Center_D2 = Sheet.Get_Param_Double_Floor(@set.Top_S_A_Center_D2, fType, true);
            parameters.Top_S_A_Center_Pitch = Sheet.Get_Param_Double_Floor(@set.Top_S_A_Center_Pitch, fType, false);
            parameters.Top_S_B_OC_D1 = Sheet.Get_Param_Double_Floor(@set.Top_S_B_OC_D1, fType, true);
            parameters.Top_S_B_OC_D2 = Sheet.Get_Param_Double_Floor(@set.Top_S_B_OC_D2, fType, true);
            parameters.Top_S_B_OC_Pitch = Sheet.Get_Param_Double_Floor(@set.Top_S_B_OC_Pitch, fType, false);
            parameters.Top_L_A_Out_D1 = Sheet.Get_Param_Double_Floor(@set.Top_L_A_Out_D1, fType, true);
            parameters.Top_L_A_Out_D2 = Sheet.Get_Param_Double_Floor(@set.Top_L_A_Out_D2, fType, true);
            parameters.Top_L_A_Out_Pitch = Sheet.Get_Param_Double_Floor(@set.Top_L_A_Out_Pitch, fType, false);
            parameters.Top_L_A_Center_D1 = Sheet.Get_Param_Double_Floor(@set.Top_L_A_Center_D1, fType, true);
            parameters.Top_L_A_Center_D2 = Sheet.Get_Param_Double_Floor(@set.Top_L_A_Center_D2, fType, true);
            parameters.Top_L_A_Center_Pitch = Sheet.Get_Param_Double_Floor(@set.Top_L_A_Center_Pitch, fType, false);
            parameters.Top_L_B_OC_D1 = Sheet.Get_Param_Double_Floor(@set.Top_L_B_OC_D1, fType, true);
            parameters.Top_L_B_OC_D2 = Sheet.Get_Param_Double_Floor(@set.Top_L_B_OC_D2, fType, true);
            parameters.Top_L_B_OC_Pitch = Sheet.Get_Param_Double_Floor(@set.Top_L_B_OC_Pitch, fType, false);

            // The bottom reinforcement mirrors the top block field for field, with the same
            // true/false flag pattern. Keep the two blocks in step when either changes.
            parameters.Bot_S_A_Out_D1 = Sheet.Get_Param_Double_Floor(@set.Bot_S_A_Out_D1, fType, true);
            parameters.Bot_S_A_Out_D2 = Sheet.Get_Param_Double_Floor(@set.Bot_S_A_Out_D2, fType, true);
            parameters.Bot_S_A_Out_Pitch = Sheet.Get_Param_Double_Floor(@set.Bot_S_A_Out_Pitch, fType, false);
            parameters.Bot_S_A_Center_D1 = Sheet.Get_Param_Double_Floor(@set.Bot_S_A_Center_D1, fType, true);
            parameters.Bot_S_A_Center_D2 = Sheet.Get_Param_Double_Floor(@set.Bot_S_A_Center_D2, fType, true);
            parameters.Bot_S_A_Center_Pitch = Sheet.Get_Param_Double_Floor(@set.Bot_S_A_Center_Pitch, fType, false);
            parameters.Bot_S_B_OC_D1 = Sheet.Get_Param_Double_Floor(@set.Bot_S_B_OC_D1, fType, true);
            parameters.Bot_S_B_OC_D2 = Sheet.Get_Param_Double_Floor(@set.Bot_S_B_OC_D2, fType, true);
            parameters.Bot_S_B_OC_Pitch = Sheet.Get_Param_Double_Floor(@set.Bot_S_B_OC_Pitch, fType, false);
            parameters.Bot_L_A_Out_D1 = Sheet.Get_Param_Double_Floor(@set.Bot_L_A_Out_D1, fType, true);
            parameters.Bot_L_A_Out_D2 = Sheet.Get_Param_Double_Floor(@set.Bot_L_A_Out_D2, fType, true);
            parameters.Bot_L_A_Out_Pitch = Sheet.Get_Param_Double_Floor(@set.Bot_L_A_Out_Pitch, fType, false);
            parameters.Bot_L_A_Center_D1 = Sheet.Get_Param_Double_Floor(@set.Bot_L_A_Center_D1, fType, true);
            parameters.Bot_L_A_Center_D2 = Sheet.Get_Param_Double_Floor(@set.Bot_L_A_Center_D2, fType, true);
            parameters.Bot_L_A_Center_Pitch = Sheet.Get_Param_Double_Floor(@set.Bot_L_A_Center_Pitch, fType, false);
            parameters.Bot_L_B_OC_D1 = Sheet.Get_Param_Double_Floor(@set.Bot_L_B_OC_D1, fType, true);
            parameters.Bot_L_B_OC_D2 = Sheet.Get_Param_Double_Floor(@set.Bot_L_B_OC_D2, fType, true);
            parameters.Bot_L_B_OC_Pitch = Sheet.Get_Param_Double_Floor(@set.Bot_L_B_OC_Pitch, fType, false);
        }

        private static void Get_Params_Kiso(out Common.FamilyParamerterStruct_Kiso parameters, Common.FamilySettingStruct_Kiso @set, Autodesk.Revit.DB.FamilySymbol symbol, int type)
        {
            // A single flag is passed by reference to every string read, so each
            // Get_Param_String_Symbol call sees the value left by the one before.
            var b = false;
            parameters = new Common.FamilyParamerterStruct_Kiso();
            parameters.Init();

            // As in the slab reader, the Fugo name comes from the shared common setting rather
            // than from @set.
            parameters.Fugo = Sheet.Get_Param_String_Symbol(Common.FamilySetting_Common.Fugo, symbol, ref b);

            // KuiType is read as an integer and the dimension fields that follow are read as
            // doubles with the flag false. The field type decides which getter is used, so
            // changing a field's type in the struct means changing the getter here.
            parameters.KuiType = Sheet.Get_Param_Integer_Symbol(@set.KuiType, symbol);
            parameters.KuiAki = Sheet.Get_Param_Double_Symbol(@set.KuiAki, symbol, false);
            parameters.KuiPitch = Sheet.Get_Param_Double_Symbol(@set.KuiPitch, symbol, false);
            parameters.KuiKEI = Sheet.Get_Param_Double_Symbol(@set.KuiKEI, symbol, false);
            parameters.KuiEmbedLength = Sheet.Get_Param_Double_Symbol(@set.KuiEmbedLength, symbol, false);
            parameters.BX = Sheet.Get_Param_Double_Symbol(@set.BX, symbol, false);
            parameters.BY = Sheet.Get_Param_Double_Symbol(@set.BY, symbol, false);
            parameters.D = Sheet.Get_Param_Double_Symbol(@set.D, symbol, false);
            parameters.B_t = Sheet.Get_Param_Double_Symbol(@set.B_t, symbol, false);
            parameters.D_t = Sheet.Get_Param_Double_Symbol(@set.D_t, symbol, false);
            parameters.D1 = Sheet.Get_Param_Double_Symbol(@set.D1, symbol, false);
            parameters.D2 = Sheet.Get_Param_Double_Symbol(@set.D2, symbol, false);
            parameters.BcutA = Sheet.Get_Param_Double_Symbol(@set.BcutA, symbol, false);
            parameters.BcutB = Sheet.Get_Param_Double_Symbol(@set.BcutB, symbol, false);
            parameters.BcutC = Sheet.Get_Param_Double_Symbol(@set.BcutC, symbol, false);
            parameters.BcutX = Sheet.Get_Param_Double_Symbol(@set.BcutX, symbol, false);
            parameters.BcutX_2 = Sheet.Get_Param_Double_Symbol(@set.BcutX_2, symbol, false);
            parameters.BcutY = Sheet.Get_Param_Double_Symbol(@set.BcutY, symbol, false);
            parameters.KuiPitchX = Sheet.Get_Param_Double_Symbol(@set.KuiPitchX, symbol, false);
            parameters.KuiPitchY = Sheet.Get_Param_Double_Symbol(@set.KuiPitchY, symbol, false);
            // Each bar group is read as a KEI string, a NUM integer and a KIND string, in that
            // order. The same pattern repeats for UX, UY, UN, DX, DY and DN.
            parameters.UX_KEI = Sheet.Get_Param_String_Symbol(@set.UX_KEI, symbol, ref b);
            parameters.UX_NUM = Sheet.Get_Param_Integer_Symbol(@set.UX_NUM, symbol);
            parameters.UX_KIND = Sheet.Get_Param_String_Symbol(@set.UX_KIND, symbol, ref b);
            parameters.UY_KEI = Sheet.Get_Param_String_Symbol(@set.UY_KEI, symbol, ref b);
            parameters.UY_NUM = Sheet.Get_Param_Integer_Symbol(@set.UY_NUM, symbol);
            parameters.UY_KIND = Sheet.Get_Param_String_Symbol(@set.UY_KIND, symbol, ref b);
            parameters.UN_KEI = Sheet.Get_Param_String_Symbol(@set.UN_KEI, symbol, ref b);
            parameters.UN_NUM = Sheet.Get_Param_Integer_Symbol(@set.UN_NUM, symbol);
            parameters.UN_KIND = Sheet.Get_Param_String_Symbol(@set.UN_KIND, symbol, ref b);
            parameters.DX_KEI = Sheet.Get_Param_String_Symbol(@set.DX_KEI, symbol, ref b);
            parameters.DX_NUM = Sheet.Get_Param_Integer_Symbol(@set.DX_NUM, symbol);
            parameters.DX_KIND = Sheet.Get_Param_String_Symbol(@set.DX_KIND, symbol, ref b);
            parameters.DY_KEI = Sheet.Get_Param_String_Symbol(@set.DY_KEI, symbol, ref b);
            parameters.DY_NUM = Sheet.Get_Param_Integer_Symbol(@set.DY_NUM, symbol);
            parameters.DY_KIND = Sheet.Get_Param_String_Symbol(@set.DY_KIND, symbol, ref b);
            parameters.DN_KEI = Sheet.Get_Param_String_Symbol(@set.DN_KEI, symbol, ref b);
            parameters.DN_NUM = Sheet.Get_Param_Integer_Symbol(@set.DN_NUM, symbol);
            parameters.DN_KIND = Sheet.Get_Param_String_Symbol(@set.DN_KIND, symbol, ref b);
            // The H1, H2 and TATE groups start with a bool flag read through
            // Get_Param_bool_Symbol. The detail fields after each flag are read whether the flag
            // is on or off.
            parameters.H1_flag = Sheet.Get_Param_bool_Symbol(@set.H1_flag, symbol);
            parameters.H1_X_KEI = Sheet.Get_Param_String_Symbol(@set.H1_X_KEI, symbol, ref b);
            parameters.H1_X_NUM = Sheet.Get_Param_Integer_Symbol(@set.H1_X_NUM, symbol);
            parameters.H1_X_KIND = Sheet.Get_Param_String_Symbol(@set.H1_X_KIND, symbol, ref b);
            parameters.H1_Y_KEI = Sheet.Get_Param_String_Symbol(@set.H1_Y_KEI, symbol, ref b);
            parameters.H1_Y_NUM = Sheet.Get_Param_Integer_Symbol(@set.H1_Y_NUM, symbol);
            parameters.H1_Y_KIND = Sheet.Get_Param_String_Symbol(@set.H1_Y_KIND, symbol, ref b);
            parameters.H1_HOOP_KEI = Sheet.Get_Param_String_Symbol(@set.H1_HOOP_KEI, symbol, ref b);
            parameters.H1_HOOP_DAN = Sheet.Get_Param_Integer_Symbol(@set.H1_HOOP_DAN, symbol);
            parameters.H1_HOOP_KIND = Sheet.Get_Param_String_Symbol(@set.H1_HOOP_KIND, symbol, ref b);
            parameters.H2_flag = Sheet.Get_Param_bool_Symbol(@set.H2_flag, symbol);
            parameters.H2_X_KEI = Sheet.Get_Param_String_Symbol(@set.H2_X_KEI, symbol, ref b);
            parameters.H2_X_NUM = Sheet.Get_Param_Integer_Symbol(@set.H2_X_NUM, symbol);
            parameters.H2_X_KIND = Sheet.Get_Param_String_Symbol(@set.H2_X_KIND, symbol, ref b);
            parameters.H2_Y_KEI = Sheet.Get_Param_String_Symbol(@set.H2_Y_KEI, symbol, ref b);
            parameters.H2_Y_NUM = Sheet.Get_Param_Integer_Symbol(@set.H2_Y_NUM, symbol);
            parameters.H2_Y_KIND = Sheet.Get_Param_String_Symbol(@set.H2_Y_KIND, symbol, ref b);
            parameters.H2_HOOP_KEI = Sheet.Get_Param_String_Symbol(@set.H2_HOOP_KEI, symbol, ref b);
            parameters.H2_HOOP_DAN = Sheet.Get_Param_Integer_Symbol(@set.H2_HOOP_DAN, symbol);
            parameters.H2_HOOP_KIND = Sheet.Get_Param_String_Symbol(@set.H2_HOOP_KIND, symbol, ref b);
            parameters.HOOP_KEI = Sheet.Get_Param_String_Symbol(@set.HOOP_KEI, symbol, ref b);
            parameters.HOOP_DAN = Sheet.Get_Param_Integer_Symbol(@set.HOOP_DAN, symbol);
            // HOOP_Pitch is read as an integer, unlike the pitch values elsewhere in this file,
            // which are read as doubles.
            parameters.HOOP_Pitch = Sheet.Get_Param_Integer_Symbol(@set.HOOP_Pitch, symbol);
            parameters.HOOP_KIND = Sheet.Get_Param_String_Symbol(@set.HOOP_KIND, symbol, ref b);
            parameters.TATE_flag = Sheet.Get_Param_bool_Symbol(@set.TATE_flag, symbol);
            parameters.TATE_KEI = Sheet.Get_Param_String_Symbol(@set.TATE_KEI, symbol, ref b);
            parameters.TATE_KIND = Sheet.Get_Param_String_Symbol(@set.TATE_KIND, symbol, ref b);
            parameters.HIGE_NUM = Sheet.Get_Param_Integer_Symbol(@set.HIGE_NUM, symbol);
            parameters.Outer_KEI = Sheet.Get_Param_String_Symbol(@set.Outer_KEI, symbol, ref b);
            // The two range values are doubles and R_Pat is an integer. R_Pat is the last field
            // filled; any later field keeps its Init value.
            parameters.Range_X_Rebar = Sheet.Get_Param_Double_Symbol(@set.Range_X_Rebar, symbol, false);
            parameters.Range_Y_Rebar = Sheet.Get_Param_Double_Symbol(@set.Range_Y_Rebar, symbol, false);
            parameters.R_Pat = Sheet.Get_Param_Integer_Symbol(@set.R_Pat, symbol);
        }

        /// <summary>
        /// Returns true when the T main bar count of param1 is lower than the B main bar count of
        /// param2. Each count is the F count plus the H count. For example, with TMainNum_F=4 and
        /// TMainNum_H=2 (total 6) against BMainNum_F=6 and BMainNum_H=2 (total 8), 6 &lt; 8 gives
        /// true. Equal totals give false.
        /// </summary>
        internal static bool IsMoreRebarThanUpperFloor(Autodesk.Revit.DB.ElementId Eid, Autodesk.Revit.DB.ElementId Eid_U, Common.FamilyParamerterStruct_Col param1, Common.FamilyParamerterStruct_Col param2)
        {
            bool IsMoreRebarThanUpperFloor;
            // The two ids are only checked for null and are not otherwise used. A missing element
            // on either side gives false before any counts are compared.
            if (Eid == null || Eid_U == null)
            {
                IsMoreRebarThanUpperFloor = false;
            }
            else
            {
                if (param1.TMainNum_F + param1.TMainNum_H < param2.BMainNum_F + param2.BMainNum_H)
                {
                    IsMoreRebarThanUpperFloor = true;
                }
                else
                {
                    IsMoreRebarThanUpperFloor = false;
                }
            }
            return IsMoreRebarThanUpperFloor;
        }

        /// <summary>
        /// Decides whether the column eID and the element eID_UD have matching parameters. param1
        /// must already hold eID's values. param2 is filled from eID_UD when needed, and the field
        /// comparison is then left to Check_Param_ColUD_Sub.
        /// </summary>
        internal static bool Check_Param_ColUD(Autodesk.Revit.DB.ElementId eID, Autodesk.Revit.DB.ElementId eID_UD, Common.FamilyParamerterStruct_Col param1, Common.FamilyParamerterStruct_Col param2, int type, Autodesk.Revit.DB.Document doc, string category, int mode, int gn, bool b_RCSS = false, bool b_RCST = false)
        {
            bool check_Param_ColUD;
            // When there is no second element there is nothing to match, so the result is false.
            if (eID_UD == null)
            {
                check_Param_ColUD = false;
            }
            else
            {
                // When both ids name the same element, the result is true without reading or
                // comparing any parameters.
                if (eID == eID_UD)
                {
                    check_Param_ColUD = true;
                }
                else
                {
                    // The second element's type symbol is read through the document. The cast
                    // result is used directly, so eID_UD is expected to refer to a FamilyInstance.
                    Autodesk.Revit.DB.FamilySymbol symbol = (doc.GetElement(eID_UD) as Autodesk.Revit.DB.FamilyInstance).Symbol;
                    if (symbol == null)
                    {
                        check_Param_ColUD = false;
                    }
                    else
                    {
                        // param2 is read from the symbol only when its Fugo is still null, meaning
                        // it has not been filled, or when gn is 2. Otherwise the values already in
                        // param2 are compared as the caller gave them.
                        if (param2.Fugo == null || gn == 2)
                        {
                            Sheet.Get_Params_Col(doc, ref param2, Common.FamilySetting_Common_Col, symbol, type, mode, false);
                        }
                        // The category and the two flags are passed through unchanged; they decide
                        // which optional fields the comparison covers.
                        check_Param_ColUD = Sheet.Check_Param_ColUD_Sub(category, param1, param2, b_RCSS, b_RCST);
                    }
                }
            }
            return check_Param_ColUD;

        }

        /// <summary>
        /// Returns true only when every compared field of param1 equals the same field of param2.
        /// It returns false at the first field that differs. All fields must match, so the order of
        /// the checks only changes how soon a mismatch is found. Which fields are compared depends
        /// on the category, the RCSS/RCST flags and the static option flags.
        /// </summary>
        internal static bool Check_Param_ColUD_Sub(string category, Common.FamilyParamerterStruct_Col param1, Common.FamilyParamerterStruct_Col param2, bool b_RCSS = false, bool b_RCST = false)
        {
            // These type and end values are compared exactly, with no rounding.
            if (param1.HaikinTypey != param2.HaikinTypey)
                return false;
            if (param1.HaikinTypez != param2.HaikinTypez)
                return false;
            if (param1.Ry != param2.Ry)
                return false;
            if (param1.Ky != param2.Ky)
                return false;
            if (param1.Rz != param2.Rz)
                return false;
            if (param1.Kz != param2.Kz)
                return false;
            // Section dimensions are doubles, so both sides are rounded to 5 decimals before
            // comparing. This absorbs tiny floating-point noise. For example, 0.6000000001 and 0.6
            // both round to 0.6 and count as equal, while 0.60001 and 0.60002 stay different.
            // Math.Round uses banker's rounding at exact midpoints.
            if (Math.Round(param1.BDy, 5) != Math.Round(param2.BDy, 5))
                return false;
            if (Math.Round(param1.BDz, 5) != Math.Round(param2.BDz, 5))
                return false;
            if (Math.Round(param1.BYA, 5) != Math.Round(param2.BYA, 5))
                return false;
            if (Math.Round(param1.BYB, 5) != Math.Round(param2.BYB, 5))
                return false;
            if (Math.Round(param1.BYt1, 5) != Math.Round(param2.BYt1, 5))
                return false;
            if (Math.Round(param1.BYt2, 5) != Math.Round(param2.BYt2, 5))
                return false;
            if (Math.Round(param1.BZA, 5) != Math.Round(param2.BZA, 5))
                return false;
            if (Math.Round(param1.BZB, 5) != Math.Round(param2.BZB, 5))
                return false;
            if (Math.Round(param1.BZt1, 5) != Math.Round(param2.BZt1, 5))
                return false;
            if (Math.Round(param1.BZt2, 5) != Math.Round(param2.BZt2, 5))
                return false;
            // Shapes, bar KEI values, bar counts and hoop settings are compared exactly.
            if (param1.BYShape != param2.BYShape)
                return false;
            if (param1.BZShape != param2.BZShape)
                return false;
            if (param1.BMainKei_F != param2.BMainKei_F)
                return false;
            if (param1.BMainKei_H != param2.BMainKei_H)
                return false;
            if (param1.BMainnyNum_F1 != param2.BMainnyNum_F1)
                return false;
            if (param1.BMainnyNum_H1 != param2.BMainnyNum_H1)
                return false;
            if (param1.BMainnyNum_F2 != param2.BMainnyNum_F2)
                return false;
            if (param1.BMainnyNum_H2 != param2.BMainnyNum_H2)
                return false;
            if (param1.BMainnzNum_F1 != param2.BMainnzNum_F1)
                return false;
            if (param1.BMainnzNum_H1 != param2.BMainnzNum_H1)
                return false;
            if (param1.BMainnzNum_F2 != param2.BMainnzNum_F2)
                return false;
            if (param1.BMainnzNum_H2 != param2.BMainnzNum_H2)
                return false;
            if (param1.BHoopKIGO != param2.BHoopKIGO)
                return false;
            if (param1.BHoopKei != param2.BHoopKei)
                return false;
            if (param1.BHoopnyNum != param2.BHoopnyNum)
                return false;
            if (param1.BHoopnzNum != param2.BHoopnzNum)
                return false;
            if (param1.BHoopPich != param2.BHoopPich)
                return false;
            // The T (top) section fields repeat the B checks above with the same rounding, so each
            // end of the column is compared against the same end of the other column.
            if (Math.Round(param1.TDy, 5) != Math.Round(param2.TDy, 5))
                return false;
            if (Math.Round(param1.TDz, 5) != Math.Round(param2.TDz, 5))
                return false;
            if (Math.Round(param1.TYA, 5) != Math.Round(param2.TYA, 5))
                return false;
            if (Math.Round(param1.TYB, 5) != Math.Round(param2.TYB, 5))
                return false;
            if (Math.Round(param1.TYt1, 5) != Math.Round(param2.TYt1, 5))
                return false;
            if (Math.Round(param1.TYt2, 5) != Math.Round(param2.TYt2, 5))
                return false;
            if (Math.Round(param1.TZA, 5) != Math.Round(param2.TZA, 5))
                return false;
            if (Math.Round(param1.TZB, 5) != Math.Round(param2.TZB, 5))
                return false;
            if (Math.Round(param1.TZt1, 5) != Math.Round(param2.TZt1, 5))
                return false;
            if (Math.Round(param1.TZt2, 5) != Math.Round(param2.TZt2, 5))
                return false;
            if (param1.TYShape != param2.TYShape)
                return false;
            if (param1.TZShape != param2.TZShape)
                return false;
            if (param1.TMainKei_F != param2.TMainKei_F)
                return false;
            if (param1.TMainKei_H != param2.TMainKei_H)
                return false;
            if (param1.TMainnyNum_F1 != param2.TMainnyNum_F1)
                return false;
            if (param1.TMainnyNum_H1 != param2.TMainnyNum_H1)
                return false;
            if (param1.TMainnyNum_F2 != param2.TMainnyNum_F2)
                return false;
            if (param1.TMainnyNum_H2 != param2.TMainnyNum_H2)
                return false;
            if (param1.TMainnzNum_F1 != param2.TMainnzNum_F1)
                return false;
            if (param1.TMainnzNum_H1 != param2.TMainnzNum_H1)
                return false;
            if (param1.TMainnzNum_F2 != param2.TMainnzNum_F2)
                return false;
            if (param1.TMainnzNum_H2 != param2.TMainnzNum_H2)
                return false;
            if (param1.THoopKIGO != param2.THoopKIGO)
                return false;
            if (param1.THoopKei != param2.THoopKei)
                return false;
            if (param1.THoopnyNum != param2.THoopnyNum)
                return false;
            if (param1.THoopnzNum != param2.THoopnzNum)
                return false;
            if (param1.THoopPich != param2.THoopPich)
                return false;
            // The ConcKindCFT check runs only when OptionFlag4 and OptionFlag3 are both off and
            // the category is not Texts.Category_SCC. In any other case two columns can match even
            // though their ConcKindCFT values differ.
            if (SCNPData.OptionFlag4 == false && SCNPData.OptionFlag3 == false && category != Texts.Category_SCC && param1.ConcKindCFT != param2.ConcKindCFT)
            {
                return false;
            }
            // With OptionFlag3 on, the panel hoop settings, the rebar kinds, Fc, SteelShape and
            // the axial bar KEI, count and position at both ends must also match.
            if (SCNPData.OptionFlag3)
            {
                if (param1.BPanelHoopKei != param2.BPanelHoopKei)
                    return false;
                if (param1.BPanelHoopKind != param2.BPanelHoopKind)
                    return false;
                if (param1.BPanelHoopPitch != param2.BPanelHoopPitch)
                    return false;
                if (param1.BPanelHoopXNum != param2.BPanelHoopXNum)
                    return false;
                if (param1.BPanelHoopYNum != param2.BPanelHoopYNum)
                    return false;
                if (param1.TPanelHoopKei != param2.TPanelHoopKei)
                    return false;
                if (param1.TPanelHoopKind != param2.TPanelHoopKind)
                    return false;
                if (param1.TPanelHoopPitch != param2.TPanelHoopPitch)
                    return false;
                if (param1.TPanelHoopXNum != param2.TPanelHoopXNum)
                    return false;
                if (param1.TPanelHoopYNum != param2.TPanelHoopYNum)
                    return false;
                if (param1.BMainRebarKind != param2.BMainRebarKind)
                    return false;
                if (param1.TMainRebarKind != param2.TMainRebarKind)
                    return false;
                if (param1.BMainRebarKind_2nd != param2.BMainRebarKind_2nd)
                    return false;
                if (param1.TMainRebarKind_2nd != param2.TMainRebarKind_2nd)
                    return false;
                if (param1.Fc != param2.Fc)
                    return false;
                if (param1.SteelShape != param2.SteelShape)
                    return false;
                if (param1.AxialKei_Top_X != param2.AxialKei_Top_X)
                    return false;
                if (param1.AxialNum_Top_X != param2.AxialNum_Top_X)
                    return false;
                if (param1.AxialPos_Top_X != param2.AxialPos_Top_X)
                    return false;
                if (param1.AxialKei_Top_Y != param2.AxialKei_Top_Y)
                    return false;
                if (param1.AxialNum_Top_Y != param2.AxialNum_Top_Y)
                    return false;
                if (param1.AxialPos_Top_Y != param2.AxialPos_Top_Y)
                    return false;
                if (param1.AxialKei_Bottom_X != param2.AxialKei_Bottom_X)
                    return false;
                if (param1.AxialNum_Bottom_X != param2.AxialNum_Bottom_X)
                    return false;
                if (param1.AxialPos_Bottom_X != param2.AxialPos_Bottom_X)
                    return false;
                if (param1.AxialKei_Bottom_Y != param2.AxialKei_Bottom_Y)
                    return false;
                if (param1.AxialNum_Bottom_Y != param2.AxialNum_Bottom_Y)
                    return false;
                if (param1.AxialPos_Bottom_Y != param2.AxialPos_Bottom_Y)
                    return false;

                // b_RCSS is tested first, so when both flags are true only the RCSS field set is
                // checked. With neither flag set, no material fields are compared here.
                if (b_RCSS)
                {
                    if (param1.BMatKind != param2.BMatKind)
                        return false;
                    if (param1.TMatKind != param2.TMatKind)
                        return false;
                    if (param1.pri != param2.pri)
                        return false;
                    if (param1.Wx != param2.Wx)
                        return false;
                    if (param1.Wy != param2.Wy)
                        return false;
                    if (param1.HojoTekkinKei != param2.HojoTekkinKei)
                        return false;
                    if (param1.HusagiAthu != param2.HusagiAthu)
                        return false;
                }
                else if (b_RCST)
                {
                    // The RCST set shares the BMatKind and TMatKind checks with RCSS but then
                    // compares its own RCST-suffixed fields.
                    if (param1.BMatKind != param2.BMatKind)
                        return false;
                    if (param1.TMatKind != param2.TMatKind)
                        return false;
                    if (param1.HusagiAthuRCST != param2.HusagiAthuRCST)
                        return false;
                    if (param1.HusagiMatRCST != param2.HusagiMatRCST)
                        return false;
                    if (param1.PMatRCST != param2.PMatRCST)
                        return false;
                    if (param1.PAthuRCST != param2.PAthuRCST)
                        return false;
                }
            }
            // Reached only after every applicable check has passed.
            return true;
        }

        /// <summary>
        /// Decides whether one column's bottom (B) fields equal its top (T) fields. Doubles are
        /// rounded to 5 decimals, as in Check_Param_ColUD_Sub. Without OptionFlag3, a match of the
        /// section, main bar and hoop fields is enough. With OptionFlag3, the rebar kinds must also
        /// match, and either a material kind check or an axial bar check then decides the result.
        /// </summary>
        internal static bool Check_Param_Col_TB(Common.FamilyParamerterStruct_Col param, bool b_RCSS = false, bool b_RCST = false)
        {
            // If any section, shape, main bar or hoop value differs between the two ends, the
            // method returns false at the final line without looking at any option.
            if (Math.Round(param.BDy, 5) == Math.Round(param.TDy, 5) &&
                Math.Round(param.BDz, 5) == Math.Round(param.TDz, 5) &&
                Math.Round(param.BYA, 5) == Math.Round(param.TYA, 5) &&
                Math.Round(param.BYB, 5) == Math.Round(param.TYB, 5) &&
                Math.Round(param.BYt1, 5) == Math.Round(param.TYt1, 5) &&
                Math.Round(param.BYt2, 5) == Math.Round(param.TYt2, 5) &&
                Math.Round(param.BZA, 5) == Math.Round(param.TZA, 5) &&
                Math.Round(param.BZB, 5) == Math.Round(param.TZB, 5) &&
                Math.Round(param.BZt1, 5) == Math.Round(param.TZt1, 5) &&
                Math.Round(param.BZt2, 5) == Math.Round(param.TZt2, 5) &&
                param.BYShape == param.TYShape &&
                param.BZShape == param.TZShape &&
                param.BMainKei_F == param.TMainKei_F &&
                param.BMainKei_H == param.TMainKei_H &&
                param.BMainnyNum_F1 == param.TMainnyNum_F1 &&
                param.BMainnyNum_H1 == param.TMainnyNum_H1 &&
                param.BMainnyNum_F2 == param.TMainnyNum_F2 &&
                param.BMainnyNum_H2 == param.TMainnyNum_H2 &&
                param.BMainnzNum_F1 == param.TMainnzNum_F1 &&
                param.BMainnzNum_H1 == param.TMainnzNum_H1 &&
                param.BMainnzNum_F2 == param.TMainnzNum_F2 &&
                param.BMainnzNum_H2 == param.TMainnzNum_H2 &&
                param.BHoopKIGO == param.THoopKIGO &&
                param.BHoopKei == param.THoopKei &&
                param.BHoopnyNum == param.THoopnyNum &&
                param.BHoopnzNum == param.THoopnzNum &&
                param.BHoopPich == param.THoopPich)
            {
                // OptionFlag3 adds checks of the rebar kinds and then of either the material kinds
                // or the axial bars.
                if (SCNPData.OptionFlag3)
                {
                    if (param.BMainRebarKind == param.TMainRebarKind &&
                        param.BMainRebarKind_2nd == param.TMainRebarKind_2nd)
                    {
                        // When b_RCSS or b_RCST is set, the result rests only on BMatKind equal to
                        // TMatKind, and the axial checks below are never reached. For example,
                        // with b_RCST set and matching material kinds, the result is true even if
                        // the axial bar counts differ.
                        if (b_RCSS)
                        {
                            if (param.BMatKind == param.TMatKind)
                            {
                                return true;
                            }
                            else
                            {
                                return false;
                            }
                        }
                        else if (b_RCST)
                        {
                            if (param.BMatKind == param.TMatKind)
                            {
                                return true;
                            }
                            else
                            {
                                return false;
                            }
                        }
                    }
                    else
                    {
                        // A mismatch in either rebar kind ends the comparison with false.
                        return false;
                    }
                    // Reached only when OptionFlag3 is on, the rebar kinds match, and neither
                    // b_RCSS nor b_RCST is set. The top and bottom axial KEI, count and position
                    // must then agree in both X and Y.
                    if (param.AxialKei_Top_X == param.AxialKei_Bottom_X &&
                        param.AxialNum_Top_X == param.AxialNum_Bottom_X &&
                        param.AxialPos_Top_X == param.AxialPos_Bottom_X &&
                        param.AxialKei_Top_Y == param.AxialKei_Bottom_Y &&
                        param.AxialNum_Top_Y == param.AxialNum_Bottom_Y &&
                        param.AxialPos_Top_Y == param.AxialPos_Bottom_Y)
                    {
                        return true;
                    }
                    return false;
                }
                // With OptionFlag3 off, the match of the main condition alone gives true.
                return true;
            }
            return false;
        }

        /// <summary>
        /// Compares one struct's bottom fields with its top fields, covering one group of fields
        /// chosen by b_left. Unlike Check_Param_Col_TB, the result does not depend on the static
        /// option flags, and BMatKind must match TMatKind in both branches.
        /// </summary>
        private static bool Check_Param_Col_TB2(Common.FamilyParamerterStruct_Col param, bool b_left)
        {
            var ret = false;
            // With b_left set, the section dimensions (rounded to 5 decimals), the shapes and the
            // material kind are compared.
            if (b_left)
            {
                if (Math.Round(param.BDy, 5) == Math.Round(param.TDy, 5) &&
                    Math.Round(param.BDz, 5) == Math.Round(param.TDz, 5) &&
                    Math.Round(param.BYA, 5) == Math.Round(param.TYA, 5) &&
                    Math.Round(param.BYB, 5) == Math.Round(param.TYB, 5) &&
                    Math.Round(param.BYt1, 5) == Math.Round(param.TYt1, 5) &&
                    Math.Round(param.BYt2, 5) == Math.Round(param.TYt2, 5) &&
                    Math.Round(param.BZA, 5) == Math.Round(param.TZA, 5) &&
                    Math.Round(param.BZB, 5) == Math.Round(param.TZB, 5) &&
                    Math.Round(param.BZt1, 5) == Math.Round(param.TZt1, 5) &&
                    Math.Round(param.BZt2, 5) == Math.Round(param.TZt2, 5) &&
                    param.BYShape == param.TYShape &&
                    param.BZShape == param.TZShape &&
                    param.BMatKind == param.TMatKind)
                {
                    ret = true;
                }
            }
            else
            {
                // Without b_left, the bar and hoop values, BSKind, the material kind and both
                // rebar kinds are compared exactly, with no rounding, since none of them go
                // through Math.Round here.
                if (param.BMainKei_F == param.TMainKei_F &&
                    param.BMainKei_H == param.TMainKei_H &&
                    param.BMainnyNum_F1 == param.TMainnyNum_F1 &&
                    param.BMainnyNum_H1 == param.TMainnyNum_H1 &&
                    param.BMainnyNum_F2 == param.TMainnyNum_F2 &&
                    param.BMainnyNum_H2 == param.TMainnyNum_H2 &&
                    param.BMainnzNum_F1 == param.TMainnzNum_F1 &&
                    param.BMainnzNum_H1 == param.TMainnzNum_H1 &&
                    param.BMainnzNum_F2 == param.TMainnzNum_F2 &&
                    param.BMainnzNum_H2 == param.TMainnzNum_H2 &&
                    param.BHoopKIGO == param.THoopKIGO &&
                    param.BHoopKei == param.THoopKei &&
                    param.BHoopnyNum == param.THoopnyNum &&
                    param.BHoopnzNum == param.THoopnzNum &&
                    param.BHoopPich == param.THoopPich &&
                    param.BSKind == param.TSKind &&
                    param.BMatKind == param.TMatKind &&
                    param.BMainRebarKind == param.TMainRebarKind &&
                    param.BMainRebarKind_2nd == param.TMainRebarKind_2nd)
                {
                    ret = true;
                }
            }
            // Stays false unless the chosen branch's whole condition holds.
            return ret;
        }
    }
}
