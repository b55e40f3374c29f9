/*
 * Declares the data holders nested in the partial class Common: two setting structs that keep one
 * List<string> per parameter, small rebar structs, a struct of Revit XYZ points, and one large
 * column parameter class. None of these types computes anything. Each one only stores values and
 * offers Init to put its fields into a known starting state. The structs are value types, and
 * their default fields are null lists or null strings, so Init must run on the stored variable or
 * field before use. The column type is the only class and adds Clone, a shallow MemberwiseClone
 * copy.
 */
using System.Collections.Generic;
using Autodesk.Revit.DB;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// Keeps wall settings as one List&lt;string&gt; per named parameter. Nothing in the struct
        /// ties the lists' lengths or indexes to each other. On a default instance every list is
        /// null, so calling Add on any of them throws NullReferenceException until Init runs.
        /// Copying the struct after Init copies only the list references, so both copies add to the
        /// same lists.
        /// </summary>
        public struct FamilySettingStruct_Common_Wal
        {
            /// <summary>
            /// Assigns a new empty list to every list field declared below, in declaration order.
            /// Calling it again on a filled instance discards the contents: the fields point to
            /// fresh lists, while any earlier copy of the struct still refers to the old ones. Init
            /// mutates the struct itself, so calling it on a copy leaves the stored value with null
            /// lists. Such a copy is, for example, an element read through a List indexer or
            /// returned by a property getter.
            /// </summary>
            public void Init()
            {
                VerticalReinforcementStrings = new List<string>();
                HorizontalReinforcementStrings = new List<string>();
                SmallOpeningReinforcementStrings = new List<string>();
                LargeOpeningReinforcementStrings = new List<string>();
                OuterVerticalReinforcementStrings = new List<string>();
                OuterHorizontalReinforcementStrings = new List<string>();
                InnerVerticalReinforcementStrings = new List<string>();
                InnerHorizontalReinforcementStrings = new List<string>();
                // Every entry is text, including fields whose names end in D1, D2, Pitch or Num.
                // Any numeric use needs parsing, for example int.Parse turning a HokyoA_TateNum
                // entry "4" into 4.
                ConkKind = new List<string>();
                HaiType = new List<string>();
                Depth = new List<string>();
                OWFlg = new List<string>();
                TateD1 = new List<string>();
                TateD2 = new List<string>();
                TatePitch = new List<string>();
                YokoD1 = new List<string>();
                YokoD2 = new List<string>();
                YokoPitch = new List<string>();
                HokyoA_TateNum = new List<string>();
                HokyoA_TateD = new List<string>();
                HokyoA_YokoNum = new List<string>();
                HokyoA_YokoD = new List<string>();
                HokyoA_NanameNum = new List<string>();
                HokyoA_NanameD = new List<string>();
                HokyoB_TateNum = new List<string>();
                HokyoB_TateD = new List<string>();
                HokyoB_YokoNum = new List<string>();
                HokyoB_YokoD = new List<string>();
                HokyoB_NanameNum = new List<string>();
                HokyoB_NanameD = new List<string>();
                // Each O_ field has an I_ field with the same suffix, 18 per side. When adding a
                // field to either side, add both its Init line here and its declaration below, or
                // that list stays null after Init.
                O_Tate_T_D1 = new List<string>();
                O_Tate_T_D2 = new List<string>();
                O_Tate_T_Pitch = new List<string>();
                O_Tate_C_D1 = new List<string>();
                O_Tate_C_D2 = new List<string>();
                O_Tate_C_Pitch = new List<string>();
                O_Tate_B_D1 = new List<string>();
                O_Tate_B_D2 = new List<string>();
                O_Tate_B_Pitch = new List<string>();
                O_Yoko_O_D1 = new List<string>();
                O_Yoko_O_D2 = new List<string>();
                O_Yoko_O_Pitch = new List<string>();
                O_Yoko_O_D1_2 = new List<string>();
                O_Yoko_O_D2_2 = new List<string>();
                O_Yoko_O_Pitch_2 = new List<string>();
                O_Yoko_C_D1 = new List<string>();
                O_Yoko_C_D2 = new List<string>();
                O_Yoko_C_Pitch = new List<string>();
                I_Tate_T_D1 = new List<string>();
                I_Tate_T_D2 = new List<string>();
                I_Tate_T_Pitch = new List<string>();
                I_Tate_C_D1 = new List<string>();
                I_Tate_C_D2 = new List<string>();
                I_Tate_C_Pitch = new List<string>();
                I_Tate_B_D1 = new List<string>();
                I_Tate_B_D2 = new List<string>();
                I_Tate_B_Pitch = new List<string>();
                I_Yoko_O_D1 = new List<string>();
                I_Yoko_O_D2 = new List<string>();
                I_Yoko_O_Pitch = new List<string>();
                I_Yoko_O_D1_2 = new List<string>();
                I_Yoko_O_D2_2 = new List<string>();
                I_Yoko_O_Pitch_2 = new List<string>();
                I_Yoko_C_D1 = new List<string>();
                I_Yoko_C_D2 = new List<string>();
                I_Yoko_C_Pitch = new List<string>();
                TateHaiti = new List<string>();
            }

            /// <summary>
            /// Every field declared from here to TateHaiti has a matching allocation in Init. A
            /// field missing there would stay null on any instance that is set up only through
            /// Init.
            /// </summary>
            public List<string> VerticalReinforcementStrings;
            public List<string> HorizontalReinforcementStrings;
            public List<string> SmallOpeningReinforcementStrings;
            public List<string> LargeOpeningReinforcementStrings;
            public List<string> OuterVerticalReinforcementStrings;
            public List<string> OuterHorizontalReinforcementStrings;
            public List<string> InnerVerticalReinforcementStrings;
            public List<string> InnerHorizontalReinforcementStrings;
            public List<string> ConkKind;
            public List<string> HaiType;
            public List<string> Depth;
            public List<string> OWFlg;
            public List<string> TateD1;
            public List<string> TateD2;
            public List<string> TatePitch;
            public List<string> YokoD1;
            public List<string> YokoD2;
            public List<string> YokoPitch;
            public List<string> HokyoA_TateNum;
            public List<string> HokyoA_TateD;
            public List<string> HokyoA_YokoNum;
            public List<string> HokyoA_YokoD;
            public List<string> HokyoA_NanameNum;
            public List<string> HokyoA_NanameD;
            public List<string> HokyoB_TateNum;
            public List<string> HokyoB_TateD;
            public List<string> HokyoB_YokoNum;
            public List<string> HokyoB_YokoD;
            public List<string> HokyoB_NanameNum;
            public List<string> HokyoB_NanameD;
            public List<string> O_Tate_T_D1;
            public List<string> O_Tate_T_D2;
            public List<string> O_Tate_T_Pitch;
            public List<string> O_Tate_C_D1;
            public List<string> O_Tate_C_D2;
            public List<string> O_Tate_C_Pitch;
            public List<string> O_Tate_B_D1;
            public List<string> O_Tate_B_D2;
            public List<string> O_Tate_B_Pitch;
            public List<string> O_Yoko_O_D1;
            public List<string> O_Yoko_O_D2;
            public List<string> O_Yoko_O_Pitch;
            public List<string> O_Yoko_O_D1_2;
            public List<string> O_Yoko_O_D2_2;
            public List<string> O_Yoko_O_Pitch_2;
            public List<string> O_Yoko_C_D1;
            public List<string> O_Yoko_C_D2;
            public List<string> O_Yoko_C_Pitch;
            public List<string> I_Tate_T_D1;
            public List<string> I_Tate_T_D2;
            public List<string> I_Tate_T_Pitch;
            public List<string> I_Tate_C_D1;
            public List<string> I_Tate_C_D2;
            public List<string> I_Tate_C_Pitch;
            public List<string> I_Tate_B_D1;
            public List<string> I_Tate_B_D2;
            public List<string> I_Tate_B_Pitch;
            public List<string> I_Yoko_O_D1;
            public List<string> I_Yoko_O_D2;
            public List<string> I_Yoko_O_Pitch;
            public List<string> I_Yoko_O_D1_2;
            public List<string> I_Yoko_O_D2_2;
            public List<string> I_Yoko_O_Pitch_2;
            public List<string> I_Yoko_C_D1;
            public List<string> I_Yoko_C_D2;
            public List<string> I_Yoko_C_Pitch;
            public List<string> TateHaiti;
        }

        /// <summary>
        /// Groups a height, three drawing-area values, a count and two lists of Revit XYZ points.
        /// The struct derives nothing. Whoever fills it sets DrawAreaHeight, RebarCount and the
        /// list contents separately, so the struct itself does not link RebarCount to either list's
        /// Count.
        /// </summary>
        public struct WebReinforcementStruct
        {
            /// <summary>
            /// Only the two point lists are allocated. Height, the DrawArea values and RebarCount
            /// keep whatever they held, which is zero on a default instance. Reinitialising a used
            /// struct therefore clears the positions but not the numbers.
            /// </summary>
            public void Init()
            {
                PositionRight = new List<XYZ>();
                PositionLeft = new List<XYZ>();
            }
            public double Height;
            public double DrawAreaTop;
            public double DrawAreaBottom;
            /// <summary>
            /// Stored, not computed. For a band from DrawAreaBottom 100 to DrawAreaTop 400, the
            /// caller writes 300 here itself, and changing Top or Bottom later does not update this
            /// value.
            /// </summary>
            public double DrawAreaHeight;
            public int RebarCount;
            /// <summary>
            /// Each list grows on its own, so PositionRight and PositionLeft may hold different
            /// numbers of points. Code that pairs them by index has to check both counts.
            /// </summary>
            public List<XYZ> PositionRight;
            public List<XYZ> PositionLeft;
        };

        /// <summary>
        /// Keeps foundation settings as one List&lt;string&gt; per parameter, like the wall
        /// settings struct. Every value is held as text, so numeric fields such as BX, BY or
        /// KuiPitch need parsing before arithmetic. The lists are null on a default instance, and
        /// copies made after Init share the same list objects.
        /// </summary>
        public struct FamilySettingStruct_Kiso
        {
            /// <summary>
            /// Allocates a new empty list for each field. The assignments do not follow declaration
            /// order: D1 and D2 come before B_t and D_t here. To check that a field is covered,
            /// search by name rather than comparing positions. As with the wall struct, call it on
            /// the stored variable, and a second call replaces filled lists with empty ones.
            /// </summary>
            public void Init()
            {
                FamilyName = new List<string>();
                KuiType = new List<string>();
                KuiAki = new List<string>();
                KuiPitch = new List<string>();
                KuiKEI = new List<string>();
                KuiEmbedLength= new List<string>();
                BX = new List<string>();
                BY = new List<string>();
                D = new List<string>();
                D1 = new List<string>();
                D2 = new List<string>();
                B_t = new List<string>();
                D_t = new List<string>();
                BcutA = new List<string>();
                BcutB = new List<string>();
                BcutC = new List<string>();
                BcutX = new List<string>();
                BcutX_2 = new List<string>();
                BcutY = new List<string>();
                KuiPitchX = new List<string>();
                KuiPitchY = new List<string>();
                // UX, UY, UN, DX, DY and DN each come as a KEI, NUM and KIND triple. A new triple
                // needs three Init lines and three declarations to stay non-null.
                UX_KEI = new List<string>();
                UX_NUM = new List<string>();
                UX_KIND = new List<string>();
                UY_KEI = new List<string>();
                UY_NUM = new List<string>();
                UY_KIND = new List<string>();
                UN_KEI = new List<string>();
                UN_NUM = new List<string>();
                UN_KIND = new List<string>();
                DX_KEI = new List<string>();
                DX_NUM = new List<string>();
                DX_KIND = new List<string>();
                DY_KEI = new List<string>();
                DY_NUM = new List<string>();
                DY_KIND = new List<string>();
                DN_KEI = new List<string>();
                DN_NUM = new List<string>();
                DN_KIND = new List<string>();
                // The H1_ and H2_ groups share the same ten suffixes, from flag to HOOP_KIND. A
                // field added to one group needs both an allocation here and a declaration below.
                H1_flag = new List<string>();
                H1_X_KEI = new List<string>();
                H1_X_NUM = new List<string>();
                H1_X_KIND = new List<string>();
                H1_Y_KEI = new List<string>();
                H1_Y_NUM = new List<string>();
                H1_Y_KIND = new List<string>();
                H1_HOOP_KEI = new List<string>();
                H1_HOOP_DAN = new List<string>();
                H1_HOOP_KIND = new List<string>();
                H2_flag = new List<string>();
                H2_X_KEI = new List<string>();
                H2_X_NUM = new List<string>();
                H2_X_KIND = new List<string>();
                H2_Y_KEI = new List<string>();
                H2_Y_NUM = new List<string>();
                H2_Y_KIND = new List<string>();
                H2_HOOP_KEI = new List<string>();
                H2_HOOP_DAN = new List<string>();
                H2_HOOP_KIND = new List<string>();
                HOOP_KEI = new List<string>();
                HOOP_DAN = new List<string>();
                HOOP_Pitch = new List<string>();
                HOOP_KIND = new List<string>();
                TATE_flag = new List<string>();
                TATE_KEI = new List<string>();
                TATE_KIND = new List<string>();
                HIGE_NUM = new List<string>();
                Outer_KEI = new List<string>();
                Range_X_Rebar = new List<string>();
                Range_Y_Rebar = new List<string>();
                R_Pat = new List<string>();
            }

            /// <summary>
            /// Each field declared from here to R_Pat is allocated in Init. B_t, D_t, D1 and D2
            /// appear in a different order there than here.
            /// </summary>
            public List<string> FamilyName;
            public List<string> KuiType;
            public List<string> KuiAki;
            public List<string> KuiPitch;
            public List<string> KuiKEI;
            public List<string> KuiEmbedLength;
            public List<string> BX;
            public List<string> BY;
            public List<string> D;
            public List<string> B_t;
            public List<string> D_t;
            public List<string> D1;
            public List<string> D2;
            public List<string> BcutA;
            public List<string> BcutB;
            public List<string> BcutC;
            public List<string> BcutX;
            public List<string> BcutX_2;
            public List<string> BcutY;
            public List<string> KuiPitchX;
            public List<string> KuiPitchY;
            public List<string> UX_KEI;
            public List<string> UX_NUM;
            public List<string> UX_KIND;
            public List<string> UY_KEI;
            public List<string> UY_NUM;
            public List<string> UY_KIND;
            public List<string> UN_KEI;
            public List<string> UN_NUM;
            public List<string> UN_KIND;
            public List<string> DX_KEI;
            public List<string> DX_NUM;
            public List<string> DX_KIND;
            public List<string> DY_KEI;
            public List<string> DY_NUM;
            public List<string> DY_KIND;
            public List<string> DN_KEI;
            public List<string> DN_NUM;
            public List<string> DN_KIND;
            public List<string> H1_flag;
            public List<string> H1_X_KEI;
            public List<string> H1_X_NUM;
            public List<string> H1_X_KIND;
            public List<string> H1_Y_KEI;
            public List<string> H1_Y_NUM;
            public List<string> H1_Y_KIND;
            public List<string> H1_HOOP_KEI;
            public List<string> H1_HOOP_DAN;
            public List<string> H1_HOOP_KIND;
            public List<string> H2_flag;
            public List<string> H2_X_KEI;
            public List<string> H2_X_NUM;
            public List<string> H2_X_KIND;
            public List<string> H2_Y_KEI;
            public List<string> H2_Y_NUM;
            public List<string> H2_Y_KIND;
            public List<string> H2_HOOP_KEI;
            public List<string> H2_HOOP_DAN;
            public List<string> H2_HOOP_KIND;
            public List<string> HOOP_KEI;
            public List<string> HOOP_DAN;
            public List<string> HOOP_Pitch;
            public List<string> HOOP_KIND;
            public List<string> TATE_flag;
            public List<string> TATE_KEI;
            public List<string> TATE_KIND;
            public List<string> HIGE_NUM;
            public List<string> Outer_KEI;
            public List<string> Range_X_Rebar;
            public List<string> Range_Y_Rebar;
            public List<string> R_Pat;

        }

        /// <summary>
        /// Describes one rebar entry with text D, Initial and Type, plus a List&lt;int&gt; of
        /// counts. Count holds numbers rather than text, unlike the setting structs. A default
        /// instance has null strings and a null Count.
        /// </summary>
        public struct ReinforcementStruct
        {
            public string D;
            public string Initial;
            public List<int> Count;
            public string Type;
            /// <summary>
            /// Sets the strings to empty so that calls such as D.Length or D.StartsWith work
            /// instead of throwing. Count gets a new empty list, so Count.Count is 0 until entries
            /// are added. Re-calling it on a filled struct drops the previous list.
            /// </summary>
            public void Init()
            {
                D = "";
                Initial="";
                Count=new List<int>();
                Type = "";
            }
        }

        /// <summary>
        /// Holds text D and Initial, integer counts in two directions and a numeric Pitch.
        /// </summary>
        public struct HoopStirrupStruct
        {
            public string D;
            public string Initial;
            public int CountX;
            public int CountY;
            public double Pitch;
            /// <summary>
            /// Assigns all five fields, so it fully resets a used instance. On a fresh instance the
            /// only change from default is that D and Initial become empty strings instead of null.
            /// </summary>
            public void Init()
            {
                D = "";
                Initial="";
                CountX=0;
                CountY=0;
                Pitch = 0;
            }
        }

        /// <summary>
        /// Keeps D1, D2 and Pitch as doubles, while the wall settings struct keeps fields with the
        /// same suffixes (TateD1, TateD2, TatePitch) as strings. Copying values from one to the
        /// other needs parsing, for example the text "200" becoming 200.0.
        /// </summary>
        public struct Reinforcement_Wall_Floor_Struct
        {
            public double D1;
            public double D2;
            public double Pitch;
            public string Type;
            /// <summary>
            /// Resets all four fields. The only difference from a default instance is that Type
            /// becomes "" rather than null.
            /// </summary>
            public void Init()
            {
                D1 = 0;
                D2 = 0;
                Pitch = 0;
                Type = "";
            }
        }

        /// <summary>
        /// Although named like a struct, this is a class. Assigning an instance to another variable
        /// or storing it in a list shares one object, so a change through either reference is seen
        /// by both. Clone gives a separate object. An instance from the implicit parameterless
        /// constructor has null strings, zero numbers, false flags and a null JointLevelList until
        /// Init runs.
        /// </summary>
        public class FamilyParamerterStruct_Col
        {
            public string FamilyName;
            public string Fugo;
            public string kai1;
            public string kai2;
            public string Fc;
            public double Ky;
            public double Ry;
            public double Kz;
            public double Rz;
            public string ConcKindCFT;      //内面処理（CFTのみ）
            public string HaikinTypey;    //配筋タイプ1（Y方向柱頭柱脚補強筋）
            public string HaikinTypez;    //配筋タイプ2（Z方向柱頭柱脚補強筋）
            public bool YoseX;     //x方向継手基準位置
            public bool YoseY;     //y方向継手基準位置
            public int SubNumny;      //Y方向中子筋本数
            public int SubNumnz;      //z方向中子筋本数
            public double SubKeiny;    //Y方向中子筋径
            public double SubKeinz;    //z方向中子筋径
            public double TDy;     //鉄筋かぶり（Y方向柱頭）
            public double TDz;     //鉄筋かぶり（Z方向柱頭） 
            public double TYA;     //ダイアフラム（Y方向柱頭）
            public double TYB;
            public double TYt1;
            public double TYt2;
            public string TYShape;
            public double TZA;    //ダイアフラム（Z方向柱頭）
            public double TZB;
            public double TZt1;
            public double TZt2;
            public string TZShape;
            public string TSKind;       //鉄筋種類（柱頭非角）
            public string TMainKei_F;   //主筋径_小口方向
            public string TMainKei_H;   //主筋径_大口方向
            /// <summary>
            /// These counts are independent ints. Nothing in the class derives TMainNum_F or
            /// TMainNum_H from the F1, F2, H1 and H2 counts, so a caller that changes one keeps the
            /// others in step itself.
            /// </summary>
            public int TMainnyNum_F1;     //主筋本数_Y方向、2辺組合せの4ブロック外側本数
            public int TMainnyNum_H1;
            public int TMainnyNum_F2;     //主筋本数_Y方向、2辺組合せの4ブロック内側本数
            public int TMainnyNum_H2;
            public int TMainnzNum_F1;     //主筋本数_Z方向、2辺組合せの4ブロック外側本数
            public int TMainnzNum_H1;
            public int TMainnzNum_F2;     //主筋本数_Z方向、2辺組合せの4ブロック内側本数
            public int TMainnzNum_H2;
            public int TMainNum_F;    //主筋本数_小口方向、FIG用
            public int TMainNum_H;    //主筋本数_大口方向、FIG用
            public string THoopKei;     //フープ径
            public int THoopnyNum;      //フープ本数ny
            public int THoopnzNum;      //フープ本数nz
            public double THoopPich;     //フープピッチ
            public string THoopKIGO;    //フープ_径記号
            public string TMainStr;
            public string THoopStr;
            //ここからBOTTOM用
            public double BDy;
            public double BDz;
            public double BYA;
            public double BYB;
            public double BYt1;
            public double BYt2;
            public string BYShape;
            public double BZA;
            public double BZB;
            public double BZt1;
            public double BZt2;
            public string BZShape;
            public string BSKind;      //柱脚非角_鉄筋種類
            public string BMainKei_F;   //主筋径_小口方向
            public string BMainKei_H;   //主筋径_大口方向
            public int BMainnyNum_F1;     //主筋本数_Y方向、2辺組合せの4ブロック外側本数
            public int BMainnyNum_H1;
            public int BMainnyNum_F2;     //主筋本数_Y方向、2辺組合せの4ブロック内側本数
            public int BMainnyNum_H2;
            public int BMainnzNum_F1;     //主筋本数_Z方向、2辺組合せの4ブロック外側本数
            public int BMainnzNum_H1;
            public int BMainnzNum_F2;     //主筋本数_Z方向、2辺組合せの4ブロック内側本数
            public int BMainnzNum_H2;
            public int BMainNum_F;    //主筋本数_小口方向
            public int BMainNum_H;    //主筋本数_大口方向
            public string BHoopKei;     //フープ径
            public int BHoopnyNum;      //フープ本数ny
            public int BHoopnzNum;      //フープ本数nz
            public double BHoopPich;     //フープピッチ
            public string BHoopKIGO;    //フープ_径記号
            public string BMainStr;
            public string BHoopStr;
            //ここから共通
            public string MainRebarKind_2nd;    //主筋_種類2
            public string MainRebarKind;    //主筋_種類1
            public string BMainRebarKind_2nd;    //B主筋_種類2
            public string BMainRebarKind;    //B主筋_種類
            public string TMainRebarKind_2nd;    //T主筋_種類2
            public string TMainRebarKind;    //T主筋_種類
            public string HoopRebarKind;
            /// <summary>
            /// Unlike the other strings in this block, SteelShape is not assigned in Init. It stays
            /// null on a new instance and keeps its old value on a reused one.
            /// </summary>
            public string SteelShape;

            //ここからパネル
            public string TPanelHoopKei;    //上ブロックパネル  フープ径
            public int TPanelHoopXNum;      //上ブロックパネル  フープ本数X方向
            public int TPanelHoopYNum;      //上ブロックパネル  フープ本数Y方向
            public double TPanelHoopPitch;     //上ブロックパネル  フープピッチ
            public string TPanelHoopKind;   //上ブロックパネル  フープ鉄筋種類
            /// <summary>
            /// TPanelStr and BPanelStr are not touched by Init, while the other panel fields are.
            /// On a new instance these two stay null, and string methods called on them throw until
            /// something assigns them.
            /// </summary>
            public string TPanelStr;        //文字列
            public string BPanelHoopKei;    //下ブロックパネル  フープ径
            public int BPanelHoopXNum;      //下ブロックパネル  フープ本数X方向
            public int BPanelHoopYNum;      //下ブロックパネル  フープ本数Y方向
            public double BPanelHoopPitch;     //下ブロックパネル  フープピッチ
            public string BPanelHoopKind;   //下ブロックパネル  フープ鉄筋種類
            public string BPanelStr;        //文字列

            //軸筋
            public string AxialKei;          //軸筋径
            public int AxialNum;            //本数
            public string AxialKind;        //鉄筋種類　
            //軸筋詳細
            public string AxialKei_Top_X;         //軸筋径(天端上部X)
            /// <summary>
            /// Init resets only AxialKei, AxialNum and AxialKind. None of the sixteen Top/Bottom
            /// detail fields is assigned there. On a new object their strings are null and their
            /// numbers 0, and on a reused object they keep earlier values.
            /// </summary>
            public int AxialNum_Top_X;           //本数(天端上部X)
            public string AxialKind_Top_X;        //鉄筋種類(天端上部X)
            public double AxialPos_Top_X;         //中心位置(天端上部X)
            public string AxialKei_Top_Y;         //軸筋径(天端上部Y)
            public int AxialNum_Top_Y;           //本数(天端上部Y)
            public string AxialKind_Top_Y;        //鉄筋種類(天端上部Y)
            public double AxialPos_Top_Y;         //中心位置(天端上部Y)
            public string AxialKei_Bottom_X;         //軸筋径(下端下部X)
            public int AxialNum_Bottom_X;           //本数(下端下部X)
            public string AxialKind_Bottom_X;           //鉄筋種類(下端下部X)
            public double AxialPos_Bottom_X;         //中心位置(下端下部X)
            public string AxialKei_Bottom_Y;         //軸筋径(下端下部Y)
            public int AxialNum_Bottom_Y;           //本数(下端下部Y)
            public string AxialKind_Bottom_Y;           //鉄筋種類(下端下部Y)
            public double AxialPos_Bottom_Y;         //中心位置(下端下部Y)

            public string BPLName;          //鉄骨ベースPL
            public string ABoltName;          //鉄骨基礎アンカーボルト
            public string BottomBikou;      //柱脚備考
            /// <summary>
            /// Internal, so only code in the same assembly can reach it. It is the only collection
            /// in the class. Clone copies the reference rather than the list, so a clone and its
            /// source read and add to the same List&lt;double&gt; until one of them is given a new
            /// list.
            /// </summary>
            internal List<double> JointLevelList;

            //ベースPL
            public double BPL_B;
            /// <summary>
            /// BPL_B, BPL_D and BPL_H are not reset by Init and start at 0 on a new instance.
            /// </summary>
            public double BPL_D;
            public double BPL_H;

            /// <summary>
            /// Not reset by Init. It is false on a new instance and keeps its previous value on a
            /// reused one.
            /// </summary>
            public bool HasHookTop;

            /// <summary>
            /// L2_Keisu and the four TopHoop fields are not assigned in Init. They are 0 or null on
            /// a new instance and keep previous values on a reused one.
            /// </summary>
            public int L2_Keisu;             //L2用　フープの係数
            public string TopHoopStr;         //L2用　フープ文字列
            public string TopHoopKei;         //L2用　フープ径
            public int TopHoopNum;           //L2用　フープ本数
            public string TopHoopKind;        //L2用　フープ鉄筋種類

            //2020.07.22追加
            public double TugiteKeisu;  //継手長・末端フック換算長の係数
            public string HoopType;     //抲束形式
            public string THoopType;    //T抲束形式(BOX鉄骨柱脚独自)

            public string MatKind;       //鉄骨材質(和訳:その他)

            //添え柱(補強YEP)
            public double HusagiAthu;   //添え柱風力スカラ値
            public double HusagiAthuRCST;   //添え柱厚
            public double PAthuRCST;      //P厚
            public string HusagiMatRCSS;   //添え柱材質SS
            public string HusagiMatRCST;   //添え柱材質
            public string PMatRCST;        //P板材質
            public string TMatKind;       //鉄骨材質(T用)
            public string BMatKind;//鉄骨材質(Bの用)

            public string HojoTekkinKei;    //補強筋の径

            public string StructKind;   //構造体種別  RC RCCFT SRC

            public string pri;      //柱部材符号

            /// <summary>
            /// Plain doubles reset to 0.0 by Init. Nothing in the class derives them from other
            /// fields.
            /// </summary>
            public double Wx;
            public double Wy;
            public double Hx;
            public double Hy;

            /// <summary>
            /// Puts most fields into an empty state: strings to "", numbers to 0, YoseX and YoseY
            /// to false, and JointLevelList to a new list. It does not assign SteelShape,
            /// TPanelStr, BPanelStr, the Axial detail fields, BPL_B/BPL_D/BPL_H, HasHookTop,
            /// L2_Keisu, the TopHoop fields or TugiteKeisu. Calling Init on a reused object is
            /// therefore not a full reset, and on a new object those fields stay null, 0 or false.
            /// The order of the assignments does not matter, since none reads another field.
            /// </summary>
            public void Init()
            {
                FamilyName = "";
                Fugo = "";
                kai1 = "";
                kai2 = "";
                Fc = "";
                HaikinTypey = "";
                HaikinTypez = "";
                YoseX = false;
                YoseY = false;
                ConcKindCFT = "";
                Ky = 0.0;
                Ry = 0.0;
                Kz = 0.0;
                Rz = 0.0;
                SubNumny = 0;
                SubNumnz = 0;
                SubKeiny = 0.0;
                SubKeinz = 0.0;
                TDy = 0.0;
                TDz = 0.0;
                TYA = 0.0;
                TYB = 0.0;
                TYt1 = 0.0;
                TYt2 = 0.0;
                TYShape = "";
                TZA = 0.0;
                TZB = 0.0;
                TZt1 = 0.0;
                TZt2 = 0.0;
                TZShape = "";
                TSKind = "";
                TMainKei_F = "";
                TMainKei_H = "";
                TMainnyNum_F1 = 0;
                TMainnyNum_H1 = 0;
                TMainnyNum_F2 = 0;
                TMainnyNum_H2 = 0;
                TMainnzNum_F1 = 0;
                TMainnzNum_H1 = 0;
                TMainnzNum_F2 = 0;
                TMainnzNum_H2 = 0;
                TMainNum_F = 0;
                TMainNum_H = 0;
                THoopKei = "";
                THoopnyNum = 0;
                THoopnzNum = 0;
                THoopPich = 0.0;
                THoopKIGO = "";
                TMainStr = "";
                THoopStr = "";
                BDy = 0.0;
                BDz = 0.0;
                BYA = 0.0;
                BYB = 0.0;
                BYt1 = 0.0;
                BYt2 = 0.0;
                BYShape = "";
                BZA = 0.0;
                BZB = 0.0;
                BZt1 = 0.0;
                BZt2 = 0.0;
                BZShape = "";
                BSKind = "";
                BMainKei_F = "";
                BMainKei_H = "";
                BMainnyNum_F1 = 0;
                BMainnyNum_H1 = 0;
                BMainnyNum_F2 = 0;
                BMainnyNum_H2 = 0;
                BMainnzNum_F1 = 0;
                BMainnzNum_H1 = 0;
                BMainnzNum_F2 = 0;
                BMainnzNum_H2 = 0;
                BMainNum_F = 0;
                BMainNum_H = 0;
                BHoopKei = "";
                BHoopnyNum = 0;
                BHoopnzNum = 0;
                BHoopPich = 0.0;
                BHoopKIGO = "";
                BMainStr = "";
                BHoopStr = "";
                HoopType = "";
                THoopType = "";
                MatKind = "";
                MainRebarKind_2nd = "";
                MainRebarKind = "";
                BMainRebarKind_2nd = "";
                BMainRebarKind = "";
                TMainRebarKind_2nd = "";
                TMainRebarKind = "";
                HoopRebarKind = "";

                TPanelHoopKei = "";
                TPanelHoopXNum = 0;
                TPanelHoopYNum = 0;
                TPanelHoopPitch = 0.0;
                TPanelHoopKind = "";
                BPanelHoopKei = "";
                BPanelHoopXNum = 0;
                BPanelHoopYNum = 0;
                BPanelHoopPitch = 0.0;
                BPanelHoopKind = "";

                BPLName = "";
                ABoltName = "";
                BottomBikou = "";

                // A fresh list each time. A Clone taken before this call keeps the old list, so
                // after Init the two objects no longer share joint levels.
                JointLevelList = new List<double>();

                AxialKei = "";
                AxialNum = 0;
                AxialKind = "";

                HusagiAthu = 0.0;
                HusagiAthuRCST = 0.0;
                PAthuRCST = 0.0;
                HusagiMatRCSS = "";
                HusagiMatRCST = "";
                PMatRCST = "";
                TMatKind = "";
                BMatKind = "";
                HojoTekkinKei = "";

                StructKind = "";

                pri = "";

                Wx = 0.0;
                Wy = 0.0;
                Hx = 0.0;
                Hy = 0.0;

            }
            /// <summary>
            /// Returns a shallow copy made by MemberwiseClone. Value fields are copied, and string
            /// fields copy their references; strings are immutable, so reassigning one on the copy
            /// leaves the source alone. JointLevelList is copied only as a reference: after
            /// clone.JointLevelList.Add(3.5), source.JointLevelList also contains 3.5. Assigning
            /// the clone new List&lt;double&gt;(source.JointLevelList) separates them.
            /// </summary>
            public FamilyParamerterStruct_Col Clone()
            {
                // The cast is needed because MemberwiseClone returns object. The copy has the same
                // runtime type as this instance, so the cast succeeds.
                return (FamilyParamerterStruct_Col)MemberwiseClone();
            }
        }
    }
}
