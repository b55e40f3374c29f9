/*
 * Declares plain data holders, nested in the partial class Common, that collect section-list
 * values as text: one set for girders and beams, one for girder family names, and one for slabs.
 * Each holder is a struct whose fields are all List<string>, and its Init method gives each field
 * a new empty list. Nothing here ties the list lengths together, so the code that fills them must
 * append to the related lists in step to keep one index meaning one row. Because these are
 * structs, a copy shares the same list objects, but calling Init on one copy rebinds only that
 * copy's fields.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using System.Collections.Generic;
using System.Windows.Forms;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// Girder settings, stored as many parallel text columns. A default instance, such as new
        /// FamilySettingStruct_Common_Gir() or an array element, has every field null, so Init must
        /// run before any Add, or the call throws NullReferenceException. Calling Init on an
        /// instance reached through a property getter or a readonly field acts on a temporary copy,
        /// and the caller's fields stay null.
        /// </summary>
        public struct FamilySettingStruct_Common_Gir
        {
            #region 鉄骨鉄筋コンクリート梁
            /// <summary>
            /// R and Kt have no L, C or R prefixed partner. A, B, t1, t2, Shape and SKind match,
            /// name for name, the LA, CA and RA sets below.
            /// </summary>
            public List<string> R;
            public List<string> Kt;
            public List<string> A;
            public List<string> B;
            public List<string> t1;
            public List<string> t2;
            public List<string> Shape;
            public List<string> SKind;
            /// <summary>
            /// The L-prefixed fields from here to LHoopStr, with the L-prefixed Hara pair and LR,
            /// have C and R prefixed partners with the same suffixes. A change to one position's
            /// fields usually needs the same change in the other two sets and in Init.
            /// </summary>
            public List<string> LA;
            public List<string> LB;
            public List<string> Lt1;
            public List<string> Lt2;
            public List<string> LShape;
            public List<string> LSKind;
            /// <summary>
            /// Same six-field pattern as the LA group, under the C prefix.
            /// </summary>
            public List<string> CA;
            public List<string> CB;
            public List<string> Ct1;
            public List<string> Ct2;
            public List<string> CShape;
            public List<string> CSKind;
            /// <summary>
            /// Same six-field pattern as the LA group, under the R prefix. RB here is a different
            /// list from RBMainKei_F and the other RB-prefixed bar fields further down.
            /// </summary>
            public List<string> RA;
            public List<string> RB;
            public List<string> Rt1;
            public List<string> Rt2;
            public List<string> RShape;
            public List<string> RSKind;
            /// <summary>
            /// D and b have no prefix. LD, Lb, CD, Cb, RD and Rb repeat the pair under each
            /// position prefix.
            /// </summary>
            public List<string> D;
            public List<string> b;
            public List<string> LD;
            public List<string> Lb;
            /// <summary>
            /// Bar lists for one position come as T (top) and B (bottom) groups. Each group has a
            /// Kei list and 1Num, 2Num and 3Num lists, and each of those has an _F and an _H copy.
            /// That makes 8 lists per group, 16 per prefix and 48 across L, C and R. Init allocates
            /// them in a different order, which makes no difference.
            /// </summary>
            public List<string> LTMainKei_F;
            public List<string> LTMainKei_H;
            public List<string> LTMain1Num_F;
            public List<string> LTMain2Num_F;
            public List<string> LTMain3Num_F;
            public List<string> LTMain1Num_H;
            public List<string> LTMain2Num_H;
            public List<string> LTMain3Num_H;
            /// <summary>
            /// Bottom counterpart of the LT group above, with the same eight-list _F/_H layout.
            /// </summary>
            public List<string> LBMainKei_F;
            public List<string> LBMainKei_H;
            public List<string> LBMain1Num_F;
            public List<string> LBMain2Num_F;
            public List<string> LBMain3Num_F;
            public List<string> LBMain1Num_H;
            public List<string> LBMain2Num_H;
            public List<string> LBMain3Num_H;
            /// <summary>
            /// Four STP lists (Kei, Num, Pich, KIGO) per position. CSTP and RSTP repeat them, so
            /// there are 12 lists in all.
            /// </summary>
            public List<string> LSTPKei;
            public List<string> LSTPNum;
            public List<string> LSTPPich;
            public List<string> LSTPKIGO;
            /// <summary>
            /// MainStr and HoopStr are separate text lists per position. Nothing in this struct
            /// builds them from the Kei and Num lists, so any link between them lives in the code
            /// that fills them.
            /// </summary>
            public List<string> LMainStr;
            public List<string> LHoopStr;
            /// <summary>
            /// C-prefixed repeat of the LD through LHoopStr block.
            /// </summary>
            public List<string> CD;
            public List<string> Cb;
            public List<string> CTMainKei_F;
            public List<string> CTMainKei_H;
            public List<string> CTMain1Num_F;
            public List<string> CTMain2Num_F;
            public List<string> CTMain3Num_F;
            public List<string> CTMain1Num_H;
            public List<string> CTMain2Num_H;
            public List<string> CTMain3Num_H;
            public List<string> CBMainKei_F;
            public List<string> CBMainKei_H;
            public List<string> CBMain1Num_F;
            public List<string> CBMain2Num_F;
            public List<string> CBMain3Num_F;
            public List<string> CBMain1Num_H;
            public List<string> CBMain2Num_H;
            public List<string> CBMain3Num_H;
            public List<string> CSTPKei;
            public List<string> CSTPNum;
            public List<string> CSTPPich;
            public List<string> CSTPKIGO;
            public List<string> CMainStr;
            public List<string> CHoopStr;
            /// <summary>
            /// R-prefixed repeat of the LD through LHoopStr block.
            /// </summary>
            public List<string> RD;
            public List<string> Rb;
            public List<string> RTMainKei_F;
            public List<string> RTMainKei_H;
            public List<string> RTMain1Num_F;
            public List<string> RTMain2Num_F;
            public List<string> RTMain3Num_F;
            public List<string> RTMain1Num_H;
            public List<string> RTMain2Num_H;
            public List<string> RTMain3Num_H;
            public List<string> RBMainKei_F;
            public List<string> RBMainKei_H;
            public List<string> RBMain1Num_F;
            public List<string> RBMain2Num_F;
            public List<string> RBMain3Num_F;
            public List<string> RBMain1Num_H;
            public List<string> RBMain2Num_H;
            public List<string> RBMain3Num_H;
            public List<string> RSTPKei;
            public List<string> RSTPNum;
            public List<string> RSTPPich;
            public List<string> RSTPKIGO;
            public List<string> RMainStr;
            public List<string> RHoopStr;
            /// <summary>
            /// Descriptive reinforcement text for the start, center and end of the member.
            /// EndStirrupStrings, the ninth list of this set, is declared further down beside
            /// Cutoff, but Init allocates it with the other eight.
            /// </summary>
            public List<string> StartTopReinforcementStrings;
            public List<string> StartBottomReinforcementStrings;
            public List<string> StartStirrupStrings;
            public List<string> CenterTopReinforcementStrings;
            public List<string> CenterBottomReinforcementStrings;
            public List<string> CenterStirrupStrings;
            public List<string> EndTopReinforcementStrings;
            public List<string> EndBottomReinforcementStrings;
            /// <summary>
            /// Num and Kei lists per position, in the same order as the L, C and R prefixes
            /// elsewhere.
            /// </summary>
            public List<string> LHaraNum;
            public List<string> LHaraKei;
            public List<string> CHaraNum;
            public List<string> CHaraKei;
            public List<string> RHaraNum;
            public List<string> RHaraKei;
            /// <summary>
            /// MainKind_2nd and MainKind are independent lists, and neither is derived from the
            /// other here.
            /// </summary>
            public List<string> MainKind_2nd;
            public List<string> MainKind;
            public List<string> STPKind;
            /// <summary>
            /// Sy and Sz are plain text columns. Any numeric meaning comes from whoever reads them.
            /// </summary>
            public List<string> Sy;
            public List<string> Sz;

            /// <summary>
            /// Cutoff is a single list with no position or top/bottom split. The four CutOffLength
            /// lists below give per-end, per-face values separately.
            /// </summary>
            public List<string> Cutoff;
            public List<string> EndStirrupStrings;

            /// <summary>
            /// The _S lists from here to RCDeLen_S are matched by the _E lists below, 15 each with
            /// the same base names. Init allocates both sets field for field.
            /// </summary>
            public List<string> BuzaiKind_S;
            public List<string> SHokyoGNum_S;
            public List<string> SHokyoNum_S;
            public List<string> SHokyoKei_S;
            public List<string> SHokyoKind_S;
            public List<string> RibAtu_S;
            public List<string> RibMKind_S;
            public List<string> ABoltNum_S;
            public List<string> ABoltKei_S;
            public List<string> ABoltMKind_S;
            public List<string> TeityakuNumU_S;
            public List<string> TeityakuNumD_S;
            public List<string> SJointType_S;
            public List<string> SJointMemo_S;
            public List<string> RCDeLen_S;

            /// <summary>
            /// End-side partner of the 15 _S lists above, in the same order.
            /// </summary>
            public List<string> BuzaiKind_E;
            public List<string> SHokyoGNum_E;
            public List<string> SHokyoNum_E;
            public List<string> SHokyoKei_E;
            public List<string> SHokyoKind_E;
            public List<string> RibAtu_E;
            public List<string> RibMKind_E;
            public List<string> ABoltNum_E;
            public List<string> ABoltKei_E;
            public List<string> ABoltMKind_E;
            public List<string> TeityakuNumU_E;
            public List<string> TeityakuNumD_E;
            public List<string> SJointType_E;
            public List<string> SJointMemo_E;
            public List<string> RCDeLen_E;

            /// <summary>
            /// These flags are stored as strings, not bools, so readers must compare text. An empty
            /// list means no rows were recorded, not false.
            /// </summary>
            public List<string> HasSlabBothSide;
            public List<string> HasSlabOneSide;

            /// <summary>
            /// hs has no position or end variant.
            /// </summary>
            public List<string> hs;

            /// <summary>
            /// One cut-off length list for each combination of member end (Start, End) and face
            /// (Top, Bottom), which gives four lists.
            /// </summary>
            public List<string> CutOffLength_Start_Top;
            public List<string> CutOffLength_Start_Bottom;
            public List<string> CutOffLength_End_Top;
            public List<string> CutOffLength_End_Bottom;
            #endregion

            #region ｻｲｽﾞ鉄骨梁
            /// <summary>
            /// ShigFugo, EdgeType and JointFugo have no s/e suffix and are kept apart from the
            /// suffixed lists. Setting only one kind leaves the other empty.
            /// </summary>
            public List<string> ShigFugo;
            //縁端部処理種別（始）
            public List<string> EdgeType;
            //継手記号（始）
            public List<string> JointFugo;
            /// <summary>
            /// EdgeTypes and JointFugos carry the s suffix used for the start end. Their e-suffixed
            /// partners follow.
            /// </summary>
            public List<string> EdgeTypes;
            public List<string> JointFugos;
            //縁端部処理種別（終）
            public List<string> EdgeTypee;
            //継手記号（終）
            public List<string> JointFugoe;
            //始端記号
            public List<string> ShigFugos;
            //終端記号
            public List<string> ShigFugoe;
            //継手材料（始）
            public List<string> Ljs;
            //継手材料（終）
            public List<string> Lje;

            /// <summary>
            /// Hssw and Bssw start a five-list set with twssw, tfssw and rssw. Hesw through resw
            /// repeat the same five for the other end.
            /// </summary>
            public List<string> Hssw;
            public List<string> Bssw;
            //梁ウェブ板厚さ（始）
            public List<string> twssw;
            //梁フランジ板厚さ（始）
            public List<string> tfssw;
            //フランジフィレット半径（始）
            public List<string> rssw;
            /// <summary>
            /// End-side partner of the Hssw set, in the same order.
            /// </summary>
            public List<string> Hesw;
            public List<string> Besw;
            //梁ウェブ板厚さ（終）
            public List<string> twesw;
            //梁フランジ板厚さ（終）
            public List<string> tfesw;
            //フランジフィレット半径（終）
            public List<string> resw;

            //材料種別（ｳｪﾌﾞ）（始）
            public List<string> MatKind_Web_S;
            //材料種別（ﾌﾗﾝｼﾞ）（始）
            public List<string> MatKind_Flange_S;
            //材料種別（ｳｪﾌﾞ）（中）
            public List<string> MatKind_Web_C;
            //材料種別（ﾌﾗﾝｼﾞ）（中）
            public List<string> MatKind_Flange_C;
            //材料種別（ｳｪﾌﾞ）（終）
            public List<string> MatKind_Web_E;
            //材料種別（ﾌﾗﾝｼﾞ）（終）
            public List<string> MatKind_Flange_E;

            //補剛材情報本数指示（始ｲ）
            public List<string> StiffenerFugos;
            //補剛材情報寸法3（始）
            public List<string> StiffenerLsts;
            //補剛材情報本数指示（終ｲ）
            public List<string> StiffenerFugoe;
            //補剛材情報寸法3（終）
            public List<string> StiffenerLste;
            #endregion

            #region COMMON
            /// <summary>
            /// LR, CR and RR follow the L, C and R position prefix. Bikou is a single list shared
            /// by the row and is not split by position.
            /// </summary>
            public List<string> LR;
            public List<string> CR;
            public List<string> RR;
            public List<string> Bikou;
            #endregion

            /// <summary>
            /// Gives every list field a new empty list. Any lists held before are dropped by this
            /// instance, but another struct copy that shares them still sees their contents. Call
            /// it once after creating the struct and before filling it. Calling it again clears
            /// this copy.
            /// </summary>
            public void Init()
            {
                // Allocation order does not matter, since no list depends on another one being
                // created first.
                StartTopReinforcementStrings = new List<string>();
                StartBottomReinforcementStrings = new List<string>();
                StartStirrupStrings = new List<string>();

                CenterTopReinforcementStrings = new List<string>();
                CenterBottomReinforcementStrings = new List<string>();
                CenterStirrupStrings = new List<string>();

                EndTopReinforcementStrings = new List<string>();
                EndBottomReinforcementStrings = new List<string>();
                EndStirrupStrings = new List<string>();

                // The position sets are allocated block by block. When adding a field, add its
                // allocation here too, or the first Add on it throws.
                R = new List<string>();
                Kt = new List<string>();
                LA = new List<string>();
                LB = new List<string>();
                Lt1 = new List<string>();
                Lt2 = new List<string>();
                LShape = new List<string>();
                LSKind = new List<string>();

                CA = new List<string>();
                CB = new List<string>();
                Ct1 = new List<string>();
                Ct2 = new List<string>();
                CShape = new List<string>();
                CSKind = new List<string>();

                RA = new List<string>();
                RB = new List<string>();
                Rt1 = new List<string>();
                Rt2 = new List<string>();
                RShape = new List<string>();
                RSKind = new List<string>();

                A = new List<string>();
                B = new List<string>();
                t1 = new List<string>();
                t2 = new List<string>();
                Shape = new List<string>();
                SKind = new List<string>();

                D = new List<string>();
                b = new List<string>();
                LD = new List<string>();
                Lb = new List<string>();

                LTMainKei_F = new List<string>();
                LTMain1Num_F = new List<string>();
                LTMain2Num_F = new List<string>();
                LTMain3Num_F = new List<string>();

                LBMainKei_F = new List<string>();
                LBMain1Num_F = new List<string>();
                LBMain2Num_F = new List<string>();
                LBMain3Num_F = new List<string>();

                LTMainKei_H = new List<string>();
                LTMain1Num_H = new List<string>();
                LTMain2Num_H = new List<string>();
                LTMain3Num_H = new List<string>();

                LBMainKei_H = new List<string>();
                LBMain1Num_H = new List<string>();
                LBMain2Num_H = new List<string>();
                LBMain3Num_H = new List<string>();

                LSTPKei = new List<string>();
                LSTPNum = new List<string>();
                LSTPPich = new List<string>();
                LSTPKIGO = new List<string>();
                LMainStr = new List<string>();
                LHoopStr = new List<string>();

                CD = new List<string>();
                Cb = new List<string>();

                CTMainKei_F = new List<string>();
                CTMain1Num_F = new List<string>();
                CTMain2Num_F = new List<string>();
                CTMain3Num_F = new List<string>();

                CBMainKei_F = new List<string>();
                CBMain1Num_F = new List<string>();
                CBMain2Num_F = new List<string>();
                CBMain3Num_F = new List<string>();

                CTMainKei_H = new List<string>();
                CTMain1Num_H = new List<string>();
                CTMain2Num_H = new List<string>();
                CTMain3Num_H = new List<string>();

                CBMainKei_H = new List<string>();
                CBMain1Num_H = new List<string>();
                CBMain2Num_H = new List<string>();
                CBMain3Num_H = new List<string>();

                CSTPKei = new List<string>();
                CSTPNum = new List<string>();
                CSTPPich = new List<string>();
                CSTPKIGO = new List<string>();
                CMainStr = new List<string>();
                CHoopStr = new List<string>();

                RD = new List<string>();
                Rb = new List<string>();

                RTMainKei_F = new List<string>();
                RTMain1Num_F = new List<string>();
                RTMain2Num_F = new List<string>();
                RTMain3Num_F = new List<string>();

                RBMainKei_F = new List<string>();
                RBMain1Num_F = new List<string>();
                RBMain2Num_F = new List<string>();
                RBMain3Num_F = new List<string>();

                RTMainKei_H = new List<string>();
                RTMain1Num_H = new List<string>();
                RTMain2Num_H = new List<string>();
                RTMain3Num_H = new List<string>();

                RBMainKei_H = new List<string>();
                RBMain1Num_H = new List<string>();
                RBMain2Num_H = new List<string>();
                RBMain3Num_H = new List<string>();

                RSTPKei = new List<string>();
                RSTPNum = new List<string>();
                RSTPPich = new List<string>();
                RSTPKIGO = new List<string>();
                RMainStr = new List<string>();
                RHoopStr = new List<string>();

                LHaraNum = new List<string>();
                LHaraKei = new List<string>();
                CHaraNum = new List<string>();
                CHaraKei = new List<string>();
                RHaraNum = new List<string>();
                RHaraKei = new List<string>();

                MainKind_2nd = new List<string>();
                MainKind = new List<string>();
                STPKind = new List<string>();
                BuzaiKind_S = new List<string>();
                SHokyoGNum_S = new List<string>();
                SHokyoNum_S = new List<string>();
                SHokyoKei_S = new List<string>();
                SHokyoKind_S = new List<string>();
                RibAtu_S = new List<string>();
                RibMKind_S = new List<string>();
                ABoltNum_S = new List<string>();
                ABoltKei_S = new List<string>();
                ABoltMKind_S = new List<string>();
                TeityakuNumU_S = new List<string>();
                TeityakuNumD_S = new List<string>();
                SJointType_S = new List<string>();
                SJointMemo_S = new List<string>();
                RCDeLen_S = new List<string>();

                BuzaiKind_E = new List<string>();
                SHokyoGNum_E = new List<string>();
                SHokyoNum_E = new List<string>();
                SHokyoKei_E = new List<string>();
                SHokyoKind_E = new List<string>();
                RibAtu_E = new List<string>();
                RibMKind_E = new List<string>();
                ABoltNum_E = new List<string>();
                ABoltKei_E = new List<string>();
                ABoltMKind_E = new List<string>();
                TeityakuNumU_E = new List<string>();
                TeityakuNumD_E = new List<string>();
                SJointType_E = new List<string>();
                SJointMemo_E = new List<string>();
                RCDeLen_E = new List<string>();
                Cutoff = new List<string>();
                Sy = new List<string>();
                Sz = new List<string>();

                HasSlabBothSide = new List<string>();
                HasSlabOneSide = new List<string>();
                hs = new List<string>();

                // The cut-off lengths and the steel-beam lists from here on are allocated last,
                // before the shared LR, CR, RR and Bikou lists.
                CutOffLength_Start_Top = new List<string>();
                CutOffLength_Start_Bottom = new List<string>();
                CutOffLength_End_Top = new List<string>();
                CutOffLength_End_Bottom = new List<string>();
                ShigFugo = new List<string>();
                EdgeType = new List<string>();
                JointFugo = new List<string>();
                EdgeTypes = new List<string>();
                JointFugos = new List<string>();
                EdgeTypee = new List<string>();
                JointFugoe = new List<string>();
                ShigFugos = new List<string>();
                ShigFugoe = new List<string>();
                Ljs = new List<string>();
                Lje = new List<string>();

                EdgeType = new List<string>();
                JointFugo = new List<string>();
                ShigFugo = new List<string>();

                EdgeTypes = new List<string>();
                JointFugos = new List<string>();
                EdgeTypee = new List<string>();
                JointFugoe = new List<string>();
                ShigFugos = new List<string>();
                ShigFugoe = new List<string>();
                Ljs = new List<string>();
                Lje = new List<string>();
                Hssw = new List<string>();
                Bssw = new List<string>();
                twssw = new List<string>();
                tfssw = new List<string>();
                rssw = new List<string>();
                Hesw = new List<string>();
                Besw = new List<string>();
                twesw = new List<string>();
                tfesw = new List<string>();
                resw = new List<string>();
                MatKind_Web_S = new List<string>();
                MatKind_Flange_S = new List<string>();
                MatKind_Web_C = new List<string>();
                MatKind_Flange_C = new List<string>();
                MatKind_Web_E = new List<string>();
                MatKind_Flange_E = new List<string>();
                StiffenerFugos = new List<string>();
                StiffenerLsts = new List<string>();
                StiffenerFugoe = new List<string>();
                StiffenerLste = new List<string>();

                // Shared remarks lists, allocated like the rest, so a row with no remark still
                // needs an entry appended if the indexes are to stay aligned.
                LR = new List<string>();
                CR = new List<string>();
                RR = new List<string>();
                Bikou = new List<string>();
            }
        }
        /// <summary>
        /// Holds only family names, so one list carries the whole state. Its default instance has
        /// FamilyName null until Init runs.
        /// </summary>
        public struct FamilySettingStruct_Gir
        {
            #region 鉄骨鉄筋コンクリート梁
            /// <summary>
            /// Family names as text. Duplicates and empty strings are stored as given, because a
            /// List&lt;string&gt; does not check them.
            /// </summary>
            public List<string> FamilyName;
            #endregion


            /// <summary>
            /// Replaces FamilyName with a new empty list. As with the other structs, calling it on
            /// a copy leaves the original untouched.
            /// </summary>
            public void Init()
            {
                FamilyName = new List<string>();
            }
        }
        /// <summary>
        /// Slab settings as parallel text columns. It follows the same Init-before-use rule as the
        /// girder struct: fields are null until Init runs.
        /// </summary>
        public struct FamilySettingStruct_Common_Sla
        {
            #region SLAB
            /// <summary>
            /// Thickness and groove values are plain strings, and nothing here parses or checks
            /// them.
            /// </summary>
            public List<string> Depth;
            public List<string> DeckPLDepth;
            public List<string> PLDepth;
            public List<string> MizoB;
            /// <summary>
            /// Bar fields follow the pattern face (Top, Bot) x direction (S, L) x zone (A_Out,
            /// A_Center, B_OC) x value (D1, D2, Pitch). That gives 2 x 2 x 3 x 3 = 36 lists. Adding
            /// a zone or value means a new field in each face and direction combination, plus its
            /// allocation in Init.
            /// </summary>
            public List<string> Top_S_A_Out_D1;
            public List<string> Top_S_A_Out_D2;
            public List<string> Top_S_A_Out_Pitch;
            public List<string> Top_S_A_Center_D1;
            public List<string> Top_S_A_Center_D2;
            public List<string> Top_S_A_Center_Pitch;
            public List<string> Top_S_B_OC_D1;
            public List<string> Top_S_B_OC_D2;
            public List<string> Top_S_B_OC_Pitch;
            /// <summary>
            /// L-direction counterpart of the nine Top_S lists above, in the same zone and value
            /// order.
            /// </summary>
            public List<string> Top_L_A_Out_D1;
            public List<string> Top_L_A_Out_D2;
            public List<string> Top_L_A_Out_Pitch;
            public List<string> Top_L_A_Center_D1;
            public List<string> Top_L_A_Center_D2;
            public List<string> Top_L_A_Center_Pitch;
            public List<string> Top_L_B_OC_D1;
            public List<string> Top_L_B_OC_D2;
            public List<string> Top_L_B_OC_Pitch;
            /// <summary>
            /// Bottom-face repeat of the 18 Top lists, in the same order.
            /// </summary>
            public List<string> Bot_S_A_Out_D1;
            public List<string> Bot_S_A_Out_D2;
            public List<string> Bot_S_A_Out_Pitch;
            public List<string> Bot_S_A_Center_D1;
            public List<string> Bot_S_A_Center_D2;
            public List<string> Bot_S_A_Center_Pitch;
            public List<string> Bot_S_B_OC_D1;
            public List<string> Bot_S_B_OC_D2;
            public List<string> Bot_S_B_OC_Pitch;
            /// <summary>
            /// Long-direction bottom lists, which close the 36-field grid.
            /// </summary>
            public List<string> Bot_L_A_Out_D1;
            public List<string> Bot_L_A_Out_D2;
            public List<string> Bot_L_A_Out_Pitch;
            public List<string> Bot_L_A_Center_D1;
            public List<string> Bot_L_A_Center_D2;
            public List<string> Bot_L_A_Center_Pitch;
            public List<string> Bot_L_B_OC_D1;
            public List<string> Bot_L_B_OC_D2;
            public List<string> Bot_L_B_OC_Pitch;

            /// <summary>
            /// Summary text per face and direction, four lists in all. Nothing here builds them
            /// from the 36 bar lists above.
            /// </summary>
            public List<string> TopShortSideReinforcementStrings;
            public List<string> TopLongSideReinforcementStrings;

            public List<string> BottomShortSideReinforcementStrings;

            public List<string> BottomLongSideReinforcementStrings;
            #endregion

            /// <summary>
            /// Gives all 44 slab list fields (36 bar lists, 4 summary strings and 4 dimension
            /// lists) new empty lists, and drops any lists this copy held before.
            /// </summary>
            public void Init()
            {
                // The summary-string lists are allocated first, then the dimensions, then the bar
                // grid. The order has no effect because the allocations are independent.
                TopShortSideReinforcementStrings = new List<string>();
                TopLongSideReinforcementStrings = new List<string>();
                BottomShortSideReinforcementStrings = new List<string>();
                BottomLongSideReinforcementStrings = new List<string>();
                Depth = new List<string>();
                DeckPLDepth = new List<string>();
                PLDepth = new List<string>();
                MizoB = new List<string>();
                Top_S_A_Out_D1 = new List<string>();
                Top_S_A_Out_D2 = new List<string>();
                Top_S_A_Out_Pitch = new List<string>();
                Top_S_A_Center_D1 = new List<string>();
                Top_S_A_Center_D2 = new List<string>();
                Top_S_A_Center_Pitch = new List<string>();
                Top_S_B_OC_D1 = new List<string>();
                Top_S_B_OC_D2 = new List<string>();
                Top_S_B_OC_Pitch = new List<string>();
                Top_L_A_Out_D1 = new List<string>();
                Top_L_A_Out_D2 = new List<string>();
                Top_L_A_Out_Pitch = new List<string>();
                Top_L_A_Center_D1 = new List<string>();
                Top_L_A_Center_D2 = new List<string>();
                Top_L_A_Center_Pitch = new List<string>();
                Top_L_B_OC_D1 = new List<string>();
                Top_L_B_OC_D2 = new List<string>();
                Top_L_B_OC_Pitch = new List<string>();
                Bot_S_A_Out_D1 = new List<string>();
                Bot_S_A_Out_D2 = new List<string>();
                Bot_S_A_Out_Pitch = new List<string>();
                Bot_S_A_Center_D1 = new List<string>();
                Bot_S_A_Center_D2 = new List<string>();
                Bot_S_A_Center_Pitch = new List<string>();
                Bot_S_B_OC_D1 = new List<string>();
                Bot_S_B_OC_D2 = new List<string>();
                Bot_S_B_OC_Pitch = new List<string>();
                Bot_L_A_Out_D1 = new List<string>();
                Bot_L_A_Out_D2 = new List<string>();
                Bot_L_A_Out_Pitch = new List<string>();
                Bot_L_A_Center_D1 = new List<string>();
                Bot_L_A_Center_D2 = new List<string>();
                Bot_L_A_Center_Pitch = new List<string>();
                Bot_L_B_OC_D1 = new List<string>();
                Bot_L_B_OC_D2 = new List<string>();
                Bot_L_B_OC_Pitch = new List<string>();
            }
        }
    }
}
