/*
 * Holds the add-in's process-wide shared state in static fields, plus three helpers that work on
 * that state. Per-category fields (suffixes such as FGG, SGG, SCC, HECOS) keep layout codes,
 * element-id grids, label widths, type codes and draw settings. CreateNewDrawRnageStruct builds a
 * DrawRangestruct and appends it to a caller-supplied list only when its fugo is non-empty.
 * AddError records messages in the logs lists only while ComandMode is Normal or LayoutDraw.
 * ReadSBBDataFromCSV replaces the contents of a KobaStruct_SBB list with rows parsed from a
 * comma-separated file. Static values live as long as the loaded assembly, so anything one run
 * leaves behind is still there for the next run unless code resets it.
 */
using System;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using System.Collections.Generic;
using System.Windows.Forms;
using System.IO;
using Autodesk.Revit.DB.Structure;
using SectionListCommand.CS;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// A const, so its value is compiled into every assembly that references it; changing it
        /// requires rebuilding those callers too.
        /// </summary>
        internal const string VerString = "2025";
        /// <summary>
        /// A multi-character separator, so splitting with it as a string separator leaves the
        /// single commas inside each piece intact, unlike the plain ',' split in
        /// ReadSBBDataFromCSV.
        /// </summary>
        internal const string splitString = ",slmsplitstring,";
        /// <summary>
        /// Private, so only members of this partial class can read or change it; starts at zero.
        /// </summary>
        private static int GuageNum = 0;
        /// <summary>
        /// Starts at 1 rather than 0, so code that counts from it begins at one type already
        /// present.
        /// </summary>
        public static int BuzaiTypeCount = 1;

        /// <summary>
        /// Null until some code assigns a form, so readers must check for null before updating
        /// progress.
        /// </summary>
        public static ProgressForm pgsf;
        /// <summary>
        /// An int rather than a bool; its starting value of 0 equals the OFF constant below.
        /// </summary>
        public static int LayoutCalcMode = 0;           // Revit上での原寸確認用フラグ

        /// <summary>
        /// AddError reads this mode: errors are stored only in Normal and LayoutDraw, and in every
        /// other mode they are dropped without notice.
        /// </summary>
        public static CommandType ComandMode = CommandType.Normal;

        public static string LayoutCalcCategory = "";   // 配置して原寸を確認したいカテゴリ
        /// <summary>
        /// The TATE and YOKO groups each hold one string per category suffix, and all of them start
        /// as initialised strings, unlike FamilyName and TableFileName, which start null.
        /// </summary>
        public static string LayoutTATE = "";           // 配置したい図面の符号           
        public static string LayoutTATE2_FGG = "";
        public static string LayoutTATE2_FBB = "";
        public static string LayoutTATE2_GGG = "";
        public static string LayoutTATE2_HECOS = "";
        public static string LayoutTATE2_BBB = "";
        public static string LayoutTATE2_CCC = "";
        public static string LayoutTATE2_SGG = "";
        public static string LayoutTATE2_SBB = "";
        public static string LayoutTATE2_BRA = "";
        public static string LayoutTATE2_SCC = "";
        public static string LayoutTATE2_SLA = "";
        public static string LayoutTATE2_WWW = "";
        public static string LayoutTATE2_BWW = "";
        public static string LayoutTATE2_SSS = "";
        public static string LayoutTATE2_FF1 = "";
        public static string LayoutTATE2_FF2 = "";
        /// <summary>
        /// The YOKO group carries an RCSS entry that the TATE group lacks, so code that loops over
        /// both groups by suffix must handle RCSS for YOKO only.
        /// </summary>
        public static string LayoutYOKO = "";           // 配置したい図面の符号
        public static string LayoutYOKO2_FGG = "";
        public static string LayoutYOKO2_FBB = "";
        public static string LayoutYOKO2_GGG = "";
        public static string LayoutYOKO2_HECOS = "";
        public static string LayoutYOKO2_BBB = "";
        public static string LayoutYOKO2_CCC = "";
        public static string LayoutYOKO2_SGG = "";
        public static string LayoutYOKO2_SBB = "";
        public static string LayoutYOKO2_BRA = "";
        public static string LayoutYOKO2_SCC = "";
        public static string LayoutYOKO2_SLA = "";
        public static string LayoutYOKO2_WWW = "";
        public static string LayoutYOKO2_BWW = "";
        public static string LayoutYOKO2_SSS = "";
        public static string LayoutYOKO2_FF1 = "";
        public static string LayoutYOKO2_FF2 = "";
        public static string LayoutYOKO2_RCSS = "";
        /// <summary>
        /// Both sheet counters start at zero and are shared by all callers, so a run that does not
        /// reset them continues from the previous run's values.
        /// </summary>
        public static int sheetInd = 0;
        public static int sheetNum = 0;

        /// <summary>
        /// Null until a family is created and the name is stored.
        /// </summary>
        public static string FamilyName;                //作成したファミリー名

        /// <summary>
        /// Null until a table file is written and its path is stored.
        /// </summary>
        public static string TableFileName;             //作成したテーブルファイルのパス

        public static bool DevideViewDrafting = false;  //相当策図を別ビューに作成するかどうか

        /// <summary>
        /// All three dictionaries are created empty once and shared; calling Add with a key already
        /// present throws ArgumentException, so callers repeating a name must check the key or use
        /// the indexer.
        /// </summary>
        public static Dictionary<string, List<string>> InstanceNameDic = new Dictionary<string, List<string>>();    //2022.07.02 基礎符号名を格納したリストInstanceNameListの辞書
        public static Dictionary<string, string> InstanceNameLocationDic = new Dictionary<string, string>();        //SEL_P近接型位置かファミリインスタンス名かを格納した辞書
        public static Dictionary<string, string> InstanceNameLocationDic2 = new Dictionary<string, string>();        //SEL_S辞書

        /// <summary>
        /// Neither field has an initializer, so both stay null until filled, and code must not read
        /// them before that.
        /// </summary>
        internal static FamilySymbol[] SymbolList;
        internal static Dictionary<string, double> RebarSizeDictionary;
        /// <summary>
        /// Created once and shared; entries added in one run stay until some code clears the list.
        /// </summary>
        public static List<ElementId> DeleteIdList = new List<ElementId>(); //削除対象外のIdリスト

        /// <summary>
        /// Shared, empty at start; the same duplicate-key rule as the dictionaries above applies to
        /// Add.
        /// </summary>
        public static Dictionary<string, string> FoundationColumnDic = new Dictionary<string, string>();       // 近接位置配置：2022.05.31 Dictionary<符号のみ，符号，Type名>
        #region 定数

        /// <summary>
        /// Named int values for on/off flags; fields such as LayoutCalcMode compare against these
        /// rather than bool.
        /// </summary>
        public const int ON = 1;                        // 編集モードのオン
        public const int OFF = 0;                       // 編集モードのオフ

        /// <summary>
        /// Matches ISO 216 A1 in millimetres; the height is the short side, so the sheet is
        /// landscape (841 wide by 594 high).
        /// </summary>
        public const double H_A1 = 594.0;               // 用紙の縦幅[mm]
        public const double W_A1 = 841.0;               // 用紙の横幅[mm]

        /// <summary>
        /// A length in the same millimetre units as the sheet sizes above.
        /// </summary>
        public const double DefSize = 50;               // 地盤配筋Tの見えがかり長さ 

        /// <summary>
        /// A length tolerance in millimetres: for example |100.0004 − 100.0| = 0.0004 lies within
        /// 0.001, while a difference of 0.002 does not.
        /// </summary>
        public const double Gosa = 0.001;               // 誤差吸収のための長さ[mm]

        //RCのせい毎の鉄筋径２
        public static double RK70 = 10;
        /// <summary>
        /// These bar diameters are static fields, not constants, so any code may overwrite them at
        /// run time and every later reader sees the new value.
        /// </summary>
        public static double RY80 = 13;
        public static double RC100 = 16;
        public static double SRC150 = 19;

        //それでいい鉄骨のせい毎の配置板の高さ
        public const double SCC_Top_Height = 8;

        /// <summary>
        /// Shared list, created empty once; entries from one run stay until cleared.
        /// </summary>
        public static List<Infostruct> Info = new List<Infostruct>();

        /// <summary>
        /// Each two-dimensional grid stays null until allocated; after allocation every cell holds
        /// null until an ElementId is stored, so readers must check each cell.
        /// </summary>
        public static ElementId[,] DrawList = null;
        public static ElementId[,] DrawList_FGG = null;
        public static ElementId[,] DrawList_FBB = null;
        public static ElementId[,] DrawList_GGG = null;
        public static ElementId[,] DrawList_BBB = null;
        public static ElementId[,] DrawList_CCC = null;
        public static ElementId[,] DrawList_SGG = null;
        public static ElementId[,] DrawList_SBB = null;
        public static ElementId[,] DrawList_BRA = null;
        public static ElementId[,] DrawList_SCC = null;
        public static ElementId[,] DrawList_SLA = null;
        public static ElementId[,] DrawList_WWW = null;
        public static ElementId[,] DrawList_BWW = null;
        public static ElementId[,] DrawList_SSS = null;
        public static ElementId[,] DrawList_FF1 = null;
        public static ElementId[,] DrawList_FF2 = null;
        public static ElementId[,] DrawList_RCSS = null;
        public static ElementId[,] DrawList_HECOS = null;

        /// <summary>
        /// Integer grids paired by name with the ElementId grids above; the declarations do not
        /// link their sizes, so code that allocates one grid must give its partner the same
        /// dimensions before indexing both with the same row and column.
        /// </summary>
        public static int[,] DrawList_InfoInd = null;
        public static int[,] DrawList_FGG_InfoInd = null;
        public static int[,] DrawList_FBB_InfoInd = null;
        public static int[,] DrawList_GGG_InfoInd = null;
        public static int[,] DrawList_BBB_InfoInd = null;
        public static int[,] DrawList_CCC_InfoInd = null;
        public static int[,] DrawList_SGG_InfoInd = null;
        public static int[,] DrawList_SBB_InfoInd = null;
        public static int[,] DrawList_BRA_InfoInd = null;
        public static int[,] DrawList_SCC_InfoInd = null;
        public static int[,] DrawList_SLA_InfoInd = null;
        public static int[,] DrawList_WWW_InfoInd = null;
        public static int[,] DrawList_BWW_InfoInd = null;
        public static int[,] DrawList_SSS_InfoInd = null;
        public static int[,] DrawList_FF1_InfoInd = null;
        public static int[,] DrawList_FF2_InfoInd = null;
        public static int[,] DrawList_RCSS_InfoInd = null;
        public static int[,] DrawList_HECOS_InfoInd = null;

        //保持している符号
        public static string[,] FugoList_FGG = null;//FG
        /// <summary>
        /// Code grids start null; once allocated, every cell is null until written, so string
        /// comparisons on unset cells must allow for null.
        /// </summary>
        public static string[,] FugoList_FBB = null;//FB
        public static string[,] FugoList_BBB = null;//B
        public static string[,] FugoList_HECOS = null;//HE

        //SRCかどうかを保持している
        public static bool[,] IsSRCList_FGG = null;//FG
        /// <summary>
        /// Once allocated, every cell defaults to false, so a cell that was never set reads the
        /// same as one explicitly marked false.
        /// </summary>
        public static bool[,] IsSRCList_FBB = null;//FB
        public static bool[,] IsSRCList_BBB = null;//B
        public static bool[,] IsSRCList_GGG = null;//G
        public static bool[,] IsSRCList_CCC = null;//C
        public static bool[,] IsSRCList_RCSS = null;//RCS
        public static bool[,] IsSRCList_HECOS = null;//HE

        //階別の符号（全形を含む）
        public static string[] FloorNameList_GGG;
        /// <summary>
        /// Per-floor name arrays with no initializer; they are null until assigned.
        /// </summary>
        public static string[] FloorNameList_CCC;
        public static string[] FloorNameList_RCSS;
        public static string[] FloorNameList_HECOS;

        //符号のあるラベルの幅
        public static double[] Height_Level;
        /// <summary>
        /// One width array per category, with WWW split into two arrays (WWW1 and WWW2); all start
        /// null and, once allocated, hold 0.0 until widths are written.
        /// </summary>
        public static double[] Width_FGG;
        public static double[] Width_FBB;
        public static double[] Width_GGG;
        public static double[] Width_BBB;
        public static double[] Width_CCC;
        public static double[] Width_SGG;
        public static double[] Width_SBB;
        public static double[] Width_BRA;
        public static double[] Width_SCC;
        public static double[] Width_SLA;
        public static double[] Width_WWW1;
        public static double[] Width_WWW2;
        public static double[] Width_BWW;
        public static double[] Width_SSS;
        public static double[] Width_FF1;
        public static double[] Width_FF2;
        public static double[] Width_RCSS;
        public static double[] Width_HECOS;

        //両側の鉄骨梁に関する変数
        public static int[] Same_LCR_SGG;
        /// <summary>
        /// Three parallel string arrays plus HswList; nothing in the declarations keeps their
        /// lengths equal, so the code that fills them must allocate matching sizes.
        /// </summary>
        public static string[] PositionName1_SGG;
        public static string[] PositionName2_SGG;
        public static string[] PositionName3_SGG;
        public static double[] HswList;

        /// <summary>
        /// Per-girder parameter array for the SGG category; null until allocated.
        /// </summary>
        public static FamilyParamerterStruct_Gir[] ParamGir_SGG;

        /// <summary>
        /// The trailing comments list the codes 1 to 5; a newly allocated int array holds 0 in
        /// every slot, which is none of those codes, so an unset entry is distinguishable from
        /// every listed type.
        /// </summary>
        public static int[] Type_SCC; // 1:El 2:Hy 3:Hz 4:BX 5:P
        public static int[] Type_SGG; // 1:H 2:BX 3:P 4:C 5:RC
        public static int[] Type_SBB; // 1:H 2:BX 3:P 4:C 5:RC
        /// <summary>
        /// No code list is given for HECOS; it starts null like the other type arrays.
        /// </summary>
        public static int[] Type_HECOS;

        //単独梁の寸法保持変数
        public static string[,] Sunpo_SGG_A;
        /// <summary>
        /// The A/B string grids and the double grids SGG_A, SGG_B, SGG_t1 and SGG_t2 are declared
        /// separately, so text and numeric values for one cell stay in step only if the writer
        /// updates both.
        /// </summary>
        public static string[,] Sunpo_SGG_B;
        public static string[] Sunpo_SCC_A;
        public static string[] Sunpo_SCC_B;

        public static double[,] SGG_A;
        public static double[,] SGG_B;
        public static double[,] SGG_t1;
        public static double[,] SGG_t2;

        /// <summary>
        /// Null until allocated; each slot describes one SCC entry.
        /// </summary>
        public static SteelDimension[] Sunpo_SCC;
        /// <summary>
        /// These per-index arrays have no initializer and are null until assigned.
        /// </summary>
        public static int[] LastInfoIndex_RCST;
        public static int[] Type_SGG_DanmenKai;
        public static bool[] SGG_HaveSidePL;

        /// <summary>
        /// Level names and the per-category code arrays start null; readers must wait until the
        /// arrays are filled.
        /// </summary>
        public static string[] Level_Names;
        /// <summary>
        /// All Fugo_ arrays start null and have no declared link to the level list's length.
        /// </summary>
        public static string[] Fugo_CCC;//現在準備してあるものはFリストの柱符号をそのまま入れる予定。
        public static string[] Fugo_GGG;
        public static string[] Fugo_SGG;
        public static string[] Fugo_SCC;
        public static string[] Fugo_RCSS;
        public static string[] Fugo_HECOS;



        /// <summary>
        /// Internal row-info arrays, one per category; all null until assigned.
        /// </summary>
        internal static SheetRowInfo[] SheetRowInfo_FGG;
        internal static SheetRowInfo[] SheetRowInfo_FBB;
        internal static SheetRowInfo[] SheetRowInfo_BBB;
        internal static SheetRowInfo[] SheetRowInfo_SBB;
        internal static SheetRowInfo[] SheetRowInfo_CCC;
        internal static SheetRowInfo[] SheetRowInfo_SCC;
        internal static SheetRowInfo[] SheetRowInfo_GGG;
        internal static SheetRowInfo[] SheetRowInfo_SGG;
        internal static SheetRowInfo[] SheetRowInfo_BRA;
        internal static SheetRowInfo[] SheetRowInfo_SLA;
        internal static SheetRowInfo[] SheetRowInfo_WWW;
        internal static SheetRowInfo[] SheetRowInfo_BWW;
        internal static SheetRowInfo[] SheetRowInfo_SSS;
        internal static SheetRowInfo[] SheetRowInfo_FF1;
        internal static SheetRowInfo[] SheetRowInfo_FF2;
        internal static SheetRowInfo[] SheetRowInfo_RCSS;
        internal static SheetRowInfo[] SheetRowInfo_HECOS;

        /// <summary>
        /// Null until allocated; every entry then defaults to false until set.
        /// </summary>
        public static bool[] CFT_Exist_SCC; // CFTがある柱符号を格納している


        //2020.9.30 追加 範囲ルール出力機能で dllファイルの階層情報の取得
        public static List<DrawRangestruct> DrawRangeListOld = new List<DrawRangestruct>();
        /// <summary>
        /// Old and New are separate list instances; CreateNewDrawRnageStruct takes its target list
        /// as a parameter, so the caller decides which one grows.
        /// </summary>
        public static List<DrawRangestruct> DrawRangeListNew = new List<DrawRangestruct>();
        /// <summary>
        /// Shared and created once; ids collected in one run remain until cleared.
        /// </summary>
        public static List<ElementId> CreatedElementIdList = new List<ElementId>();


        /// <summary>
        /// Both paths start null and must be set before use in path building; Path.Combine throws
        /// ArgumentNullException on a null argument.
        /// </summary>
        public static string dllFolderPath;
        public static string MyDocumentPath;

        #endregion


        /// <summary>
        /// The same value as double.MaxValue, written as a literal.
        /// </summary>
        public const double DblMax = 1.7976931348623157E+308;
        /// <summary>
        /// A second tolerance, a hundred times smaller than Gosa (0.001 / 0.00001 = 100); which one
        /// applies depends on the caller.
        /// </summary>
        public const double EPS = 1.0E-5;

        /// <summary>
        /// Holds the Revit ExternalCommandData in a static field, so the reference outlives the
        /// command call that supplied it until overwritten.
        /// </summary>
        public static Autodesk.Revit.UI.ExternalCommandData RevitCommandData;

        //2022.3.24 リレーションツール用Revitバージョン取得用
        public static string OSName;
        /// <summary>
        /// Null until assigned; ProgramVersion is likewise unset until filled.
        /// </summary>
        public static string ProgramName;
        public static VersionInfo ProgramVersion;

        #region  符号

        /// <summary>
        /// Compile-time label constant; callers compare or display it as is.
        /// </summary>
        public const string FG = "基礎";

        #endregion

        #region 符号リストのパラメータ

        /// <summary>
        /// The constant's text equals its identifier, so the name and the stored string match
        /// exactly.
        /// </summary>
        public const string ListParameter_図面タイトル = "図面タイトル";

        #endregion

        #region 梁リスト上の「図版なし」の文字列
        /// <summary>
        /// Starts false; being static, a true left by one run carries into the next unless reset.
        /// </summary>
        public static bool noListFlg = false;
        #endregion

        // 作成したビュー断面やドラフティングビューを保持する辞書型を定義する。
        public static Dictionary<ElementId, List<ElementId>> CreatedViewDraftingDictionary = new Dictionary<ElementId, List<ElementId>>();

        #region[配置関連]

        /// <summary>
        /// Both settings objects have no initializer and are null until assigned.
        /// </summary>
        public static PositionFrameSetting GridNameSetting;
        public static JointColumnSetting JointSetting;
        public static bool decFlag;
        /// <summary>
        /// Starts false; shared across all callers in the process.
        /// </summary>
        public static bool IsLooping = false;

        #endregion

        //2016.12.26 根巻ラジオボタンオブジェクト
        public const string KouzouNemaki = "構造根巻";
        /// <summary>
        /// The two labels are constants, so comparisons against UI text must match these exact
        /// strings.
        /// </summary>
        public const string HogoNemaki = "保護根巻";

        //DispSlabList文字列（「共通」設定画面で使用する文字列をすべてここで定義）
        public const string DispSlabString1 = "部材の配置による";
        /// <summary>
        /// The four display options share one prefix; any UI list built from them must use these
        /// exact strings to compare selections.
        /// </summary>
        public const string DispSlabString2 = "両側";
        public const string DispSlabString3 = "片側のみ（左）";
        public const string DispSlabString4 = "片側のみ（右）";


        //2020.11.20 天端高さ表示リストの表示項目
        public const string DispTopLevelString1 = "非表示";
        /// <summary>
        /// Three constant display-option labels that continue the same list; selections are matched
        /// by exact string.
        /// </summary>
        public const string DispTopLevelString2 = "レベルが異なる場合「○○～○○」";
        public const string DispTopLevelString3 = "レベルが異なる場合「※」";
        public const string DispTopLevelString4 = "全て「※」";

        #region[設定]

        /// <summary>
        /// Each category gets its own settings instance created at load, so changing one category's
        /// settings does not touch another's field.
        /// </summary>
        public static DrawSettingStructAutoDraw DrawSetting_AutoDraw = new DrawSettingStructAutoDraw();
        public static DrawSettingStructCommon DrawSetting_Common = new DrawSettingStructCommon();
        public static DrawSettingStruct DrawSetting_FGG = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_FBB = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_GGG = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_BBB = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_CCC = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_SGG = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_SBB = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_BRA = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_SCC = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_SLA = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_WWW = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_BWW = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_SSS = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_FF1 = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_FF2 = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_RCSS = new DrawSettingStruct();
        public static DrawSettingStruct DrawSetting_HECOS = new DrawSettingStruct();
        /// <summary>
        /// Both lists are created empty once and shared; entries from one run remain until cleared.
        /// </summary>
        public static List<ElementStyleStruct> LineStyles = new List<ElementStyleStruct>();        // [2025/03/10] list<>からelementstylestructに変更
        public static List<ElementStyleStruct> FillPatterns = new List<ElementStyleStruct>();      // [2025/03/10] list<>からelementstylestructに変更
        /// <summary>
        /// Internal buffer for detail settings, created once at load.
        /// </summary>
        internal static DetailSettingStruct DetailSetting_buff = new DetailSettingStruct();

        /// <summary>
        /// Each entry is a string array; the list itself gives no fixed length for those arrays, so
        /// readers must check Length before indexing.
        /// </summary>
        internal static List<string[]> DanmenUDInfos = new List<string[]>();
        #endregion

        /// <summary>
        /// 符号リストの項目を追加する
        /// 2016/11/02
        /// </summary>
        public static void CreateNewDrawRnageStruct(List<DrawRangestruct> DrawRangestructList, string name, string category, string sheetName)
        {
            // A fresh instance per call; Init fills it from the three arguments before the check
            // below reads fugo.
            DrawRangestruct drs = new DrawRangestruct();
            drs.Init(name, category, sheetName);
            // Only entries whose fugo is not the empty string reach the caller's list; the others
            // are discarded and the call adds nothing.
            if (drs.fugo != "")
            {
                DrawRangestructList.Add(drs);
            }
        }

        /// <summary>
        /// エラー情報を追加する
        /// </summary>
        internal static void AddError(string name, string Discription, REXErrorLevel eLevel)
        {
            // The three lists in logs are appended together, so index i in errorName, message and
            // errorLevel always describes the same error; appending to only one would misalign
            // every later entry.
            if (ComandMode == CommandType.Normal || ComandMode == CommandType.LayoutDraw)
            {
                logs.errorName.Add(name);
                logs.message.Add(Discription);
                logs.errorLevel.Add(eLevel);
            }
        }

        /// <summary>
        /// SBBのCSVデータを読み込む
        /// </summary>
        internal static void ReadSBBDataFromCSV(string FileName, ref List<KobaStruct_SBB> CSV)
        {
            // The using block closes the file even if parsing throws; a missing file makes the
            // constructor throw FileNotFoundException before anything else happens.
            using (StreamReader sr = new StreamReader(FileName))
            {
                // Clearing happens only after the file has opened, so if opening fails the
                // caller's list keeps its old contents.
                CSV.Clear();
                while (!sr.EndOfStream)
                {
                    string line = sr.ReadLine();
                    // Skips empty lines only; a line holding just spaces passes and is split like
                    // any other row.
                    if (line == null || line == "")
                    {
                        continue;
                    }

                    // A plain comma split with no quote handling: a field that contains a comma
                    // spreads into the following columns and shifts every later value.
                    string[] values = line.Split(',');
                    // Rows whose first cell is empty or equals the header label are skipped, so a
                    // header row may appear anywhere in the file, even more than once.
                    if (values[0] == string.Empty || values[0] == "符号")
                    {
                        continue;
                    }

                    // Each row gets a new record, and Init runs before filling so any column
                    // missing from a short row keeps the value Init gave it.
                    KobaStruct_SBB sbb = new KobaStruct_SBB();
                    sbb.Init();
                    // Columns map by position: for "G1,H-300,PL9", index 0 sets Fugo, 1 sets Buzai
                    // and 2 sets GPL, and the rest keep their Init values; indexes above 10 match
                    // no case and are ignored.
                    for (int i = 0; i < values.GetLength(0); i++)
                    {
                        if (values[i] == null)
                        {
                            continue;
                        }

                        switch (i)
                        {
                            case 0:
                                sbb.Fugo = values[i];
                                break;
                            case 1:
                                sbb.Buzai = values[i];
                                break;
                            case 2:
                                sbb.GPL = values[i];
                                break;
                            case 3:
                                sbb.PWJPLs = values[i];
                                break;
                            case 4:
                                sbb.HTB = values[i];
                                break;
                            case 5:
                                sbb.FJPL = values[i];
                                break;
                            case 6:
                                sbb.FJPLs = values[i];
                                break;
                            case 7:
                                sbb.FHTB = values[i];
                                break;
                            case 8:
                                sbb.WJPLs = values[i];
                                break;
                            case 9:
                                sbb.WHTB = values[i];
                                break;
                            case 10:
                                sbb.Bikou = values[i];
                                break;
                        }
                    }
                    // Rows are appended in file order and none are merged, so two rows with the
                    // same Fugo both end up in the list.
                    CSV.Add(sbb);
                }
            }
        }

        #region 共通の構造体定義
        #region 共通設定(基礎共通[基礎と杭], 柱, 梁, 壁, スラブ,杭)
        /// <summary>
        /// Shared family settings created once at load; later assignments to their contents are
        /// seen by every user of these fields.
        /// </summary>
        public static FamilySettingStruct_Common FamilySetting_Common = new FamilySettingStruct_Common();
        //柱共通（通常柱, SRC柱）
        public static FamilySettingStruct_Common_Col FamilySetting_Common_Col = new FamilySettingStruct_Common_Col();

        //柱生成専用（通常柱）
        public static FamilySettingStruct_Col FamilySetting_Col_RC_Square = new FamilySettingStruct_Col();
        /// <summary>
        /// One settings instance per column shape, each created separately at load, so changing one
        /// shape's settings leaves the others unchanged.
        /// </summary>
        public static FamilySettingStruct_Col FamilySetting_Col_RC_Sylinder = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_Hy = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_Hz = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_BX = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_P = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_BXS = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_PS = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_HH = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_HT1 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_HT2 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_HT3 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_HT4 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_HT5 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_HT6 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_T1H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_T2H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_T3H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_T4H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_T5H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_S_T6H = new FamilySettingStruct_Col();

        //柱生成専用（SRC柱）
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_Hy = new FamilySettingStruct_Col();
        /// <summary>
        /// The SRC column settings repeat the shape list above for both the square and the cylinder
        /// variant, each with its own instance.
        /// </summary>
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_Hz = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_BX = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_P = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_HH = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_HT1 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_HT2 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_HT3 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_HT4 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_HT5 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_HT6 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_T1H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_T2H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_T3H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_T4H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_T5H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Square_T6H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_Hy = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_Hz = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_BX = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_P = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_HH = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_HT1 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_HT2 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_HT3 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_HT4 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_HT5 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_HT6 = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_T1H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_T2H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_T3H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_T4H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_T5H = new FamilySettingStruct_Col();
        public static FamilySettingStruct_Col FamilySetting_Col_SRC_Sylinder_T6H = new FamilySettingStruct_Col();

        //梁共通
        public static FamilySettingStruct_Common_Gir FamilySetting_Common_Gir = new FamilySettingStruct_Common_Gir();

        //基礎梁
        public static FamilySettingStruct_Gir FamilySetting_Gir_RC = new FamilySettingStruct_Gir();
        /// <summary>
        /// Each girder variant, including the cantilever ones, has its own instance created at
        /// load.
        /// </summary>
        public static FamilySettingStruct_Gir FamilySetting_Gir_RC_Hunch = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_RC_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_SRC_H = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_SRC_H_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_H = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_H_Hunch = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_BX = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_P = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_T = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_L = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_FB = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_C = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_H_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_BX_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_P_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_T_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_L_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_FB_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_S_C_Canti = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Gir_HECOS = new FamilySettingStruct_Gir();

        //鉄骨梁配置
        public static FamilySettingStruct_Gir FamilySetting_Bra_S_H = new FamilySettingStruct_Gir();
        /// <summary>
        /// Brace settings use the same girder settings type but separate instances from the girder
        /// fields above.
        /// </summary>
        public static FamilySettingStruct_Gir FamilySetting_Bra_S_C = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Bra_S_P = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Bra_S_T = new FamilySettingStruct_Gir();
        public static FamilySettingStruct_Gir FamilySetting_Bra_S_BX = new FamilySettingStruct_Gir();

        //スラブ共通
        public static FamilySettingStruct_Common_Sla FamilySetting_Common_Sla = new FamilySettingStruct_Common_Sla();

        //壁共通
        public static FamilySettingStruct_Common_Wal FamilySetting_Common_Wal = new FamilySettingStruct_Common_Wal();

        //共通杭
        public static FamilySettingStruct_Kiso FamilySetting_Kiso = new FamilySettingStruct_Kiso();


        #endregion //共通設定(基礎共通[基礎と杭], 柱, 梁, 壁, スラブ,杭)

        #region 配置に関わる構造体定義

        /// <summary>
        /// Its element type matches the list parameter of ReadSBBDataFromCSV; passing it by ref
        /// replaces its contents with the parsed rows.
        /// </summary>
        public static List<KobaStruct_SBB> CSV_SBB = new List<KobaStruct_SBB>();    //SBBのCSVデータリスト。

        /// <summary>
        /// Internal, created empty once; contents persist across runs until cleared.
        /// </summary>
        internal static List<CSVRebarClass> CSVRebar = new List<CSVRebarClass>();   //SBB用筋かい配置で用いる筋かいのCSV情報を保持する。
        #endregion //配置に関わる構造体定義
        #endregion //共通の構造体定義

        #region 符号一覧表
        /// <summary>
        /// A starting row index kept in shared state, starting at 2, so code that advances it
        /// changes the value for every later reader.
        /// </summary>
        internal static int startR = 2;
        #endregion

        #region [レイアウトで使用する変数(レイアウトフラグ)]
        /// <summary>
        /// All layout flags start false and are shared, so a flag set in one run stays set until
        /// code clears it.
        /// </summary>
        internal static bool LayoutModeS = false;
        internal static bool LayoutModeF = false;
        internal static bool LayoutModeMoji1 = false;
        internal static bool LayoutModeMoji2 = false;
        internal static bool LayoutModeMoji3 = false;
        internal static bool LayoutModeMoji4 = false;

        #endregion

        #region [レイアウトで使用する変数(詳細設定関連)]

        /// <summary>
        /// Starts at zero and is shared by all detail-setting code in the process.
        /// </summary>
        internal static int DetailSettingColumnCount = 0;//詳細設定の列数
        #endregion

        #region 断面一覧表
        /// <summary>
        /// Directory and file name are stored separately and both start null; a full path needs
        /// both to be set.
        /// </summary>
        internal static string LayoutFileDir;//断面一覧表ファイルのディレクトリ
        internal static string LayoutFileName;//断面一覧表ファイル名
        /// <summary>
        /// Both drawing-area values start at 0.0 until computed, so a reader that uses them before
        /// that gets a zero-sized area.
        /// </summary>
        internal static double DrawAreaTATE2 = 0.0;
        internal static double DrawAreaYOKO2 = 0.0;
        #endregion

    }
}
