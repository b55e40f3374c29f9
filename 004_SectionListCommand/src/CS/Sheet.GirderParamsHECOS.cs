/*
 * Fills a girder parameter record from a Revit family type by looking up named parameters on the
 * symbol, then reconciles the positional fields according to the girder type code. Before any
 * lookup, the name lists in set for A, B, t1, t2 and SKind are adjusted so that the names this
 * method relies on are present. The mode argument picks which groups are read: 1 reads D, b, the
 * start/end values and the L, C and R groups; 2 reads R, Kt, A, B, t1, t2, Shape and SKind; 3
 * reads both. Flags in SCNPData add further lookups, and the type code then decides which L, C and
 * R values are copied, zeroed or taken from the center.
 */
using System.Collections.Generic;

namespace SectionListCommand.CS
{
    partial class Sheet
    {
        /// <summary>
        /// parameters is updated in place, and any field this call does not assign keeps the value
        /// it held on entry. The lists inside set are edited through Add, Clear and index
        /// assignment rather than replaced, so those edits are visible to later code that uses the
        /// same lists. type is a girder type code tested against fixed numbers and JudgeType
        /// checks; mode is compared only with 1, 2 and 3.
        /// </summary>
        internal static void Get_Params_Gir_HECOS(
            ref Common.FamilyParamerterStruct_Gir parameters,
            Common.FamilySettingStruct_Common_Gir set,
            Autodesk.Revit.DB.FamilySymbol symbol,
            int type,
            int mode)
        {
            // none is a scratch flag shared by the five name-list checks below and reset before
            // each one. It is also passed by ref to every string lookup, which may overwrite it;
            // its value after those calls is never read here.
            bool none = false;
            // The scan stops at the first exact match, and the name is appended only when no match
            // was found. Calling the method again therefore does not add duplicates, and names
            // already in the list stay ahead of the appended one.
            for (int i = 0; i < set.A.Count; i++)
            {
                if (set.A[i] == "H_S")
                {
                    none = true;
                    break;
                }
            }
            if (none == false)
            {
                set.A.Add("H_S");
            }
            none = false;
            // This loop has no break, so every "B" entry is renamed in place to "B_S". For example
            // ["W","B"] becomes ["W","B_S"], while ["W"] becomes ["W","B_S"] through the append
            // below. An entry already spelled "B_S" counts as found and prevents the append.
            for (int i = 0; i < set.B.Count; i++)
            {
                if (set.B[i] == "B")
                {
                    set.B[i] = "B_S";
                    none = true;
                }
                else if (set.B[i] == "B_S")
                {
                    none = true;
                }
            }
            if (none == false)
            {
                set.B.Add("B_S");
            }
            none = false;
            // Same add-if-missing rule as for A, applied to t1 with "tw_S".
            for (int i = 0; i < set.t1.Count; i++)
            {
                if (set.t1[i] == "tw_S")
                {
                    none = true;
                    break;
                }
            }
            if (none == false)
            {
                set.t1.Add("tw_S");
            }
            none = false;
            // Same add-if-missing rule again, applied to t2 with "tf_S".
            for (int i = 0; i < set.t2.Count; i++)
            {
                if (set.t2[i] == "tf_S")
                {
                    none = true;
                    break;
                }
            }
            if (none == false)
            {
                set.t2.Add("tf_S");
            }
            none = false;
            // Unlike the lists above, any non-null, non-empty entry counts as present here,
            // whatever name it holds. The fixed name is appended only when the list is empty or
            // contains only null or "" entries; for example ["", null] gets it appended, while
            // ["X"] is left as it is.
            for (int i = 0; i < set.SKind.Count; i++)
            {
                if (set.SKind[i] != null && set.SKind[i] != "")
                {
                    none = true;   
                    break;
                }
            }
            if (none == false)
            {
                set.SKind.Add("全断面鉄骨材種");
                none = false;
            }

            // Fugo is looked up through the shared list in Common.FamilySetting_Common rather than
            // one from set. It is read for every mode value, including values other than 1 to 3.
            parameters.Fugo = Get_Param_String_Symbol(Common.FamilySetting_Common.Fugo, symbol, ref none);

            // Modes 1 and 3 read D, b and the start/end values; the L, C and R groups come in
            // later blocks that test the same condition.
            if (mode == 1 || mode == 3)
            {
                parameters.D = Get_Param_Double_Symbol(set.D, symbol);
                parameters.b = Get_Param_Double_Symbol(set.b, symbol);

                // Each start and end list is cleared and then given exactly one fixed name.
                // Whatever names set carried for these fields are discarded, and each list holds a
                // single entry after the call no matter how many times the method runs.
                set.BuzaiKind_S.Clear();
                set.BuzaiKind_S.Add("始端部材種別");
                set.SHokyoGNum_S.Clear();
                set.SHokyoGNum_S.Add("始端集中補強筋組数");
                set.SHokyoNum_S.Clear();
                set.SHokyoNum_S.Add("始端集中補強筋本数");
                set.SHokyoKei_S.Clear();
                set.SHokyoKei_S.Add("始端集中補強筋径");
                set.SHokyoKind_S.Clear();
                set.SHokyoKind_S.Add("始端集中補強筋種別");
                set.RibAtu_S.Clear();
                set.RibAtu_S.Add("始端端部補強Rib厚さ");
                set.RibMKind_S.Clear();
                set.RibMKind_S.Add("始端端部補強Rib材料種別");
                set.ABoltNum_S.Clear();
                set.ABoltNum_S.Add("始端端部A.BOLT本数");
                set.ABoltKei_S.Clear();
                set.ABoltKei_S.Add("始端端部A.BOLT径");
                set.ABoltMKind_S.Clear();
                set.ABoltMKind_S.Add("始端端部A.BOLT材料種別");
                set.TeityakuNumU_S.Clear();
                set.TeityakuNumU_S.Add("始端先端部上端定着板枚数");
                set.TeityakuNumD_S.Clear();
                set.TeityakuNumD_S.Add("始端先端部下端定着板枚数");
                set.SJointType_S.Clear();
                set.SJointType_S.Add("始端継手TYPE");
                set.SJointMemo_S.Clear();
                set.SJointMemo_S.Add("始端継手部特記");
                set.RCDeLen_S.Clear();
                set.RCDeLen_S.Add("始端部RC出の長さ");

                set.BuzaiKind_E.Clear();
                set.BuzaiKind_E.Add("終端部材種別");
                set.SHokyoGNum_E.Clear();
                set.SHokyoGNum_E.Add("終端集中補強筋組数");
                set.SHokyoNum_E.Clear();
                set.SHokyoNum_E.Add("終端集中補強筋本数");
                set.SHokyoKei_E.Clear();
                set.SHokyoKei_E.Add("終端集中補強筋径");
                set.SHokyoKind_E.Clear();
                set.SHokyoKind_E.Add("終端集中補強筋種別");
                set.RibAtu_E.Clear();
                set.RibAtu_E.Add("終端端部補強Rib厚さ");
                set.RibMKind_E.Clear();
                set.RibMKind_E.Add("終端端部補強Rib材料種別");
                set.ABoltNum_E.Clear();
                set.ABoltNum_E.Add("終端端部A.BOLT本数");
                set.ABoltKei_E.Clear();
                set.ABoltKei_E.Add("終端端部A.BOLT径");
                set.ABoltMKind_E.Clear();
                set.ABoltMKind_E.Add("終端端部A.BOLT材料種別");
                set.TeityakuNumU_E.Clear();
                set.TeityakuNumU_E.Add("終端先端部上端定着板枚数");
                set.TeityakuNumD_E.Clear();
                set.TeityakuNumD_E.Add("終端先端部下端定着板枚数");
                set.SJointType_E.Clear();
                set.SJointType_E.Add("終端継手TYPE");
                set.SJointMemo_E.Clear();
                set.SJointMemo_E.Add("終端継手部特記");
                set.RCDeLen_E.Clear();
                set.RCDeLen_E.Add("終端部RC出の長さ");

                // Each start field goes through the string, integer or double lookup matching the
                // field's type. The string lookups share the none flag.
                parameters.BuzaiKind_S = Get_Param_String_Symbol(set.BuzaiKind_S, symbol, ref none);
                parameters.SHokyoGNum_S = Get_Param_Integer_Symbol(set.SHokyoGNum_S, symbol);
                parameters.SHokyoNum_S = Get_Param_Integer_Symbol(set.SHokyoNum_S, symbol);
                parameters.SHokyoKei_S = Get_Param_String_Symbol(set.SHokyoKei_S, symbol, ref none);
                parameters.SHokyoKind_S = Get_Param_String_Symbol(set.SHokyoKind_S, symbol, ref none);
                parameters.RibAtu_S = Get_Param_Double_Symbol(set.RibAtu_S, symbol);
                parameters.RibMKind_S = Get_Param_String_Symbol(set.RibMKind_S, symbol, ref none);
                parameters.ABoltNum_S = Get_Param_Integer_Symbol(set.ABoltNum_S, symbol);
                parameters.ABoltKei_S = Get_Param_Integer_Symbol(set.ABoltKei_S, symbol);
                parameters.ABoltMKind_S = Get_Param_String_Symbol(set.ABoltMKind_S, symbol, ref none);
                parameters.TeityakuNumU_S = Get_Param_Integer_Symbol(set.TeityakuNumU_S, symbol);
                parameters.TeityakuNumD_S = Get_Param_Integer_Symbol(set.TeityakuNumD_S, symbol);
                parameters.SJointType_S = Get_Param_String_Symbol(set.SJointType_S, symbol, ref none);
                parameters.SJointMemo_S = Get_Param_String_Symbol(set.SJointMemo_S, symbol, ref none);
                parameters.RCDeLen_S = Get_Param_Double_Symbol(set.RCDeLen_S, symbol);

                // The end block mirrors the start block field for field and in the same order,
                // using the lists rebuilt just above.
                parameters.BuzaiKind_E = Get_Param_String_Symbol(set.BuzaiKind_E, symbol, ref none);
                parameters.SHokyoGNum_E = Get_Param_Integer_Symbol(set.SHokyoGNum_E, symbol);
                parameters.SHokyoNum_E = Get_Param_Integer_Symbol(set.SHokyoNum_E, symbol);
                parameters.SHokyoKei_E = Get_Param_String_Symbol(set.SHokyoKei_E, symbol, ref none);
                parameters.SHokyoKind_E = Get_Param_String_Symbol(set.SHokyoKind_E, symbol, ref none);
                parameters.RibAtu_E = Get_Param_Double_Symbol(set.RibAtu_E, symbol);
                parameters.RibMKind_E = Get_Param_String_Symbol(set.RibMKind_E, symbol, ref none);
                parameters.ABoltNum_E = Get_Param_Integer_Symbol(set.ABoltNum_E, symbol);
                parameters.ABoltKei_E = Get_Param_Integer_Symbol(set.ABoltKei_E, symbol);
                parameters.ABoltMKind_E = Get_Param_String_Symbol(set.ABoltMKind_E, symbol, ref none);
                parameters.TeityakuNumU_E = Get_Param_Integer_Symbol(set.TeityakuNumU_E, symbol);
                parameters.TeityakuNumD_E = Get_Param_Integer_Symbol(set.TeityakuNumD_E, symbol);
                parameters.SJointType_E = Get_Param_String_Symbol(set.SJointType_E, symbol, ref none);
                parameters.SJointMemo_E = Get_Param_String_Symbol(set.SJointMemo_E, symbol, ref none);
                parameters.RCDeLen_E = Get_Param_Double_Symbol(set.RCDeLen_E, symbol);
            }

            if (mode == 2 || mode == 3)
            {
                // The A, B, t1 and t2 lookups use the lists adjusted at the top of the method, so
                // "H_S", "B_S", "tw_S" and "tf_S" are among the names they receive. SKind uses the
                // fixed name appended earlier if the list had no usable entry.
                parameters.R = Get_Param_Double_Symbol(set.R, symbol);
                parameters.Kt = Get_Param_Double_Symbol(set.Kt, symbol);
                parameters.A = Get_Param_Double_Symbol(set.A, symbol);
                parameters.B = Get_Param_Double_Symbol(set.B, symbol);
                parameters.t1 = Get_Param_Double_Symbol(set.t1, symbol);
                parameters.t2 = Get_Param_Double_Symbol(set.t2, symbol);
                parameters.Shape = Get_Param_String_Symbol(set.Shape, symbol, ref none);
                parameters.SKind = Get_Param_String_Symbol(set.SKind, symbol, ref none);
            }

            if (mode == 1 || mode == 3)
            {
                // L group. It is read only in modes 1 and 3, just like the C and R groups below,
                // which follow the same field layout.
                parameters.LD = Get_Param_Double_Symbol(set.LD, symbol);
                parameters.Lb = Get_Param_Double_Symbol(set.Lb, symbol);
                parameters.LTMainKei_F = Get_Param_String_Symbol(set.LTMainKei_F, symbol, ref none);
                parameters.LTMain1Num_F = Get_Param_Integer_Symbol(set.LTMain1Num_F, symbol);
                parameters.LTMain2Num_F = Get_Param_Integer_Symbol(set.LTMain2Num_F, symbol);
                parameters.LTMain3Num_F = Get_Param_Integer_Symbol(set.LTMain3Num_F, symbol);
                parameters.LBMainKei_F = Get_Param_String_Symbol(set.LBMainKei_F, symbol, ref none);
                parameters.LBMain1Num_F = Get_Param_Integer_Symbol(set.LBMain1Num_F, symbol);
                parameters.LBMain2Num_F = Get_Param_Integer_Symbol(set.LBMain2Num_F, symbol);
                parameters.LBMain3Num_F = Get_Param_Integer_Symbol(set.LBMain3Num_F, symbol);
                parameters.LTMainKei_H = Get_Param_String_Symbol(set.LTMainKei_H, symbol, ref none);
                parameters.LTMain1Num_H = Get_Param_Integer_Symbol(set.LTMain1Num_H, symbol);
                parameters.LTMain2Num_H = Get_Param_Integer_Symbol(set.LTMain2Num_H, symbol);
                parameters.LTMain3Num_H = Get_Param_Integer_Symbol(set.LTMain3Num_H, symbol);
                parameters.LBMainKei_H = Get_Param_String_Symbol(set.LBMainKei_H, symbol, ref none);
                parameters.LBMain1Num_H = Get_Param_Integer_Symbol(set.LBMain1Num_H, symbol);
                parameters.LBMain2Num_H = Get_Param_Integer_Symbol(set.LBMain2Num_H, symbol);
                parameters.LBMain3Num_H = Get_Param_Integer_Symbol(set.LBMain3Num_H, symbol);
                parameters.LSTPKei = Get_Param_String_Symbol(set.LSTPKei, symbol, ref none);
                parameters.LSTPNum = Get_Param_Integer_Symbol(set.LSTPNum, symbol);
                parameters.LSTPPich = Get_Param_Double_Symbol(set.LSTPPich, symbol);
                parameters.LSTPKIGO = Get_Param_String_Symbol(set.LSTPKIGO, symbol, ref none);
                parameters.LHaraKei = Get_Param_Integer_Symbol(set.LHaraKei, symbol);
                parameters.LHaraNum = Get_Param_Integer_Symbol(set.LHaraNum, symbol);
                // Each total is the sum of the three counts just read, for example 4 + 2 + 0 = 6.
                // The totals are worked out only after all three reads, so each count contributes
                // whatever its lookup returned.
                parameters.LTMainNum_F = parameters.LTMain1Num_F + parameters.LTMain2Num_F + parameters.LTMain3Num_F;
                parameters.LBMainNum_F = parameters.LBMain1Num_F + parameters.LBMain2Num_F + parameters.LBMain3Num_F;
                parameters.LTMainNum_H = parameters.LTMain1Num_H + parameters.LTMain2Num_H + parameters.LTMain3Num_H;
                parameters.LBMainNum_H = parameters.LBMain1Num_H + parameters.LBMain2Num_H + parameters.LBMain3Num_H;
                parameters.MainRebarKind = Get_Param_String_Symbol(set.MainKind, symbol, ref none);
                parameters.STPRebarKind = Get_Param_String_Symbol(set.STPKind, symbol, ref none);
            }

            if (mode == 2 || mode == 3)
            {
                // The L section fields copy the top-level values read above, so in modes 2 and 3
                // the L, C and R section values all start out equal. In mode 1 they are not
                // touched here and keep the record's earlier values.
                parameters.LA = parameters.A;
                parameters.LB = parameters.B;
                parameters.Lt1 = parameters.t1;
                parameters.Lt2 = parameters.t2;
                parameters.LShape = parameters.Shape;
                parameters.LSKind = parameters.SKind;
            }
            if (mode == 1 || mode == 3)
            {
                // C group, read the same way as the L group and with its totals worked out the
                // same way.
                parameters.CD = Get_Param_Double_Symbol(set.CD, symbol);
                parameters.Cb = Get_Param_Double_Symbol(set.Cb, symbol);
                parameters.CTMainKei_F = Get_Param_String_Symbol(set.CTMainKei_F, symbol, ref none);
                parameters.CTMain1Num_F = Get_Param_Integer_Symbol(set.CTMain1Num_F, symbol);
                parameters.CTMain2Num_F = Get_Param_Integer_Symbol(set.CTMain2Num_F, symbol);
                parameters.CTMain3Num_F = Get_Param_Integer_Symbol(set.CTMain3Num_F, symbol);
                parameters.CBMainKei_F = Get_Param_String_Symbol(set.CBMainKei_F, symbol, ref none);
                parameters.CBMain1Num_F = Get_Param_Integer_Symbol(set.CBMain1Num_F, symbol);
                parameters.CBMain2Num_F = Get_Param_Integer_Symbol(set.CBMain2Num_F, symbol);
                parameters.CBMain3Num_F = Get_Param_Integer_Symbol(set.CBMain3Num_F, symbol);
                parameters.CTMainKei_H = Get_Param_String_Symbol(set.CTMainKei_H, symbol, ref none);
                parameters.CTMain1Num_H = Get_Param_Integer_Symbol(set.CTMain1Num_H, symbol);
                parameters.CTMain2Num_H = Get_Param_Integer_Symbol(set.CTMain2Num_H, symbol);
                parameters.CTMain3Num_H = Get_Param_Integer_Symbol(set.CTMain3Num_H, symbol);
                parameters.CBMainKei_H = Get_Param_String_Symbol(set.CBMainKei_H, symbol, ref none);
                parameters.CBMain1Num_H = Get_Param_Integer_Symbol(set.CBMain1Num_H, symbol);
                parameters.CBMain2Num_H = Get_Param_Integer_Symbol(set.CBMain2Num_H, symbol);
                parameters.CBMain3Num_H = Get_Param_Integer_Symbol(set.CBMain3Num_H, symbol);
                parameters.CSTPKei = Get_Param_String_Symbol(set.CSTPKei, symbol, ref none);
                parameters.CSTPNum = Get_Param_Integer_Symbol(set.CSTPNum, symbol);
                parameters.CSTPPich = Get_Param_Double_Symbol(set.CSTPPich, symbol);
                parameters.CSTPKIGO = Get_Param_String_Symbol(set.CSTPKIGO, symbol, ref none);
                parameters.CHaraKei = Get_Param_Integer_Symbol(set.CHaraKei, symbol);
                parameters.CHaraNum = Get_Param_Integer_Symbol(set.CHaraNum, symbol);
                parameters.CTMainNum_F = parameters.CTMain1Num_F + parameters.CTMain2Num_F + parameters.CTMain3Num_F;
                parameters.CBMainNum_F = parameters.CBMain1Num_F + parameters.CBMain2Num_F + parameters.CBMain3Num_F;
                parameters.CTMainNum_H = parameters.CTMain1Num_H + parameters.CTMain2Num_H + parameters.CTMain3Num_H;
                parameters.CBMainNum_H = parameters.CBMain1Num_H + parameters.CBMain2Num_H + parameters.CBMain3Num_H;
            }
            if (mode == 2 || mode == 3)
            {
                // C section fields get the same copy of the top-level values as the L fields.
                parameters.CA = parameters.A;
                parameters.CB = parameters.B;
                parameters.Ct1 = parameters.t1;
                parameters.Ct2 = parameters.t2;
                parameters.CShape = parameters.Shape;
                parameters.CSKind = parameters.SKind;
            }
            if (mode == 1 || mode == 3)
            {
                // R group, read the same way as the L and C groups.
                parameters.RD = Get_Param_Double_Symbol(set.RD, symbol);
                parameters.Rb = Get_Param_Double_Symbol(set.Rb, symbol);
                parameters.RTMainKei_F = Get_Param_String_Symbol(set.RTMainKei_F, symbol, ref none);
                parameters.RTMain1Num_F = Get_Param_Integer_Symbol(set.RTMain1Num_F, symbol);
                parameters.RTMain2Num_F = Get_Param_Integer_Symbol(set.RTMain2Num_F, symbol);
                parameters.RTMain3Num_F = Get_Param_Integer_Symbol(set.RTMain3Num_F, symbol);
                parameters.RBMainKei_F = Get_Param_String_Symbol(set.RBMainKei_F, symbol, ref none);
                parameters.RBMain1Num_F = Get_Param_Integer_Symbol(set.RBMain1Num_F, symbol);
                parameters.RBMain2Num_F = Get_Param_Integer_Symbol(set.RBMain2Num_F, symbol);
                parameters.RBMain3Num_F = Get_Param_Integer_Symbol(set.RBMain3Num_F, symbol);
                parameters.RTMainKei_H = Get_Param_String_Symbol(set.RTMainKei_H, symbol, ref none);
                parameters.RTMain1Num_H = Get_Param_Integer_Symbol(set.RTMain1Num_H, symbol);
                parameters.RTMain2Num_H = Get_Param_Integer_Symbol(set.RTMain2Num_H, symbol);
                parameters.RTMain3Num_H = Get_Param_Integer_Symbol(set.RTMain3Num_H, symbol);
                parameters.RBMainKei_H = Get_Param_String_Symbol(set.RBMainKei_H, symbol, ref none);
                parameters.RBMain1Num_H = Get_Param_Integer_Symbol(set.RBMain1Num_H, symbol);
                parameters.RBMain2Num_H = Get_Param_Integer_Symbol(set.RBMain2Num_H, symbol);
                parameters.RBMain3Num_H = Get_Param_Integer_Symbol(set.RBMain3Num_H, symbol);
                parameters.RSTPKei = Get_Param_String_Symbol(set.RSTPKei, symbol, ref none);
                parameters.RSTPNum = Get_Param_Integer_Symbol(set.RSTPNum, symbol);
                parameters.RSTPPich = Get_Param_Double_Symbol(set.RSTPPich, symbol);
                parameters.RSTPKIGO = Get_Param_String_Symbol(set.RSTPKIGO, symbol, ref none);
                parameters.RHaraKei = Get_Param_Integer_Symbol(set.RHaraKei, symbol);
                parameters.RHaraNum = Get_Param_Integer_Symbol(set.RHaraNum, symbol);
                parameters.RTMainNum_F = parameters.RTMain1Num_F + parameters.RTMain2Num_F + parameters.RTMain3Num_F;
                parameters.RBMainNum_F = parameters.RBMain1Num_F + parameters.RBMain2Num_F + parameters.RBMain3Num_F;
                parameters.RTMainNum_H = parameters.RTMain1Num_H + parameters.RTMain2Num_H + parameters.RTMain3Num_H;
                parameters.RBMainNum_H = parameters.RBMain1Num_H + parameters.RBMain2Num_H + parameters.RBMain3Num_H;
            }
            if (mode == 2 || mode == 3)
            {
                // R section fields get the same copy of the top-level values as the L and C
                // fields.
                parameters.RA = parameters.A;
                parameters.RB = parameters.B;
                parameters.Rt1 = parameters.t1;
                parameters.Rt2 = parameters.t2;
                parameters.RShape = parameters.Shape;
                parameters.RSKind = parameters.SKind;
            }
            if (mode == 1 || mode == 3)
            {
                // The three web-bar counts are halved by integer division only when the version
                // is below 24.3 and OptionFlag3 is set. An odd count such as 5 becomes 2.
                // This runs once per call, so calling again on the same record halves the stored
                // values again.
                if ((Common.ProgramVersion.Major < 24 || Common.ProgramVersion.Major == 24 && Common.ProgramVersion.Minor < 3) && SCNPData.OptionFlag3)
                {
                    parameters.LHaraNum /= 2;
                    parameters.CHaraNum /= 2;
                    parameters.RHaraNum /= 2;
                }
            }

            // SType is true for code 301 or whenever JudgeType.IsSRC_Girder accepts the code. It
            // is worked out here but used only at the D and b step below, which it steers.
            bool SType = (type == 301) || JudgeType.IsSRC_Girder(type);
            // These lookups run only when OptionFlag2 is set; the L, C and R values run in modes 1
            // and 3, and JointName runs in modes 2 and 3.
            if (SCNPData.OptionFlag2)
            {
                // One list is reused for every lookup in this block. It is cleared before each
                // fill so names from the previous lookup do not carry into the next one.
                List<string> name = new List<string>();
                if (mode == 1 || mode == 3)
                {
                    name.Clear();
                    // The L and R lookups each pass two names in a single list, while the C
                    // lookups pass one, so each lookup returns a single value.
                    name.Add("始端 肋筋タイプ");
                    name.Add("元端 肋筋タイプ");
                    parameters.LStirrupType1 = Get_Param_String_Symbol(name, symbol, ref none);
                    name.Clear();
                    name.Add("始端 副肋筋タイプ");
                    name.Add("元端 副肋筋タイプ");
                    parameters.LStirrupType2 = Get_Param_String_Symbol(name, symbol, ref none);
                    name.Clear();
                    name.Add("中央 肋筋タイプ");
                    parameters.CStirrupType1 = Get_Param_String_Symbol(name, symbol, ref none);
                    name.Clear();
                    name.Add("中央 副肋筋タイプ");
                    parameters.CStirrupType2 = Get_Param_String_Symbol(name, symbol, ref none);
                    name.Clear();
                    name.Add("終端 肋筋タイプ");
                    name.Add("先端 肋筋タイプ");
                    parameters.RStirrupType1 = Get_Param_String_Symbol(name, symbol, ref none);
                    name.Clear();
                    name.Add("終端 副肋筋タイプ");
                    name.Add("先端 副肋筋タイプ");
                    parameters.RStirrupType2 = Get_Param_String_Symbol(name, symbol, ref none);
                }
                if (mode == 2 || mode == 3)
                {
                    name.Clear();
                    name.Add("継手符号");
                    parameters.JointName = Get_Param_String_Symbol(name, symbol, ref none);
                }
            }
            // These lookups run only when OptionFlag3 is set. The two bool fields depend on mode,
            // but the edge, joint, Ljs, Lje and hs reads run for any mode value.
            if (SCNPData.OptionFlag3)
            {
                if (mode == 1 || mode == 3)
                {
                    parameters.HasSlabBothSide = Get_Param_bool_Symbol(set.HasSlabBothSide, symbol);
                    parameters.HasSlabOneSide = Get_Param_bool_Symbol(set.HasSlabOneSide, symbol);
                }
                parameters.EdgeType = Get_Param_String_Symbol(set.EdgeType, symbol, ref none);
                parameters.JointFugo = Get_Param_String_Symbol(set.JointFugo, symbol, ref none);
                parameters.ShigFugo = Get_Param_String_Symbol(set.ShigFugo, symbol, ref none);
                parameters.EdgeTypes = Get_Param_String_Symbol(set.EdgeTypes, symbol, ref none);
                parameters.JointFugos = Get_Param_String_Symbol(set.JointFugos, symbol, ref none);
                parameters.EdgeTypee = Get_Param_String_Symbol(set.EdgeTypee, symbol, ref none);
                parameters.JointFugoe = Get_Param_String_Symbol(set.JointFugoe, symbol, ref none);
                parameters.ShigFugos = Get_Param_String_Symbol(set.ShigFugos, symbol, ref none);
                parameters.ShigFugoe = Get_Param_String_Symbol(set.ShigFugoe, symbol, ref none);

                parameters.Ljs = Get_Param_Double_Symbol(set.Ljs, symbol);
                parameters.Lje = Get_Param_Double_Symbol(set.Lje, symbol);

                parameters.hs = Get_Param_Double_Symbol(set.hs, symbol);
                // When hs does not exist on the symbol, the value just read is replaced by
                // double.MinValue. A missing parameter can then be told apart from a real zero;
                // the lookup above still runs first in both cases.
                if (!Exist_Param(set.hs, symbol))
                {
                    parameters.hs = double.MinValue;
                }
            }
            // For SType codes, D and b are copied to all three positions. In mode 2, D and b were
            // not read in this call, so the positions receive whatever the record held on entry.
            if (SType)
            {
                parameters.LD = parameters.D;
                parameters.CD = parameters.D;
                parameters.RD = parameters.D;
                parameters.Lb = parameters.b;
                parameters.Cb = parameters.b;
                parameters.Rb = parameters.b;
            }
            else
            {
                // For every other code the top-level D and b come from the center, for example CD
                // = 600 gives D = 600. In mode 2 CD and Cb were not read here either, so their
                // entry values are used.
                parameters.D = parameters.CD;
                parameters.b = parameters.Cb;
            }
            // For RC codes every section field is cleared: numbers to 0 and strings to "". Shape
            // does not stay "" because the last line of the method sets it.
            if (JudgeType.IsRC_Girder(type))
            {
                parameters.R = 0;
                parameters.Kt = 0;
                parameters.A = 0;
                parameters.B = 0;
                parameters.t1 = 0;
                parameters.t2 = 0;
                parameters.SKind = "";
                parameters.Shape = "";
                parameters.LA = 0;
                parameters.LB = 0;
                parameters.Lt1 = 0;
                parameters.Lt2 = 0;
                parameters.LSKind = "";
                parameters.LShape = "";
                parameters.CA = 0;
                parameters.CB = 0;
                parameters.Ct1 = 0;
                parameters.Ct2 = 0;
                parameters.CSKind = "";
                parameters.CShape = "";
                parameters.RA = 0;
                parameters.RB = 0;
                parameters.Rt1 = 0;
                parameters.Rt2 = 0;
                parameters.RSKind = "";
                parameters.RShape = "";
            }
            else
            {
                // This runs only when the code is not RC; the inner switch and the JudgeType
                // checks decide what happens for each code.
                switch (type)
                {
                    case 310:
                    case 312:
                    case 313:
                    case 314:
                    case 315:
                    case 316:
                    case 317:
                    case 460:
                    case 401:
                        // For this set of codes, an empty top-level SKind or Shape is first filled
                        // from the center value and then copied to L, C and R. For example SKind
                        // "" with CSKind "X" leaves SKind, LSKind, CSKind and RSKind all "X". A
                        // non-empty top-level value overrides the center.
                        if (parameters.SKind == "")
                        {
                            parameters.SKind = parameters.CSKind;
                        }
                        if (parameters.Shape == "")
                        {
                            parameters.Shape = parameters.CShape;
                        }
                        parameters.LA = parameters.A;
                        parameters.LB = parameters.B;
                        parameters.Lt1 = parameters.t1;
                        parameters.Lt2 = parameters.t2;
                        parameters.LSKind = parameters.SKind;
                        parameters.LShape = parameters.Shape;
                        parameters.CA = parameters.A;
                        parameters.CB = parameters.B;
                        parameters.Ct1 = parameters.t1;
                        parameters.Ct2 = parameters.t2;
                        parameters.CSKind = parameters.SKind;
                        parameters.CShape = parameters.Shape;
                        parameters.RA = parameters.A;
                        parameters.RB = parameters.B;
                        parameters.Rt1 = parameters.t1;
                        parameters.Rt2 = parameters.t2;
                        parameters.RSKind = parameters.SKind;
                        parameters.RShape = parameters.Shape;
                        // Only codes 310 and 312 to 317 clear the positional D and b values; 460
                        // and 401 keep the LD to Rb values set above.
                        switch (type)
                        {
                            case 310:
                            case 312:
                            case 313:
                            case 314:
                            case 315:
                            case 316:
                            case 317:
                                parameters.LD = 0;
                                parameters.CD = 0;
                                parameters.RD = 0;
                                parameters.Lb = 0;
                                parameters.Cb = 0;
                                parameters.Rb = 0;
                                break;
                        }
                        if (JudgeType.IsS_Girder(type))
                        {
                            parameters.SKind = parameters.CSKind;
                        }
                        break;
                    // Code 311 works the other way round: the top-level section fields are taken
                    // from the C fields, and the L and R fields are left as they are.
                    case 311:
                        parameters.A = parameters.CA;
                        parameters.B = parameters.CB;
                        parameters.t1 = parameters.Ct1;
                        parameters.t2 = parameters.Ct2;
                        parameters.SKind = parameters.CSKind;
                        parameters.Shape = parameters.CShape;
                        break;
                    default:
                        // All other non-RC codes change only SKind: cantilever S or SRC codes take
                        // it from the L position, and the rest leave every field as set above.
                        if (JudgeType.IsS_Girder_Canti(type) || JudgeType.IsSRC_Girder_Canti(type))
                        {
                            parameters.SKind = parameters.LSKind;
                        }
                        break;
                }
            }
            // Shape is "H" on return whatever branch ran above, even for RC codes where it was
            // just cleared. LShape, CShape and RShape keep the values assigned earlier.
            parameters.Shape = "H";
        }
    }
}
