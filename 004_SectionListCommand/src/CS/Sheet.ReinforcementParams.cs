/*
 * Turns reinforcement notation strings read from Revit type parameters into the diameter, count,
 * pitch and type fields of the family parameter structs for columns, girders, walls and slabs.
 * Each SetReinforcementParameter overload reads one string per bar group through a
 * Get_Param_String_* helper and passes it to a splitting parser, either from this file or
 * DevideReinforcement_Struct_Wall_Floor. It then copies the parsed values into the struct passed
 * by ref. The parsers in this file return an empty list or a struct holding only its Init values
 * when the input is null or lacks the expected markers. For that reason every list index in the
 * setters is guarded by a count check, and a field fed from a list keeps its prior value when too
 * few parts were parsed. Hoop and stirrup fields are always overwritten.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using static SectionListCommand.Common;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.Attributes;



namespace SectionListCommand.CS
{
    partial class Sheet
    {
        /// <summary>
        /// パラメータ鉄筋文字列を柱用の構造体リストに分割して
        /// </summary>
        /// <param name="value">プロジェクトパラメータの鉄筋文字列</param>
        private static List<ReinforcementStruct> DevideMainReinforcementStringColumn(string value)
        {
            // The result holds zero, one or two parts: empty for null input, one part when the
            // string has no "/", and two when it has one. Only the first two "/"-separated
            // segments are ever read.
            List<ReinforcementStruct> list = new List<ReinforcementStruct>();
            ReinforcementStruct p1 = new ReinforcementStruct();
            ReinforcementStruct p2 = new ReinforcementStruct();
            if (value != null)
            {
                if (value.Contains("/"))
                {
                    string[] devide = value.Split('/');
                    p2 = DevideReinforcementStruct(devide[1]);

                    p1 = DevideReinforcementStruct(devide[0]);

                    // When the first segment carries no diameter of its own, it takes the second
                    // segment's diameter and initial. A string that names the bar size only in its
                    // last part therefore gives both parts the same size.
                    if (p1.D == "")
                    {
                        p1.D = p2.D;
                        p1.Initial = p2.Initial;
                    }

                    // Index 0 is the part before "/" and index 1 the part after it. The column
                    // setter maps index 0 to the y-direction fields and index 1 to the z-direction
                    // fields.
                    list.Add(p1);
                    list.Add(p2);
                }
                else
                {
                    p1 = DevideReinforcementStruct(value);
                    list.Add(p1);
                }
            }
            return list;


        }

        /// <summary>
        /// Parses a girder main-bar string made of counts separated by "/", followed by "D" and the
        /// diameter. Everything after the first "D" becomes D, and the text before it is split on
        /// "/" with each piece parsed as an int. So "4/2D25" gives D "25" and Count [4, 2]. Without
        /// a "D", or on null, the result holds only what Init set.
        /// </summary>
        private static ReinforcementStruct DevideMainReinforcementStringGirder(string value)
        {
            ReinforcementStruct result = new ReinforcementStruct();
            result.Init();
            if (value != null && value.Contains("D"))
            {
                string sub = value.Substring(value.IndexOf("D") + 1);
                result.D = sub;

                result.Initial = "D";

                sub = value.Substring(0, value.IndexOf("D"));

                string[] devide = sub.Split('/');

                int n;
                foreach (string s in devide)
                {
                    // A piece that is not an integer is still added, as 0, because TryParse writes
                    // 0 on failure; this keeps later counts in their positions.
                    int.TryParse(s, out n);
                    result.Count.Add(n);
                }
            }

            return result;
        }

        /// <summary>
        /// Parses opening reinforcement into one entry per "/"-separated segment, in order. "2D13"
        /// gives Count [2] and D "13", while a segment without "D" gives Count [0] and leaves D as
        /// Init set it. Only input containing "/" is parsed, so null or a lone "2D13" yields an
        /// empty list. Initial is not set here.
        /// </summary>
        private static List<ReinforcementStruct> DevideMainReinforcementStringOpen(string value)
        {
            List<ReinforcementStruct> list = new List<ReinforcementStruct>();
            ReinforcementStruct p1 = new ReinforcementStruct();
            if (value != null && value.Contains("/"))
            {
                string[] devide = value.Split('/');
                int n;
                foreach (string s in devide)
                {
                    p1.Init();
                    if (s.Contains("D"))
                    {
                        p1.D = s.Substring(s.IndexOf("D") + 1);
                        // If the text before "D" is not an integer, n becomes 0 and 0 is recorded
                        // as the count.
                        int.TryParse(s.Substring(0, s.IndexOf("D")), out n);

                        p1.Count.Add(n);
                    }
                    else
                    {
                        p1.Count.Add(0);
                    }

                    list.Add(p1);
                }
            }
            return list;
        }
        /// <summary>
        /// パラメータフープ筋文字列を構造体リストに分割して
        /// </summary>
        /// <param name="value">プロジェクトパラメータのフープ筋文字列</param>
        private static HoopStirrupStruct DevideHoopStirrupString(string value)
        {
            HoopStirrupStruct result = new HoopStirrupStruct();
            result.Init();


            if (value != null)
            {
                string sub;
                // Full form "X/YD<dia>@<pitch>": the first count comes before "/", the second sits
                // between "/" and "D", the diameter between "D" and "@", and the pitch after "@".
                // For "2/3D13@100" this yields CountX 2, CountY 3, D "13" and Pitch 100. Each
                // marker is located by its first occurrence, so they are expected in the order
                // "/", "D", "@".
                if (value.Contains("/") && value.Contains("D") && value.Contains("@"))
                {
                    sub = value.Substring(0, value.IndexOf("/"));
                    int.TryParse(sub, out result.CountX);

                    sub = value.Substring(value.IndexOf("/") + 1);
                    sub = sub.Substring(0, sub.IndexOf("D"));
                    int.TryParse(sub, out result.CountY);

                    sub = value.Substring(value.IndexOf("D") + 1);
                    sub = sub.Substring(0, sub.IndexOf("@"));
                    result.D = sub;

                    result.Initial = "D";

                    sub = value.Substring(value.IndexOf("@") + 1);
                    // Text after "@" that is not a plain number leaves Pitch at 0, since TryParse
                    // writes 0 on failure.
                    double.TryParse(sub, out result.Pitch);
                }
                else if (value.Contains("D") && value.Contains("@"))
                {
                    sub = value.Substring(0, value.IndexOf("D"));
                    int.TryParse(sub, out result.CountY);

                    sub = value.Substring(value.IndexOf("D") + 1);
                    sub = sub.Substring(0, sub.IndexOf("@"));
                    result.D = sub;

                    result.Initial = "D";

                    sub = value.Substring(value.IndexOf("@") + 1);
                    double.TryParse(sub, out result.Pitch);
                }
            }
            return result;
        }

        /// <summary>
        /// プロジェクトパラメータの鉄筋文字列よりパラメータを設定
        /// </summary>
        /// <param name="parameters">確定したパラメータ構造体</param>
        /// <param name="set">鉄筋文字列が格納されたプロジェクトパラメータ</param>
        /// <param name="symbol">ファミリシンボル</param>
        private static void SetReinforcementParameter(ref FamilyParamerterStruct_Col parameters, FamilySettingStruct_Common_Col set, FamilySymbol symbol)
        {
            // The same flag is passed by reference to every Get_Param_String_Symbol call below, so
            // whatever one call writes into it is what the next call receives.
            bool isAllowNotExistParameter = false;

            List<ReinforcementStruct> list = DevideMainReinforcementStringColumn(Get_Param_String_Symbol(set.BottomMainReinforcementStrings, symbol, ref isAllowNotExistParameter));
            HoopStirrupStruct hoop = DevideHoopStirrupString(Get_Param_String_Symbol(set.BottomHoopStrings, symbol, ref isAllowNotExistParameter));
            List<ReinforcementStruct> subs = DevideMainReinforcementStringColumn(Get_Param_String_Symbol(set.BottomSubReinforcementStrings, symbol, ref isAllowNotExistParameter));
            // Part 0 feeds the ny count and HaikinTypey, and part 1 feeds the nz count and
            // HaikinTypez. Only the first entry of each part's Count list is used. The diameter
            // comes from part 0 alone, which the column parser fills from part 1 when part 0 has
            // none.
            if (list.Count > 0)
            {
                parameters.BMainKei_F = list[0].D;
                parameters.BMainnyNum_F1 = list[0].Count[0];
                parameters.HaikinTypey = list[0].Type;

                if (list.Count > 1)
                {
                    parameters.BMainnzNum_F1 = list[1].Count[0];
                    parameters.HaikinTypez = list[1].Type;
                }
            }

            // These are assigned even when the hoop string could not be parsed, in which case they
            // receive the Init values. The X count goes to ny and the Y count to nz, so
            // "2/3D13@100" gives BHoopnyNum 2 and BHoopnzNum 3. The short form "3D13@100" fills
            // only nz.
            parameters.BHoopKei = hoop.D;
            parameters.BHoopnyNum = hoop.CountX;
            parameters.BHoopnzNum = hoop.CountY;
            parameters.BHoopPich = hoop.Pitch;
            // The symbol is written as "D" regardless of the Initial that was parsed.
            parameters.BHoopKIGO = "D";

            if (subs.Count > 0)
            {
                parameters.SubNumny = subs[0].Count[0];
                // The parser keeps the sub-bar diameter as text; it is converted here, and a
                // non-numeric diameter gives 0.
                double.TryParse(subs[0].D, out parameters.SubKeiny);
                if (subs.Count > 1)
                {
                    parameters.SubNumnz = subs[1].Count[0];
                    double.TryParse(subs[1].D, out parameters.SubKeinz);
                }
            }

            // The top strings reuse the same locals. HaikinTypey and HaikinTypez are written again
            // below, so when the top main string yields parts, its types replace the ones set from
            // the bottom string.
            list = DevideMainReinforcementStringColumn(Get_Param_String_Symbol(set.TopMainReinforcementStrings, symbol, ref isAllowNotExistParameter));
            hoop = DevideHoopStirrupString(Get_Param_String_Symbol(set.TopHoopStrings, symbol, ref isAllowNotExistParameter));
            subs = DevideMainReinforcementStringColumn(Get_Param_String_Symbol(set.TopSubReinforcementStrings, symbol, ref isAllowNotExistParameter));

            if (list.Count > 0)
            {
                parameters.TMainKei_F = list[0].D;
                parameters.TMainnyNum_F1 = list[0].Count[0];
                parameters.HaikinTypey = list[0].Type;

                if (list.Count > 1)
                {
                    parameters.TMainnzNum_F1 = list[1].Count[0];
                    parameters.HaikinTypez = list[1].Type;
                }
            }

            parameters.THoopKei = hoop.D;
            parameters.THoopnyNum = hoop.CountX;
            parameters.THoopnzNum = hoop.CountY;
            parameters.THoopPich = hoop.Pitch;
            parameters.THoopKIGO = "D";
        }

        /// <summary>
        /// Fills the girder fields for three positions. The Start, Center and End strings map to
        /// the L, C and R field prefixes, and each position has a top main string (T), a bottom
        /// main string (B) and a stirrup string. Up to three counts per main string go to the 1Num,
        /// 2Num and 3Num fields and further counts are ignored. So "4/2D25" sets LTMain1Num_F 4 and
        /// LTMain2Num_F 2 and leaves LTMain3Num_F unchanged.
        /// </summary>
        private static void SetReinforcementParameter(ref FamilyParamerterStruct_Gir parameters, FamilySettingStruct_Common_Gir set, FamilySymbol symbol)
        {
            bool isAllowNotExistParameter = false;

            ReinforcementStruct mains = DevideMainReinforcementStringGirder(Get_Param_String_Symbol(set.StartTopReinforcementStrings, symbol, ref isAllowNotExistParameter));
            ReinforcementStruct suben = DevideMainReinforcementStringGirder(Get_Param_String_Symbol(set.StartBottomReinforcementStrings, symbol, ref isAllowNotExistParameter));
            HoopStirrupStruct stirrup = DevideHoopStirrupString(Get_Param_String_Symbol(set.StartStirrupStrings, symbol, ref isAllowNotExistParameter));

            // A main string without "D" gives an empty Count. That skips these assignments and
            // leaves the diameter and count fields at their previous values.
            if (mains.Count.Count > 0)
            {
                parameters.LTMainKei_F = mains.D;
                parameters.LTMain1Num_F = mains.Count[0];
                if (mains.Count.Count > 1)
                {
                    parameters.LTMain2Num_F = mains.Count[1];
                }
                if (mains.Count.Count > 2)
                {
                    parameters.LTMain3Num_F = mains.Count[2];
                }
            }

            if (suben.Count.Count > 0)
            {
                parameters.LBMainKei_F = suben.D;
                parameters.LBMain1Num_F = suben.Count[0];
                if (suben.Count.Count > 1)
                {
                    parameters.LBMain2Num_F = suben.Count[1];
                }
                if (suben.Count.Count > 2)
                {
                    parameters.LBMain3Num_F = suben.Count[2];
                }
            }

            // Stirrups use only CountY. In the short form this is the count before "D" ("2D10@200"
            // gives 2), and in the full form it is the count after "/". CountX is not used for
            // girders.
            parameters.LSTPKei = stirrup.D;
            parameters.LSTPNum = stirrup.CountY;
            parameters.LSTPPich = stirrup.Pitch;
            parameters.LSTPKIGO = "D";

            // The Center strings repeat the Start mapping using the C-prefixed fields.
            mains = DevideMainReinforcementStringGirder(Get_Param_String_Symbol(set.CenterTopReinforcementStrings, symbol, ref isAllowNotExistParameter));
            suben = DevideMainReinforcementStringGirder(Get_Param_String_Symbol(set.CenterBottomReinforcementStrings, symbol, ref isAllowNotExistParameter));
            stirrup = DevideHoopStirrupString(Get_Param_String_Symbol(set.CenterStirrupStrings, symbol, ref isAllowNotExistParameter));

            if (mains.Count.Count > 0)
            {
                parameters.CTMainKei_F = mains.D;
                parameters.CTMain1Num_F = mains.Count[0];
                if (mains.Count.Count > 1)
                {
                    parameters.CTMain2Num_F = mains.Count[1];
                }
                if (mains.Count.Count > 2)
                {
                    parameters.CTMain3Num_F = mains.Count[2];
                }
            }

            if (suben.Count.Count > 0)
            {
                parameters.CBMainKei_F = suben.D;
                parameters.CBMain1Num_F = suben.Count[0];
                if (suben.Count.Count > 1)
                {
                    parameters.CBMain2Num_F = suben.Count[1];
                }
                if (suben.Count.Count > 2)
                {
                    parameters.CBMain3Num_F = suben.Count[2];
                }
            }


            parameters.CSTPKei = stirrup.D;
            parameters.CSTPNum = stirrup.CountY;
            parameters.CSTPPich = stirrup.Pitch;
            parameters.CSTPKIGO = "D";

            // The End strings repeat the same mapping using the R-prefixed fields.
            mains = DevideMainReinforcementStringGirder(Get_Param_String_Symbol(set.EndTopReinforcementStrings, symbol, ref isAllowNotExistParameter));
            suben = DevideMainReinforcementStringGirder(Get_Param_String_Symbol(set.EndBottomReinforcementStrings, symbol, ref isAllowNotExistParameter));
            stirrup = DevideHoopStirrupString(Get_Param_String_Symbol(set.EndStirrupStrings, symbol, ref isAllowNotExistParameter));

            if (mains.Count.Count > 0)
            {
                parameters.RTMainKei_F = mains.D;
                parameters.RTMain1Num_F = mains.Count[0];
                if (mains.Count.Count > 1)
                {
                    parameters.RTMain2Num_F = mains.Count[1];
                }
                if (mains.Count.Count > 2)
                {
                    parameters.RTMain3Num_F = mains.Count[2];
                }
            }

            if (suben.Count.Count > 0)
            {
                parameters.RBMainKei_F = suben.D;
                parameters.RBMain1Num_F = suben.Count[0];
                if (suben.Count.Count > 1)
                {
                    parameters.RBMain2Num_F = suben.Count[1];
                }
                if (suben.Count.Count > 2)
                {
                    parameters.RBMain3Num_F = suben.Count[2];
                }
            }

            parameters.RSTPKei = stirrup.D;
            parameters.RSTPNum = stirrup.CountY;
            parameters.RSTPPich = stirrup.Pitch;
            parameters.RSTPKIGO = "D";
        }

        /// <summary>
        /// Branches on the captured part type, compared with the integer value of
        /// CapturePartType.OpeningInnerWall. For an opening inner wall it reads single vertical and
        /// horizontal definitions plus the small and large opening reinforcement. For any other
        /// type it reads outer and inner faces, each as lists of up to three vertical entries and
        /// two horizontal entries.
        /// </summary>
        private static void SetReinforcementParameter(ref FamilyParamerterStruct_Wal parameters, FamilySettingStruct_Common_Wal set, WallType wType, int type)
        {
            if (type == (int)CapturePartType.OpeningInnerWall)
            {
                Reinforcement_Wall_Floor_Struct vertical = DevideReinforcement_Wall_Floor_Struct(Get_Param_String_Wall(set.VerticalReinforcementStrings, wType));
                List<ReinforcementStruct> small = DevideMainReinforcementStringOpen(Get_Param_String_Wall(set.SmallOpeningReinforcementStrings, wType));



                // HaiType is taken from the vertical string only. The horizontal parse below
                // reuses the variable, but its Type is not read.
                parameters.HaiType = vertical.Type;

                parameters.TateD1 = vertical.D1;
                parameters.TateD2 = vertical.D2;
                parameters.TatePitch = vertical.Pitch;


                vertical = DevideReinforcement_Wall_Floor_Struct(Get_Param_String_Wall(set.HorizontalReinforcementStrings, wType));

                parameters.YokoD1 = vertical.D1;
                parameters.YokoD2 = vertical.D2;
                parameters.YokoPitch = vertical.Pitch;

                // The opening lists come from DevideMainReinforcementStringOpen, so they are empty
                // unless the string contains "/". Entries 0, 1 and 2 go to the Tate, Yoko and
                // Naname fields, each taking the first count and the diameter text converted to
                // double (0 if not numeric). "2D13/2D13/1D16" gives HokyoA_TateNum 2, HokyoA_YokoD
                // 13 and HokyoA_NanameNum 1.
                if (small.Count > 0)
                {

                    parameters.HokyoA_TateNum = small[0].Count[0];
                    double.TryParse(small[0].D, out parameters.HokyoA_TateD);

                }
                if (small.Count > 1)
                {
                    parameters.HokyoA_YokoNum = small[1].Count[0];
                    double.TryParse(small[1].D, out parameters.HokyoA_YokoD);
                }
                if (small.Count > 2)
                {
                    parameters.HokyoA_NanameNum = small[2].Count[0];
                    double.TryParse(small[2].D, out parameters.HokyoA_NanameD);
                }

                // The large-opening string follows the same three-slot mapping into the HokyoB
                // fields.
                List<ReinforcementStruct> large = DevideMainReinforcementStringOpen(Get_Param_String_Wall(set.LargeOpeningReinforcementStrings, wType));
                if (large.Count > 0)
                {
                    parameters.HokyoB_TateNum = large[0].Count[0];
                    double.TryParse(large[0].D, out parameters.HokyoB_TateD);

                }
                if (large.Count > 1)
                {
                    parameters.HokyoB_YokoNum = large[1].Count[0];
                    double.TryParse(large[1].D, out parameters.HokyoB_YokoD);
                }
                if (large.Count > 2)
                {
                    parameters.HokyoB_NanameNum = large[2].Count[0];
                    double.TryParse(large[2].D, out parameters.HokyoB_NanameD);
                }


            }
            else
            {
                // Vertical lists map entries 0, 1 and 2 to the _B, _T and _C fields. Entries
                // beyond the third are ignored, and fields with no matching entry are left
                // unchanged.
                List<Reinforcement_Wall_Floor_Struct> t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Wall(set.OuterVerticalReinforcementStrings, wType));
                if (t.Count > 0)
                {
                    parameters.O_Tate_B_D1 = t[0].D1;
                    parameters.O_Tate_B_D2 = t[0].D2;
                    parameters.O_Tate_B_Pitch = t[0].Pitch;
                }
                if (t.Count > 1)
                {
                    parameters.O_Tate_T_D1 = t[1].D1;
                    parameters.O_Tate_T_D2 = t[1].D2;
                    parameters.O_Tate_T_Pitch = t[1].Pitch;
                }
                if (t.Count > 2)
                {
                    parameters.O_Tate_C_D1 = t[2].D1;
                    parameters.O_Tate_C_D2 = t[2].D2;
                    parameters.O_Tate_C_Pitch = t[2].Pitch;
                }

                // Horizontal lists use only two entries, mapped to the _O and _C fields; a third
                // parsed entry is not read.
                t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Wall(set.OuterHorizontalReinforcementStrings, wType));
                if (t.Count > 0)
                {
                    parameters.O_Yoko_O_D1 = t[0].D1;
                    parameters.O_Yoko_O_D2 = t[0].D2;
                    parameters.O_Yoko_O_Pitch = t[0].Pitch;
                }
                if (t.Count > 1)
                {
                    parameters.O_Yoko_C_D1 = t[1].D1;
                    parameters.O_Yoko_C_D2 = t[1].D2;
                    parameters.O_Yoko_C_Pitch = t[1].Pitch;
                }

                // The inner face repeats the outer-face mapping with the I_ prefix.
                t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Wall(set.InnerVerticalReinforcementStrings, wType));
                if (t.Count > 0)
                {
                    parameters.I_Tate_B_D1 = t[0].D1;
                    parameters.I_Tate_B_D2 = t[0].D2;
                    parameters.I_Tate_B_Pitch = t[0].Pitch;
                }
                if (t.Count > 1)
                {
                    parameters.I_Tate_T_D1 = t[1].D1;
                    parameters.I_Tate_T_D2 = t[1].D2;
                    parameters.I_Tate_T_Pitch = t[1].Pitch;
                }
                if (t.Count > 2)
                {
                    parameters.I_Tate_C_D1 = t[2].D1;
                    parameters.I_Tate_C_D2 = t[2].D2;
                    parameters.I_Tate_C_Pitch = t[2].Pitch;
                }

                t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Wall(set.InnerHorizontalReinforcementStrings, wType));
                if (t.Count > 0)
                {
                    parameters.I_Yoko_O_D1 = t[0].D1;
                    parameters.I_Yoko_O_D2 = t[0].D2;
                    parameters.I_Yoko_O_Pitch = t[0].Pitch;
                }
                if (t.Count > 1)
                {
                    parameters.I_Yoko_C_D1 = t[1].D1;
                    parameters.I_Yoko_C_D2 = t[1].D2;
                    parameters.I_Yoko_C_Pitch = t[1].Pitch;
                }

            }
        }

        /// <summary>
        /// Reads four slab strings: bottom short side, bottom long side, top short side and top
        /// long side. Each parsed list's entries 0, 1 and 2 go to the A_Out, A_Center and B_OC
        /// fields of the matching Bot_S, Bot_L, Top_S or Top_L group. Entries past the third are
        /// ignored, and when a list has fewer entries the remaining fields of that group keep their
        /// existing values.
        /// </summary>
        private static void SetReinforcementParameter(ref FamilyParamerterStruct_Sla parameters, FamilySettingStruct_Common_Sla set, FloorType fType)
        {
            List<Reinforcement_Wall_Floor_Struct> t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Floor(set.BottomShortSideReinforcementStrings, fType));
            if (t.Count > 0)
            {
                parameters.Bot_S_A_Out_D1 = t[0].D1;
                parameters.Bot_S_A_Out_D2 = t[0].D2;
                parameters.Bot_S_A_Out_Pitch = t[0].Pitch;
            }
            if (t.Count > 1)
            {
                parameters.Bot_S_A_Center_D1 = t[1].D1;
                parameters.Bot_S_A_Center_D2 = t[1].D2;
                parameters.Bot_S_A_Center_Pitch = t[1].Pitch;
            }
            if (t.Count > 2)
            {
                parameters.Bot_S_B_OC_D1 = t[2].D1;
                parameters.Bot_S_B_OC_D2 = t[2].D2;
                parameters.Bot_S_B_OC_Pitch = t[2].Pitch;
            }

            t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Floor(set.BottomLongSideReinforcementStrings, fType));
            if (t.Count > 0)
            {
                parameters.Bot_L_A_Out_D1 = t[0].D1;
                parameters.Bot_L_A_Out_D2 = t[0].D2;
                parameters.Bot_L_A_Out_Pitch = t[0].Pitch;
            }
            if (t.Count > 1)
            {
                parameters.Bot_L_A_Center_D1 = t[1].D1;
                parameters.Bot_L_A_Center_D2 = t[1].D2;
                parameters.Bot_L_A_Center_Pitch = t[1].Pitch;
            }
            if (t.Count > 2)
            {
                parameters.Bot_L_B_OC_D1 = t[2].D1;
                parameters.Bot_L_B_OC_D2 = t[2].D2;
                parameters.Bot_L_B_OC_Pitch = t[2].Pitch;
            }

            // The top strings use the same three-slot mapping as the bottom ones.
            t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Floor(set.TopShortSideReinforcementStrings, fType));
            if (t.Count > 0)
            {
                parameters.Top_S_A_Out_D1 = t[0].D1;
                parameters.Top_S_A_Out_D2 = t[0].D2;
                parameters.Top_S_A_Out_Pitch = t[0].Pitch;
            }
            if (t.Count > 1)
            {
                parameters.Top_S_A_Center_D1 = t[1].D1;
                parameters.Top_S_A_Center_D2 = t[1].D2;
                parameters.Top_S_A_Center_Pitch = t[1].Pitch;
            }
            if (t.Count > 2)
            {
                parameters.Top_S_B_OC_D1 = t[2].D1;
                parameters.Top_S_B_OC_D2 = t[2].D2;
                parameters.Top_S_B_OC_Pitch = t[2].Pitch;
            }

            t = DevideReinforcement_Struct_Wall_Floor(Get_Param_String_Floor(set.TopLongSideReinforcementStrings, fType));
            if (t.Count > 0)
            {
                parameters.Top_L_A_Out_D1 = t[0].D1;
                parameters.Top_L_A_Out_D2 = t[0].D2;
                parameters.Top_L_A_Out_Pitch = t[0].Pitch;
            }
            if (t.Count > 1)
            {
                parameters.Top_L_A_Center_D1 = t[1].D1;
                parameters.Top_L_A_Center_D2 = t[1].D2;
                parameters.Top_L_A_Center_Pitch = t[1].Pitch;
            }
            if (t.Count > 2)
            {
                parameters.Top_L_B_OC_D1 = t[2].D1;
                parameters.Top_L_B_OC_D2 = t[2].D2;
                parameters.Top_L_B_OC_Pitch = t[2].Pitch;
            }
        }
    }
}
