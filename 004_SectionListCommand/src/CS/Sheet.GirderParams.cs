/*
 * Fills a girder parameter struct, passed by ref, from the type parameters of one Revit family
 * symbol, looking each value up by the name held in the settings struct. The mode argument picks
 * which groups are read: 1 and 3 read the concrete and rebar groups, 2 and 3 the steel-shape
 * groups, so 3 reads both. The type code then decides how the overall, left, centre and right
 * section values are copied into one another or cleared. Types 601 to 700 stop early after
 * mirroring the overall steel values into all three regions. Option flags on SCNPData and the
 * program version add further reads and corrections.
 */
using System.Collections.Generic;
using Autodesk.Revit.DB;
using static SectionListCommand.Common;

namespace SectionListCommand.CS;

internal partial class Sheet
{
    /// <summary>
    /// The struct is updated in place, so fields outside the chosen mode's groups keep the caller's
    /// values unless the type-based tidy at the end overwrites them. Any mode other than 1, 2 or 3
    /// reads only the mark, plus Bikou when OptionFlag3 is set.
    /// </summary>
    internal static void Get_Params_Gir(Document doc, ref FamilyParamerterStruct_Gir parameters, FamilySettingStruct_Common_Gir set, FamilySymbol symbol, int type, int mode)
    {
        // 符号
        bool dum = false;
        // The mark is read for every mode and type, and its parameter name comes from the shared
        // FamilySetting_Common, not from set.
        parameters.Fugo = Get_Param_String_Symbol(FamilySetting_Common.Fugo, symbol, ref dum);

        // 断面
        if (mode is 1 or 3)
        {
            // For non-SRC types these overall values are later replaced by the centre values when
            // those are positive. For SRC types they are instead pushed into all three regions.
            parameters.D = Get_Param_Double_Symbol(set.D, symbol);
            parameters.b = Get_Param_Double_Symbol(set.b, symbol);
        }
        if (mode is 2 or 3)
        {
            // These overall steel values are the source for the region copies in the 601 to 700
            // branch and in the branch for types 310, 312 to 317 and 401.
            parameters.R = Get_Param_Double_Symbol(set.R, symbol);
            parameters.Kt = Get_Param_Double_Symbol(set.Kt, symbol);
            parameters.A = Get_Param_Double_Symbol(set.A, symbol);
            parameters.B = Get_Param_Double_Symbol(set.B, symbol);
            parameters.t1 = Get_Param_Double_Symbol(set.t1, symbol);
            parameters.t2 = Get_Param_Double_Symbol(set.t2, symbol);
            // Shape and SKind are compared with the empty string further down to decide whether
            // the centre values should fill them in.
            parameters.Shape = Get_Param_String_Symbol(set.Shape, symbol, ref dum);
            parameters.SKind = Get_Param_String_Symbol(set.SKind, symbol, ref dum);
        }

        // 両端部
        if (type is >= 601 and <= 700)
        {
            // Centre, left and right all receive the overall steel dimensions, shape and kind, so
            // every region reports the same section. With mode 1 the overall values were not read
            // in this call, and the copies take whatever the struct already held.
            parameters.CA = parameters.A;
            parameters.CB = parameters.B;
            parameters.Ct1 = parameters.t1;
            parameters.Ct2 = parameters.t2;
            parameters.CShape = parameters.Shape;
            parameters.CSKind = parameters.SKind;

            parameters.LA = parameters.A;
            parameters.LB = parameters.B;
            parameters.Lt1 = parameters.t1;
            parameters.Lt2 = parameters.t2;
            parameters.LShape = parameters.Shape;
            parameters.LSKind = parameters.SKind;

            parameters.RA = parameters.A;
            parameters.RB = parameters.B;
            parameters.Rt1 = parameters.t1;
            parameters.Rt2 = parameters.t2;
            parameters.RShape = parameters.Shape;
            parameters.RSKind = parameters.SKind;
            // Returning here skips the per-region reads, every option flag block and the section
            // tidy, so none of them apply to types 601 to 700.
            return;
        }
        else
        {
            // 鉄筋
            if (mode is 1 or 3)
            {
                // 左端部
                parameters.LD = Get_Param_Double_Symbol(set.LD, symbol);
                // The left-end rebar group holds depth and width, and for both the _F and _H sets
                // a top and a bottom main bar size with three layer counts each. It also holds the
                // STP size, count, pitch and mark and the two Hara values. The centre and right
                // groups repeat the same layout with C and R prefixes.
                parameters.Lb = Get_Param_Double_Symbol(set.Lb, symbol);
                parameters.LTMainKei_F = Get_Param_String_Symbol(set.LTMainKei_F, symbol, ref dum);
                parameters.LTMain1Num_F = Get_Param_Integer_Symbol(set.LTMain1Num_F, symbol);
                parameters.LTMain2Num_F = Get_Param_Integer_Symbol(set.LTMain2Num_F, symbol);
                parameters.LTMain3Num_F = Get_Param_Integer_Symbol(set.LTMain3Num_F, symbol);
                parameters.LBMainKei_F = Get_Param_String_Symbol(set.LBMainKei_F, symbol, ref dum);
                parameters.LBMain1Num_F = Get_Param_Integer_Symbol(set.LBMain1Num_F, symbol);
                parameters.LBMain2Num_F = Get_Param_Integer_Symbol(set.LBMain2Num_F, symbol);
                parameters.LBMain3Num_F = Get_Param_Integer_Symbol(set.LBMain3Num_F, symbol);
                parameters.LTMainKei_H = Get_Param_String_Symbol(set.LTMainKei_H, symbol, ref dum);
                parameters.LTMain1Num_H = Get_Param_Integer_Symbol(set.LTMain1Num_H, symbol);
                parameters.LTMain2Num_H = Get_Param_Integer_Symbol(set.LTMain2Num_H, symbol);
                parameters.LTMain3Num_H = Get_Param_Integer_Symbol(set.LTMain3Num_H, symbol);
                parameters.LBMainKei_H = Get_Param_String_Symbol(set.LBMainKei_H, symbol, ref dum);
                parameters.LBMain1Num_H = Get_Param_Integer_Symbol(set.LBMain1Num_H, symbol);
                parameters.LBMain2Num_H = Get_Param_Integer_Symbol(set.LBMain2Num_H, symbol);
                parameters.LBMain3Num_H = Get_Param_Integer_Symbol(set.LBMain3Num_H, symbol);
                parameters.LSTPKei = Get_Param_String_Symbol(set.LSTPKei, symbol, ref dum);
                parameters.LSTPNum = Get_Param_Integer_Symbol(set.LSTPNum, symbol);
                parameters.LSTPPich = Get_Param_Double_Symbol(set.LSTPPich, symbol);
                parameters.LSTPKIGO = Get_Param_String_Symbol(set.LSTPKIGO, symbol, ref dum);
                parameters.LHaraKei = Get_Param_Integer_Symbol(set.LHaraKei, symbol);
                parameters.LHaraNum = Get_Param_Integer_Symbol(set.LHaraNum, symbol);

                // 左端部:(合計)
                parameters.LTMainNum_F = parameters.LTMain1Num_F + parameters.LTMain2Num_F + parameters.LTMain3Num_F;
                // Each total is the plain sum of the three layer counts read just above. For
                // example, layers of 4, 2 and 0 give 6. Each total must be computed after its
                // layers are read.
                parameters.LBMainNum_F = parameters.LBMain1Num_F + parameters.LBMain2Num_F + parameters.LBMain3Num_F;
                parameters.LTMainNum_H = parameters.LTMain1Num_H + parameters.LTMain2Num_H + parameters.LTMain3Num_H;
                parameters.LBMainNum_H = parameters.LBMain1Num_H + parameters.LBMain2Num_H + parameters.LBMain3Num_H;

                // 鉄筋種別
                parameters.MainRebarKind_2nd = Get_Param_String_Symbol(set.MainKind_2nd, symbol, ref dum);
                // The rebar kinds are read once per call, not once per region like the values
                // around them.
                parameters.MainRebarKind = Get_Param_String_Symbol(set.MainKind, symbol, ref dum);
                parameters.STPRebarKind = Get_Param_String_Symbol(set.STPKind, symbol, ref dum);
            }

            // 形鋼
            if (mode is 2 or 3)
            {
                // The steel reads alternate with the rebar reads region by region. Each group
                // writes only its own fields, so the order between groups does not change the
                // result.
                parameters.LA = Get_Param_Double_Symbol(set.LA, symbol);
                parameters.LB = Get_Param_Double_Symbol(set.LB, symbol);
                parameters.Lt1 = Get_Param_Double_Symbol(set.Lt1, symbol);
                parameters.Lt2 = Get_Param_Double_Symbol(set.Lt2, symbol);
                parameters.LShape = Get_Param_String_Symbol(set.LShape, symbol, ref dum);
                parameters.LSKind = Get_Param_String_Symbol(set.LSKind, symbol, ref dum);
            }

            // 鉄筋
            if (mode is 1 or 3)
            {
                // 中央部
                parameters.CD = Get_Param_Double_Symbol(set.CD, symbol);
                parameters.Cb = Get_Param_Double_Symbol(set.Cb, symbol);
                // The centre rebar group mirrors the left-end group field for field, with C in
                // place of L.
                parameters.CTMainKei_F = Get_Param_String_Symbol(set.CTMainKei_F, symbol, ref dum);
                parameters.CTMain1Num_F = Get_Param_Integer_Symbol(set.CTMain1Num_F, symbol);
                parameters.CTMain2Num_F = Get_Param_Integer_Symbol(set.CTMain2Num_F, symbol);
                parameters.CTMain3Num_F = Get_Param_Integer_Symbol(set.CTMain3Num_F, symbol);
                parameters.CBMainKei_F = Get_Param_String_Symbol(set.CBMainKei_F, symbol, ref dum);
                parameters.CBMain1Num_F = Get_Param_Integer_Symbol(set.CBMain1Num_F, symbol);
                parameters.CBMain2Num_F = Get_Param_Integer_Symbol(set.CBMain2Num_F, symbol);
                parameters.CBMain3Num_F = Get_Param_Integer_Symbol(set.CBMain3Num_F, symbol);
                parameters.CTMainKei_H = Get_Param_String_Symbol(set.CTMainKei_H, symbol, ref dum);
                parameters.CTMain1Num_H = Get_Param_Integer_Symbol(set.CTMain1Num_H, symbol);
                parameters.CTMain2Num_H = Get_Param_Integer_Symbol(set.CTMain2Num_H, symbol);
                parameters.CTMain3Num_H = Get_Param_Integer_Symbol(set.CTMain3Num_H, symbol);
                parameters.CBMainKei_H = Get_Param_String_Symbol(set.CBMainKei_H, symbol, ref dum);
                parameters.CBMain1Num_H = Get_Param_Integer_Symbol(set.CBMain1Num_H, symbol);
                parameters.CBMain2Num_H = Get_Param_Integer_Symbol(set.CBMain2Num_H, symbol);
                parameters.CBMain3Num_H = Get_Param_Integer_Symbol(set.CBMain3Num_H, symbol);
                parameters.CSTPKei = Get_Param_String_Symbol(set.CSTPKei, symbol, ref dum);
                parameters.CSTPNum = Get_Param_Integer_Symbol(set.CSTPNum, symbol);
                parameters.CSTPPich = Get_Param_Double_Symbol(set.CSTPPich, symbol);
                parameters.CSTPKIGO = Get_Param_String_Symbol(set.CSTPKIGO, symbol, ref dum);
                parameters.CHaraKei = Get_Param_Integer_Symbol(set.CHaraKei, symbol);
                parameters.CHaraNum = Get_Param_Integer_Symbol(set.CHaraNum, symbol);

                // 中央部:(合計)
                parameters.CTMainNum_F = parameters.CTMain1Num_F + parameters.CTMain2Num_F + parameters.CTMain3Num_F;
                // These centre totals follow the same three-layer sum as the left end.
                parameters.CBMainNum_F = parameters.CBMain1Num_F + parameters.CBMain2Num_F + parameters.CBMain3Num_F;
                parameters.CTMainNum_H = parameters.CTMain1Num_H + parameters.CTMain2Num_H + parameters.CTMain3Num_H;
                parameters.CBMainNum_H = parameters.CBMain1Num_H + parameters.CBMain2Num_H + parameters.CBMain3Num_H;
            }

            // 形鋼
            if (mode is 2 or 3)
            {
                // CSKind and CShape read here feed the overall kind fallback under OptionFlag3.
                // They also feed the fill-in for types 310, 312 to 317 and 401, and type 311
                // copies them back into the overall fields.
                parameters.CA = Get_Param_Double_Symbol(set.CA, symbol);
                parameters.CB = Get_Param_Double_Symbol(set.CB, symbol);
                parameters.Ct1 = Get_Param_Double_Symbol(set.Ct1, symbol);
                parameters.Ct2 = Get_Param_Double_Symbol(set.Ct2, symbol);
                parameters.CShape = Get_Param_String_Symbol(set.CShape, symbol, ref dum);
                parameters.CSKind = Get_Param_String_Symbol(set.CSKind, symbol, ref dum);
            }

            // 鉄筋
            if (mode is 1 or 3)
            {
                // 右端部
                parameters.RD = Get_Param_Double_Symbol(set.RD, symbol);
                parameters.Rb = Get_Param_Double_Symbol(set.Rb, symbol);
                // The right-end rebar group repeats the left-end layout with R in place of L.
                parameters.RTMainKei_F = Get_Param_String_Symbol(set.RTMainKei_F, symbol, ref dum);
                parameters.RTMain1Num_F = Get_Param_Integer_Symbol(set.RTMain1Num_F, symbol);
                parameters.RTMain2Num_F = Get_Param_Integer_Symbol(set.RTMain2Num_F, symbol);
                parameters.RTMain3Num_F = Get_Param_Integer_Symbol(set.RTMain3Num_F, symbol);
                parameters.RBMainKei_F = Get_Param_String_Symbol(set.RBMainKei_F, symbol, ref dum);
                parameters.RBMain1Num_F = Get_Param_Integer_Symbol(set.RBMain1Num_F, symbol);
                parameters.RBMain2Num_F = Get_Param_Integer_Symbol(set.RBMain2Num_F, symbol);
                parameters.RBMain3Num_F = Get_Param_Integer_Symbol(set.RBMain3Num_F, symbol);
                parameters.RTMainKei_H = Get_Param_String_Symbol(set.RTMainKei_H, symbol, ref dum);
                parameters.RTMain1Num_H = Get_Param_Integer_Symbol(set.RTMain1Num_H, symbol);
                parameters.RTMain2Num_H = Get_Param_Integer_Symbol(set.RTMain2Num_H, symbol);
                parameters.RTMain3Num_H = Get_Param_Integer_Symbol(set.RTMain3Num_H, symbol);
                parameters.RBMainKei_H = Get_Param_String_Symbol(set.RBMainKei_H, symbol, ref dum);
                parameters.RBMain1Num_H = Get_Param_Integer_Symbol(set.RBMain1Num_H, symbol);
                parameters.RBMain2Num_H = Get_Param_Integer_Symbol(set.RBMain2Num_H, symbol);
                parameters.RBMain3Num_H = Get_Param_Integer_Symbol(set.RBMain3Num_H, symbol);
                parameters.RSTPKei = Get_Param_String_Symbol(set.RSTPKei, symbol, ref dum);
                parameters.RSTPNum = Get_Param_Integer_Symbol(set.RSTPNum, symbol);
                parameters.RSTPPich = Get_Param_Double_Symbol(set.RSTPPich, symbol);
                parameters.RSTPKIGO = Get_Param_String_Symbol(set.RSTPKIGO, symbol, ref dum);
                parameters.RHaraKei = Get_Param_Integer_Symbol(set.RHaraKei, symbol);
                parameters.RHaraNum = Get_Param_Integer_Symbol(set.RHaraNum, symbol);

                // 右端部:(合計)
                parameters.RTMainNum_F = parameters.RTMain1Num_F + parameters.RTMain2Num_F + parameters.RTMain3Num_F;
                // These right-end totals use the same three-layer sum as the other regions.
                parameters.RBMainNum_F = parameters.RBMain1Num_F + parameters.RBMain2Num_F + parameters.RBMain3Num_F;
                parameters.RTMainNum_H = parameters.RTMain1Num_H + parameters.RTMain2Num_H + parameters.RTMain3Num_H;
                parameters.RBMainNum_H = parameters.RBMain1Num_H + parameters.RBMain2Num_H + parameters.RBMain3Num_H;
            }

            // 形鋼
            if (mode is 2 or 3)
            {
                // The right steel values stay as read unless the type-based tidy below overwrites
                // them.
                parameters.RA = Get_Param_Double_Symbol(set.RA, symbol);
                parameters.RB = Get_Param_Double_Symbol(set.RB, symbol);
                parameters.Rt1 = Get_Param_Double_Symbol(set.Rt1, symbol);
                parameters.Rt2 = Get_Param_Double_Symbol(set.Rt2, symbol);
                parameters.RShape = Get_Param_String_Symbol(set.RShape, symbol, ref dum);
                parameters.RSKind = Get_Param_String_Symbol(set.RSKind, symbol, ref dum);
            }

            // Ver.24.3未満で多段の取扱オプション「肋筋本数を2倍にして入力する」を使用していた場合の補正
            if (mode == 1 || mode == 3)
            {
                // The web-bar counts are halved, using integer division, only when the version is
                // below 24.3 and OptionFlag3 is set. An odd count loses its remainder, so 5
                // becomes 2. The halving runs once per call and must not be repeated on the same
                // struct.
                if ((ProgramVersion.Major < 24 || ProgramVersion.Major == 24 && ProgramVersion.Minor < 3) && SCNPData.OptionFlag3)
                {
                    parameters.LHaraNum /= 2;
                    parameters.CHaraNum /= 2;
                    parameters.RHaraNum /= 2;
                }
            }
        }

        // オプション
        var isSRC = type == 301 || JudgeType.IsSRC_Girder(type);
        // The parameter names in this block are fixed strings written here, not settings taken
        // from set.
        if (SCNPData.OptionFlag2)   // 画面上での肋筋タイプ と 継手符号 の複数指定
        {
            // One list is reused for every lookup and cleared before each, so names from an
            // earlier lookup never reach a later one.
            List<string> fnameList = new();
            if (mode is 1 or 3)
            {
                // 肋筋タイプ
                fnameList.Clear();
                // The left and right lookups each pass two alternative names for the same value,
                // while the centre lookups pass one. Which name wins is decided inside the list
                // overload of Get_Param_String_Symbol.
                fnameList.Add("始端 肋筋タイプ");
                fnameList.Add("元端 肋筋タイプ");
                parameters.LStirrupType1 = Get_Param_String_Symbol(fnameList, symbol, ref dum);
                fnameList.Clear();
                fnameList.Add("始端 副肋筋タイプ");
                fnameList.Add("元端 副肋筋タイプ");
                parameters.LStirrupType2 = Get_Param_String_Symbol(fnameList, symbol, ref dum);
                fnameList.Clear();
                fnameList.Add("中央 肋筋タイプ");
                parameters.CStirrupType1 = Get_Param_String_Symbol(fnameList, symbol, ref dum);
                fnameList.Clear();
                fnameList.Add("中央 副肋筋タイプ");
                parameters.CStirrupType2 = Get_Param_String_Symbol(fnameList, symbol, ref dum);
                fnameList.Clear();
                fnameList.Add("終端 肋筋タイプ");
                fnameList.Add("先端 肋筋タイプ");
                parameters.RStirrupType1 = Get_Param_String_Symbol(fnameList, symbol, ref dum);
                fnameList.Clear();
                fnameList.Add("終端 副肋筋タイプ");
                fnameList.Add("先端 副肋筋タイプ");
                parameters.RStirrupType2 = Get_Param_String_Symbol(fnameList, symbol, ref dum);
            }
            if (mode is 2 or 3)
            {
                // 継手符号
                fnameList.Clear();
                // The joint mark is read only for modes 2 and 3, using a single fixed name.
                fnameList.Add("継手符号");
                parameters.JointName = Get_Param_String_Symbol(fnameList, symbol, ref dum);
            }
        }
        // The web-count halving above also depends on OptionFlag3. Under an older version with
        // mode 1 or 3, both that correction and these reads apply in the same call.
        if (SCNPData.OptionFlag3) // Original Data Set
        {
            if (mode is 1 or 3)
            {
                // The two slab flags are read as separate booleans, and nothing here checks them
                // against each other.
                parameters.HasSlabBothSide = Get_Param_bool_Symbol(set.HasSlabBothSide, symbol);
                parameters.HasSlabOneSide = Get_Param_bool_Symbol(set.HasSlabOneSide, symbol);
                parameters.hs = Get_Param_Double_Symbol(set.hs, symbol);
                // hs is read first, then replaced with double.MinValue when the parameter does not
                // exist on the symbol. Later code can then tell a missing hs from any real value,
                // including zero.
                if (!Exist_Param(set.hs, symbol))
                {
                    parameters.hs = double.MinValue;
                }
                // The four cut-off lengths, start and end, top and bottom, are stored as read,
                // with no existence check like the one on hs.
                parameters.CutOffLength_Start_Top       = Get_Param_Double_Symbol(set.CutOffLength_Start_Top, symbol);
                parameters.CutOffLength_Start_Bottom    = Get_Param_Double_Symbol(set.CutOffLength_Start_Bottom, symbol);
                parameters.CutOffLength_End_Top         = Get_Param_Double_Symbol(set.CutOffLength_End_Top, symbol);
                parameters.CutOffLength_End_Bottom      = Get_Param_Double_Symbol(set.CutOffLength_End_Bottom, symbol);
            }
            if (mode is 2 or 3)
            {
                // The start and end variants of the edge type, joint mark and ShigFugo are read
                // alongside the unsuffixed ones. Nothing here derives one from another.
                parameters.ShigFugo = Get_Param_String_Symbol(set.ShigFugo, symbol, ref dum);
                parameters.EdgeType = Get_Param_String_Symbol(set.EdgeType, symbol, ref dum);
                parameters.JointFugo = Get_Param_String_Symbol(set.JointFugo, symbol, ref dum);
                parameters.EdgeTypes = Get_Param_String_Symbol(set.EdgeTypes, symbol, ref dum);
                parameters.JointFugos = Get_Param_String_Symbol(set.JointFugos, symbol, ref dum);
                parameters.EdgeTypee = Get_Param_String_Symbol(set.EdgeTypee, symbol, ref dum);
                parameters.JointFugoe = Get_Param_String_Symbol(set.JointFugoe, symbol, ref dum);
                parameters.ShigFugos = Get_Param_String_Symbol(set.ShigFugos, symbol, ref dum);
                parameters.ShigFugoe = Get_Param_String_Symbol(set.ShigFugoe, symbol, ref dum);
                // The steel dimensions for the start (s) and end (e) sides are read independently
                // of the per-region A, B, t1 and t2 values.
                parameters.Ljs = Get_Param_Double_Symbol(set.Ljs, symbol);
                parameters.Lje = Get_Param_Double_Symbol(set.Lje, symbol);
                parameters.Hssw = Get_Param_Double_Symbol(set.Hssw, symbol);
                parameters.Bssw = Get_Param_Double_Symbol(set.Bssw, symbol);
                parameters.twssw = Get_Param_Double_Symbol(set.twssw, symbol);
                parameters.tfssw = Get_Param_Double_Symbol(set.tfssw, symbol);
                parameters.rssw = Get_Param_Double_Symbol(set.rssw, symbol);
                parameters.Hesw = Get_Param_Double_Symbol(set.Hesw, symbol);
                parameters.Besw = Get_Param_Double_Symbol(set.Besw, symbol);
                parameters.twesw = Get_Param_Double_Symbol(set.twesw, symbol);
                parameters.tfesw = Get_Param_Double_Symbol(set.tfesw, symbol);
                parameters.resw = Get_Param_Double_Symbol(set.resw, symbol);
                // Material kinds are read separately for web and flange in each of the S, C and E
                // positions.
                parameters.MatKind_Web_S = Get_Param_String_Symbol(set.MatKind_Web_S, symbol, ref dum);
                parameters.MatKind_Flange_S = Get_Param_String_Symbol(set.MatKind_Flange_S, symbol, ref dum);
                parameters.MatKind_Web_C = Get_Param_String_Symbol(set.MatKind_Web_C, symbol, ref dum);
                parameters.MatKind_Flange_C = Get_Param_String_Symbol(set.MatKind_Flange_C, symbol, ref dum);
                parameters.MatKind_Web_E = Get_Param_String_Symbol(set.MatKind_Web_E, symbol, ref dum);
                parameters.MatKind_Flange_E = Get_Param_String_Symbol(set.MatKind_Flange_E, symbol, ref dum);
                parameters.StiffenerFugos = Get_Param_String_Symbol(set.StiffenerFugos, symbol, ref dum);
                parameters.StiffenerLsts = Get_Param_Double_Symbol(set.StiffenerLsts, symbol);
                parameters.StiffenerFugoe = Get_Param_String_Symbol(set.StiffenerFugoe, symbol, ref dum);
                parameters.StiffenerLste = Get_Param_Double_Symbol(set.StiffenerLste, symbol);
                // LR, CR and RR are read only under OptionFlag3 with mode 2 or 3. They are
                // separate from the overall R read in the section block.
                parameters.LR = Get_Param_Double_Symbol(set.LR, symbol);
                parameters.CR = Get_Param_Double_Symbol(set.CR, symbol);
                parameters.RR = Get_Param_Double_Symbol(set.RR, symbol);
                // The *SteelShape fields read the same parameters as the region shapes. The RC
                // clearing below blanks LShape, CShape and RShape but not these, so these keep the
                // read values.
                parameters.LSteelShape = Get_Param_String_Symbol(set.LShape, symbol, ref dum);
                // This second read of the same parameter name overwrites the value from the
                // per-region steel read above.
                parameters.LShape = Get_Param_String_Symbol(set.LShape, symbol, ref dum);
                parameters.CSteelShape = Get_Param_String_Symbol(set.CShape, symbol, ref dum);
                parameters.CShape = Get_Param_String_Symbol(set.CShape, symbol, ref dum);
                parameters.RSteelShape = Get_Param_String_Symbol(set.RShape, symbol, ref dum);
                parameters.RShape = Get_Param_String_Symbol(set.RShape, symbol, ref dum);
                // Cutoff is read as a boolean, unlike the four cut-off lengths above.
                parameters.Cutoff = Get_Param_bool_Symbol(set.Cutoff, symbol);
                // When the overall kind is empty or holds the placeholder text "ここには入力しない", it
                // falls back to the centre kind. This happens only if the centre kind is
                // non-empty, so otherwise the placeholder stays.
                if (parameters.SKind == "" || parameters.SKind == "ここには入力しない")
                {
                    if (parameters.CSKind != "")
                    {
                        parameters.SKind = parameters.CSKind;
                    }
                }
            }
            // Bikou is appended, not assigned, and this runs for every mode under OptionFlag3.
            // Calling the method twice on one struct repeats the text, and a null read
            // concatenates as empty in C#.
            parameters.Bikou += Get_Param_String_Symbol(set.Bikou, symbol, ref dum);
        }
        if (SCNPData.OptionFlag4)  // 端部と中央部より断面を指定可能
        {
            if (mode is 1 or 3)
            {
                // Sy and Sz are read only when OptionFlag4 is set and the mode includes the rebar
                // groups.
                parameters.Sy = Get_Param_Double_Symbol(set.Sy, symbol);
                parameters.Sz = Get_Param_Double_Symbol(set.Sz, symbol);
            }
        }

        // 断面整理
        if (isSRC)
        {
            //SRC梁図
            if (parameters.D > 0)
            {
                // For SRC types a positive overall depth overrides every region depth. For
                // example, D 900 with LD 850 gives LD, CD and RD all 900. A zero or negative D
                // leaves the region depths as read.
                parameters.LD = parameters.D;
                parameters.CD = parameters.D;
                parameters.RD = parameters.D;
            }
            if (parameters.b > 0)
            {
                // Width follows the same rule: a positive b replaces Lb, Cb and Rb, and otherwise
                // they stay as read.
                parameters.Lb = parameters.b;
                parameters.Cb = parameters.b;
                parameters.Rb = parameters.b;
            }
        }
        else
        {
            // 片持梁図以外
            if (parameters.CD > 0)
            {
                // For all other types the direction reverses, and a positive centre value becomes
                // the overall one. For example, CD 700 sets D to 700, while the left and right
                // values are not consulted.
                parameters.D = parameters.CD;
            }
            if (parameters.Cb > 0)
            {
                parameters.b = parameters.Cb;
            }
        }
        // This check runs after the SRC or non-SRC depth handling, so an RC girder keeps its
        // concrete dimensions. Every overall and region steel field is then cleared to zero or
        // empty, whatever the family held.
        if (JudgeType.IsRC_Girder(type))
        {
            //RC梁図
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
        else if (type is 310 or 312 or 313 or 314 or 315 or 316 or 317 or 401)
        {
            {
                // Types 310, 312 to 317 and 401 report one steel section. An empty overall kind or
                // shape is filled from the centre, and the overall values are then copied into
                // every region.
                if (parameters.SKind == "")
                {
                    parameters.SKind = parameters.CSKind;
                }
                if (parameters.Shape == "")
                {
                    parameters.Shape = parameters.CShape;
                }
                // The copy must come after the fill-in. Reversing them would give the regions an
                // empty kind whenever only the centre kind was set.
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
            }
            if (type is 310 or 312 or 313 or 314 or 315 or 316 or 317)
            {
                //Gパターン図形
                parameters.LD = 0;
                parameters.CD = 0;
                parameters.RD = 0;
                parameters.Lb = 0;
                parameters.Cb = 0;
                parameters.Rb = 0;
            }
            if (JudgeType.IsS_Girder(type))
            {
                //Ss梁図、Sd梁図
                parameters.SKind = parameters.CSKind;
            }
        }
        else if (type == 311)
        {
            // Type 311 goes the other way and takes the overall steel values from the centre
            // region. The left and right values stay as read.
            parameters.A = parameters.CA;
            parameters.B = parameters.CB;
            parameters.t1 = parameters.Ct1;
            parameters.t2 = parameters.Ct2;
            parameters.SKind = parameters.CSKind;
            parameters.Shape = parameters.CShape;
        }
        else if (JudgeType.IsS_Girder_Canti(type) || JudgeType.IsSRC_Girder_Canti(type))
        {
            //Ss片持梁図、SRC片持梁図
            parameters.SKind = parameters.LSKind;
        }
    }
}
