/*
 * Holds the command's shared state as static fields of the partial class Common, so every part of
 * the class reads and writes the same values instead of passing them along. Many groups repeat
 * once per category code (FGG, FBB, GGG and so on): name lists, info lists, layout counts, draw
 * flags, sheet ids, drafting view maps, sheet info, and fugou and floor name lists. The Tsize and
 * HabaKeisuu values come in pairs: a fixed _Def default and a working value that starts at zero.
 * Static fields are initialized before the type is first used and keep their contents while the
 * assembly stays loaded, so values from one run carry into the next unless code resets them.
 */
using Autodesk.Revit.DB;
using SectionListCommand.CS;
using System;
using System.Collections.Generic;

namespace SectionListCommand
{
    //-----------------------------------------------------------------
    // 共通
    //-----------------------------------------------------------------
    public partial class Common
    {
        #region パラメータ

        // シミュレートオプション有効/無効
        internal static bool SimOP9 = true;
        /// <summary>
        /// All the SimOP switches are internal static and start as true, so each option listed here
        /// is on until code in this assembly turns it off; a value changed during one run stays
        /// changed for later runs in the same session.
        /// </summary>
        internal static bool SimOP10 = true; // 不要（在庫情報はRebar部材を使用するので）
        internal static bool SimOP17 = true;
        internal static bool SimOP41 = true; // 不要
        internal static bool SimOP47 = true; // 不要
        internal static bool SimOP57 = true; // 不要

        /// <summary>
        /// These are unitless doubles with no conversion applied here; as mutable statics, a change
        /// made during one run carries into every later run.
        /// </summary>
        internal static double buffkeisu = 5.0d;
        /// <summary>
        /// buffkeisu2 is the only one of the first three set to 4.0, so anything reading it instead
        /// of buffkeisu gets a factor 20 percent smaller (4.0 against 5.0).
        /// </summary>
        internal static double buffkeisu2 = 4.0d;
        /// <summary>
        /// buffkeisu3 starts at 5.0, the same as buffkeisu, but the two are separate fields, so
        /// changing it for the zone height leaves buffkeisu at 5.0.
        /// </summary>
        internal static double buffkeisu3 = 5.0d;  // BBB/CCCゾーン高さ計算要
        /// <summary>
        /// Stored as a plain factor of 2.0 with no unit attached here; because it is mutable, a
        /// change affects every later placement that reads it.
        /// </summary>
        internal static double buffkeisu4 = 2.0d;  // 開口リスト2列目表示位置

        /// <summary>
        /// Public and empty at start; it holds no version text until code elsewhere in the class
        /// assigns it, so readers can find it unset.
        /// </summary>
        public static string RevitVersionNumver = "";

        //現在までにデバイスに貼り付けた要素数
        public static int eNum = 0;

        //13:開口情報を取得する為 集計表追加後にfalse
        public static bool SetKai = false;
        //13:集計表
        public static bool SetFugo_FGG = false;
        //13:集計表
        public static bool SetFugo_FBB = false;
        //16:集計表
        public static bool SetFugo_GGG = false;
        //16:集計表
        public static bool SetFugo_BBB = false;
        //17:集計表
        public static bool SetFugo_CCC = false;
        //41:集計表
        public static bool SetFugo_SGG = false;
        //42:集計表
        public static bool SetFugo_SBB = false;
        //43:集計表
        public static bool SetFugo_BRA = false;
        //47:集計表
        public static bool SetFugo_SCC = false;
        //48:集計表
        public static bool SetFugo_SLA = false;
        //51:集計表
        public static bool SetFugo_WWW = false;
        //52:集計表
        public static bool SetFugo_BWW = false;
        //57:集計表
        public static bool SetFugo_SSS = false;
        //61:集計表
        public static bool SetFugo_FF1 = false;
        //62:集計表
        public static bool SetFugo_FF2 = false;
        //71:集計表
        public static bool SetFugo_RCSS = false;
        //81:集計表
        public static bool SetFugo_HECOS = false;

        //TestTimer実行フラグ
        public static bool TestTimer = false;

        // 1.出力する図面項目を指定
        public static string strGetElem = ""; //13:開口仕様表,31:開口仕様表

        // 2.返却された結果をSheetListに格納・作図
        //13:開口仕様表
        public static string strCreateSheet = "";

        //13:開口仕様表
        public static string strCreateSheet_FGG = "";
        //13:開口仕様表
        public static string strCreateSheet_FBB = "";
        //16:開口仕様表
        public static string strCreateSheet_GGG = "";
        //16:開口仕様表
        public static string strCreateSheet_BBB = "";
        //17:開口仕様表
        public static string strCreateSheet_CCC = "";

        //探索対象項目を移動し探索作図 47:開口仕様表
        public static string strCreateSheet_SCC = "";
        //41:開口仕様表
        public static string strCreateSheet_SGG = "";
        //42:開口仕様表
        public static string strCreateSheet_SBB = "";
        //71:開口仕様表
        public static string strCreateSheet_RCSS = "";

        //* 3.作図する配置場所の見出し(タイトル)の指定
        //17:列種別 作図する構造図(CCC)
        public static string strLayOutViewCol_CCC = "";

        //47:列種別 作図する構造図(SCC)
        public static string strLayOutViewCol_SCC = "";

        //47:列種別 作図する構造図(SRC)
        public static string strLayOutViewCol_SRC = "";

        //71:列種別 作図する構造図(RCSS)
        public static string strLayOutViewCol_RCSS = "";

        //16:GGG  角トラス 作図する構造図(SGG)
        public static string strLayOutViewGir_RC = "";

        //42:梁種別 作図する構造図(SBB)
        public static string strLayOutViewGir_B = "";

        //42:梁種別 作図する構造図(SGG)
        public static string strLayOutViewGir_S = "";

        //* 4.対象図面種別の断面寸法選択処理
        //17:列種別 CCC仕様単
        public static string strSetDanmenSizeCol = "";

        //47:列種別 CCC仕様単
        public static string strSetDanmenSizeCol_S = "";

        //71:列種別 CCC仕様単
        public static string strSetDanmenSizeCol_RCSS = "";

        //16:梁種別 CCC仕様単
        public static string strSetDanmenSizeGir = "";

        //42:梁種別 CCC仕様単
        public static string strSetDanmenSizeGir_B = "";

        //47:梁種別 CCC仕様単
        public static string strSetDanmenSizeGir_S = "";

        //47:梁種別 CCC仕様単
        public static string strSetDanmenSizeGir_SB = "";

        //17:梁種別 FGG仕様単
        public static string strSetDanmenSizeGir_F = "";

        //17:梁種別 FGG仕様単
        public static string strSetDanmenSizeGir_FB = "";

        //SSS配筋要素数
        public static List<string> RowCountSSS = new List<string>();

        /// <summary>
        /// Integer mode that starts at 1; as a public static any caller can switch it, and the
        /// chosen mode stays in force for every later read until it is set again.
        /// </summary>
        public static int LayoutMode_ = 1;

        //CSV読込設定確認
        public static bool SelectTabelFile = false;

        //鉄骨情報図面を作成するかどうか
        //true                                              ：作成
        //false（タブレット内に保存可能フォルダが無しの場合）：作成しない
        public static bool DrawSteelMaterial = true;

        //鉄骨最低幅
        public static double MinimumSteelSectionWidth = 55.0;

        //表一の移動行数計測 ごみ除去
        public static int RowNumber_Bottom = 3;

        /// <summary>
        /// Set to 800.0 directly, with no unit conversion, unlike GirConcWidth below, which passes
        /// its 100.0 through mm2ft; code that combines the two has to account for that difference.
        /// </summary>
        public static double SGGDanmenInterval = 800.0;

        //BPL表(T)の移動行数計測 除去処理見直し
        public static int RowNumber_BPL_T = 4;

        //BPL表(B)の移動行数計測 除去処理見直し
        public static int RowNumber_BPL_B = 4;


        //13:SGG展開図補正値(H1)
        public static double StringCorrection_H1 = 0;

        //13:SGG展開図補正値(H2)
        public static double StringCorrection_H2 = 0;

        //「φ」の文字コード
        public static string faiString = "φ";

        //開発モードかどうか　1：リリース
        public static int devMode = 1;

        //集計表SCCに表示する符号、断面精度、最大主筋径
        public static List<LVstruct> LV_GGG = new List<LVstruct>();
        /// <summary>
        /// Each LV_ list is a separate instance created once at type initialization, so adding to
        /// LV_GGG never changes LV_CCC or any other; contents survive between runs unless a caller
        /// clears them.
        /// </summary>
        public static List<LVstruct> LV_CCC = new List<LVstruct>();
        public static List<LVstruct> LV_SGG = new List<LVstruct>();
        public static List<LVstruct> LV_SCC = new List<LVstruct>();
        /// <summary>
        /// LV_ALL is a list of its own, not a view over the per-category lists above, so entries
        /// show up here only when code adds them to it explicitly.
        /// </summary>
        public static List<LVstruct> LV_ALL = new List<LVstruct>();
        /// <summary>
        /// LV_SCC_NotUse is independent of LV_SCC; an entry in one is not in the other unless it
        /// was added to both.
        /// </summary>
        public static List<LVstruct> LV_SCC_NotUse = new List<LVstruct>();
        /// <summary>
        /// LV_RCSS and LV_HECOS follow the same pattern, and their category codes also have Info_,
        /// NameList_ and SheetInfo_ lists further down.
        /// </summary>
        public static List<LVstruct> LV_RCSS = new List<LVstruct>();
        public static List<LVstruct> LV_HECOS = new List<LVstruct>();
        /// <summary>
        /// LV_Origin starts empty like the rest; nothing in its declaration copies data from the
        /// other LV_ lists.
        /// </summary>
        public static List<LVstruct> LV_Origin = new List<LVstruct>();

        /// <summary>
        /// Declared as a double but initialized from the integer literal 8, which C# widens to 8.0;
        /// no unit is given here.
        /// </summary>
        public static double SCC_Btm_Height = 8;

        /// <summary>
        /// Null until a Revit Level is stored, so any reader must check for null before using it.
        /// </summary>
        public static Level MostTopLevel = null; //モデル全体の最上位レベル.

        /// <summary>
        /// Starts at 0, so before assignment a reader sees the same value as an assigned zero and
        /// cannot tell the two apart.
        /// </summary>
        public static double pGL = 0;

        //各情報を保持する用のリスト
        public static List<Infostruct> Info_FGG = new List<Infostruct>();
        /// <summary>
        /// There is one Info_ list per category code, each its own instance; filling Info_FGG
        /// leaves Info_FBB and the rest untouched.
        /// </summary>
        public static List<Infostruct> Info_FBB = new List<Infostruct>();
        public static List<Infostruct> Info_GGG = new List<Infostruct>();
        /// <summary>
        /// BBB has a LayoutNumYOKO_ list but no LayoutNumTATE_ list, unlike GGG and CCC on either
        /// side of it.
        /// </summary>
        public static List<Infostruct> Info_BBB = new List<Infostruct>();
        /// <summary>
        /// CCC is one of five categories with a LayoutNumTATE_ list, and it also has
        /// strLayOutViewCol_CCC and strSetDanmenSizeCol above.
        /// </summary>
        public static List<Infostruct> Info_CCC = new List<Infostruct>();
        public static List<Infostruct> Info_SGG = new List<Infostruct>();
        /// <summary>
        /// Info_SRC has no NameList_SRC, DrawFlg_SRC or SheetList_SRC counterpart declared here;
        /// apart from this list, SRC appears only in the strLayOutViewCol_SRC string.
        /// </summary>
        public static List<Infostruct> Info_SRC = new List<Infostruct>();
        public static List<Infostruct> Info_SBB = new List<Infostruct>();
        /// <summary>
        /// BRA has an Info_ list but no DetailInfo_, LayoutFugouNames_ or LayoutFloorNames_ entry
        /// among those declared here.
        /// </summary>
        public static List<Infostruct> Info_BRA = new List<Infostruct>();
        /// <summary>
        /// Info_SCC is separate from LV_SCC and LV_SCC_NotUse above, and holds a different element
        /// type: Infostruct here, LVstruct there.
        /// </summary>
        public static List<Infostruct> Info_SCC = new List<Infostruct>();
        public static List<Infostruct> Info_SLA = new List<Infostruct>();
        public static List<Infostruct> Info_WWW = new List<Infostruct>();
        public static List<Infostruct> Info_BWW = new List<Infostruct>();
        /// <summary>
        /// SSS is split into three lists keyed by another category (Info_SSS_SGG, Info_SSS_SBB and
        /// Info_SSS_SCC), plus the general Info_SSS and Info_SSS_Layout below; all five are
        /// separate, so an entry added to one does not appear in the others.
        /// </summary>
        public static List<Infostruct> Info_SSS_SGG = new List<Infostruct>();
        public static List<Infostruct> Info_SSS_SBB = new List<Infostruct>();
        public static List<Infostruct> Info_SSS_SCC = new List<Infostruct>();
        public static List<Infostruct> Info_SSS = new List<Infostruct>();
        public static List<Infostruct> Info_SSS_Layout = new List<Infostruct>();
        /// <summary>
        /// FF1 and FF2 are separate lists with the same element type, and the same split runs
        /// through the NameList_, LayoutNumYOKO_, DrawFlg_, SheetList_, ViewDraftingList_ and
        /// SheetInfo_ groups.
        /// </summary>
        public static List<Infostruct> Info_FF1 = new List<Infostruct>();
        public static List<Infostruct> Info_FF2 = new List<Infostruct>();
        public static List<Infostruct> Info_RCSS = new List<Infostruct>();
        /// <summary>
        /// HECOS also has a LayoutNumTATE_ list, as only GGG, SGG, CCC and RCSS do besides it; the
        /// YOKO group keeps LayoutNumYOKO_HECOS and LayoutNumYOKO_HyECOS as two separate lists.
        /// </summary>
        public static List<Infostruct> Info_HECOS = new List<Infostruct>();

        //設定ファイルの場所
        public static string SettingFileDir = "";
        //設定ファイル名
        public static string SettingFileName = "";
        //セーブファイルの場所
        public static string SaveFileDir = "";
        //セーブファイル名
        public static string SaveFileName = "";
        //テストフォルダ使用フラグ
        public static bool TestDevFlg = false;

        // FGG
        public static List<string> NameList_FGG = new List<string>(); // 必ずFugouNameから生成する
        // FBB
        public static List<string> NameList_FBB = new List<string>(); // 必ずFugouNameから生成する
        // GGG
        public static List<string> NameList_GGG = new List<string>(); // 必ずFugouNameから生成する
        // BBB
        public static List<string> NameList_BBB = new List<string>(); // 必ずFugouNameから生成する
        // CCC
        public static List<string> NameList_CCC = new List<string>(); // 必ずFugouNameから生成する
        // SGG
        public static List<string> NameList_SGG = new List<string>(); // 必ずFugouNameから生成する
        // SBB
        public static List<string> NameList_SBB = new List<string>(); // 必ずFugouNameから生成する
        // BRA
        public static List<string> NameList_BRA = new List<string>(); // 必ずFugouNameから生成する
        // SCC
        public static List<string> NameList_SCC = new List<string>(); // 必ずFugouNameから生成する
        // SLA
        public static List<string> NameList_SLA = new List<string>(); // 必ずFugouNameから生成する
        // WWW
        public static List<string> NameList_WWW = new List<string>(); // 必ずFugouNameから生成する
        // BWW
        public static List<string> NameList_BWW = new List<string>(); // 必ずFugouNameから生成する
        // SSS
        public static List<string> NameList_SSS = new List<string>(); // 必ずFugouNameから生成する
        // FF1
        public static List<string> NameList_FF1 = new List<string>(); // 必ずFugouNameから生成する
        // FF2
        public static List<string> NameList_FF2 = new List<string>(); // 必ずFugouNameから生成する
        // RCSS
        public static List<string> NameList_RCSS = new List<string>(); // 必ずFugouNameから生成する
        // HECOS
        public static List<string> NameList_HECOS = new List<string>(); // 必ずFugouNameから生成する


        //--------------------------------------------------

        //X方向に図を描く際に、1行目の図を何個配置するか格納(水平方向：左→右 固定値)
        // FGG
        public static List<int> LayoutNumYOKO_FGG = new List<int>();
        // FBB
        public static List<int> LayoutNumYOKO_FBB = new List<int>();
        // GGG
        public static List<int> LayoutNumYOKO_GGG = new List<int>();
        // HECOS
        public static List<int> LayoutNumYOKO_HECOS = new List<int>();
        // BBB
        public static List<int> LayoutNumYOKO_BBB = new List<int>();
        // CCC
        public static List<int> LayoutNumYOKO_CCC = new List<int>();
        // SGG
        public static List<int> LayoutNumYOKO_SGG = new List<int>();
        // SBB
        public static List<int> LayoutNumYOKO_SBB = new List<int>();
        // BRA
        public static List<int> LayoutNumYOKO_BRA = new List<int>();
        // SCC
        public static List<int> LayoutNumYOKO_SCC = new List<int>();
        // SLA
        public static List<int> LayoutNumYOKO_SLA = new List<int>();
        // WWW
        public static List<int> LayoutNumYOKO_WWW = new List<int>();
        // BWW
        public static List<int> LayoutNumYOKO_BWW = new List<int>();
        // SSS
        public static List<int> LayoutNumYOKO_SSS = new List<int>();
        // FF1
        public static List<int> LayoutNumYOKO_FF1 = new List<int>();
        // FF2
        public static List<int> LayoutNumYOKO_FF2 = new List<int>();
        // RCSS
        public static List<int> LayoutNumYOKO_RCSS = new List<int>();
        // FA
        public static List<int> LayoutNumYOKO_HyECOS = new List<int>();

        //--------------------------------------------------

        //Y方向に図を描く際に、1列目の図を何個配置するか格納
        // GGG
        public static List<int> LayoutNumTATE_GGG = new List<int>();
        // SGG
        public static List<int> LayoutNumTATE_SGG = new List<int>();
        // CCC
        public static List<int> LayoutNumTATE_CCC = new List<int>();
        // RCSS
        public static List<int> LayoutNumTATE_RCSS = new List<int>();
        // FA
        public static List<int> LayoutNumTATE_HECOS = new List<int>();

        //--------------------------------------------------

        // 作図するかどうかの描画フラグ
        // FGG
        public static bool DrawFlg_FGG = false;
        // FBB
        public static bool DrawFlg_FBB = false;
        // GGG
        public static bool DrawFlg_GGG = false;
        // BBB
        public static bool DrawFlg_BBB = false;
        // CCC
        public static bool DrawFlg_CCC = false;
        // SGG
        public static bool DrawFlg_SGG = false;
        // SBB
        public static bool DrawFlg_SBB = false;
        // BRA
        public static bool DrawFlg_BRA = false;
        // SCC
        public static bool DrawFlg_SCC = false;
        // SLA
        public static bool DrawFlg_SLA = false;
        // WWW
        public static bool DrawFlg_WWW = false;
        // BWW
        public static bool DrawFlg_BWW = false;
        // SSS
        public static bool DrawFlg_SSS = false;
        // FF1
        public static bool DrawFlg_FF1 = false;
        // FF2
        public static bool DrawFlg_FF2 = false;
        // RCSS
        public static bool DrawFlg_RCSS = false;
        // HECOS
        public static bool DrawFlg_HECOS = false;


        //--------------------------------------------------


        //作図した図面のシートを格納(ID) Sheet(シート)取得 カテゴリ＝図面（ビュー除く） 
        // FGG
        public static List<ElementId> SheetList_FGG = new List<ElementId>();
        // FBB
        public static List<ElementId> SheetList_FBB = new List<ElementId>();
        // GGG
        public static List<ElementId> SheetList_GGG = new List<ElementId>();
        // BBB
        public static List<ElementId> SheetList_BBB = new List<ElementId>();
        // CCC
        public static List<ElementId> SheetList_CCC = new List<ElementId>();
        // SGG
        public static List<ElementId> SheetList_SGG = new List<ElementId>();
        // SBB
        public static List<ElementId> SheetList_SBB = new List<ElementId>();
        // BRA
        public static List<ElementId> SheetList_BRA = new List<ElementId>();
        // SCC
        public static List<ElementId> SheetList_SCC = new List<ElementId>();
        // SLA
        public static List<ElementId> SheetList_SLA = new List<ElementId>();
        // WWW
        public static List<ElementId> SheetList_WWW = new List<ElementId>();
        // BWW
        public static List<ElementId> SheetList_BWW = new List<ElementId>();
        // SSS
        public static List<ElementId> SheetList_SSS = new List<ElementId>();
        // FF1
        public static List<ElementId> SheetList_FF1 = new List<ElementId>();
        // FF2
        public static List<ElementId> SheetList_FF2 = new List<ElementId>();
        // RCSS
        public static List<ElementId> SheetList_RCSS = new List<ElementId>();
        //　共通のレイアウトも格納
        public static List<ElementId> SheetList_Layout = new List<ElementId>();
        // HECOS
        public static List<ElementId> SheetList_HECOS = new List<ElementId>();


        //--------------------------------------------------


        // ビューとビューの名前も格納しておく(後で該当ビューを自動でアクティブ化する為) 
        // FGG
        public static Dictionary<ViewDrafting, string> ViewDraftingList_FGG = new Dictionary<ViewDrafting, string>();
        // FBB
        public static Dictionary<ViewDrafting, string> ViewDraftingList_FBB = new Dictionary<ViewDrafting, string>();
        // GGG
        public static Dictionary<ViewDrafting, string> ViewDraftingList_GGG = new Dictionary<ViewDrafting, string>();
        // BBB
        public static Dictionary<ViewDrafting, string> ViewDraftingList_BBB = new Dictionary<ViewDrafting, string>();
        // CCC
        public static Dictionary<ViewDrafting, string> ViewDraftingList_CCC = new Dictionary<ViewDrafting, string>();
        // SGG
        public static Dictionary<ViewDrafting, string> ViewDraftingList_SGG = new Dictionary<ViewDrafting, string>();
        // SBB
        public static Dictionary<ViewDrafting, string> ViewDraftingList_SBB = new Dictionary<ViewDrafting, string>();
        // BRA
        public static Dictionary<ViewDrafting, string> ViewDraftingList_BRA = new Dictionary<ViewDrafting, string>();
        // SCC
        public static Dictionary<ViewDrafting, string> ViewDraftingList_SCC = new Dictionary<ViewDrafting, string>();
        // SLA
        public static Dictionary<ViewDrafting, string> ViewDraftingList_SLA = new Dictionary<ViewDrafting, string>();
        // WWW
        public static Dictionary<ViewDrafting, string> ViewDraftingList_WWW = new Dictionary<ViewDrafting, string>();
        // BWW
        public static Dictionary<ViewDrafting, string> ViewDraftingList_BWW = new Dictionary<ViewDrafting, string>();
        // SSS
        public static Dictionary<ViewDrafting, string> ViewDraftingList_SSS = new Dictionary<ViewDrafting, string>();
        // FF1
        public static Dictionary<ViewDrafting, string> ViewDraftingList_FF1 = new Dictionary<ViewDrafting, string>();
        // FF2
        public static Dictionary<ViewDrafting, string> ViewDraftingList_FF2 = new Dictionary<ViewDrafting, string>();
        // RCSS
        public static Dictionary<ViewDrafting, string> ViewDraftingList_RCSS = new Dictionary<ViewDrafting, string>();
        // HECOS
        public static Dictionary<ViewDrafting, string> ViewDraftingList_HECOS = new Dictionary<ViewDrafting, string>();


        //--------------------------------------------------


        //作図した図面の情報(FamilyInstance、View、Sheet、Sheetの名前) 請求項4
        // FGG
        public static List<SheetInfo> SheetInfo_FGG = new List<SheetInfo>();
        // FBB
        public static List<SheetInfo> SheetInfo_FBB = new List<SheetInfo>();
        // GGG
        public static List<SheetInfo> SheetInfo_GGG = new List<SheetInfo>();
        // BBB
        public static List<SheetInfo> SheetInfo_BBB = new List<SheetInfo>();
        // CCC
        public static List<SheetInfo> SheetInfo_CCC = new List<SheetInfo>();
        // SGG
        public static List<SheetInfo> SheetInfo_SGG = new List<SheetInfo>();
        // SBB
        public static List<SheetInfo> SheetInfo_SBB = new List<SheetInfo>();
        // BRA
        public static List<SheetInfo> SheetInfo_BRA = new List<SheetInfo>();
        // SCC
        public static List<SheetInfo> SheetInfo_SCC = new List<SheetInfo>();
        // SLA
        public static List<SheetInfo> SheetInfo_SLA = new List<SheetInfo>();
        // WWW
        public static List<SheetInfo> SheetInfo_WWW = new List<SheetInfo>();
        // BWW
        public static List<SheetInfo> SheetInfo_BWW = new List<SheetInfo>();
        // SSS
        public static List<SheetInfo> SheetInfo_SSS = new List<SheetInfo>();
        // FF1
        public static List<SheetInfo> SheetInfo_FF1 = new List<SheetInfo>();
        // FF2
        public static List<SheetInfo> SheetInfo_FF2 = new List<SheetInfo>();
        // RCSS
        public static List<SheetInfo> SheetInfo_RCSS = new List<SheetInfo>();
        // HECOS
        public static List<SheetInfo> SheetInfo_HECOS = new List<SheetInfo>();


        // シート注釈側のビュー名と実際の図面側のビュー名を紐づける処理に利用
        // 図面切替で変更するビューを取得無し
        public static string ChangeViewDraftingNameChar = "!";



        // LayoutViewからビューの探索取得時、取得しないビュー名を除外する為の配列です。
        // 取得可能なビューは配列に格納されていないので取得出来るはずです。
        // viewDrafting.Nameが、strに含まれていればfalse
        public static string[] DeleteViewDraftingstrings = new string[]
        {

            // LayoutView
            // *1.
            $"{Texts.ViewDrafting_Layout}{Texts.Category_BBB}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_CCC}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_FBB}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_FGG}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_GGG}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_HECOS}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_SGG}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_SBB}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_BRA}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_SCC}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_SLA}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_WWW}",
            $"{Texts.ViewDrafting_Layout}{Texts.Category_BWW}", // ViewLayoutには、要素の収容用の名前を付けている為削除必要
            $"{Texts.ViewDrafting_Layout}{Texts.Category_SSS}",

            // CreateSheetView
            // *2.
            $"{Texts.ViewDrafting_Auto}{Texts.Category_BBB}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_CCC}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_FBB}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_FGG}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_GGG}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_HECOS}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_SGG}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_SBB}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_BRA}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_SCC}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_SLA}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_WWW}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_BWW}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_SSS}",
            $"{Texts.ViewDrafting_Auto}{Texts.Category_RCSS}"
        };

        //----設定値TsizeUPDATEで更新する値----

        // Tサイズ単位.

        // 17.05mm
        public static double Tsize_175_Def = 1.75;
        // 15.88mm
        public static double Tsize_15_Def = 1.50;
        // 19.05mm
        public static double Tsize_2_Def = 2.00;
        // 22.23mm
        public static double Tsize_3_Def = 2.70;
        /// <summary>
        /// Tsize_32_Def has no size note of its own and starts at 2.70, the same value as
        /// Tsize_3_Def; the two are separate fields, so changing one leaves the other at 2.70.
        /// </summary>
        public static double Tsize_32_Def = 2.70;
        // 25.40mm
        public static double Tsize_4_Def = 3.50;
        // 28.58mm
        public static double Tsize_45_Def = 4.00;
        // 31.75mm
        public static double Tsize_5_Def = 4.50;
        // 38.10mm
        public static double Tsize_6_Def = 5.50;
        // 50.8 mm
        public static double Tsize_8_Def = 7.00;

        /// <summary>
        /// The working Tsize values start at 0.00 instead of copying their _Def partners. Until the
        /// TsizeUPDATE step named above assigns them, each reads zero, and dividing a double by one
        /// of them gives infinity rather than an exception.
        /// </summary>
        public static double Tsize_175 = 0.00;
        /// <summary>
        /// Tsize_15 is the working partner of Tsize_15_Def, which at 1.50 is the smallest default.
        /// </summary>
        public static double Tsize_15 = 0.00;
        public static double Tsize_2 = 0.00;
        public static double Tsize_3 = 0.00;
        /// <summary>
        /// This is the working value for Tsize_32_Def; like Tsize_3 it starts at 0.00, even though
        /// their two defaults are equal.
        /// </summary>
        public static double Tsize_32 = 0.00;
        public static double Tsize_4 = 0.00;
        public static double Tsize_45 = 0.00;
        public static double Tsize_5 = 0.00;
        public static double Tsize_6 = 0.00;
        /// <summary>
        /// Sorted by their mm notes, the partner defaults rise from 1.50 for 15.88mm to 7.00 for
        /// 50.8 mm, with Tsize_3_Def and Tsize_32_Def level at 2.70; Tsize_8 pairs with that
        /// largest default.
        /// </summary>
        public static double Tsize_8 = 0.00;

        // 設定値1(1Tフレーム)
        public static double HabaKeisuu1_175_Def = 0.8;
        /// <summary>
        /// Every HabaKeisuu1 default is 0.8 whatever its size key, so the defaults alone do not
        /// tell one size from another.
        /// </summary>
        public static double HabaKeisuu1_15_Def = 0.8;
        public static double HabaKeisuu1_2_Def = 0.8;
        public static double HabaKeisuu1_3_Def = 0.8;
        public static double HabaKeisuu1_32_Def = 0.8;
        public static double HabaKeisuu1_4_Def = 0.8;
        public static double HabaKeisuu1_45_Def = 0.8;
        public static double HabaKeisuu1_5_Def = 0.8;
        public static double HabaKeisuu1_6_Def = 0.8;
        public static double HabaKeisuu1_8_Def = 0.8;

        /// <summary>
        /// The working HabaKeisuu1 values start at 0.00 and stay zero until assigned, so any
        /// product with one of them is zero until then.
        /// </summary>
        public static double HabaKeisuu1_175 = 0.00;
        public static double HabaKeisuu1_15 = 0.00;
        public static double HabaKeisuu1_2 = 0.00;
        public static double HabaKeisuu1_3 = 0.00;
        public static double HabaKeisuu1_32 = 0.00;
        public static double HabaKeisuu1_4 = 0.00;
        public static double HabaKeisuu1_45 = 0.00;
        public static double HabaKeisuu1_5 = 0.00;
        public static double HabaKeisuu1_6 = 0.00;
        public static double HabaKeisuu1_8 = 0.00;

        // 設定値2(2Tフレーム)
        public static double HabaKeisuu2_5_Def = 1.00;
        /// <summary>
        /// The 2T group has only _5 and _8 keys, both defaulting to 1.00; there is no HabaKeisuu2
        /// field for the other eight Tsize keys.
        /// </summary>
        public static double HabaKeisuu2_8_Def = 1.00;

        /// <summary>
        /// The working 2T values start at 0.00, like the HabaKeisuu1 and Tsize working values.
        /// </summary>
        public static double HabaKeisuu2_5 = 0.00;
        /// <summary>
        /// HabaKeisuu2_8 is the working partner of HabaKeisuu2_8_Def and, like HabaKeisuu2_5, reads
        /// 0.00 until assigned.
        /// </summary>
        public static double HabaKeisuu2_8 = 0.00;

        // 横線描画用情報
        public static ElementId LEid1 = null;
        /// <summary>
        /// Both ElementIds start as null, not ElementId.InvalidElementId, so a check for an unset
        /// value has to test for null.
        /// </summary>
        public static ElementId LEid2 = null;

        // コンボボックス表示用
        public static string[] cmbItemList = new string[] { };

        // 柱・梁の主筋用 コンボボックス表示用
        public static string[] cmbItemRebar = new string[] { };


        // 文字、寸法の入力用キー
        public static string DefaultKeyString_Text = "SLM用文字";
        /// <summary>
        /// Kept distinct from DefaultKeyString_Text, so the text key and the dimension key never
        /// compare equal.
        /// </summary>
        public static string DefaultKeyString_Dimension = "SLM用寸法";

        // 水平、垂直の罫線 情報
        public static List<String> listNames = new List<string>();
        /// <summary>
        /// listNames, widthes and heights are three separate lists; nothing in their declarations
        /// ties their lengths together, so code that pairs them by index has to add to all three in
        /// step.
        /// </summary>
        public static List<double> widthes = new List<double>();
        /// <summary>
        /// heights is a List&lt;double&gt; like widthes; an index that is valid in listNames is
        /// valid here only if the lists were filled together.
        /// </summary>
        public static List<double> heights = new List<double>();

        // その他モデル情報
        // コンクリート図で表示するものが、ペア2のとき、内法寸法を入力するはずのテキストボックスに数字を入れておく必要があるはず.
        // そこで, OKボタン押下時にこれを入れる。寸法値を固定で入れておくということ.
        public static double GirConcWidth = mm2ft(100.0, 0);


        // SRC鉄骨.　ウェブ板厚.
        public static int WallDanmenSizeH = 100;

        // "鉄骨Height"に表示される"数値", SRCの1Tのやつ.
        public static int TekkotuDanmenSizeH1 = 55;
        // SRCの2Tのやつ.
        public static int TekkotuDanmenSizeH2 = 75;

        // シミュレーションは4Tとして扱い、SBB梁などに設定すべき値
        public static int TekkotuDanmenSizeH_SimOP = 50;
        // シミュレーション用, BPL_T.
        public static int TekkotuDanmenSizeH_SimOP_BPL_Top = 70;

        // BPL梁の場合は、SB 55×80と表示すべき
        public static int TekkotuDanmenSizeH1_MitOP = 55;
        /// <summary>
        /// TekkotuDanmenSizeH1_MitOP (55) and this width (80) are the two numbers of the 55×80
        /// label above; H1_MitOP equals TekkotuDanmenSizeH1 at 55, but the two are separate fields.
        /// </summary>
        public static int TekkotuDanmenSizeW1_MitOP = 80;

        // 1Tのときの参照しなくていい　数字.　drawChangeShapeSingleFamily(). grips.のみで使ってる
        public static int TekkotuDanmenSizeW = 75;

        // 窓,入口,の変更反映時に参照する幅、高さ
        // 初回変更時　窓や入口のラベル断面寸法変更でも使う(図面ビューの)
        public static int DefaultWakuSizeH = 500;
        /// <summary>
        /// The width equals DefaultWakuSizeH at 500, so the default frame is square until either
        /// value is changed.
        /// </summary>
        public static int DefaultWakuSizeW = 500;

        // 自動作図文字列,列の断面寸法形状の作成で使ってる
        internal static string AutoSetKaiString = "自動作図";

        // CSVファイル名(SBBの梁のファイル)
        public static string CsvFileNameSBB = "";

        // CSVファイル名(Columnの配筋ファイル)
        internal static string CsvFileNameRebar_Column = "";

        // CSVファイル名(Girderの配筋ファイル)
        internal static string CsvFileNameRebar_Girder = "";

        // 作図する配筋が、偶数か.　偶数ならtrue.
        internal static bool RebarPosEven = true;

        // SRCの数字入力用 ダイアログ
        internal static ICollection<ElementId> ielementsToRotate = new List<ElementId>();

        // 形状選択時の表示文字列を左寄せで作る処理に使用
        internal static TextNoteOptions tno_Left = new TextNoteOptions();

        // 形状選択時の表示文字列を右寄せで作る処理に使用
        internal static TextNoteOptions tno_Right = new TextNoteOptions();

        // 形状選択時の表示文字列を中央揃えで作る処理に使用
        internal static TextNoteOptions tno_Center = new TextNoteOptions();

        //形状選択時の表示文字列の行間隔用補正値の初期値
        internal static double StringCorrectionDefault = 13d;

        //形状選択時の表示文字列の行間隔用補正値
        internal static double StringCorrection = 13d;

        // 番号欄の最大文字数
        internal static int TextBoxMaxLength = 50;

        // 指定された番号が図面に使用可能かを確認する範囲
        internal static double WakuWidth = 50.0;

        // デフォルトの色(白)
        internal static System.Drawing.Color NormalBackColor = System.Drawing.Color.White;

        // 入力完了した時の色(灰)
        internal static System.Drawing.Color RegistBackColor = System.Drawing.Color.Gray;

        // 入力した番号が重複する時の色(赤)
        internal static System.Drawing.Color OverlapBackColor = System.Drawing.Color.Red;

        // 読み取り専用時の色
        internal static System.Drawing.Color ReadOnlyBackColor = System.Drawing.Color.LightGray;

        // 選択中の色
        internal static System.Drawing.Color SelectBackColor = System.Drawing.SystemColors.Highlight;

        // デフォルトの枠線の色
        internal static System.Drawing.Color NormalBorderColor = System.Drawing.SystemColors.Control;

        // 入力完了した時の枠線の色(黒)
        internal static System.Drawing.Color RegistBorderColor = System.Drawing.Color.Black;


        // 開口番号
        internal static List<string> KaiNumberList = new List<string>();
        // FGG
        internal static List<string> FgoNumberList = new List<string>();
        // 開口番号 コンボボックス表示用
        internal static List<string> FugouComboItems = new List<string>();
        // FGG
        internal static List<string> LayoutFugouNames = new List<string>();
        // FGG
        internal static List<string> LayoutFugouNames_FGG = new List<string>();
        // FBB
        internal static List<string> LayoutFugouNames_FBB = new List<string>();
        // GGG
        internal static List<string> LayoutFugouNames_GGG = new List<string>();
        // BBB
        internal static List<string> LayoutFugouNames_BBB = new List<string>();
        // CCC
        internal static List<string> LayoutFugouNames_CCC = new List<string>();
        // SGG
        internal static List<string> LayoutFugouNames_SGG = new List<string>();
        // SBB
        internal static List<string> LayoutFugouNames_SBB = new List<string>();
        // SCC
        internal static List<string> LayoutFugouNames_SCC = new List<string>();
        // SLA
        internal static List<string> LayoutFugouNames_SLA = new List<string>();
        // WWW
        internal static List<string> LayoutFugouNames_WWW = new List<string>();
        // BWW
        internal static List<string> LayoutFugouNames_BWW = new List<string>();
        // SSS
        internal static List<string> LayoutFugouNames_SSS = new List<string>();
        // FF1
        internal static List<string> LayoutFugouNames_FF1 = new List<string>();
        // FF2
        internal static List<string> LayoutFugouNames_FF2 = new List<string>();
        // RCSS
        internal static List<string> LayoutFugouNames_RCSS = new List<string>();
        // HECOS
        internal static List<string> LayoutFugouNames_HECOS = new List<string>();

        // 階情報 コンボボックス表示用
        internal static List<string> FloorComboItems = new List<string>();
        // FGG
        internal static List<string> LayoutFloorNames = new List<string>();
        // FGG
        internal static List<string> LayoutFloorNames_FGG = new List<string>();
        // FBB
        internal static List<string> LayoutFloorNames_FBB = new List<string>();
        // GGG
        internal static List<string> LayoutFloorNames_GGG = new List<string>();
        // BBB
        internal static List<string> LayoutFloorNames_BBB = new List<string>();
        // CCC
        internal static List<string> LayoutFloorNames_CCC = new List<string>();
        // SGG
        internal static List<string> LayoutFloorNames_SGG = new List<string>();
        // SBB
        internal static List<string> LayoutFloorNames_SBB = new List<string>();
        // SCC
        internal static List<string> LayoutFloorNames_SCC = new List<string>();
        // SLA
        internal static List<string> LayoutFloorNames_SLA = new List<string>();
        // WWW
        internal static List<string> LayoutFloorNames_WWW = new List<string>();
        // BWW
        internal static List<string> LayoutFloorNames_BWW = new List<string>();
        // SSS
        internal static List<string> LayoutFloorNames_SSS = new List<string>();
        // FF1
        internal static List<string> LayoutFloorNames_FF1 = new List<string>();
        // FF2
        internal static List<string> LayoutFloorNames_FF2 = new List<string>();
        // RCSS
        internal static List<string> LayoutFloorNames_RCSS = new List<string>();
        // HECOS
        internal static List<string> LayoutFloorNames_HECOS = new List<string>();

        // 開口番号と名称の辞書
        internal static Dictionary<string, string> KaiNo_Name = new Dictionary<string, string>();
        // 符号と名称の辞書
        // FGG
        internal static Dictionary<string, string> FgoNo_Name = new Dictionary<string, string>();

        // 選択中のオブジェクトの情報
        internal static SelectionInfoStruct SelInfo = new SelectionInfoStruct();

        // 開口詳細 設定値
        // FGG
        internal static List<DetailSettingStruct> DetailInfo = new List<DetailSettingStruct>();
        // FGG
        internal static List<DetailSettingStruct> DetailInfo_FGG = new List<DetailSettingStruct>();
        // FBB
        internal static List<DetailSettingStruct> DetailInfo_FBB = new List<DetailSettingStruct>();
        // GGG
        internal static List<DetailSettingStruct> DetailInfo_GGG = new List<DetailSettingStruct>();
        // BBB
        internal static List<DetailSettingStruct> DetailInfo_BBB = new List<DetailSettingStruct>();
        // CCC
        internal static List<DetailSettingStruct> DetailInfo_CCC = new List<DetailSettingStruct>();
        // SGG
        internal static List<DetailSettingStruct> DetailInfo_SGG = new List<DetailSettingStruct>();
        // SBB
        internal static List<DetailSettingStruct> DetailInfo_SBB = new List<DetailSettingStruct>();
        // SCC
        internal static List<DetailSettingStruct> DetailInfo_SCC = new List<DetailSettingStruct>();
        // SLA
        internal static List<DetailSettingStruct> DetailInfo_SLA = new List<DetailSettingStruct>();
        // WWW
        internal static List<DetailSettingStruct> DetailInfo_WWW = new List<DetailSettingStruct>();
        // BWW
        internal static List<DetailSettingStruct> DetailInfo_BWW = new List<DetailSettingStruct>();
        // SSS
        internal static List<DetailSettingStruct> DetailInfo_SSS = new List<DetailSettingStruct>();
        // FF1
        internal static List<DetailSettingStruct> DetailInfo_FF1 = new List<DetailSettingStruct>();
        // FF2
        internal static List<DetailSettingStruct> DetailInfo_FF2 = new List<DetailSettingStruct>();
        // RCSS
        internal static List<DetailSettingStruct> DetailInfo_RCSS = new List<DetailSettingStruct>();
        // HECOS
        internal static List<DetailSettingStruct> DetailInfo_HECOS = new List<DetailSettingStruct>();

        // 展開図の図面領域（使用可能か確認する範囲の拡張用）
        internal static double DrawAreaTATE = 50.0;
        /// <summary>
        /// DrawAreaYOKO equals DrawAreaTATE and WakuWidth at 50.0, but all three are separate
        /// fields, so changing the check range in WakuWidth leaves the drawing area extents as they
        /// are.
        /// </summary>
        internal static double DrawAreaYOKO = 50.0;

        // 図面に描画する高さの上位値
        internal static double H_Item = 0.0; //ここがH0に基づく
        // ALCテンプレートのH寸法格納
        internal static double SRCHeight = 0.0;
        //ALCテンプレートのSZ鉄骨の高さの情報
        internal static double SHeight = 0.0;


        // SSSの集計表をするため追加 追加理由：図面番号選択のため 
        public static List<SheetFamilyInfo> SheetFamilyInfos = new List<SheetFamilyInfo>();

        /// <summary>
        /// Internal, unlike the public SheetFamilyInfos above, so only code in this assembly can
        /// reach it; it starts empty and, being static, keeps its sheets across runs until it is
        /// cleared.
        /// </summary>
        internal static List<LayoutSheet> LayoutSheets = new List<LayoutSheet>();


        #endregion
    }
}
