/*
 * Holds the text the section-list command uses: names under which member data is stored, family
 * file names, category and item labels, log fragments, messages and relative or absolute file
 * paths. Every data member is a static string read directly by other code; only
 * Building3DFloorName is const, and the rest are mutable fields shared by the whole process.
 * Nearly all values are literals. The exceptions are AppDataPath, which asks the environment for
 * the roaming application-data folder during type initialization, and the two paths built from it,
 * so their declaration order matters. Most keys and labels are fixed Japanese text, so any stored
 * data or lookup that matches them depends on the exact characters.
 */
using System;

namespace SectionListCommand.CS
{
    /// <summary>
    /// Static holder of text. The public constructor creates an instance with no state, so callers
    /// read the members through the type name. The members are internal and so are visible only
    /// inside this assembly.
    /// </summary>
    public class Texts
    {
        /// <summary>
        /// The only compile-time constant here. Each use site gets the value "FL" compiled in, so
        /// changing it affects callers only after they are rebuilt. The static fields below are
        /// read at run time instead.
        /// </summary>
        internal const string Building3DFloorName = "FL";
        // Location name of a layout column whose level is found automatically.
        internal static string LayoutJidou = "自動";

        #region 保存データ定義名
        /// <summary>
        /// データを保存する定義名の定義
        /// </summary>
        internal static string Param_Common = "共通パラメータ：";
        /// <summary>
        /// Short item names for the common stored data. Param_Common ends in a full-width colon, so
        /// appending one of these gives a qualified name: Param_Common + Param_Common_Fugo yields
        /// "共通パラメータ：符号". Changing the text changes every name built this way.
        /// </summary>
        internal static string Param_Common_Fugo = "符号";
        internal static string Param_Common_Kai1 = "階1";
        internal static string Param_Common_Kai2 = "階2";
        internal static string Param_Common_Fc = "Fc";
        /// <summary>
        /// Per-member-kind prefixes for stored data, one each for column, girder, slab and wall.
        /// Each ends in the same full-width colon as Param_Common, so an item name can be appended
        /// the same way: Param_Common_Col + Param_Common_Fc gives "柱パラメータ：Fc".
        /// </summary>
        internal static string Param_Common_Col = "柱パラメータ：";
        internal static string Param_Common_Gir = "梁パラメータ：";
        internal static string Param_Common_Sla = "床パラメータ：";
        internal static string Param_Common_Wal = "壁パラメータ：";

        /// <summary>
        /// Foundation counterpart of the prefixes above, ending in the same full-width colon. The
        /// Param_Common_F_ item names further down are listed under this kind.
        /// </summary>
        internal static string Param_Common_F = "基礎パラメータ：";
        // 大梁のみ
        internal static string Param_Common_G_R = "R";
        /// <summary>
        /// Stored names for girder data that appear only under the girder comment above. Values are
        /// two-letter Latin texts, so lookups match them case-sensitively as written: "Kt" and "kt"
        /// are different names.
        /// </summary>
        internal static string Param_Common_G_Kt = "Kt";
        /// <summary>
        /// Left-end main-bar names. Each face (上端 top, 下端 bottom) has a thick (_F, 太径) and a thin
        /// (_H, 細径) diameter plus three layer counts per diameter. That makes 8 names per face and
        /// 16 per end. For example, Param_Common_G_LBMain2Num_H holds "左下端2段筋本数(細径)": left, bottom,
        /// layer 2, thin diameter.
        /// </summary>
        internal static string Param_Common_G_LTMainKei_F = "左上端主筋径(太径)";
        internal static string Param_Common_G_LTMainKei_H = "左上端主筋径(細径)";
        internal static string Param_Common_G_LTMain1Num_F = "左上端1段筋本数(太径)";
        internal static string Param_Common_G_LTMain2Num_F = "左上端2段筋本数(太径)";
        internal static string Param_Common_G_LTMain3Num_F = "左上端3段筋本数(太径)";
        internal static string Param_Common_G_LTMain1Num_H = "左上端1段筋本数(細径)";
        internal static string Param_Common_G_LTMain2Num_H = "左上端2段筋本数(細径)";
        internal static string Param_Common_G_LTMain3Num_H = "左上端3段筋本数(細径)";
        internal static string Param_Common_G_LBMainKei_F = "左下端主筋径(太径)";
        internal static string Param_Common_G_LBMainKei_H = "左下端主筋径(細径)";
        internal static string Param_Common_G_LBMain1Num_F = "左下端1段筋本数(太径)";
        internal static string Param_Common_G_LBMain2Num_F = "左下端2段筋本数(太径)";
        internal static string Param_Common_G_LBMain3Num_F = "左下端3段筋本数(太径)";
        internal static string Param_Common_G_LBMain1Num_H = "左下端1段筋本数(細径)";
        internal static string Param_Common_G_LBMain2Num_H = "左下端2段筋本数(細径)";
        internal static string Param_Common_G_LBMain3Num_H = "左下端3段筋本数(細径)";
        /// <summary>
        /// Left-end stirrup names: diameter, count, pitch and symbol. With the 16 main-bar names
        /// above they make 20 names per end position. The center block below has the same shape,
        /// and so does the right block.
        /// </summary>
        internal static string Param_Common_G_LSTPKei = "左スターラップ径";
        internal static string Param_Common_G_LSTPNum = "左スターラップ本数";
        internal static string Param_Common_G_LSTPPich = "左スターラップ間隔";
        internal static string Param_Common_G_LSTPKIGO = "左スターラップ記号";

        /// <summary>
        /// Center-span counterpart of the left block. It uses the same suffixes with "中央" in place
        /// of "左" and the letter C in place of L. For example, Param_Common_G_CTMain3Num_F holds
        /// "中央上端3段筋本数(太径)". Keeping the three blocks parallel means a change to one naming pattern
        /// should be made in all three.
        /// </summary>
        internal static string Param_Common_G_CTMainKei_F = "中央上端主筋径(太径)";
        internal static string Param_Common_G_CTMainKei_H = "中央上端主筋径(細径)";
        internal static string Param_Common_G_CTMain1Num_F = "中央上端1段筋本数(太径)";
        internal static string Param_Common_G_CTMain2Num_F = "中央上端2段筋本数(太径)";
        internal static string Param_Common_G_CTMain3Num_F = "中央上端3段筋本数(太径)";
        internal static string Param_Common_G_CTMain1Num_H = "中央上端1段筋本数(細径)";
        internal static string Param_Common_G_CTMain2Num_H = "中央上端2段筋本数(細径)";
        internal static string Param_Common_G_CTMain3Num_H = "中央上端3段筋本数(細径)";
        internal static string Param_Common_G_CBMainKei_F = "中央下端主筋径(太径)";
        internal static string Param_Common_G_CBMainKei_H = "中央下端主筋径(細径)";
        internal static string Param_Common_G_CBMain1Num_F = "中央下端1段筋本数(太径)";
        internal static string Param_Common_G_CBMain2Num_F = "中央下端2段筋本数(太径)";
        internal static string Param_Common_G_CBMain3Num_F = "中央下端3段筋本数(太径)";
        internal static string Param_Common_G_CBMain1Num_H = "中央下端1段筋本数(細径)";
        internal static string Param_Common_G_CBMain2Num_H = "中央下端2段筋本数(細径)";
        internal static string Param_Common_G_CBMain3Num_H = "中央下端3段筋本数(細径)";
        internal static string Param_Common_G_CSTPKei = "中央スターラップ径";
        internal static string Param_Common_G_CSTPNum = "中央スターラップ本数";
        internal static string Param_Common_G_CSTPPich = "中央スターラップ間隔";
        internal static string Param_Common_G_CSTPKIGO = "中央スターラップ記号";

        /// <summary>
        /// Right-end counterpart: "右" in the text and the letter R in the field names. It uses the
        /// same 20-name layout as the left and center blocks, so the three blocks together hold 60
        /// names.
        /// </summary>
        internal static string Param_Common_G_RTMainKei_F = "右上端主筋径(太径)";
        internal static string Param_Common_G_RTMainKei_H = "右上端主筋径(細径)";
        internal static string Param_Common_G_RTMain1Num_F = "右上端1段筋本数(太径)";
        internal static string Param_Common_G_RTMain2Num_F = "右上端2段筋本数(太径)";
        internal static string Param_Common_G_RTMain3Num_F = "右上端3段筋本数(太径)";
        internal static string Param_Common_G_RTMain1Num_H = "右上端1段筋本数(細径)";
        internal static string Param_Common_G_RTMain2Num_H = "右上端2段筋本数(細径)";
        internal static string Param_Common_G_RTMain3Num_H = "右上端3段筋本数(細径)";
        internal static string Param_Common_G_RBMainKei_F = "右下端主筋径(太径)";
        internal static string Param_Common_G_RBMainKei_H = "右下端主筋径(細径)";
        internal static string Param_Common_G_RBMain1Num_F = "右下端1段筋本数(太径)";
        internal static string Param_Common_G_RBMain2Num_F = "右下端2段筋本数(太径)";
        internal static string Param_Common_G_RBMain3Num_F = "右下端3段筋本数(太径)";
        internal static string Param_Common_G_RBMain1Num_H = "右下端1段筋本数(細径)";
        internal static string Param_Common_G_RBMain2Num_H = "右下端2段筋本数(細径)";
        internal static string Param_Common_G_RBMain3Num_H = "右下端3段筋本数(細径)";
        internal static string Param_Common_G_RSTPKei = "右スターラップ径";
        internal static string Param_Common_G_RSTPNum = "右スターラップ本数";
        internal static string Param_Common_G_RSTPPich = "右スターラップ間隔";
        internal static string Param_Common_G_RSTPKIGO = "右スターラップ記号";
        
        /// <summary>
        /// Concrete section sizes for the whole member (全断面) and for each of the three positions. b
        /// and D appear as literal Latin letters inside the Japanese text, so "左b" and "左D" differ
        /// only by that letter.
        /// </summary>
        internal static string Param_Common_G_b = "全断面b";
        internal static string Param_Common_G_D = "全断面D";
        internal static string Param_Common_G_Lb = "左b";
        internal static string Param_Common_G_LD = "左D";
        internal static string Param_Common_G_Cb = "中央b";
        internal static string Param_Common_G_CD = "中央D";
        internal static string Param_Common_G_Rb = "右b";
        internal static string Param_Common_G_RD = "右D";
        /// <summary>
        /// Steel section sizes (A, B, t1, t2), shape and steel grade. Each of these six appears for
        /// the whole member and for left, center and right, giving 24 names. The position word is
        /// the only thing that differs between the groups.
        /// </summary>
        internal static string Param_Common_G_A = "全断面A";
        internal static string Param_Common_G_B = "全断面B";
        internal static string Param_Common_G_t1 = "全断面t1";
        internal static string Param_Common_G_t2 = "全断面t2";
        internal static string Param_Common_G_Shape = "全断面形状";
        internal static string Param_Common_G_SKind = "全断面鉄骨材種";
        internal static string Param_Common_G_LA = "左A";
        internal static string Param_Common_G_LB = "左B";
        internal static string Param_Common_G_Lt1 = "左t1";
        internal static string Param_Common_G_Lt2 = "左t2";
        internal static string Param_Common_G_LShape = "左形状";
        internal static string Param_Common_G_LSKind = "左鉄骨材種";
        internal static string Param_Common_G_CA = "中央A";
        internal static string Param_Common_G_CB = "中央B";
        internal static string Param_Common_G_Ct1 = "中央t1";
        internal static string Param_Common_G_Ct2 = "中央t2";
        internal static string Param_Common_G_CShape = "中央形状";
        internal static string Param_Common_G_CSKind = "中央鉄骨材種";
        internal static string Param_Common_G_RA = "右A";
        internal static string Param_Common_G_RB = "右B";
        internal static string Param_Common_G_Rt1 = "右t1";
        internal static string Param_Common_G_Rt2 = "右t2";
        internal static string Param_Common_G_RShape = "右形状";
        internal static string Param_Common_G_RSKind = "右鉄骨材種";
        /// <summary>
        /// Rebar grade names for girders. The two main-bar texts are the same as those of
        /// Param_Common_C_MainRebarKind_2nd and Param_Common_C_MainRebarKind, so a string
        /// comparison cannot tell the girder name from the column name.
        /// </summary>
        internal static string Param_Common_G_MainRebarKind_2nd = "主筋細径鉄筋種別";
        internal static string Param_Common_G_MainRebarKind = "主筋鉄筋種別";
        internal static string Param_Common_G_STPRebarKind = "あばら筋鉄筋種別";

        /// <summary>
        /// Sy and Sz are stored under their bare Latin names. The six names that follow are web-bar
        /// count and diameter per position. They use 左/中央/右 like the main-bar blocks, with Num for
        /// count (本数) and Kei for diameter (径).
        /// </summary>
        internal static string Param_Common_G_Sy = "Sy";
        internal static string Param_Common_G_Sz = "Sz";
        internal static string Param_Common_G_LHaraNum = "左腹筋本数";
        internal static string Param_Common_G_LHaraKei = "左腹筋径";
        internal static string Param_Common_G_CHaraNum = "中央腹筋本数";
        internal static string Param_Common_G_CHaraKei = "中央腹筋径";
        internal static string Param_Common_G_RHaraNum = "右腹筋本数";
        internal static string Param_Common_G_RHaraKei = "右腹筋径";
        /// <summary>
        /// Flags about cut-off bars and slabs on one or both sides, plus hs. The four names that
        /// follow give cut-off lengths for every start/end and top/bottom pair, such as 始端上端
        /// (start, top) and 終端下端 (end, bottom).
        /// </summary>
        internal static string Param_Common_G_Cutoff = "カットオフの有無";
        internal static string Param_Common_G_HasSlabBothSide = "両側スラブ付";
        internal static string Param_Common_G_HasSlabOneSide = "片側スラブ付";
        internal static string Param_Common_G_hs = "hs";
        internal static string Param_Common_G_CutOffLength_Start_Top = "始端上端カットオフ長さ";
        internal static string Param_Common_G_CutOffLength_Start_Bottom = "始端下端カットオフ長さ";
        internal static string Param_Common_G_CutOffLength_End_Top = "終端上端カットオフ長さ";
        internal static string Param_Common_G_CutOffLength_End_Bottom = "終端下端カットオフ長さ";
        /// <summary>
        /// Joint and end-shape symbols. Where a field name ends in s or e, the value begins with 始端
        /// or 終端 respectively: EdgeTypes holds "始端側端部形状TYPE" and EdgeTypee holds "終端側端部形状TYPE". The
        /// forms without a suffix (ShigFugo, EdgeType, JointFugo) are separate names with no
        /// position prefix.
        /// </summary>
        internal static string Param_Common_G_ShigFugo = "仕口符号";
        internal static string Param_Common_G_EdgeType = "端部形状TYPE";
        internal static string Param_Common_G_JointFugo = "継手符号";
        internal static string Param_Common_G_EdgeTypes = "始端側端部形状TYPE";
        internal static string Param_Common_G_JointFugos = "始端側継手符号";
        internal static string Param_Common_G_EdgeTypee = "終端側端部形状TYPE";
        internal static string Param_Common_G_JointFugoe = "終端側継手符号";
        internal static string Param_Common_G_ShigFugos = "始端仕口符号";
        internal static string Param_Common_G_ShigFugoe = "終端仕口符号";
        /// <summary>
        /// Start/end pairs whose stored text is exactly the field suffix: Ljs/Lje, Hssw/Hesw,
        /// Bssw/Besw, twssw/twesw, tfssw/tfesw, rssw/resw. As elsewhere, the s form and the e form
        /// differ by one letter of the text.
        /// </summary>
        internal static string Param_Common_G_Ljs = "Ljs";
        internal static string Param_Common_G_Lje = "Lje";
        internal static string Param_Common_G_Hssw = "Hssw";
        internal static string Param_Common_G_Hesw = "Hesw";
        internal static string Param_Common_G_Bssw = "Bssw";
        internal static string Param_Common_G_Besw = "Besw";
        internal static string Param_Common_G_twssw = "twssw";
        internal static string Param_Common_G_twesw = "twesw";
        internal static string Param_Common_G_tfssw = "tfssw";
        internal static string Param_Common_G_tfesw = "tfesw";
        internal static string Param_Common_G_rssw = "rssw";
        internal static string Param_Common_G_resw = "resw";
        /// <summary>
        /// Web and flange material for start, center and end. The suffix letters S, C and E in the
        /// field names match 始端, 中央 and 終端 in the values, giving six names.
        /// </summary>
        internal static string Param_Common_G_MatKind_Web_S = "マテリアル_始端_ウェブ";
        internal static string Param_Common_G_MatKind_Flange_S = "マテリアル_始端_フランジ";
        internal static string Param_Common_G_MatKind_Web_C = "マテリアル_中央_ウェブ";
        internal static string Param_Common_G_MatKind_Flange_C = "マテリアル_中央_フランジ";
        internal static string Param_Common_G_MatKind_Web_E = "マテリアル_終端_ウェブ";
        internal static string Param_Common_G_MatKind_Flange_E = "マテリアル_終端_フランジ";
        /// <summary>
        /// Stiffener symbol and stiffened length Lst, for the start side and the end side.
        /// </summary>
        internal static string Param_Common_G_StiffenerFugos = "始端側スチフナ符号";
        internal static string Param_Common_G_StiffenerLsts = "始端側スチフナ補剛長さLst";
        internal static string Param_Common_G_StiffenerFugoe = "終端側スチフナ符号";
        internal static string Param_Common_G_StiffenerLste = "終端側スチフナ補剛長さLst";
        /// <summary>
        /// The stored texts are "rs", "rc" and "re", not the field names' LR, CR and RR. Any data
        /// or lookup uses these lowercase values.
        /// </summary>
        internal static string Param_Common_G_LR = "rs";
        internal static string Param_Common_G_CR = "rc";
        internal static string Param_Common_G_RR = "re";
        /// <summary>
        /// Remarks field for girder data. The column block uses its own remarks name,
        /// Param_Common_C_BottomBikou, further down.
        /// </summary>
        internal static string Param_Common_G_Bikou = "備考";


        // 柱・地下外壁(柱型)のみ
        internal static string Param_Common_C_HaikinTypey = "配筋タイプy";
        /// <summary>
        /// Column section data (including the column part of basement walls, per the comment
        /// above). It begins with bar-layout type per axis, the y variant on the unnumbered line
        /// above and the z variant here, then offset bars for X and Y.
        /// </summary>
        internal static string Param_Common_C_HaikinTypez = "配筋タイプz";
        internal static string Param_Common_C_YoseX = "寄筋X";
        internal static string Param_Common_C_YoseY = "寄筋Y";
        /// <summary>
        /// Column-head main bars. There are two diameters, then counts for each axis (ny, nz),
        /// layer (1 or 2, 一段/二段) and diameter size (F thick, H thin). For example, TMainnzNum_H2
        /// holds "柱頭主筋nz本数(二段筋細径)". That gives 2 diameters and 8 counts.
        /// </summary>
        internal static string Param_Common_C_TMainKei_F = "柱頭主筋径(太径)";
        internal static string Param_Common_C_TMainKei_H = "柱頭主筋径(細径)";
        internal static string Param_Common_C_TMainnyNum_F1 = "柱頭主筋ny本数(一段筋太径)";
        internal static string Param_Common_C_TMainnyNum_H1 = "柱頭主筋ny本数(一段筋細径)";
        internal static string Param_Common_C_TMainnyNum_F2 = "柱頭主筋ny本数(二段筋太径)";
        internal static string Param_Common_C_TMainnyNum_H2 = "柱頭主筋ny本数(二段筋細径)";
        internal static string Param_Common_C_TMainnzNum_F1 = "柱頭主筋nz本数(一段筋太径)";
        internal static string Param_Common_C_TMainnzNum_H1 = "柱頭主筋nz本数(一段筋細径)";
        internal static string Param_Common_C_TMainnzNum_F2 = "柱頭主筋nz本数(二段筋太径)";
        internal static string Param_Common_C_TMainnzNum_H2 = "柱頭主筋nz本数(二段筋細径)";
        /// <summary>
        /// Column-head hoop: diameter, counts per axis, pitch and symbol. Five names, mirrored by
        /// the column-base hoop names below.
        /// </summary>
        internal static string Param_Common_C_THoopKei = "柱頭帯筋径";
        internal static string Param_Common_C_THoopnyNum = "柱頭帯筋ny本数";
        internal static string Param_Common_C_THoopnzNum = "柱頭帯筋nz本数";
        internal static string Param_Common_C_THoopPich = "柱頭帯筋ピッチ";
        internal static string Param_Common_C_THoopKIGO = "柱頭帯筋記号";
        /// <summary>
        /// Column-base (柱脚) block. It mirrors the head block name for name, with 柱脚 in place of 柱頭
        /// and B in place of T in the field names. A change to one block's pattern belongs in the
        /// other as well.
        /// </summary>
        internal static string Param_Common_C_BMainKei_F = "柱脚主筋径(太径)";
        internal static string Param_Common_C_BMainKei_H = "柱脚主筋径(細径)";
        internal static string Param_Common_C_BMainnyNum_F1 = "柱脚主筋ny本数(一段筋太径)";
        internal static string Param_Common_C_BMainnyNum_H1 = "柱脚主筋ny本数(一段筋細径)";
        internal static string Param_Common_C_BMainnyNum_F2 = "柱脚主筋ny本数(二段筋太径)";
        internal static string Param_Common_C_BMainnyNum_H2 = "柱脚主筋ny本数(二段筋細径)";
        internal static string Param_Common_C_BMainnzNum_F1 = "柱脚主筋nz本数(一段筋太径)";
        internal static string Param_Common_C_BMainnzNum_H1 = "柱脚主筋nz本数(一段筋細径)";
        internal static string Param_Common_C_BMainnzNum_F2 = "柱脚主筋nz本数(二段筋太径)";
        internal static string Param_Common_C_BMainnzNum_H2 = "柱脚主筋nz本数(二段筋細径)";
        internal static string Param_Common_C_BHoopKei = "柱脚帯筋径";
        internal static string Param_Common_C_BHoopnyNum = "柱脚帯筋ny本数";
        internal static string Param_Common_C_BHoopnzNum = "柱脚帯筋nz本数";
        internal static string Param_Common_C_BHoopPich = "柱脚帯筋ピッチ";
        internal static string Param_Common_C_BHoopKIGO = "柱脚帯筋記号";
        /// <summary>
        /// Auxiliary bar count and diameter for each axis (nz, ny). The stored texts put the axis
        /// letters after the Japanese word, for example "補助筋本数nz".
        /// </summary>
        internal static string Param_Common_C_SubNumnz = "補助筋本数nz";
        internal static string Param_Common_C_SubNumny = "補助筋本数ny";
        internal static string Param_Common_C_SubKeinz = "補助筋径nz";
        internal static string Param_Common_C_SubKeiny = "補助筋径ny";
        /// <summary>
        /// Four stored names that are just their Latin letters. They are matched case-sensitively
        /// like the rest.
        /// </summary>
        internal static string Param_Common_C_Ky = "Ky";
        internal static string Param_Common_C_Ry = "Ry";
        internal static string Param_Common_C_Kz = "Kz";
        internal static string Param_Common_C_Rz = "Rz";
        /// <summary>
        /// Head steel data: outer sizes Dy/Dz, then A, B, t1, t2 and shape for the Y part and for
        /// the Z part, then the head steel grade. That is 13 names, and the base block from
        /// Param_Common_C_BDy repeats the same 13 with 柱脚.
        /// </summary>
        internal static string Param_Common_C_TDy = "柱頭Dy";
        internal static string Param_Common_C_TDz = "柱頭Dz";
        internal static string Param_Common_C_TYA = "柱頭YA";
        internal static string Param_Common_C_TYB = "柱頭YB";
        internal static string Param_Common_C_TYt1 = "柱頭Yt1";
        internal static string Param_Common_C_TYt2 = "柱頭Yt2";
        internal static string Param_Common_C_TYShape = "柱頭Y形状";
        internal static string Param_Common_C_TZA = "柱頭ZA";
        internal static string Param_Common_C_TZB = "柱頭ZB";
        internal static string Param_Common_C_TZt1 = "柱頭Zt1";
        internal static string Param_Common_C_TZt2 = "柱頭Zt2";
        internal static string Param_Common_C_TZShape = "柱頭Z形状";
        internal static string Param_Common_C_TSKind = "柱頭鉄骨材種";
        internal static string Param_Common_C_BDy = "柱脚Dy";
        internal static string Param_Common_C_BDz = "柱脚Dz";
        internal static string Param_Common_C_BYA = "柱脚YA";
        internal static string Param_Common_C_BYB = "柱脚YB";
        internal static string Param_Common_C_BYt1 = "柱脚Yt1";
        internal static string Param_Common_C_BYt2 = "柱脚Yt2";
        internal static string Param_Common_C_BYShape = "柱脚Y形状";
        internal static string Param_Common_C_BZA = "柱脚ZA";
        internal static string Param_Common_C_BZB = "柱脚ZB";
        internal static string Param_Common_C_BZt1 = "柱脚Zt1";
        internal static string Param_Common_C_BZt2 = "柱脚Zt2";
        internal static string Param_Common_C_BZShape = "柱脚Z形状";
        internal static string Param_Common_C_BSKind = "柱脚鉄骨材種";
        /// <summary>
        /// Concrete grade for the infill. The three rebar-grade names that follow share their first
        /// two texts with the girder names Param_Common_G_MainRebarKind_2nd and
        /// Param_Common_G_MainRebarKind.
        /// </summary>
        internal static string Param_Common_C_ConcKindCFT = "中詰コンクリート材種";
        internal static string Param_Common_C_MainRebarKind_2nd = "主筋細径鉄筋種別";
        internal static string Param_Common_C_MainRebarKind = "主筋鉄筋種別";
        internal static string Param_Common_C_HoopRebarKind = "帯筋鉄筋種別";
        /// <summary>
        /// TOP HOOP diameter, count and grade, followed by five names for the hoop inside the lower
        /// connecting beam: diameter, X count, Y count, pitch and grade.
        /// </summary>
        internal static string Param_Common_C_TopHoopKei = "TOPHOOP径";
        internal static string Param_Common_C_TopHoopNum = "TOPHOOP筋本数";
        internal static string Param_Common_C_TopHoopKind = "TOPHOOP鉄筋種別";
        internal static string Param_Common_C_BTunagiHoopKei = "下仕口つなぎ梁内HOOP径";
        internal static string Param_Common_C_BTunagiHoopXNum = "下仕口つなぎ梁内HOOPX方向本数";
        internal static string Param_Common_C_BTunagiHoopYNum = "下仕口つなぎ梁内HOOPY方向本数";
        internal static string Param_Common_C_BTunagiHoopPitch = "下仕口つなぎ梁内HOOPピッチ";
        internal static string Param_Common_C_BTunagiHoopKind = "下仕口つなぎ梁内HOOP鉄筋種別";

        /// <summary>
        /// The stored text here is "定着長(L2)". The other L-value name, Param_Common_C_TugiteKeisu,
        /// holds "定着長(L1)". The Keisu field names do not reflect the text.
        /// </summary>
        internal static string Param_Common_C_L2_Keisu = "定着長(L2)";

        /// <summary>
        /// Structure kind and member kind for the column as a whole, then for head and base. After
        /// these come RCSS and RCST plate and tube data, keyed by those literal prefixes inside the
        /// text.
        /// </summary>
        internal static string Param_Common_C_StructKind = "構造の種類";
        internal static string Param_Common_C_MatKind = "部材種別";
        internal static string Param_Common_C_TMatKind = "柱頭部材種別";
        internal static string Param_Common_C_BMatKind = "柱脚部材種別";
        internal static string Param_Common_C_HojoTekkinKei = "RCSS補助鉄筋径";
        internal static string Param_Common_C_HusagiAthu = "RCSSふさぎ板厚さ";
        internal static string Param_Common_C_HusagiMatRCSS = "RCSSふさぎ板マテリアル";
        internal static string Param_Common_C_HusagiAthuRCST = "RCSTふさぎ板厚さ";
        internal static string Param_Common_C_PAthuRCST = "RCSTシャフト部鋼管厚さ";
        internal static string Param_Common_C_HusagiMatRCST = "RCSTふさぎ板マテリアル";
        internal static string Param_Common_C_PMatRCST = "RCSTシャフト部鋼管マテリアル";
        /// <summary>
        /// Head and base main-bar grades. The _2nd field names hold 細径 (thin) text, and the names
        /// without a suffix hold 太径 (thick) text. For example, BMainRebarKind_2nd holds "柱脚主筋細径種別".
        /// </summary>
        internal static string Param_Common_C_TMainRebarKind_2nd = "柱頭主筋細径種別";
        internal static string Param_Common_C_TMainRebarKind = "柱頭主筋太径種別";
        internal static string Param_Common_C_BMainRebarKind_2nd = "柱脚主筋細径種別";
        internal static string Param_Common_C_BMainRebarKind = "柱脚主筋太径種別";

        /// <summary>
        /// Hoop data inside the joint panel: diameter, X count, Y count, pitch and grade.
        /// </summary>
        internal static string Param_Common_C_TPanelHoopKei = "仕口部HOOP筋径";
        internal static string Param_Common_C_TPanelHoopXNum = "仕口部HOOP筋X方向本数";
        internal static string Param_Common_C_TPanelHoopYNum = "仕口部HOOP筋Y方向本数";
        internal static string Param_Common_C_TPanelHoopPitch = "仕口部HOOP筋ピッチ";
        internal static string Param_Common_C_TPanelHoopKind = "仕口部HOOP筋種別";
        /// <summary>
        /// Core-bar data. Diameter, count, grade and position each come for top and bottom and for
        /// X and Y, giving 16 names. For example, AxialPos_Bottom_Y holds "柱脚芯鉄筋位置Y".
        /// </summary>
        internal static string Param_Common_C_AxialKei_Top_X = "柱頭芯鉄筋径X";
        internal static string Param_Common_C_AxialNum_Top_X = "柱頭芯鉄筋本数X";
        internal static string Param_Common_C_AxialKind_Top_X = "柱頭芯鉄筋種別X";
        internal static string Param_Common_C_AxialPos_Top_X = "柱頭芯鉄筋位置X";
        internal static string Param_Common_C_AxialKei_Top_Y = "柱頭芯鉄筋径Y";
        internal static string Param_Common_C_AxialNum_Top_Y = "柱頭芯鉄筋本数Y";
        internal static string Param_Common_C_AxialKind_Top_Y = "柱頭芯鉄筋種別Y";
        internal static string Param_Common_C_AxialPos_Top_Y = "柱頭芯鉄筋位置Y";
        internal static string Param_Common_C_AxialKei_Bottom_X = "柱脚芯鉄筋径X";
        internal static string Param_Common_C_AxialNum_Bottom_X = "柱脚芯鉄筋本数X";
        internal static string Param_Common_C_AxialKind_Bottom_X = "柱脚芯鉄筋種別X";
        internal static string Param_Common_C_AxialPos_Bottom_X = "柱脚芯鉄筋位置X";
        internal static string Param_Common_C_AxialKei_Bottom_Y = "柱脚芯鉄筋径Y";
        internal static string Param_Common_C_AxialNum_Bottom_Y = "柱脚芯鉄筋本数Y";
        internal static string Param_Common_C_AxialKind_Bottom_Y = "柱脚芯鉄筋種別Y";
        internal static string Param_Common_C_AxialPos_Bottom_Y = "柱脚芯鉄筋位置Y";

        /// <summary>
        /// Flag name for showing the top hook, then the L1 value name, the counterpart of
        /// Param_Common_C_L2_Keisu.
        /// </summary>
        internal static string Param_Common_C_HasHookTop = "頂部フック表示";
        internal static string Param_Common_C_TugiteKeisu = "定着長(L1)";

        // 根巻詳細情報（柱脚下部）
        internal static string Param_Common_C_SteelShape = "柱脚断面形状";
        /// <summary>
        /// Base-plate and anchor-bolt data for the lower column base. The B.PL depth, width and
        /// thickness names embed "B.PL" followed by せい, 幅 or 厚さ.
        /// </summary>
        internal static string Param_Common_C_BPLName = "B.PL";
        internal static string Param_Common_C_ABoltName = "A.BOLT";
        internal static string Param_Common_C_BPL_D = "B.PLせい";
        internal static string Param_Common_C_BPL_B = "B.PL幅";
        internal static string Param_Common_C_BPL_H = "B.PL厚さ";
        // その他項目ー備考
        internal static string Param_Common_C_BottomBikou = "柱脚備考";

        internal static string Param_Common_C_ = "";

        // 床のみ
        internal static string Param_Common_Sla_Depth = "厚さ";
        /// <summary>
        /// Slab data. The value of Param_Common_Sla_Depth (on the unnumbered line above) is "厚さ",
        /// the same as Param_Common_Wal_Depth, so the two cannot be told apart by text alone.
        /// </summary>
        internal static string Param_Common_Sla_DeckPLDepth = "デッキPLせい";
        internal static string Param_Common_Sla_PLDepth = "PL厚";
        internal static string Param_Common_Sla_MizoB = "溝の幅";

        /// <summary>
        /// Top slab bars. Direction (短辺 short, 長辺 long) times zone (A端部, A中央, B端中) times D1, D2 and
        /// PITCH gives 18 names. The bottom block below has 18 more, 36 in all. For example,
        /// Top_L_A_Center_Pitch holds "上_長辺_A中央_PITCH".
        /// </summary>
        internal static string Param_Common_Sla_Top_S_A_Out_D1 = "上_短辺_A端部_D1";
        internal static string Param_Common_Sla_Top_S_A_Out_D2 = "上_短辺_A端部_D2";
        internal static string Param_Common_Sla_Top_S_A_Out_Pitch = "上_短辺_A端部_PITCH";
        internal static string Param_Common_Sla_Top_S_A_Center_D1 = "上_短辺_A中央_D1";
        internal static string Param_Common_Sla_Top_S_A_Center_D2 = "上_短辺_A中央_D2";
        internal static string Param_Common_Sla_Top_S_A_Center_Pitch = "上_短辺_A中央_PITCH";
        internal static string Param_Common_Sla_Top_S_B_OC_D1 = "上_短辺_B端中_D1";
        internal static string Param_Common_Sla_Top_S_B_OC_D2 = "上_短辺_B端中_D2";
        internal static string Param_Common_Sla_Top_S_B_OC_Pitch = "上_短辺_B端中_PITCH";
        internal static string Param_Common_Sla_Top_L_A_Out_D1 = "上_長辺_A端部_D1";
        internal static string Param_Common_Sla_Top_L_A_Out_D2 = "上_長辺_A端部_D2";
        internal static string Param_Common_Sla_Top_L_A_Out_Pitch = "上_長辺_A端部_PITCH";
        internal static string Param_Common_Sla_Top_L_A_Center_D1 = "上_長辺_A中央_D1";
        internal static string Param_Common_Sla_Top_L_A_Center_D2 = "上_長辺_A中央_D2";
        internal static string Param_Common_Sla_Top_L_A_Center_Pitch = "上_長辺_A中央_PITCH";
        internal static string Param_Common_Sla_Top_L_B_OC_D1 = "上_長辺_B端中_D1";
        internal static string Param_Common_Sla_Top_L_B_OC_D2 = "上_長辺_B端中_D2";
        internal static string Param_Common_Sla_Top_L_B_OC_Pitch = "上_長辺_B端中_PITCH";

        /// <summary>
        /// Bottom slab bars. This block mirrors the top block with the "下_" prefix in place of
        /// "上_".
        /// </summary>
        internal static string Param_Common_Sla_Bot_S_A_Out_D1 = "下_短辺_A端部_D1";
        internal static string Param_Common_Sla_Bot_S_A_Out_D2 = "下_短辺_A端部_D2";
        internal static string Param_Common_Sla_Bot_S_A_Out_Pitch = "下_短辺_A端部_PITCH";
        internal static string Param_Common_Sla_Bot_S_A_Center_D1 = "下_短辺_A中央_D1";
        internal static string Param_Common_Sla_Bot_S_A_Center_D2 = "下_短辺_A中央_D2";
        internal static string Param_Common_Sla_Bot_S_A_Center_Pitch = "下_短辺_A中央_PITCH";
        internal static string Param_Common_Sla_Bot_S_B_OC_D1 = "下_短辺_B端中_D1";
        internal static string Param_Common_Sla_Bot_S_B_OC_D2 = "下_短辺_B端中_D2";
        internal static string Param_Common_Sla_Bot_S_B_OC_Pitch = "下_短辺_B端中_PITCH";
        internal static string Param_Common_Sla_Bot_L_A_Out_D1 = "下_長辺_A端部_D1";
        internal static string Param_Common_Sla_Bot_L_A_Out_D2 = "下_長辺_A端部_D2";
        internal static string Param_Common_Sla_Bot_L_A_Out_Pitch = "下_長辺_A端部_PITCH";
        internal static string Param_Common_Sla_Bot_L_A_Center_D1 = "下_長辺_A中央_D1";
        internal static string Param_Common_Sla_Bot_L_A_Center_D2 = "下_長辺_A中央_D2";
        internal static string Param_Common_Sla_Bot_L_A_Center_Pitch = "下_長辺_A中央_PITCH";
        internal static string Param_Common_Sla_Bot_L_B_OC_D1 = "下_長辺_B端中_D1";
        internal static string Param_Common_Sla_Bot_L_B_OC_D2 = "下_長辺_B端中_D2";
        internal static string Param_Common_Sla_Bot_L_B_OC_Pitch = "下_長辺_B端中_PITCH";

        // 壁のみ
        internal static string Param_Common_Wal_ConkKind = "コンクリート材種";
        /// <summary>
        /// Wall bar-layout type, thickness and basement-wall flag. The thickness text "厚さ" is the
        /// same as the slab thickness name.
        /// </summary>
        internal static string Param_Common_Wal_HaiType = "配筋タイプ";
        internal static string Param_Common_Wal_Depth = "厚さ";
        internal static string Param_Common_Wal_OWFlg = "地下外壁フラグ";
        // 共通部
        internal static string Param_Common_Wal_TateD1 = "タテ筋D1";
        /// <summary>
        /// Bars shared by wall types: vertical (タテ) and horizontal (ヨコ), each with D1, D2 and
        /// pitch.
        /// </summary>
        internal static string Param_Common_Wal_TateD2 = "タテ筋D2";
        internal static string Param_Common_Wal_TatePitch = "タテ筋Pitch";
        internal static string Param_Common_Wal_YokoD1 = "ヨコ筋D1";
        internal static string Param_Common_Wal_YokoD2 = "ヨコ筋D2";
        internal static string Param_Common_Wal_YokoPitch = "ヨコ筋Pitch";
        /// <summary>
        /// Opening reinforcement for variants A and B. Each has count and diameter for vertical,
        /// horizontal and diagonal bars, giving six names per variant.
        /// </summary>
        internal static string Param_Common_Wal_HokyoA_TateNum = "開口補強Aタテ本数";
        internal static string Param_Common_Wal_HokyoA_TateD = "開口補強AタテD";
        internal static string Param_Common_Wal_HokyoA_YokoNum = "開口補強Aヨコ本数";
        internal static string Param_Common_Wal_HokyoA_YokoD = "開口補強AヨコD";
        internal static string Param_Common_Wal_HokyoA_NanameNum = "開口補強A斜メ本数";
        internal static string Param_Common_Wal_HokyoA_NanameD = "開口補強A斜メD";
        internal static string Param_Common_Wal_HokyoB_TateNum = "開口補強Bタテ本数";
        internal static string Param_Common_Wal_HokyoB_TateD = "開口補強BタテD";
        internal static string Param_Common_Wal_HokyoB_YokoNum = "開口補強Bヨコ本数";
        internal static string Param_Common_Wal_HokyoB_YokoD = "開口補強BヨコD";
        internal static string Param_Common_Wal_HokyoB_NanameNum = "開口補強B斜メ本数";
        internal static string Param_Common_Wal_HokyoB_NanameD = "開口補強B斜メD";
        /// <summary>
        /// Outer-face vertical bars for the upper, middle and lower zones (上/中/下), each with D1, D2
        /// and pitch.
        /// </summary>
        internal static string Param_Common_Wal_O_Tate_T_D1 = "外タテ筋上D1";
        internal static string Param_Common_Wal_O_Tate_T_D2 = "外タテ筋上D2";
        internal static string Param_Common_Wal_O_Tate_T_Pitch = "外タテ筋上Pitch";
        internal static string Param_Common_Wal_O_Tate_C_D1 = "外タテ筋中D1";
        internal static string Param_Common_Wal_O_Tate_C_D2 = "外タテ筋中D2";
        internal static string Param_Common_Wal_O_Tate_C_Pitch = "外タテ筋中Pitch";
        internal static string Param_Common_Wal_O_Tate_B_D1 = "外タテ筋下D1";
        internal static string Param_Common_Wal_O_Tate_B_D2 = "外タテ筋下D2";
        internal static string Param_Common_Wal_O_Tate_B_Pitch = "外タテ筋下Pitch";
        /// <summary>
        /// Outer-face horizontal bars at the ends. The names that follow with a _2 suffix hold a
        /// second end set whose text also ends in _2, and the middle-zone set comes after.
        /// </summary>
        internal static string Param_Common_Wal_O_Yoko_O_D1 = "外ヨコ筋端D1";
        internal static string Param_Common_Wal_O_Yoko_O_D2 = "外ヨコ筋端D2";
        internal static string Param_Common_Wal_O_Yoko_O_Pitch = "外ヨコ筋端Pitch";
        internal static string Param_Common_Wal_O_Yoko_O_D1_2 = "外ヨコ筋端D1_2";
        internal static string Param_Common_Wal_O_Yoko_O_D2_2 = "外ヨコ筋端D2_2";
        internal static string Param_Common_Wal_O_Yoko_O_Pitch_2 = "外ヨコ筋端Pitch_2";
        internal static string Param_Common_Wal_O_Yoko_C_D1 = "外ヨコ筋中D1";
        internal static string Param_Common_Wal_O_Yoko_C_D2 = "外ヨコ筋中D2";
        internal static string Param_Common_Wal_O_Yoko_C_Pitch = "外ヨコ筋中Pitch";
        internal static string Param_Common_Wal_I_Tate_T_D1 = "内タテ筋上D1";
        internal static string Param_Common_Wal_I_Tate_T_D2 = "内タテ筋上D2";
        internal static string Param_Common_Wal_I_Tate_T_Pitch = "内タテ筋上Pitch";
        internal static string Param_Common_Wal_I_Tate_C_D1 = "内タテ筋中D1";
        internal static string Param_Common_Wal_I_Tate_C_D2 = "内タテ筋中D2";
        internal static string Param_Common_Wal_I_Tate_C_Pitch = "内タテ筋中Pitch";
        internal static string Param_Common_Wal_I_Tate_B_D1 = "内タテ筋下D1";
        internal static string Param_Common_Wal_I_Tate_B_D2 = "内タテ筋下D2";
        internal static string Param_Common_Wal_I_Tate_B_Pitch = "内タテ筋下Pitch";
        internal static string Param_Common_Wal_I_Yoko_O_D1 = "内ヨコ筋端D1";
        internal static string Param_Common_Wal_I_Yoko_O_D2 = "内ヨコ筋端D2";
        internal static string Param_Common_Wal_I_Yoko_O_Pitch = "内ヨコ筋端Pitch";
        internal static string Param_Common_Wal_I_Yoko_O_D1_2 = "内ヨコ筋端D1_2";
        internal static string Param_Common_Wal_I_Yoko_O_D2_2 = "内ヨコ筋端D2_2";
        internal static string Param_Common_Wal_I_Yoko_O_Pitch_2 = "内ヨコ筋端Pitch_2";
        internal static string Param_Common_Wal_I_Yoko_C_D1 = "内ヨコ筋中D1";
        internal static string Param_Common_Wal_I_Yoko_C_D2 = "内ヨコ筋中D2";
        internal static string Param_Common_Wal_I_Yoko_C_Pitch = "内ヨコ筋中Pitch";

        // 基礎のみ
        internal static string Param_Common_F_KuiType = "杭基礎タイプ";
        /// <summary>
        /// Pile data for foundations: type, clearance, pile-center pitch, pile-head diameter and
        /// embed length.
        /// </summary>
        internal static string Param_Common_F_KuiAki = "杭心アキ寸法";
        internal static string Param_Common_F_KuiPitch = "杭心ピッチ";
        internal static string Param_Common_F_KuiKEI = "杭頭径";
        internal static string Param_Common_F_KuiEmbedLength = "杭頭部埋込み長さ";
        // 形状
        internal static string Param_Common_F_BX = "BX";
        /// <summary>
        /// Outer sizes BX, BY, D, D1 and D2. The stored texts equal the field suffixes.
        /// </summary>
        internal static string Param_Common_F_BY = "BY";
        internal static string Param_Common_F_D = "D";
        internal static string Param_Common_F_D1 = "D1";
        internal static string Param_Common_F_D2 = "D2";
        /// <summary>
        /// The stored texts are "CX" and "CY", not the field suffixes B_t and D_t, so any saved
        /// data uses CX and CY.
        /// </summary>
        internal static string Param_Common_F_B_t = "CX";
        internal static string Param_Common_F_D_t = "CY";
        /// <summary>
        /// Cut-out sizes A, B, C, X, a second X and Y, then the pile-center spacing in the X and Y
        /// directions.
        /// </summary>
        internal static string Param_Common_F_BcutA = "切欠A";
        internal static string Param_Common_F_BcutB = "切欠B";
        internal static string Param_Common_F_BcutC = "切欠C";
        internal static string Param_Common_F_BcutX = "切欠X";
        internal static string Param_Common_F_BcutX_2 = "切欠X_2";
        internal static string Param_Common_F_BcutY = "切欠Y";
        internal static string Param_Common_F_KuiPitchX = "X方向杭心間隔";
        internal static string Param_Common_F_KuiPitchY = "Y方向杭心間隔";
        /// <summary>
        /// Top reinforcement for the X direction, the Y direction and the diagonal. Each has
        /// diameter (KEI), count (NUM) and grade (KIND), giving nine names.
        /// </summary>
        internal static string Param_Common_F_UX_KEI = "上端X方向鉄筋径";
        internal static string Param_Common_F_UX_NUM = "上端X方向鉄筋本数";
        internal static string Param_Common_F_UX_KIND = "上端X方向鉄筋種別";
        internal static string Param_Common_F_UY_KEI = "上端Y方向鉄筋径";
        internal static string Param_Common_F_UY_NUM = "上端Y方向鉄筋本数";
        internal static string Param_Common_F_UY_KIND = "上端Y方向鉄筋種別";
        internal static string Param_Common_F_UN_KEI = "上端斜め鉄筋径";
        internal static string Param_Common_F_UN_NUM = "上端斜め鉄筋本数";
        internal static string Param_Common_F_UN_KIND = "上端斜め鉄筋種別";
        /// <summary>
        /// Bottom reinforcement. These nine names mirror the top set with 下端 in place of 上端.
        /// </summary>
        internal static string Param_Common_F_DX_KEI = "下端X方向鉄筋径";
        internal static string Param_Common_F_DX_NUM = "下端X方向鉄筋本数";
        internal static string Param_Common_F_DX_KIND = "下端X方向鉄筋種別";
        internal static string Param_Common_F_DY_KEI = "下端Y方向鉄筋径";
        internal static string Param_Common_F_DY_NUM = "下端Y方向鉄筋本数";
        internal static string Param_Common_F_DY_KIND = "下端Y方向鉄筋種別";
        internal static string Param_Common_F_DN_KEI = "下端斜め鉄筋径";
        internal static string Param_Common_F_DN_NUM = "下端斜め鉄筋本数";
        internal static string Param_Common_F_DN_KIND = "下端斜め鉄筋種別";
        /// <summary>
        /// Pile-head reinforcement set 1: a presence flag, X and Y bars with diameter, count and
        /// grade, and the horizontal bar with diameter, number of tiers (段数) and grade. That is ten
        /// names.
        /// </summary>
        internal static string Param_Common_F_H1_flag = "杭頭廻り補強筋1の有無";
        internal static string Param_Common_F_H1_X_KEI = "杭頭廻り補強筋1 X方向鉄筋径";
        internal static string Param_Common_F_H1_X_NUM = "杭頭廻り補強筋1 X方向鉄筋本数";
        internal static string Param_Common_F_H1_X_KIND = "杭頭廻り補強筋1 X方向鉄筋種別";
        internal static string Param_Common_F_H1_Y_KEI = "杭頭廻り補強筋1 Y方向鉄筋径";
        internal static string Param_Common_F_H1_Y_NUM = "杭頭廻り補強筋1 Y方向鉄筋本数";
        internal static string Param_Common_F_H1_Y_KIND = "杭頭廻り補強筋1 Y方向鉄筋種別";
        internal static string Param_Common_F_H1_HOOP_KEI = "杭頭廻り補強筋1 横筋径";
        internal static string Param_Common_F_H1_HOOP_DAN = "杭頭廻り補強筋1 横筋段数";
        internal static string Param_Common_F_H1_HOOP_KIND = "杭頭廻り補強筋1 横筋種別";
        /// <summary>
        /// Pile-head reinforcement set 2. It has the same ten names as set 1, with "2" in place of
        /// "1" in both the field and the text.
        /// </summary>
        internal static string Param_Common_F_H2_flag = "杭頭廻り補強筋2の有無";
        internal static string Param_Common_F_H2_X_KEI = "杭頭廻り補強筋2 X方向鉄筋径";
        internal static string Param_Common_F_H2_X_NUM = "杭頭廻り補強筋2 X方向鉄筋本数";
        internal static string Param_Common_F_H2_X_KIND = "杭頭廻り補強筋2 X方向鉄筋種別";
        internal static string Param_Common_F_H2_Y_KEI = "杭頭廻り補強筋2 Y方向鉄筋径";
        internal static string Param_Common_F_H2_Y_NUM = "杭頭廻り補強筋2 Y方向鉄筋本数";
        internal static string Param_Common_F_H2_Y_KIND = "杭頭廻り補強筋2 Y方向鉄筋種別";
        internal static string Param_Common_F_H2_HOOP_KEI = "杭頭廻り補強筋2 横筋径";
        internal static string Param_Common_F_H2_HOOP_DAN = "杭頭廻り補強筋2 横筋段数";
        internal static string Param_Common_F_H2_HOOP_KIND = "杭頭廻り補強筋2 横筋種別";
        /// <summary>
        /// Hoop diameter, tiers, pitch and grade, then corner vertical bars with a presence flag,
        /// diameter and grade. The names after these hold the pile-head bar count, perimeter bar
        /// diameter and the bar range for X and Y.
        /// </summary>
        internal static string Param_Common_F_HOOP_KEI = "横筋(HOOP)径";
        internal static string Param_Common_F_HOOP_DAN = "横筋(HOOP)段数";
        internal static string Param_Common_F_HOOP_Pitch = "横筋(HOOP)ピッチ";
        internal static string Param_Common_F_HOOP_KIND = "横筋(HOOP)種別";
        internal static string Param_Common_F_TATE_flag = "縦筋(コーナー筋)の有無";
        internal static string Param_Common_F_TATE_KEI = "縦筋(コーナー筋)径";
        internal static string Param_Common_F_TATE_KIND = "縦筋(コーナー筋)種別";
        internal static string Param_Common_F_HIGE_NUM = "杭頭補強筋本数";
        internal static string Param_Common_F_Outer_KEI = "外周鉄筋径";
        internal static string Param_Common_F_Range_X_Rebar = "X方向鉄筋の配筋範囲";
        internal static string Param_Common_F_Range_Y_Rebar = "Y方向鉄筋の配筋範囲"; 

        /// <summary>
        /// Bar-pattern name under the foundation group, then the wall vertical-bar placement name.
        /// The wall name sits after the foundation names but keeps the Wal prefix.
        /// </summary>
        internal static string Param_Common_F_R_Pat = "配筋パターン";

        internal static string Param_Common_Wal_TateHaiti = "タテ筋配置";

        #endregion

        #region 柱のパラメータ

        // なし
        public Texts()
        {
            
        }

        #endregion

        #region 基礎系のパラメータ
        /// <summary>
        /// Foundation family file names, each ending in the same ".rfa" as Extension_rfa. Several
        /// names differ only by one or two characters of the Japanese text, so a one-character edit
        /// can point to a different file.
        /// </summary>
        internal static string Param_Kiso0_ = "直接基礎矩形_テーパー.rfa";
        internal static string Param_Kiso = "基礎矩形.rfa";
        internal static string Param_Kiso11 = "杭基礎直角三角形.rfa";
        internal static string Param_Kiso31 = "杭基礎三角形3本杭A.rfa";
        internal static string Param_Kiso32 = "杭基礎三角形3本杭B.rfa";
        internal static string Param_Kiso33 = "杭基礎三角形3本杭C.rfa";
        #endregion

        #region 共通仕様書に記載済みパラメータ
        /// <summary>
        /// Family-name item name, listed under the region for names already in the common
        /// specification.
        /// </summary>
        internal static string Param_Common_FamilyName = "ファミリ名称";
        
        
        #endregion


        /// <summary>
        /// Column type prefixes. Every value ends in a full-width colon, like the stored-data
        /// prefixes, so an item name can be appended directly after it.
        /// </summary>
        internal static string Param_Col_RC_Square = "RC柱_角：";
        internal static string Param_Col_RC_Sylinder = "RC柱_丸：";
        /// <summary>
        /// Square SRC column variants. Each value is "SRC柱_角_" followed by the field suffix and a
        /// colon, for example HT3 gives "SRC柱_角_HT3：".
        /// </summary>
        internal static string Param_Col_SRC_Square_Hy = "SRC柱_角_Hy：";
        internal static string Param_Col_SRC_Square_Hz = "SRC柱_角_Hz：";
        internal static string Param_Col_SRC_Square_BX = "SRC柱_角_BX：";
        internal static string Param_Col_SRC_Square_P = "SRC柱_角_P：";
        internal static string Param_Col_SRC_Square_HH = "SRC柱_角_HH：";
        internal static string Param_Col_SRC_Square_HT = "SRC柱_角_HT：";
        internal static string Param_Col_SRC_Square_HT1 = "SRC柱_角_HT1：";
        internal static string Param_Col_SRC_Square_HT2 = "SRC柱_角_HT2：";
        internal static string Param_Col_SRC_Square_HT3 = "SRC柱_角_HT3：";
        internal static string Param_Col_SRC_Square_HT4 = "SRC柱_角_HT4：";
        internal static string Param_Col_SRC_Square_HT5 = "SRC柱_角_HT5：";
        internal static string Param_Col_SRC_Square_HT6 = "SRC柱_角_HT6：";
        
        /// <summary>
        /// The T1H to T6H, THL and THR variants for square SRC columns follow the same pattern as
        /// the HT entries above.
        /// </summary>
        internal static string Param_Col_SRC_Square_T1H = "SRC柱_角_T1H：";
        internal static string Param_Col_SRC_Square_T2H = "SRC柱_角_T2H：";
        internal static string Param_Col_SRC_Square_T3H = "SRC柱_角_T3H：";
        internal static string Param_Col_SRC_Square_T4H = "SRC柱_角_T4H：";
        internal static string Param_Col_SRC_Square_T5H = "SRC柱_角_T5H：";
        internal static string Param_Col_SRC_Square_T6H = "SRC柱_角_T6H：";
        internal static string Param_Col_SRC_Square_THL = "SRC柱_角_THL：";
        internal static string Param_Col_SRC_Square_THR = "SRC柱_角_THR：";
        /// <summary>
        /// Round SRC column variants. These repeat the square list entry by entry with 丸 in place
        /// of 角.
        /// </summary>
        internal static string Param_Col_SRC_Sylinder_Hy = "SRC柱_丸_Hy：";
        internal static string Param_Col_SRC_Sylinder_Hz = "SRC柱_丸_Hz：";
        internal static string Param_Col_SRC_Sylinder_BX = "SRC柱_丸_BX：";
        internal static string Param_Col_SRC_Sylinder_P = "SRC柱_丸_P：";
        internal static string Param_Col_SRC_Sylinder_HH = "SRC柱_丸_HH：";
        internal static string Param_Col_SRC_Sylinder_HT = "SRC柱_丸_HT：";
        internal static string Param_Col_SRC_Sylinder_HT1 = "SRC柱_丸_HT1：";
        internal static string Param_Col_SRC_Sylinder_HT2 = "SRC柱_丸_HT2：";
        internal static string Param_Col_SRC_Sylinder_HT3 = "SRC柱_丸_HT3：";
        internal static string Param_Col_SRC_Sylinder_HT4 = "SRC柱_丸_HT4：";
        internal static string Param_Col_SRC_Sylinder_HT5 = "SRC柱_丸_HT5：";
        internal static string Param_Col_SRC_Sylinder_HT6 = "SRC柱_丸_HT6：";
        
        internal static string Param_Col_SRC_Sylinder_T1H = "SRC柱_丸_T1H：";
        internal static string Param_Col_SRC_Sylinder_T2H = "SRC柱_丸_T2H：";
        internal static string Param_Col_SRC_Sylinder_T3H = "SRC柱_丸_T3H：";
        internal static string Param_Col_SRC_Sylinder_T4H = "SRC柱_丸_T4H：";
        internal static string Param_Col_SRC_Sylinder_T5H = "SRC柱_丸_T5H：";
        internal static string Param_Col_SRC_Sylinder_T6H = "SRC柱_丸_T6H：";
        internal static string Param_Col_SRC_Sylinder_THL = "SRC柱_丸_THL：";
        internal static string Param_Col_SRC_Sylinder_THR = "SRC柱_丸_THR：";
        /// <summary>
        /// Steel column prefixes. This list repeats the SRC suffixes and adds BX_z, which has no
        /// SRC counterpart.
        /// </summary>
        internal static string Param_Col_S_Hy = "S柱_Hy：";
        internal static string Param_Col_S_Hz = "S柱_Hz：";
        internal static string Param_Col_S_BX = "S柱_BX：";
        internal static string Param_Col_S_BX_z = "S柱_BX_z：";
        internal static string Param_Col_S_P = "S柱_P：";
        internal static string Param_Col_S_HH = "S柱_HH：";
        internal static string Param_Col_S_HT = "S柱_HT：";
        internal static string Param_Col_S_HT1 = "S柱_HT1：";
        internal static string Param_Col_S_HT2 = "S柱_HT2：";
        internal static string Param_Col_S_HT3 = "S柱_HT3：";
        internal static string Param_Col_S_HT4 = "S柱_HT4：";
        internal static string Param_Col_S_HT5 = "S柱_HT5：";
        internal static string Param_Col_S_HT6 = "S柱_HT6：";
        
        internal static string Param_Col_S_T1H = "S柱_T1H：";
        internal static string Param_Col_S_T2H = "S柱_T2H：";
        internal static string Param_Col_S_T3H = "S柱_T3H：";
        internal static string Param_Col_S_T4H = "S柱_T4H：";
        internal static string Param_Col_S_T5H = "S柱_T5H：";
        internal static string Param_Col_S_T6H = "S柱_T6H：";
        internal static string Param_Col_S_THL = "S柱_THL：";
        internal static string Param_Col_S_THR = "S柱_THR：";

        #region 梁のパラメータ

        /// <summary>
        /// Girder type prefixes, ending in the same full-width colon as the column prefixes. The
        /// RC, SRC, steel and composite-girder entries differ only in their text before the colon.
        /// </summary>
        internal static string Param_Gir_RC = "RC梁：";
        internal static string Param_Gir_RC_Hunch = "RC梁_ハンチ：";
        internal static string Param_Gir_Canti = "RC片持ち梁：";

        internal static string Param_Gir_SRC = "SRC梁_H：";
        internal static string Param_Gir_SRC_Canti = "SRC片持ち梁_H：";

        internal static string Param_Gir_S_H = "S梁_H：";
        internal static string Param_Gir_S_H_Hunch = "S梁_H_ハンチ：";
        internal static string Param_Gir_S_BX = "S梁_BX：";
        internal static string Param_Gir_S_P = "S梁_P：";
        internal static string Param_Gir_S_T = "S梁_T：";
        internal static string Param_Gir_S_L = "S梁_L：";
        internal static string Param_Gir_S_FB = "S梁_FB：";
        internal static string Param_Gir_S_C = "S梁_C：";
        internal static string Param_Gir_HECOS = "Hy-Ecos梁：";

        /// <summary>
        /// Cantilever steel-girder prefixes. Each mirrors one of the steel girder entries above
        /// with "片持ち梁" in place of "梁".
        /// </summary>
        internal static string Param_Gir_S_H_Canti = "S片持ち梁_H：";
        internal static string Param_Gir_S_BX_Canti = "S片持ち梁_BX：";
        internal static string Param_Gir_S_P_Canti = "S片持ち梁_P：";
        internal static string Param_Gir_S_T_Canti = "S片持ち梁_T：";
        internal static string Param_Gir_S_L_Canti = "S片持ち梁_L：";
        internal static string Param_Gir_S_FB_Canti = "S片持ち梁_FB：";
        internal static string Param_Gir_S_C_Canti = "S片持ち梁_C：";


        /// <summary>
        /// More foundation family file names. Each ends in ".rfa", and two of them differ only in
        /// the digits inside the name.
        /// </summary>
        internal static string Param_Kiso11_ = "6H-SSC標準 三角基礎11.rfa";
        internal static string Param_Kiso31_ = "6H-SSC標準 基礎31.rfa"; 
        internal static string Param_Kiso31__ = "三角形角落ち基礎(31)(parameter+符号).rfa";
        internal static string Param_Kiso32_ = "6H-SSC標準 基礎32.rfa"; 
        internal static string Param_Kiso33_ = "6H-SSC標準 基礎33.rfa";

        /// <summary>
        /// Rectangular foundation family file. It is a different file name from Param_Kiso.
        /// </summary>
        internal static string Param_Kiso_ = "長方形基礎(parameter+符号).rfa";

        #endregion




        #region 共通系文字列

        /// <summary>
        /// Category labels, one short text per member kind or setting group. Some texts repeat
        /// words of others, for example "大梁" and "鉄骨大梁", so a prefix or contains match on "大梁"
        /// would find both.
        /// </summary>
        internal static string Category_Common = "共通";
        internal static string Category_DrawAuto = "自動作図";
        internal static string Category_DrawLayout = "レイアウト作図";
        internal static string Category_SectionList = "断面リスト";
        internal static string Category_CommonInfo = "全体情報";
        internal static string Category_DetailInfo = "詳細情報";
        internal static string Category_Font = "文字サイズ";
        internal static string Category_BBB = "小梁";
        internal static string Category_CCC = "柱";
        internal static string Category_FBB = "基礎小梁";
        internal static string Category_FGG = "基礎梁";
        internal static string Category_GGG = "大梁";
        internal static string Category_SGG = "鉄骨大梁";
        internal static string Category_SBB = "鉄骨小梁";
        /// <summary>
        /// Alternative label for the secondary-beam category, placed after the steel secondary-beam
        /// label.
        /// </summary>
        internal static string Category_SBB_Option3 = "二次部材";
        internal static string Category_BRA = "ブレース";
        internal static string Category_SCC = "鉄骨柱";
        internal static string Category_SLA = "床スラブ";
        internal static string Category_WWW = "壁";
        internal static string Category_BWW = "地下外壁";
        internal static string Category_SSS = "鉄骨部材表・継ぎ手表";
        internal static string Category_FF1 = "直接基礎";
        internal static string Category_FF2 = "杭基礎";
        internal static string Category_RCSS = "RCSS";
        internal static string Category_HECOS = "Hy-ECOS";

        /// <summary>
        /// Labels for extra section-list items. Most share the prefix "断面リスト追加要素_", and the
        /// steel-column display flags add "_S柱表示フラグ" with a further suffix. Two of those flags end
        /// in the same words, one with and one without "高さ", so only that word separates them.
        /// </summary>
        internal static string Category_SheetNo = "シート番号";
        internal static string Category_DetailExColumn = "断面リスト追加要素_列";
        internal static string Category_DetailExColumn_LocationName = "断面リスト追加要素_位置名";
        internal static string Category_DetailExColumn_LocationName2 = "断面リスト追加要素_位置2名";
        internal static string Category_DetailExRow = "断面リスト追加要素_行";
        internal static string Category_DetailDanSGG = "断面リスト追加要素_S大梁段数";
        internal static string Category_DetailType_Instance_Name = "断面リスト追加要素_タイプ_インスタンス名";
        internal static string Category_DetailHantenFlg = "断面リスト追加要素_反転フラグ";
        internal static string Category_DetailDisp_SCC = "断面リスト追加要素_S柱表示フラグ";
        internal static string Category_DetailDisp_SugataSCC = "断面リスト追加要素_S柱表示フラグ_姿絵";
        internal static string Category_DetailDisp_BottomSCC = "断面リスト追加要素_S柱表示フラグ_柱脚";
        internal static string Category_DetailDisp_BPLTopSCC = "断面リスト追加要素_S柱表示フラグ_B.PL上部";
        internal static string Category_DetailDisp_BPLBottomSCC = "断面リスト追加要素_S柱表示フラグ_高さB.PL下部";
        internal static string Category_DetailDisp_H_BottomSCC = "断面リスト追加要素_S柱表示フラグ_高さ柱脚";
        internal static string Category_DetailDisp_H_BPLTopSCC = "断面リスト追加要素_S柱表示フラグ_高さB.PL上部";
        internal static string Category_DetailDisp_H_BPLBottomSCC = "断面リスト追加要素_S柱表示フラグ_高さB.PL下部";

        
        #endregion

        #region リスト枠情報　項目名

        /// <summary>
        /// Item names for list-frame geometry: left and top margins, frame height and width, paper
        /// height and width, title-block height and drawing title.
        /// </summary>
        internal static string ListParameter_Aki_L = "あき左";
        internal static string ListParameter_Aki_T = "あき上";
        internal static string ListParameter_Height_Waku = "高さ枠";
        internal static string ListParameter_Width_Waku = "幅枠";
        internal static string ListParameter_Height_Youshi = "高さ用紙";
        internal static string ListParameter_Width_Youshi = "幅用紙";
        internal static string ListParameter_Height_Hyoudai = "高さ表題欄";
        internal static string ListParameter_Title_Zumen = "図面タイトル";

        #endregion

        #region リスト枠情報の記載事項

        /// <summary>
        /// Words printed in the list frames. Position, zone, bar-type and column-header labels are
        /// each kept as separate short strings.
        /// </summary>
        internal static string List_Ichi = "位置";
        internal static string List_A = "A部";
        internal static string List_B = "B部";
        internal static string List_Out = "端部";
        internal static string List_Center = "中央";
        internal static string List_O_C = "端中共";
        internal static string List_Rebar = "主筋";
        internal static string List_Rebar_T = "上端筋";
        internal static string List_Rebar_B = "下端筋";
        internal static string List_Rebar_Short = "短辺方向配筋";
        internal static string List_Rebar_Long = "長辺方向配筋";
        internal static string List_Rebar_ShortSLM = "主筋方向";
        internal static string List_Rebar_LongSLM = "配力筋方向";
        internal static string List_Rebar_Wall = "壁配筋";
        internal static string List_Rebar_Open = "開口補強筋";
        internal static string List_Rebar_Tate = "たて筋";
        internal static string List_Rebar_Yoko = "よこ筋";
        internal static string List_Rebar_Top = "上部";
        internal static string List_Rebar_Bottom = "下部";
        internal static string List_Rebar_TateYoko = "たてよこ筋";
        internal static string List_Rebar_Naname = "ななめ筋";
        internal static string List_Rebar_Hoop = "帯筋";
        internal static string List_Rebar_Stp = "あばら筋";
        internal static string List_Rebar_Hokyo = "集中補強筋";
        internal static string List_Rebar_Rib = "端部補強Rib";
        internal static string List_Rebar_ABolt = "端部A.BOLT";
        internal static string List_Rebar_Hoop_OP1 = "HOOP";
        internal static string List_Rebar_Hoop_OP2 = "T.HOOP";
        internal static string List_Rebar_Stp_OP1 = "ST.";
        internal static string List_Rebar_Stp_OP2 = "中ST.";
        internal static string List_Rebar_Stp_Type = "タイプ";
        internal static string List_Rebar_Hojo = "補助筋";
        internal static string List_Rebar_Hara = "腹筋";
        /// <summary>
        /// Range labels that use full-width comparison signs. They split at 1000: a value of
        /// exactly 1000 fits the first label (≦), while 1001 fits the second (＞).
        /// </summary>
        internal static string List_L_H1 = "L,H ≦ 1000";
        internal static string List_L_H2 = "L,H ＞ 1000";
        internal static string List_Fugo = "符号";
        internal static string List_Joint_SCC = "継手位置";
        internal static string List_Material1 = "材";
        internal static string List_Material2 = "質";
        internal static string List_Sunpo1 = "断面寸法";
        internal static string List_Sunpo2 = "H × B × tw × tf";
        internal static string List_Bolt1 = "ボルト径";
        internal static string List_Bolt2 = "F10T";
        internal static string List_Bolt3 = "S10T";
        internal static string List_tf = "フランジ";
        /// <summary>
        /// Three separate one-character strings, each placed on its own in a frame cell.
        /// </summary>
        internal static string List_tf_Type1 = "タ";
        internal static string List_tf_Type2 = "イ";
        internal static string List_tf_Type3 = "プ";
        internal static string List_tf_Bolt = "ボルト";
        internal static string List_tf_nF = "nF";
        internal static string List_tf_mF = "mF";
        internal static string List_tf_Gauge = "ゲージ";
        internal static string List_tf_g1 = "g1";
        internal static string List_tf_g2 = "g2";
        internal static string List_tf_GTB = "外添板";
        internal static string List_tf_NTB = "内添板";
        /// <summary>
        /// Unit label "(mm)" with ASCII parentheses, followed by the labels for thickness, length
        /// and width.
        /// </summary>
        internal static string List_mm = "(mm)";
        internal static string List_Thick = "厚";
        internal static string List_Length = "長さ";
        internal static string List_Width = "幅";
        internal static string List_tw = "ウェブ";
        internal static string List_tw_Bolt = "ボルト";
        internal static string List_tw_mW = "mW";
        internal static string List_tw_nW = "nW";
        internal static string List_tw_Pc = "PC";
        internal static string List_tw_TBSP = "添板寸法";
        /// <summary>
        /// The same "PL-A" text is kept whole and also as the two parts "PL" and "-A".
        /// </summary>
        internal static string List_PLA = "PL-A";
        internal static string List_PLA1 = "PL";
        internal static string List_PLA2 = "-A";
        /// <summary>
        /// The value carries four trailing spaces, so its length and any width measured from it
        /// include them.
        /// </summary>
        internal static string List_Depth = "厚さ    ";
        /// <summary>
        /// Contains a carriage return and line feed, so the label spans two lines. The trailing
        /// spaces belong to the second line.
        /// </summary>
        internal static string List_DepthSlbSL = "スラブ厚\r\n（t）    ";
        /// <summary>
        /// "\r\n" between the two characters puts each on its own line. List_Tekkotsu1 is built the
        /// same way, and List_Tekkotsu2 has the same characters on one line.
        /// </summary>
        internal static string List_IchiSlbSL = "位\r\n置";
        internal static string List_Bikou = "備考";
        internal static string List_Tekkotsu1 = "鉄\r\n骨";
        internal static string List_Tekkotsu2 = "鉄骨";
        internal static string List_X = "X方向";
        internal static string List_Y = "Y方向";
        /// <summary>
        /// A single dash character used as its own label.
        /// </summary>
        internal static string List_Joint = "―";
        internal static string List_BxD = "B×D";

        internal static string List_JointType = "JOINTタイプ";
        internal static string List_PanelTop = "仕口内HOOP";
        internal static string List_PanelBottom = "梁成内HOOP";

        /// <summary>
        /// Labels for the column-base section (four items), the upper part of the base plate (five
        /// items) and the lower part of the base plate (seven items). "柱型", "主筋" and "HOOP" appear
        /// in both base-plate groups, so the field name is the only thing that tells them apart.
        /// </summary>
        internal static string List_Bottom_1 = "柱脚";
        internal static string List_Bottom_2 = "B.PL";
        internal static string List_Bottom_3 = "A.Bolt";
        internal static string List_Bottom_4 = "備考";

        internal static string List_BPL_T_1 = "B.PL上部";
        internal static string List_BPL_T_2 = "柱型";
        internal static string List_BPL_T_3 = "主筋";
        internal static string List_BPL_T_4 = "HOOP";
        internal static string List_BPL_T_5 = "TOP HOOP";

        internal static string List_BPL_B_1 = "B.PL下部";
        internal static string List_BPL_B_2 = "柱型";
        internal static string List_BPL_B_3 = "主筋";
        internal static string List_BPL_B_4 = "HOOP";
        internal static string List_BPL_B_5 = "つなぎ梁内HOOP";
        internal static string List_BPL_B_6 = "TOP HOOP";
        internal static string List_BPL_B_7 = "基礎梁内HOOP";

        internal static string List_HojoTethu = "補助鉄筋";

        internal static string List_Husagi = "ふさぎ板";

        /// <summary>
        /// Labels for the steel member and joint tables: floor, member, joint, stiffener symbol,
        /// Lst, Lj, end-shape TYPE in two parts, section, and joint symbol.
        /// </summary>
        internal static string List_Kai = "階";
        internal static string List_Buzai = "部材";
        internal static string List_Joint2 = "継手";
        internal static string List_Stiffener1 = "スチフナ符号";
        internal static string List_Stiffener2 = "Lst";
        internal static string List_Lj = "Lj";
        internal static string List_TanbuKeijoTYPE1 = "端部形状";
        internal static string List_TanbuKeijoTYPE2 = "TYPE";
        internal static string List_Danmen1 = "断面";
        /// <summary>
        /// Three heading variants for steel section sizes. They differ only in where ",Be" or ",He"
        /// is inserted into "H x B x tw x tf".
        /// </summary>
        internal static string List_Danmen2_1 = "H x Be,B x tw x tf";
        internal static string List_Danmen2_2 = "H x B x tw x tf";
        internal static string List_Danmen2_3 = "H,He x B x tw x tf";
        internal static string List_Joint3 = "継手符号";


        #endregion

        #region ログに記載する文字列
        /// <summary>
        /// Composite format with three slots. string.Format with "柱", "断面図尺度" and "50" yields
        /// "柱：断面図尺度 = 50". The colon between the first two slots is full-width.
        /// </summary>
        internal static string SettingLog_Format_Write = "{0}：{1} = {2}";
        /// <summary>
        /// Same pattern as the write format but stopping after " = ". It has only two slots, so the
        /// formatted result holds no value.
        /// </summary>
        internal static string SettingLog_Format_Read = "{0}：{1} = ";

        // 断面リストの作図設定
        internal static string SettingLog_AutoDraw_SheetFamilyName = "シート枠ファミリ名";
        /// <summary>
        /// Names of the per-category drawing switches. SettingLog_Draw and SettingLog_NotDraw,
        /// further down, hold the two texts used for on and off.
        /// </summary>
        internal static string SettingLog_AutoDraw_FGG = "基礎梁作図";
        internal static string SettingLog_AutoDraw_FBB = "基礎小梁作図";
        internal static string SettingLog_AutoDraw_CCC = "柱作図";
        internal static string SettingLog_AutoDraw_GGG = "大梁作図";
        internal static string SettingLog_AutoDraw_BBB = "小梁作図";
        internal static string SettingLog_AutoDraw_SCC = "鉄骨柱作図";
        internal static string SettingLog_AutoDraw_SGG = "鉄骨大梁作図";
        internal static string SettingLog_AutoDraw_SBB = "鉄骨小梁作図";
        internal static string SettingLog_AutoDraw_HECOS = "Hy-Ecos梁作図";
        internal static string SettingLog_AutoDraw_SLA = "床スラブ作図";
        internal static string SettingLog_AutoDraw_WWW = "壁作図";
        internal static string SettingLog_AutoDraw_BWW = "地下外壁作図";
        internal static string SettingLog_AutoDraw_SSS = "鉄骨部材表・継手表作図";
        internal static string SettingLog_AutoDraw_FF1 = "直接基礎作図";
        internal static string SettingLog_AutoDraw_FF2 = "杭基礎作図";
        internal static string SettingLog_AutoDraw_RCSS = "RCSS作図";
        /// <summary>
        /// On/off texts. The "off" text "作図しない" is also the value of SelectNotDraw and
        /// SettingLog_DrawHara2.
        /// </summary>
        internal static string SettingLog_Draw = "作図する";
        internal static string SettingLog_NotDraw = "作図しない";

        // リスト枠の作図設定
        internal static string SettingLog_CalcSizeTATE = "：レイアウト縦 = ";
        internal static string SettingLog_CalcSizeYOKO = "：レイアウト横 = ";
        /// <summary>
        /// These two values are the same text as SettingLog_CalcSizeTATE and
        /// SettingLog_CalcSizeYOKO.
        /// </summary>
        internal static string SettingLog_WakuSizeModeTATE = "：レイアウト縦 = ";
        internal static string SettingLog_WakuSizeModeYOKO = "：レイアウト横 = ";

        internal static string SettingLog_LayoutMode = "：レイアウトモード = ";
        internal static string SettingLog_LayOutModeTATE = "：レイアウト階 = ";
        internal static string SettingLog_LayOutModeYOKO = "：レイアウト符号 = ";
        internal static string SettingLog_LayOutNumTATE = "：レイアウト数高さ = ";
        internal static string SettingLog_LayOutNumYOKO = "：レイアウト数幅 = ";
        internal static string SettingLog_LayOutStringTATE = "：階のレイアウト = ";
        internal static string SettingLog_LayOutStringYOKO = "：符号のレイアウト = ";

        /// <summary>
        /// Five option texts for frame sizing, from automatic calculation to a specified layout.
        /// They have no colon or " = ", so they serve as the value part of a log line.
        /// </summary>
        internal static string SettingLog_CalcSize1 = "自動計算";
        internal static string SettingLog_CalcSize2 = "サイズを指定";
        internal static string SettingLog_CalcSize3 = "指定した個数で均等割り";
        internal static string SettingLog_CalcSize4 = "指定したレイアウトで均等割り";
        internal static string SettingLog_CalcSize5 = "レイアウトを指定";

        /// <summary>
        /// Display options (show or hide) and side names. The options after these pair a fragment
        /// ending in " = " with its allowed value texts, for example SettingLog_DrawYose with
        /// SettingLog_DrawYose1 and SettingLog_DrawYose2.
        /// </summary>
        internal static string SettingLog_Dim1 = "表示する";
        internal static string SettingLog_Dim2 = "表示しない";
        internal static string SettingLog_DimD = "下側";
        internal static string SettingLog_DimL = "左側";
        internal static string SettingLog_DimR = "右側";
        internal static string SettingLog_DimU = "上側";
        internal static string SettingLog_DrawYose = "：寄筋マーク = ";
        internal static string SettingLog_DrawYose1 = "表示する";
        internal static string SettingLog_DrawYose2 = "表示しない";
        internal static string SettingLog_DrawHara = "：腹筋 = ";
        internal static string SettingLog_DrawHara1 = "作図する";
        internal static string SettingLog_DrawHara2 = "作図しない";
        /// <summary>
        /// The no-data fragment and its three option texts: blank, diagonal line and horizontal
        /// line.
        /// </summary>
        internal static string SettingLog_List = "：リスト枠 = ";
        internal static string SettingLog_NoData = "：データ無し = ";
        internal static string SettingLog_NoData1 = "ブランク";
        internal static string SettingLog_NoData2 = "斜線表示";
        internal static string SettingLog_NoData3 = "横線表示";
        internal static string SettingLog_RebarMark = "：鉄筋マーク = ";
        /// <summary>
        /// Two option sets for repeated content. One covers a floor matching the floor above and
        /// has four texts; the other covers bars matching and has two.
        /// </summary>
        internal static string SettingLog_Same = "：上階と同じ場合 = ";
        internal static string SettingLog_Same1 = "省略しない";
        internal static string SettingLog_Same2 = "同上で省略する";
        internal static string SettingLog_Same3 = "断面枠記号：";
        internal static string SettingLog_Same4 = "省略する";
        internal static string SettingLog_Same_Tekin = "：鉄筋同じ場合 = ";
        internal static string SettingLog_Same1_Tekin = "省略しない";
        internal static string SettingLog_Same2_Tekin = "同左で省略する";

        internal static string SettingLog_Hara = "：腹筋作図 = ";
        internal static string SettingLog_HaraKei = "：腹筋径 = ";
        internal static string SettingLog_SlabTOPDraw = "：スラブ上作図 = ";
        internal static string SettingLog_SlabBTMDraw = "：スラブ下作図 = ";
        internal static string SettingLog_SuteConDraw = "：捨てコン作図 = ";
        internal static string SettingLog_WariishiDraw = "：割石作図 = ";
        internal static string SettingLog_SlabDepth_TOP = "：スラブ上 = ";
        internal static string SettingLog_SlabDepth_BTM = "：スラブ下 = ";
        internal static string SettingLog_SuteConDepth = "：捨てコン = ";
        internal static string SettingLog_WariishiDepth = "：割石 = ";
        internal static string SettingLog_DispSlab = "：スラブの表示 = ";
        internal static string SettingLog_JointTypeDraw = "：JOINTタイプ作図 = ";
        internal static string SettingLog_H_JointType = "：JOINTタイプ = ";
        /// <summary>
        /// The value already holds "1：", so only the denominator is appended: "柱" +
        /// SettingLog_Scale + "50" yields "柱：断面図尺度 = 1：50". The floor-height and elevation scales
        /// follow the same pattern.
        /// </summary>
        internal static string SettingLog_Scale = "：断面図尺度 = 1：";
        internal static string SettingLog_Scale_Kai = "：階高尺度 = 1：";
        internal static string SettingLog_Scale_Sugata = "：姿絵尺度 = 1：";
        /// <summary>
        /// Frame show/hide flags. Each text names a frame followed by 表示 and " = ".
        /// </summary>
        internal static string SettingLog_Koumoku = "：項目表示 = ";
        internal static string SettingLog_FugoWaku = "：符号枠表示 = ";
        internal static string SettingLog_IchiWaku = "：位置枠表示 = ";
        internal static string SettingLog_DepthWaku = "：厚さ枠表示 = ";
        internal static string SettingLog_RebarWaku = "：配筋枠表示 = ";
        internal static string SettingLog_DanmenWaku = "：断面枠表示 = ";
        internal static string SettingLog_BxDWaku = "：BxD表示 = ";
        internal static string SettingLog_Danmen1Waku = "：断面1枠表示 = ";
        internal static string SettingLog_Danmen2Waku = "：断面2枠表示 = ";
        internal static string SettingLog_SunpoWaku = "：寸法枠表示 = ";
        internal static string SettingLog_TekkotsuWaku = "：鉄骨枠表示 = ";
        internal static string SettingLog_MainWaku = "：主筋枠表示 = ";
        internal static string SettingLog_HoopWaku = "：帯筋枠表示 = ";
        internal static string SettingLog_STPWaku = "：あばら筋枠表示 = ";
        internal static string SettingLog_HojoWaku = "：補助筋枠表示 = ";
        internal static string SettingLog_HaraWaku = "：腹筋枠表示 = ";
        internal static string SettingLog_TopLevel = "：最柱頭レベル = ";
        internal static string SettingLog_DrawBikou = "：備考内容表示 = ";
        internal static string SettingLog_BuzaiWaku = "：部材枠表示 = ";
        internal static string SettingLog_BikouWaku = "：備考枠表示 = ";
        internal static string SettingLog_HyoujiHousiki = "：最大符号数 = ";
        internal static string SettingLog_HiHyoujiBuzai = "：非表示部材 = ";
        /// <summary>
        /// Height settings whose texts begin "：高さ". The width settings from SettingLog_W_Koumoku
        /// begin "：幅".
        /// </summary>
        internal static string SettingLog_H_Fugo = "：高さ符号 = ";
        internal static string SettingLog_H_Ichi = "：高さ位置 = ";
        internal static string SettingLog_H_Danmen = "：高さ断面 = ";
        internal static string SettingLog_H_BxD = "：高さBxD = ";
        internal static string SettingLog_H_Danmen1 = "：高さ断面1 = ";
        internal static string SettingLog_H_Danmen2 = "：高さ断面2 = ";
        internal static string SettingLog_H_ListKoumoku = "：高さリスト項目 = ";
        internal static string SettingLog_H_Bikou = "：高さ備考 = ";
        internal static string SettingLog_H_Tekkotsu = "：高さ鉄骨 = ";
        internal static string SettingLog_H_Sunpo = "：高さ寸法 = ";
        internal static string SettingLog_H_Sunpo_Min = "：最小高さ寸法 = ";
        internal static string SettingLog_H_Koumoku = "：高さ項目 = ";
        internal static string SettingLog_H_Row = "：高さ行 = ";
        internal static string SettingLog_H_Rebar = "：高さ配筋 = ";
        internal static string SettingLog_H_Rebar_Main = "：高さ主筋 = ";
        internal static string SettingLog_H_Rebar_Hoop_STP = "：高さ帯筋・あばら筋 = ";
        internal static string SettingLog_H_Rebar_Hojo = "：高さ補助筋 = ";
        internal static string SettingLog_H_Rebar_Hara = "：高さ腹筋 = ";
        internal static string SettingLog_W_Koumoku = "：幅項目 = ";
        internal static string SettingLog_W_KoumokuS = "：幅S項目 = ";
        internal static string SettingLog_W_Danmen = "：幅断面枠 = ";
        internal static string SettingLog_W_BxD = "：幅BxD = ";
        internal static string SettingLog_W_Fugo = "：幅符号枠 = ";
        internal static string SettingLog_W_Material = "：幅材質枠 = ";
        internal static string SettingLog_W_Sunpo = "：幅寸法枠 = ";
        internal static string SettingLog_W_Bolt = "：幅ボルト径枠 = ";
        internal static string SettingLog_W_Joint1 = "：幅継手枠1 = ";
        internal static string SettingLog_W_Joint2 = "：幅継手枠2 = ";
        internal static string SettingLog_W_Depth = "：幅厚さ枠 = ";
        internal static string SettingLog_W_Ichi = "：幅位置枠 = ";
        internal static string SettingLog_W_Rebar = "：幅配筋枠 = ";
        internal static string SettingLog_W_Rebar1 = "：幅配筋1枠 = ";
        internal static string SettingLog_W_Rebar2 = "：幅配筋2枠 = ";
        internal static string SettingLog_W_Buzai = "：幅部材枠 = ";
        internal static string SettingLog_W_Bikou = "：幅備考枠 = ";
        /// <summary>
        /// Dimension clearances and dimension display on each side, then title, hoop-tip display,
        /// version and the other general options that follow.
        /// </summary>
        internal static string SettingLog_Aki_Dim_UD = "：上下寸法アキ = ";
        internal static string SettingLog_Aki_Dim_LR = "：左右寸法アキ = ";
        internal static string SettingLog_Dim_Up = "：寸法表示上 = ";
        internal static string SettingLog_Dim_Down = "：寸法表示下 = ";
        internal static string SettingLog_Dim_Left = "：寸法表示左 = ";
        internal static string SettingLog_Dim_Right = "：寸法表示右 = ";
        internal static string SettingLog_Title = "：タイトル表示 = ";
        internal static string SettingLog_Hoop_STP_Tsume = "：帯筋・あばら筋のツメ表示 = ";
        internal static string SettingLog_Version = "：バージョン情報 = ";
        internal static string SettingLog_UseSameTypeSheet = "：専用のシートファミリを作成しない = ";
        internal static string SettingLog_HojoTekkin = "：補助鉄筋 = ";
        internal static string SettingLog_HusagiIta = "：ふさぎ板 = ";
        internal static string SettingLog_AkiSun = "：鉄骨と鉄筋の空き寸法 = ";
        internal static string SettingLog_Arrangement = "：鉄筋の配筋範囲 = ";
        /// <summary>
        /// Font size and width-factor names. The text does not follow the field digits:
        /// SettingLog_FontSize15 holds "文字サイズ1 = ", and SettingLog_FontSize3 holds "文字サイズ3A = ".
        /// These texts have no leading colon.
        /// </summary>
        internal static string SettingLog_FontSize = "：文字サイズ";
        internal static string SettingLog_FontSize15 = "文字サイズ1 = ";
        internal static string SettingLog_FontSize2 = "文字サイズ2 = ";
        internal static string SettingLog_FontSize3 = "文字サイズ3A = ";
        internal static string SettingLog_FontSize32 = "文字サイズ3B = ";
        internal static string SettingLog_FontSize4 = "文字サイズ4 = ";
        internal static string SettingLog_FontSize45 = "文字サイズ_45 = ";
        internal static string SettingLog_FontSize5 = "文字サイズ5 = ";
        internal static string SettingLog_FontSize6 = "文字サイズ6 = ";
        internal static string SettingLog_FontSize8 = "文字サイズ8 = ";
        /// <summary>
        /// Width-factor names, following the same text pattern as the font sizes, with the same
        /// mismatch between field digits and text.
        /// </summary>
        internal static string SettingLog_Habakeisu15 = "幅係数1 = ";
        internal static string SettingLog_Habakeisu2 = "幅係数2 = ";
        internal static string SettingLog_Habakeisu3 = "幅係数3A = ";
        internal static string SettingLog_Habakeisu32 = "幅係数3B = ";
        internal static string SettingLog_Habakeisu4 = "幅係数4 = ";
        internal static string SettingLog_Habakeisu45 = "幅係数_45 = ";
        internal static string SettingLog_Habakeisu5 = "幅係数5 = ";
        internal static string SettingLog_Habakeisu6 = "幅係数6 = ";
        internal static string SettingLog_Habakeisu8 = "幅係数8 = ";
        internal static string SettingLog_Sendan_Honsu = "：せん断補強筋本数表示 = ";
        internal static string SettingLog_Tekkothu_Kozai = "：鉄骨鋼材表示 = ";
        /// <summary>
        /// The layout-mode fragment, followed by four option texts with no colon.
        /// </summary>
        internal static string SettingLog_DrawLayoutMode = "：作図レイアウトモード = ";
        internal static string SettingLog_DrawLayoutMode_SimOpA_SGG = "清水オプションA";
        internal static string SettingLog_DrawLayoutMode_SimOpB_SGG = "清水オプションB";
        internal static string SettingLog_DrawLayoutMode_SLM_Standard = "SLM標準";
        internal static string SettingLog_DrawLayoutMode_SimOp_Standard = "清水オプション標準";
        /// <summary>
        /// Unlike most neighbouring fragments, these two values have no leading full-width colon.
        /// </summary>
        internal static string SettingLog_DispSlabMode = "スラブ配置位置 = ";
        internal static string SettingLog_DispTopLevel = "1FLと躯体天端の距離 = ";
        /// <summary>
        /// Fragments for borders, second item row, joint frames, joint-position display, girder top
        /// levels, end-shape TYPE, Lj, stiffener and their widths, each in the ": name = " form.
        /// </summary>
        internal static string SettingLog_DrawBorder = "：境界線表示 = ";
        internal static string SettingLog_Koumoku2 = "：項目2表示 = ";
        internal static string SettingLog_Joint = "：継手枠表示 = ";
        internal static string SettingLog_W_JointWaku = "：幅継手枠 = ";
        internal static string SettingLog_Disp_JointZenta = "：継手位置全体表示表示 = ";
        internal static string SettingLog_Disp_JointKobetu = "：継手位置個別表示表示 = ";
        internal static string SettingLog_Disp_JointSunpo = "：継手寸法表示 = ";
        internal static string SettingLog_Disp_GirLevel = "：梁天端レベル表示 = ";
        internal static string SettingLog_TanbuKeijoTYPE = "：端部形状タイプ枠表示 = ";
        internal static string SettingLog_Lj = "：Lj枠表示 = ";
        internal static string SettingLog_Stiffener = "：スチフナ枠表示 = ";
        internal static string SettingLog_W_TanbuKeijoTYPE = "：幅端部形状タイプ = ";
        internal static string SettingLog_W_Lj = "：幅Lj = ";
        internal static string SettingLog_W_Stiffener = "：幅スチフナ = ";
        /// <summary>
        /// Fragments for the steel-column elevation, the base-plate upper and lower frames, mortar
        /// sizes, and the A frame with its width.
        /// </summary>
        internal static string SettingLog_DispHNemaki = "：根巻立ち上がり高さ表示 = ";
        internal static string SettingLog_SugataSCCWaku = "：鉄骨柱の姿絵表示 = ";
        internal static string SettingLog_BPL_T_TOPHOOPWaku = "：TOPHOOP枠(BPL上部)表示 = ";
        internal static string SettingLog_BPL_T_BikouWaku = "：備考枠(BPL上部)表示 = ";
        internal static string SettingLog_BPL_B_TOPHOOPWaku = "：TOPHOOP枠(BPL下部)表示 = ";
        internal static string SettingLog_BPL_B_TunagiWaku = "：つなぎ梁枠(BPL下部)表示 = ";
        internal static string SettingLog_BPL_B_TunagiHyouki = "：つなぎ梁(BPL下部)表記 = ";
        internal static string SettingLog_BPL_T_KouzouNemaki_Section = "：構造根巻立面図(BPL上部)表示 = ";
        internal static string SettingLog_BPL_T_HogoNemaki_Section = "：保護根巻立面図(BPL上部)表示 = ";
        internal static string SettingLog_BPL_T_H_Mortar = "：高さモルタル(BPL上部)表示 = ";
        internal static string SettingLog_BPL_T_W_Mortar = "：幅モルタル(BPL上部)表示 = ";
        internal static string SettingLog_A = "：A枠表示 = ";
        internal static string SettingLog_W_A = "：幅A = ";
        /// <summary>
        /// Clearances between the drawing frame and the title or scale, spacing between dimension
        /// lines, and the first sheet number.
        /// </summary>
        internal static string SettingLog_Aki_Zemen_Title = "：図面枠とタイトルのアキ = ";
        internal static string SettingLog_Aki_Zemen_Scale = "：図面枠と縮尺のアキ = ";
        internal static string SettingLog_Sumpo_Sumpo_Pitch = "：寸法線どうしの間隔 = ";
        internal static string SettingLog_SheetNumber = "：シート番号の開始番号 = ";
        /// <summary>
        /// Font fragment, then seventeen line-style fragments. Each text carries its own number and
        /// what it draws in parentheses, so renumbering a field does not change its logged text.
        /// </summary>
        internal static string SettingLog_Font = "：フォント = ";
        internal static string SettingLog_LineKind1 = "：線種1(躯体) = ";
        internal static string SettingLog_LineKind2 = "：線種2(主筋、腹筋) = ";
        internal static string SettingLog_LineKind3 = "：線種3(幅止め筋) = ";
        internal static string SettingLog_LineKind4 = "：線種4(帯筋、あばら筋) = ";
        internal static string SettingLog_LineKind5 = "：線種5(鉄骨柱の姿線) = ";
        internal static string SettingLog_LineKind6 = "：線種6(現場溶接継手の線) = ";
        internal static string SettingLog_LineKind7 = "：線種7(レベル) = ";
        internal static string SettingLog_LineKind8 = "：線種8(断面枠罫線 太) = ";
        internal static string SettingLog_LineKind9 = "：線種9(断面枠罫線 細) = ";
        internal static string SettingLog_LineKind10 = "：線種10(継手表区切り線) = ";
        internal static string SettingLog_LineKind11 = "：線種11(鉄骨種別) = ";
        internal static string SettingLog_LineKind12 = "：線種12(寸法線) = ";
        internal static string SettingLog_LineKind13 = "：線種13(サブフープ) = ";
        internal static string SettingLog_LineKind14 = "：線種14(一点破線) = ";
        internal static string SettingLog_LineKind15 = "：線種15(S_断面表_中心線) = ";
        internal static string SettingLog_LineKind16 = "：線種16(S_断面表_点線) = ";
        internal static string SettingLog_LineKind17 = "：線種17(S_断面表_破線) = ";
        /// <summary>
        /// Prefix fragments for text and dimension names, then three hatching fragments whose
        /// numbers and subjects are written into the text.
        /// </summary>
        internal static string SettingLog_KeyString_Text = "：頭文字(文字) = ";
        internal static string SettingLog_KeyString_Dimension = "：頭文字(寸法) = ";
        internal static string SettingLog_Hatch1 = "：ハッチング1(CFT 断面枠) = ";
        internal static string SettingLog_Hatch2 = "：ハッチング2(CFT 寸法枠) = ";
        internal static string SettingLog_Hatch3 = "：ハッチング3(捨てコン) = ";
        /// <summary>
        /// Fragment for the material strength shown after sizes, then eight steel-grade mark
        /// fragments: circle, square, diamond, their doubled forms, triangle and double triangle.
        /// </summary>
        internal static string SettingLog_DispSteelKind = "：材寸の後の材料強度 = ";
        internal static string SettingLog_SKind1 = "：鉄骨材種 丸 = ";
        internal static string SettingLog_SKind2 = "：鉄骨材種 四角 = ";
        internal static string SettingLog_SKind3 = "：鉄骨材種 ダイヤ = ";
        internal static string SettingLog_SKind4 = "：鉄骨材種 二重丸 = ";
        internal static string SettingLog_SKind5 = "：鉄骨材種 二重四角 = ";
        internal static string SettingLog_SKind6 = "：鉄骨材種 二重ダイヤ = ";
        internal static string SettingLog_SKind7 = "：鉄骨材種 三角 = ";
        internal static string SettingLog_SKind8 = "：鉄骨材種 二重三角 = ";
        internal static string SettingLog_DanmenWidthRate = "：符号枠の倍率 = ";
        internal static string SettingLog_Rotate_CCC = "：柱の回転を配置から判断 = ";
        /// <summary>
        /// Named DefinitionName_ but placed among the log fragments. Its text has no colon and no "
        /// = ".
        /// </summary>
        internal static string DefinitionName_ConvertDate = "変換データ名及び変換終了時刻";
        /// <summary>
        /// Fragments for crushed-stone hatching, the drawing area and its size, the title size and
        /// the rebar family.
        /// </summary>
        internal static string SettingLog_HatchSaiseki = "：砕石のハッチング = ";
        internal static string SettingLog_DrawArea = "：描画エリアの指定 = ";
        internal static string SettingLog_W_DrawArea = "：幅描画エリア = ";
        internal static string SettingLog_H_DrawArea = "：高さ描画エリア = ";
        internal static string SettingLog_W_Title = "：幅タイトル = ";
        internal static string SettingLog_H_Title = "：高さタイトル = ";
        internal static string SettingLog_FamilyName = "：鉄筋ファミリ = ";

        //  2024年版追加機能
        internal static string SettingLog_TableFileName = "：テーブルファイル名 = ";
        /// <summary>
        /// File-selection fragments for the table file and the CSV file. Each file name fragment is
        /// paired with a "specify" flag fragment.
        /// </summary>
        internal static string SettingLog_SelectTabelFile = "：テーブルファイルを指定 = ";

        internal static string SettingLog_CsvFileName = "：Csvファイル名 = ";
        internal static string SettingLog_SelectCsvFile = "：Csvファイルを指定 = ";

        /// <summary>
        /// Separate CSV file names for column and girder bar positions, followed by the
        /// even-spacing flag.
        /// </summary>
        internal static string SettingLog_RebarCsvFileName_Column = "：鉄筋位置Csv(柱)ファイル名 = ";
        internal static string SettingLog_RebarCsvFileName_Girder = "：鉄筋位置Csv(梁)ファイル名 = ";
        internal static string SettingLog_RebarPosEven = "：鉄筋位置均等配置 = ";
        /// <summary>
        /// Position-name settings. The type fragment comes first, then one name fragment per
        /// position in each naming scheme. The text spells out the scheme and the position, for
        /// example "三断面 中央" for the center of the three-section scheme.
        /// </summary>
        internal static string SettingLog_PositionFrameSettingType = "：位置名称 タイプ = ";
        internal static string SettingLog_gridNameSetting_All_All = "：位置名称 名称 全断面 = ";
        internal static string SettingLog_gridNameSetting_LeftOther_Left = "：位置名称 名称 左端、中央・右端 左端 = ";
        internal static string SettingLog_gridNameSetting_LeftOther_Other = "：位置名称 名称 左端、中央・右端 中央右端 = ";
        internal static string SettingLog_gridNameSetting_RightOther_Other = "：位置名称 名称 左端・中央、右端 左端・中央 = ";
        internal static string SettingLog_gridNameSetting_RightOther_Right = "：位置名称 名称 左端・中央、右端 右端 = ";
        internal static string SettingLog_gridNameSetting_EdgeCenter_Edge = "：位置名称 名称 端部、中央 端部 = ";
        internal static string SettingLog_gridNameSetting_EdgeCenter_Center = "：位置名称 名称 端部、中央 中央 = ";
        internal static string SettingLog_gridNameSetting_RootTip_Root = "：位置名称 名称 元端、先端 元端 = ";
        internal static string SettingLog_gridNameSetting_RootTip_Tip = "：位置名称 名称 元端、先端 先端 = ";
        internal static string SettingLog_gridNameSetting_LeftCenterRight_Left = "：位置名称 名称 三断面 左端 = ";
        internal static string SettingLog_gridNameSetting_LeftCenterRight_Center = "：位置名称 名称 三断面 中央 = ";
        internal static string SettingLog_gridNameSetting_LeftCenterRight_Right = "：位置名称 名称 三断面 右端 = ";
        internal static string SettingLog_JointSettingHedderContent = "：継手設定 ヘッダー補足内容 = ";
        /// <summary>
        /// Holds a {0} slot. It must go through string.Format before use, or the literal "{0}"
        /// appears in the text: string.Format(SettingLog_JointLevelStrings, 2) gives "：継手設定
        /// 継手位置文字列_2 = ".
        /// </summary>
        internal static string SettingLog_JointLevelStrings = "：継手設定 継手位置文字列_{0} = ";
        /// <summary>
        /// Fragment for whether the window closes once drawing has finished. Its counterpart stored
        /// name is DefinitionName_CloseDisp.
        /// </summary>
        internal static string SettingLog_CloseDisp = "：作図完了後に画面を閉じる = ";

        /// <summary>
        /// Show-flag and height fragments for the section S frame, joint panel, column base,
        /// base-plate frames and the other items, then the joint width, joint info, auxiliary bars,
        /// blocking plates and reinforcement frames.
        /// </summary>
        internal static string SettingLog_DanmenWakuSL = "：断面S枠表示 = ";
        internal static string SettingLog_Panel = "：仕口枠表示 = ";
        internal static string SettingLog_H_Panel = "：高さ仕口 = ";
        internal static string SettingLog_Bottom = "：柱脚枠表示 = ";
        internal static string SettingLog_BPL_T = "：B.PL上部枠表示 = ";
        internal static string SettingLog_BPL_B = "：B.PL下部枠表示 = ";
        internal static string SettingLog_H_Bottom = "：高さ柱脚 = ";
        internal static string SettingLog_H_BPL_T = "：高さB.PL上部 = ";
        internal static string SettingLog_H_BPL_B = "：高さB.PL下部 = ";
        internal static string SettingLog_H_Other = "：高さその他項目 = ";
        internal static string SettingLog_W_Joint = "：幅継手 = ";
        internal static string SettingLog_JointInfo = "：継手情報 = ";
        internal static string SettingLog_HojoTethuWaku = "：補助鉄筋表示 = ";
        internal static string SettingLog_H_HojoTethu = "：高さ補助鉄筋 = ";
        internal static string SettingLog_W_HojoTethu = "：幅補助鉄筋 = ";
        internal static string SettingLog_HusagiWaku = "：ふさぎ板表示 = ";
        internal static string SettingLog_H_Husagi = "：高さふさぎ板 = ";
        internal static string SettingLog_W_Husagi = "：幅ふさぎ板 = ";
        internal static string SettingLog_Hokyo = "：補強筋枠表示 = ";
        internal static string SettingLog_HokyoRib = "：補強Rib枠表示 = ";
        internal static string SettingLog_ABolt = "：A.BOLT枠表示 = ";
        internal static string SettingLog_H_Hokyo = "：高さ補強筋 = ";
        internal static string SettingLog_H_HokyoRib = "：高さ補強Rib = ";
        internal static string SettingLog_H_ABolt = "：高さA.BOLT = ";

        /// <summary>
        /// Foundation drawing fragments: anchor plate, symbol, elevation, plan and the two
        /// pile-head reinforcement sets, each with a matching height fragment.
        /// </summary>
        internal static string SettingLog_TeichakuDraw = "：定着版作図 = ";
        internal static string SettingLog_KisoFugo = "：符号表示 = ";
        internal static string SettingLog_Ritumen = "：立面表示 = ";
        internal static string SettingLog_Heimen = "：平面表示 = ";
        internal static string SettingLog_Hokyo1 = "：杭頭廻り補強筋1表示 = ";
        internal static string SettingLog_Hokyo2 = "：杭頭廻り補強筋2表示 = ";
        internal static string SettingLog_H_KisoFugo = "：高さ基礎符号 = ";
        internal static string SettingLog_H_Ritumen = "：高さ立面 = ";
        internal static string SettingLog_H_Heimen = "：高さ平面 = ";
        internal static string SettingLog_H_Hokyo1 = "：高さ杭頭廻り補強筋1 = ";
        internal static string SettingLog_H_Hokyo2 = "：高さ杭頭廻り補強筋2 = ";

        /// <summary>
        /// Cover and bedding fragments for foundations: top, bottom, side and pile-head cover,
        /// blinding and crushed-stone draw flags and thicknesses, pile length, and top and bottom
        /// cover for the pile-head bars.
        /// </summary>
        internal static string SettingLog_KaburiTop = "：鉄筋かぶり厚上部 = ";
        internal static string SettingLog_KaburiBtm = "：鉄筋かぶり厚下部 = ";
        internal static string SettingLog_KaburiYoko = "：鉄筋かぶり厚横 = ";
        internal static string SettingLog_KaburiKui = "：鉄筋かぶり厚杭頭 = ";
        internal static string SettingLog_KisoSuteConDraw = "：基礎用捨てコン作図 = ";
        internal static string SettingLog_KisoWariishiDraw = "：基礎用割石作図 = ";
        internal static string SettingLog_KisoSuteConDepth = "：基礎用捨てコン厚 = ";
        internal static string SettingLog_KisoWariishiDepth = "：基礎用割石厚 = ";
        internal static string SettingLog_KuiLength = "：杭長さ = ";
        internal static string SettingLog_HigeKaburiTop = "：ひげ筋かぶり厚上端 = ";
        internal static string SettingLog_HigeKaburiBtm = "：ひげ筋かぶり厚下端 = ";
        
        /// <summary>
        /// Dimension fragments for foundation elevations and plans. The text starts with 立面
        /// (elevation) or 平面 (plan), and each display flag is followed by its clearance (アキ).
        /// </summary>
        internal static string SettingLog_SunR_Level = "：立面レベル寸法表示 = ";
        internal static string SettingLog_SunR_LevelAki = "：立面レベル寸法アキ = ";
        internal static string SettingLog_SunR_Teichaku = "：立面定着長寸法表示 = ";
        internal static string SettingLog_SunR_TeichakuAki = "：立面定着長寸法アキ = ";
        internal static string SettingLog_SunR_SuteWari = "：立面地業引出線表示 = ";
        internal static string SettingLog_SunR_SuteWariAki = "：立面地業引出線アキ = ";
        internal static string SettingLog_SunR_FLDistance = "：立面基礎下端からFLまでの距離 = ";
        internal static string SettingLog_SunR_Haikin = "：立面配筋引出線表示 = ";
        internal static string SettingLog_SunR_HaikinAki = "：立面配筋引出線アキ = ";
        internal static string SettingLog_SunH_KuiSin = "：平面杭芯寸法表示 = ";
        internal static string SettingLog_SunH_KuiSinAki = "：平面杭芯寸法アキ = ";
        internal static string SettingLog_SunH_Haikin = "：平面配筋寸法表示 = ";
        internal static string SettingLog_SunH_HaikinAki = "：平面配筋寸法アキ = ";
        internal static string SettingLog_SunH_Teichaku = "：平面定着長寸法表示 = ";
        internal static string SettingLog_SunH_TeichakuAki = "：平面定着長寸法アキ = ";
        
        /// <summary>
        /// Foundation display fragments for mortar sizes, TOP HOOP text, the column above,
        /// structural and protective base encasement, and the column stub. The item name and its
        /// bar counterpart differ only by "鉄筋".
        /// </summary>
        internal static string SettingLog_FFF_H_Mortar = "：高さモルタル(基礎)表示 = ";
        internal static string SettingLog_FFF_W_Mortar = "：幅モルタル(基礎)表示 = ";
        internal static string SettingLog_FFF_TOPHOOPString = "：TOPHOOP文字(基礎)表示 = ";
        internal static string SettingLog_FFF_JoubuHasira = "：上部柱躯体(基礎)表示 = ";
        internal static string SettingLog_FFF_JoubuHasira_Rebar = "：上部柱鉄筋(基礎)表示 = ";
        internal static string SettingLog_FFF_KouzouNemaki = "：構造根巻躯体(基礎)表示 = ";
        internal static string SettingLog_FFF_KouzouNemaki_Rebar = "：構造根巻鉄筋(基礎)表示 = ";
        internal static string SettingLog_FFF_HogoNemaki = "：保護根巻躯体(基礎)表示 = ";
        internal static string SettingLog_FFF_HogoNemaki_Rebar = "：保護根巻鉄筋(基礎)表示 = ";
        internal static string SettingLog_FFF_FoundationColumn = "：柱型躯体(基礎)表示 = ";
        internal static string SettingLog_FFF_FoundationColumn_Rebar = "：柱型鉄筋(基礎)表示 = ";
        #endregion

        #region メッセージに記載する文字列
        /// <summary>
        /// Begins with a full-width colon and ends with "符号 = ", so the text goes between a leading
        /// subject and the symbol appended after it.
        /// </summary>
        internal static string NoticeMessage_NotDraw = "：非表示部材に該当したため、作図しません。 符号 = ";

        /// <summary>
        /// Warning fragments. Several begin with a colon or a particle, so they read correctly only
        /// after a subject name, for example a file name followed by WarningMessage_LoadNG.
        /// </summary>
        internal static string WarningMessage_DrawNG = "：詳細ビューの生成に失敗しました。";
        internal static string WarningMessage_LoadNG = "のロードに失敗しました。";
        internal static string WarningMessage_NotDraw_Error = "：エラーが発生したため、作図に失敗しました。";
        internal static string WarningMessage_NotDraw1 = "：作図対象が無いため、作図は行いません。";
        internal static string WarningMessage_NotDraw2 = "：リスト枠ファミリのロードに失敗したため、作図は行いません。";
        internal static string WarningMessage_TitleBlockNG = "用のリスト枠でないため、作図は行いません。";
        internal static string WarningMessage_DrawTekkotu = "鉄骨の作図に失敗しました。";
        internal static string WarningMessage_DrawKutai = "躯体の作図に失敗しました。";
        internal static string WarningMessage_DrawRebar = "鉄筋の作図に失敗しました。";
        /// <summary>
        /// States that bars are not drawn because the count is odd. Seven bars fit the message;
        /// eight do not.
        /// </summary>
        internal static string WarningMessage_DrawRebarRCSS = "鉄筋本数が奇数のため、鉄筋の作図をしません。";
        /// <summary>
        /// States that bars are not drawn because the count is not a multiple of 4. Ten bars fit
        /// the message (10 mod 4 = 2); twelve do not.
        /// </summary>
        internal static string WarningMessage_DrawRebarRCST = "鉄筋本数が4の倍数でないため、鉄筋の作図をしません。";
        internal static string WarningMessage_ChangeFloorRange = "階の範囲が変更されました。";
        

        /// <summary>
        /// Complete messages, followed by three short texts for error, information and warning.
        /// </summary>
        internal static string ErrorMessage_CommandError = "続行不可能なエラーが発生したため、コマンドは中止されました";
        internal static string ErrorMessage_Error = "エラー";
        internal static string ErrorMessage_Infomation = "メッセージ";
        internal static string ErrorMessage_Notice = "警告";
        /// <summary>
        /// The message text asks for a scale of 1 or more: 1 fits the stated rule, while 0 or a
        /// negative number does not.
        /// </summary>
        internal static string ErrorMessage_ScaleNG = "図面尺度には1以上の値を入力して下さい。";
        /// <summary>
        /// Both messages ask the user to run the command with another view open.
        /// </summary>
        internal static string ErrorMessage_SheetDelNG = "シートの削除に失敗しました。別のビューを開いた状態でコマンドを実行して下さい";
        internal static string ErrorMessage_ViewDelNG = "製図ビューの削除に失敗しました。別のビューを開いた状態でコマンドを実行して下さい";
        
        internal static string ErrorMessage_CalcDanmenNG = "枠サイズの計算に失敗しました。";
        /// <summary>
        /// English text, unlike its neighbours.
        /// </summary>
        internal static string ErrorMessage_Warning = "Warnings";
        /// <summary>
        /// Exact text including the spaces and hyphen, so any lookup by this name must match every
        /// character.
        /// </summary>
        internal static string DefaultDimension = "点線 - 2.5 mm";
        /// <summary>
        /// Assembly file name and family extension. Extension_rfa is the same suffix that ends the
        /// foundation and template family file names.
        /// </summary>
        internal static string DLLName = "SectionListCommand.dll";
        internal static string Extension_rfa = ".rfa";
        internal static string HelpFile_NotFound = "ヘルプファイルが見つかりません";
        /// <summary>
        /// Begins with a particle, so it follows the loaded item's name. The time and completion
        /// texts that follow are standalone labels.
        /// </summary>
        internal static string InfoMessage_LoadOK = "をロードしました";
        internal static string InfoMessage_NotDraw = "：作図は行いません。";
        internal static string InfoMessage_Time = "所要時間";
        internal static string InfoMessage_Time2 = "作図完了までの所要時間：";
        internal static string InfoMessage_DoneDraw = "作図完了";
        /// <summary>
        /// Log labels. LogFamilyID ends in a hyphen, so an ID appended after it follows immediately
        /// with no space.
        /// </summary>
        internal static string LogFamilyID = "ファミリID-";
        internal static string LogTargetFamily = "：作図対象ファミリ";
        #endregion

        #region 各種ファイル・パス名

        #region 対象バージョン（適宜変更する）
        /// <summary>
        /// Paths relative to a base folder chosen elsewhere, using backslash separators. Each
        /// begins with the same "Configuration\" text held in the Configuration field.
        /// </summary>
        internal static string Path_Helpfile = @"Configuration\DList.chm";
        /// <summary>
        /// Ends in a backslash, so appending a file name gives a full relative path: Path_List +
        /// "A1シートテンプレート.rfa" equals Path_List_Template2.
        /// </summary>
        internal static string Path_List = @"Configuration\リスト枠\";
        internal static string Path_List_Template1 = @"Configuration\リスト枠\A1シートテンプレート W.rfa"; // ワイドテンプレート
        internal static string Path_List_Template2 = @"Configuration\リスト枠\A1シートテンプレート.rfa"; // 通常横テンプレート

        /// <summary>
        /// Rebar-mark families in their own subfolder of Configuration.
        /// </summary>
        internal static string Path_Family1 = @"Configuration\鉄筋ファミリ\鉄筋ファミリ1.rfa"; // 円矢印鉄筋マーク（親）
        internal static string Path_Familydef = @"Configuration\鉄筋ファミリ\営繕協会鉄筋マーク.rfa"; // 四角鉄筋マークタグ（子）

        /// <summary>
        /// Configuration + "前回の設定.txt" gives this value.
        /// </summary>
        internal static string Path_DrawSettingFile = @"Configuration\前回の設定.txt";

        internal static string Path_ShareParamFile = @"Configuration\ShareParamFile.txt";

        /// <summary>
        /// An absolute path, unlike the relative ones above, so it does not depend on any base
        /// folder. Path_ShareParamFile_New_Dir on the next line holds its folder part.
        /// </summary>
        internal static string Path_ShareParamFile_New = @"D:\OBDEBEX\Revit\Revit2025\sharedParameter.txt";
        internal static string Path_ShareParamFile_New_Dir = @"D:\OBDEBEX\Revit\Revit2025";
        /// <summary>
        /// Resolved once during type initialization from the environment's roaming application-data
        /// folder. C# runs static field initializers in textual order, so this must stay above the
        /// two paths built from it. If it moved below them, they would concatenate with null and
        /// start with "\SLM\".
        /// </summary>
        internal static string AppDataPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData);
        /// <summary>
        /// Built once at type initialization. Reassigning AppDataPath later does not change this
        /// value.
        /// </summary>
        internal static string Path_SettingFile4 = AppDataPath + @"\SLM\2025\文字サイズ設定ファイル.txt"; // 文字サイズ３の設定用ファイル
        /// <summary>
        /// Built the same way as Path_SettingFile4 from AppDataPath, at the same moment.
        /// </summary>
        internal static string Path_Dev_File = AppDataPath + @"\SLM\2022\SLM2025_Test.txt"; // 開発用フォルダ

        // 設定テーブルのファイルパス＋ファイル名
        internal static string Path_SettingFile1 = @"Configuration\Setting for SEIN.stb";
        /// <summary>
        /// Setting-table files with the ".stb" extension held in SettingTableKAKUTYOSHI, followed
        /// by the help PDF and the add-in manifest. All of these are relative paths except the
        /// add-in file name, which has no folder.
        /// </summary>
        internal static string Path_SettingFile2 = @"Configuration\Setting for SSC.stb";
        internal static string Path_SettingFile3 = @"Configuration\Setting for SS3Link_SLM.stb"; // 事務所提供用　新管理者用
        internal static string Path_Help = @"HELP\操作説明書.pdf";
        internal static string Path_AddinFile = @"SectionListCommand.addin";

        #endregion

        
        /// <summary>
        /// Trailing backslash included, so a file name can be appended directly: Configuration +
        /// "ShareParamFile.txt" equals Path_ShareParamFile.
        /// </summary>
        internal static string Configuration = @"Configuration\";


        // 設定テーブルファイル名の定義
        internal static string SettingTableKAKUTYOSHI = ".stb";

        #endregion

        #region バーのステータス文字列
        /// <summary>
        /// Progress-bar texts. The first ends in a particle, so it reads correctly only before a
        /// noun.
        /// </summary>
        internal static string ProgressBar_SetDrawList1 = "作図対象の";
        internal static string ProgressBar_Status = "断面図リスト作成";
        #endregion

        #region 空文字作成
        /// <summary>
        /// Text used in rebar-mark settings, then the default rebar name.
        /// </summary>
        internal static string RebarMark_Yose = "寄筋マーク";
        internal static string RebarName_Default = "デフォルト";
        #endregion

        #region 作図しない
        /// <summary>
        /// Same text as SettingLog_NotDraw, so a comparison cannot tell the two apart.
        /// </summary>
        internal static string SelectNotDraw = "作図しない";
        #endregion

        #region リスト文字列

        /// <summary>
        /// Category names held as exact Japanese text. A lookup against them is a plain string
        /// match.
        /// </summary>
        internal static string StructuralColumns = "構造柱";
        #endregion

        #region 構造フレーム
        internal static string StructuralFraming = "構造フレーム";
        #endregion

        internal static string DraftViewName = "";
        /// <summary>
        /// Text for a viewport without a title.
        /// </summary>
        internal static string Viewport_NoTitle = "タイトルなし";

        #region 説明欄値
        /// <summary>
        /// Group name and definition names for stored settings. The two SLM names contain a
        /// full-width space (U+3000), not an ASCII space, so a match typed with an ordinary space
        /// fails.
        /// </summary>
        internal static string DefinitionGroupName = "断面表自動作図プログラム";

        internal static string DefinitionName_FileName = "SLM　設定ファイル";
        internal static string DefinitionName_CloseDisp = "SLM　作図完了後に画面を閉じる";

        /// <summary>
        /// View definition names with no space between "SLM" and the item. These differ from the
        /// Param_Common_ keys, which use the common prefix and colon.
        /// </summary>
        internal static string DefinitionName_View_Fugo = "SLM符号";
        internal static string DefinitionName_View_Kai1 = "SLM階1";
        internal static string DefinitionName_View_Kai2 = "SLM階2";
        #endregion

        #region 製図ビューパラメータ値

        internal static string ViewDrafting_Title = "";
        internal static string ViewDrafting_Koumoku = "";
        /// <summary>
        /// Suffixes with ASCII parentheses, one for layout and one for automatic drawing.
        /// </summary>
        internal static string ViewDrafting_Layout = "(レイアウト)";
        internal static string ViewDrafting_Auto = "(自動作図)";

        #endregion




        #region 他ソフト実行ファイル
        /// <summary>
        /// Executable file name with no folder, so the folder it runs from depends on the caller.
        /// </summary>
        internal static string Path_SCNPExe = "SCNP.exe";
        #endregion

        #region SLMでライブラリを使用する場合のパス装丁

        /// <summary>
        /// Folder name under the user documents. The names below start with a backslash, so
        /// Path_MyDocu_SLM + Path_MyDocu_SLM_List gives that folder followed by "\リスト枠". Don't pass
        /// them as the second argument of Path.Combine: a leading backslash makes the argument
        /// rooted, and Path.Combine then drops the first part.
        /// </summary>
        internal static string Path_MyDocu_SLM = @"SLM2025";

        internal static string Path_MyDocu_SLM_List = @"\リスト枠";
        internal static string Path_MyDocu_SLM_Family = @"\鉄筋ファミリ";
        internal static string Path_MyDocu_SLM_Table = @"\テーブル";
        internal static string Path_MyDocu_SLM_Help = @"\マニュアル";

        /// <summary>
        /// File names with a leading backslash, meant to follow the matching subfolder. For
        /// example, Path_MyDocu_SLM_List + Path_MyDocu_List_Template2 gives
        /// "\リスト枠\A1シートテンプレート.rfa".
        /// </summary>
        internal static string Path_MyDocu_List_Template1 = @"\A1シートテンプレート W.rfa"; // ワイドテンプレート
        internal static string Path_MyDocu_List_Template2 = @"\A1シートテンプレート.rfa"; // 通常横テンプレート

        /// <summary>
        /// Rebar-mark family file names. Appended to Path_MyDocu_SLM_Family, they give the same
        /// relative layout as Path_Family1 and Path_Familydef under Configuration.
        /// </summary>
        internal static string Path_MyDocu_Family_Family1 = @"\鉄筋ファミリ1.rfa"; // 円矢印鉄筋マーク（親）
        internal static string Path_MyDocu_Family_Familydef = @"\営繕協会鉄筋マーク.rfa"; // 四角鉄筋マークタグ（子）

        // 設定テーブルのファイルパス＋ファイル名
        internal static string Path_MyDocu_SettingFile1 = @"\Setting for SEIN.stb";
        /// <summary>
        /// Setting-table file names to append to Path_MyDocu_SLM_Table, each ending in ".stb".
        /// </summary>
        internal static string Path_MyDocu_SettingFile2 = @"\Setting for SSC.stb";
        internal static string Path_MyDocu_SettingFile3 = @"\Setting for SS3Link.stb";
        /// <summary>
        /// Manual and add-in file names, each with a leading backslash so they can be appended to a
        /// folder that has no trailing separator.
        /// </summary>
        internal static string Path_MyDocu_Help = @"\操作説明書.pdf";
        internal static string Path_MyDocu_AddinFile = @"\SectionListCommand.addin";

        /// <summary>
        /// CSV subfolder name with a leading backslash, appended to the base folder the same way as
        /// the other Path_MyDocu_ folders.
        /// </summary>
        internal static string Path_MyDocu_SLM_CSV = @"\CSV";

        #endregion

    }
}
