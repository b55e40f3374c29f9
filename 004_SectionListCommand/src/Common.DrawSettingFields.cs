/*
 * Holds the drawing settings for a section list as one mutable partial struct of public fields,
 * with no behaviour of its own in this part. The fields fall into groups: scales and dimension
 * sides, on/off flags for each frame or column to draw, integer row heights (H_) and column widths
 * (W_), margins, drawing-area size and layout, cover and depth values, dimension toggles each
 * paired with a spacing value (Aki), and mortar sizes. Because it is a struct, assigning it to
 * another variable copies every field. A default instance holds 0, false and null, so any string
 * here is null, not empty, until it is set.
 */
using System;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;


namespace SectionListCommand
{
    public partial class Common
    {
        public partial struct DrawSettingStruct : ICloneable
        {
            //ファイル関係
            public string ListFile;

            /// <summary>
            /// Three separate integer scales. The struct puts no range on them, so an unset one is
            /// simply 0.
            /// </summary>
            public int Scale_Kai;
            public int Scale;
            public int Scale_Sugata;
            /// <summary>
            /// The four side flags are independent, so any mix of sides can be on, including none.
            /// </summary>
            public bool Dim_Up;
            public bool Dim_Down;
            public bool Dim_Left;
            public bool Dim_Right;
            public int SameFL;
            public string SameMark;
            public int NoData;


            //描かれるものの設定
            public bool DrawYose;
            public bool Koumoku;
            public bool FugoWaku;
            public bool IchiWaku;
            public bool DanmenWaku;
            /// <summary>
            /// Danmen2Waku is an int while the neighbouring ...Waku entries are bools, so it can
            /// carry more than an on/off state.
            /// </summary>
            public int Danmen2Waku;
            public bool BxDWaku;
            public bool SunpoWaku;
            public bool TekkotsuWaku;
            public bool MainWaku;
            public bool DepthWaku;

            public bool RebarWaku;
            public bool Hoop_StpWaku;
            public bool HojoWaku;
            public bool HokyoWaku;
            public bool RibWaku;
            public bool ABoltWaku;
            public bool HaraWaku;
            public bool BuzaiWaku;
            public bool BikouWaku;
            public bool JointType;
            public bool JointType3;

            public bool Panel;
            public bool Bottom;

            public bool BPL_T;
            public bool BPL_B;

            //納まり図
            public int SendanType;
            public bool MatTekkothu;

            //ストラクチャーリンク
            public string MAX_FugoNum;


            //最大の高さ・最大の幅
            public int H_Title;
            /// <summary>
            /// Row heights are plain ints with no unit or limit enforced here. H_Sunpo_Min sits
            /// beside H_Sunpo as a separate value.
            /// </summary>
            public int H_Fugo;
            public int H_Ichi;
            public int H_Danmen;
            public int H_Danmen2;
            public int H_Sunpo_Min;
            public int H_Tekkotsu;
            public int H_Row;
            public int H_ListKoumoku;
            public int H_Sunpo;
            public int H_Koumoku;
            public int H_Rebar;
            public int H_BxD;
            public int H_Rebar_Main;
            public int H_Rebar_Hoop_STP;
            public int H_Rebar_Hokyo;
            public int H_Rebar_Rib;
            public int H_Rebar_ABolt;
            public int H_Rebar_Hara;
            public int H_Bikou;
            public int H_Rebar_Hojo;
            public int H_JointType;
            public int H_Panel;
            public int H_Bottom;
            public int H_BPL_T;
            public int H_BPL_B;
            public int H_Other;

            /// <summary>
            /// Column widths follow the same pattern as the heights above: ints, unchecked.
            /// W_Joint1 and W_Joint2 are distinct from the W_Joint field declared further down.
            /// </summary>
            public int W_Title;
            public int W_Koumoku;
            public int W_Danmen;
            public int W_Fugo;
            public int W_Material;
            public int W_Sunpo;
            public int W_Bolt;
            public int W_Joint1;
            public int W_Joint2;
            public int W_PLA;
            public int W_Depth;
            public int W_Ichi;
            public int W_A;
            public int W_BxD;
            public int W_Rebar1;
            public int W_Rebar2;
            public int W_Buzai;
            public int W_Bikou;

            //余白
            public int Aki_Dim_UD;
            /// <summary>
            /// Pairs with Aki_Dim_UD above: one margin for up/down dimensions, one for left/right.
            /// </summary>
            public int Aki_Dim_LR;

            //腹筋
            public int CalcHara;
            public int HaraKei;

            public bool DrawArea;
            public int H_DrawArea; //図面枠高さ
            public int W_DrawArea; //図面枠幅
            /// <summary>
            /// The vertical and horizontal settings come in parallel pairs: a size mode, a layout
            /// count and a layout string for each direction.
            /// </summary>
            public int WakuSizeModeTATE_;   //縦Ａ３横Ａ３
            public int WakuSizeModeYOKO_;   //縦Ａ３横Ａ３
            public int LayOutNumTATE;
            public int LayOutNumYOKO;
            public string LayOutStringTATE;
            public string LayOutStringYOKO;

            public GirConcstruct girConc;
            /// <summary>
            /// Held as a string here, whereas Infostruct.TopLevel is a double.
            /// </summary>
            public string TopLevel;
            /// <summary>
            /// DrawBikou is an int, separate from the BikouWaku bool flag.
            /// </summary>
            public int DrawBikou;
            /// <summary>
            /// レイアウトの印字対象
            /// </summary>
            public int LayoutMode;

            public bool KisoFugo;
            public bool RitumenWaku;
            public bool HeimenWaku;
            public bool Hokyo1Waku;
            public bool Hokyo2Waku;
            /// <summary>
            /// The heights for the five flags just above, in the same order.
            /// </summary>
            public int H_KisoFugo;
            public int H_Ritumen;
            public int H_Heimen;
            public int H_Hokyo1;
            public int H_Hokyo2;
            public int KaburiTop;
            public int KaburiBtm;
            public int KaburiYoko;
            public int KaburiKui;
            /// <summary>
            /// SuteCon and Wariishi are flags whose depths are kept in SuteConDepth and
            /// WariishiDepth below.
            /// </summary>
            public bool SuteCon;
            public bool Wariishi;
            public int SuteConDepth;
            public int WariishiDepth;
            public int KuiLength;
            public int HigeKaburiTop;
            public int HigeKaburiBtm;

            /// <summary>
            /// Each Sunpo... bool switches a dimension on, and the int after it holds that
            /// dimension's Aki spacing. The SuteWari pair also carries SunpoRitumenFLDistance.
            /// </summary>
            public bool SunpoRitumenLevel;
            public int SunpoRitumenLevelAki;

            public bool SunpoRitumenTeichaku;
            public int SunpoRitumenTeichakuAki;

            public bool SunpoRitumenSuteWari;
            public int SunpoRitumenSuteWariAki;
            public int SunpoRitumenFLDistance;

            public bool SunpoRitumenHaikin;
            public int SunpoRitumenHaikinAki;

            public bool SunpoHeimenKuiSin;
            public int SunpoHeimenKuiSinAki;

            public bool SunpoHeimenHaikin;
            public int SunpoHeimenHaikinAki;

            public bool SunpoHeimenTeichaku;
            public int SunpoHeimenTeichakuAki;

            /// <summary>
            /// Unlike most flags here, HojoTethuWaku and HusagiWaku each have both a height and a
            /// width.
            /// </summary>
            public bool HojoTethuWaku;
            public int H_HojoTethu;
            public int W_HojoTethu;

            public bool HusagiWaku;
            public int H_Husagi;
            public int W_Husagi;
            public int AkiSun;

            public int Arrangement;

            public bool DrawTeichaku;
            /// <summary>
            /// The field has the same name as its type. C# resolves DrawLayoutMode.X here as either
            /// the field or the type, depending on X.
            /// </summary>
            public DrawLayoutMode DrawLayoutMode;

            public string DispSlabMode;
            public string DispTopLevel;
            public bool Koumoku2;

            /// <summary>
            /// Joint and A are flags, and W_Joint is a width separate from W_Joint1 and W_Joint2.
            /// </summary>
            public bool Joint;
            public bool A;
            public int W_Joint;

            public bool DrawBorder;

            /// <summary>
            /// TanbuKeijoTYPE, Lj and Stiffener each pair a bool with its own W_ width.
            /// </summary>
            public bool TanbuKeijoTYPE;
            public int W_TanbuKeijoTYPE;

            public bool Lj;
            public int W_Lj;

            public bool Stiffener;
            public int W_Stiffener;

            public bool Disp_JointZentai;
            public bool Disp_JointKobetu;
            public bool Disp_JointSunpo;
            public bool Disp_GirLevel;
            public bool DispHNemaki;
            public bool SugataSCCWaku;

            public bool BPL_T_TOPHOOPWaku;
            public bool BPL_T_BikouWaku;

            public bool BPL_B_TOPHOOPWaku;
            public bool BPL_B_TunagiWaku;
            public int BPL_B_TunagiHyouki;

            public bool SugataSCC;

            public bool KouzouNemaki_Section;
            public bool HogoNemaki_Section;
            /// <summary>
            /// The mortar sizes are doubles, while every other size in this struct is an int. The
            /// FFF_ variants are stored apart from them.
            /// </summary>
            public double H_Mortar;
            public double W_Mortar;

            public double FFF_H_Mortar;
            public double FFF_W_Mortar;

            public bool FFF_TOPHOOPString;

            public bool FFF_JoubuHasira;
            public bool FFF_KouzouNemaki;
            public bool FFF_HogoNemaki;
            public bool FFF_FoundationColumn;

            /// <summary>
            /// These _Rebar flags mirror the four FFF_ flags just above, one each.
            /// </summary>
            public bool FFF_KouzouNemaki_Rebar;
            public bool FFF_HogoNemaki_Rebar;
            public bool FFF_FoundationColumn_Rebar;
            public bool FFF_JoubuHasira_Rebar;
        }
    }
}
