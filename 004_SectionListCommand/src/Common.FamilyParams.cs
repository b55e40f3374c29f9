/*
 * Holds the parameter sets that describe each member kind, one mutable class per family, together
 * with a few small helpers used when drawing and checking rebar. Each parameter class follows the
 * same pattern: a caller creates it, calls Init to reset the fields that Init names to empty
 * strings, zeros or false, fills the fields, and uses Clone to take a separate copy before
 * changing one. RebarInitial is static helper logic. It finds which letter prefix occurs in a
 * rebar text and turns that prefix and the text length into offsets and widths that scale with a
 * text height. The remaining types are small holders: shared error lists in logs, one bracket
 * record, and a rebar position record with an exact equality test.
 */
using System;
using System.Collections.Generic;
using System.Numerics;
using Line = Autodesk.Revit.DB.Line;
using Polyline = System.Collections.Generic.IEnumerable<Autodesk.Revit.DB.XYZ>;
using Rectangle = Autodesk.Revit.DB.Rectangle;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// Girファミリで使われるパラメータを格納する構造体
        /// </summary>
        public class FamilyParamerterStruct_Gir
        {
            /// <summary>
            /// All fields are public and mutable. On a newly constructed object the strings are
            /// null and the numbers are zero until Init or a caller assigns them. The L, C and R
            /// prefixes used below keep one value per position, and the same suffix always means
            /// the same quantity across the three positions.
            /// </summary>
            public string FamilyName;   //ファミリ名
            public string Fugo;     //符号
            public string kai1, kai2;     //階１，階２
            public string Fc;   //Fc

            //***************
            // 断面情報タブの入力欄
            //***************
            public double R;    //RC比
            public double Kt;     //剛性
            public double A;       //A
            public double B;   //B
            /// <summary>
            /// Here the web and flange thickness share one declaration. The L, C and R groups below
            /// repeat the same A, B, t1, t2, Shape and SKind layout for each position.
            /// </summary>
            public double t1, t2;      //tw, tf

            public string Shape, SKind; // 材料形状, 断面区分

            //***************************
            //断面情報タブで鉄骨サイズを入れたときに自動的に入力されるもの
            //***************************
            public double LA;    //左A
            public double LB;    //左7
            public double Lt1, Lt2;     //左tw, tf

            public string LShape, LSKind;  //左材料形状， 左断面区分

            //中央側タブの入力欄
            public double CA;    //中央側A
            public double CB;    //中央側B
            public double Ct1, Ct2;     //中央側tw, tf
            public string CShape, CSKind; // 中央側材料形状, 断面区分

            //右側タブの入力欄
            public double RA;    //右側A
            public double RB;    //右側B
            public double Rt1, Rt2;     //右側tw, tf
            public string RShape, RSKind; // 右側材料形状, 断面区分

            //*********
            //断面情報の入力
            //*********
            public double D;    //せい
            public double b;    //巾
            public double LD;   //左側せい
            public double Lb;   //左側副
            /// <summary>
            /// Bar counts are ints and diameters are strings, so a diameter keeps the text as
            /// entered rather than a number. Init resets every count in these groups to 0 and every
            /// diameter to an empty string.
            /// </summary>
            public int LTMainNum_F, LTMainNum_H, LBMainNum_F, LBMainNum_H;  //左端のトップ、ボトムのFL筋本数、HG筋本数
            public string LTMainKei_F, LTMainKei_H; //左端のトップFG筋径、HC筋径
            /// <summary>
            /// The 1, 2 and 3 fields give one count per extra layer for the top bars. There are
            /// three layers times the _F and _H variants, so six ints for each of top and bottom at
            /// every position.
            /// </summary>
            public int LTMain1Num_F, LTMain2Num_F, LTMain3Num_F, LTMain1Num_H, LTMain2Num_H, LTMain3Num_H; //左端のトップHG増し段数、HG、HC増し
            public string LBMainKei_F, LBMainKei_H; //左端のボトムFG筋径、HC筋径
            public int LBMain1Num_F, LBMain2Num_F, LBMain3Num_F, LBMain1Num_H, LBMain2Num_H, LBMain3Num_H;   //左端のボトムHG増し段数、HG、HC増し

            //********************
            //断面情報タブのマルチサイズ補強鉄筋のせい方向が描けないので対応 2019.02.15 start
            //*******************
            public string LSTPKei;   //左端の主筋
            public int LSTPNum;     //左端STP筋
            public double LSTPPich;    //左端STP間隔
            public string LSTPKIGO;    //左端の主筋記号
            public string LTMainStr;   //左のトップ引き出し線文言
            public string LBMainStr;   //左のボトム引き出し線文言
            public string LSTPStr;   //左のサイド引き出し線文言

            public double CD;   //中央部せい
            public double Cb;   //中央部巾
            /// <summary>
            /// This centre group mirrors the left group field for field. Init resets it in the same
            /// order, so a field added to one group should be added to all three and to Init.
            /// </summary>
            public int CTMainNum_F, CTMainNum_H, CBMainNum_F, CBMainNum_H;  //中央部のトップ、ボトムのFL筋本数、HG筋本数
            public string CTMainKei_F, CTMainKei_H; //中央部のトップFG筋径、HC筋径
            public int CTMain1Num_F, CTMain2Num_F, CTMain3Num_F, CTMain1Num_H, CTMain2Num_H, CTMain3Num_H; //中央部のトップHG増し段数、HG、HC増し
            public string CBMainKei_F, CBMainKei_H; //中央部のボトムFG筋径、HC筋径
            public int CBMain1Num_F, CBMain2Num_F, CBMain3Num_F, CBMain1Num_H, CBMain2Num_H, CBMain3Num_H;   //中央部のボトムHG増し段数、HG、HC増し

            public string CSTPKei;   //中央端の主筋
            public int CSTPNum;     //中央部STPピッチ
            public double CSTPPich;    //中央部STP間隔
            public string CSTPKIGO;    //中央端の主筋記号
            public string CTMainStr;   //中央のトップ引き出し線文言
            public string CBMainStr;   //中央のボトム引き出し線文言
            public string CSTPStr;   //中央のサイド引き出し線文言

            public double RD;   //右端部せい
            public double Rb;   //右端部巾
            /// <summary>
            /// The right-end group is the third copy of the same layout, so each position carries 4
            /// main counts, 4 diameters and 12 layer counts.
            /// </summary>
            public int RTMainNum_F, RTMainNum_H, RBMainNum_F, RBMainNum_H;  //右端部のトップ、ボトムのFL筋本数、HG筋本数
            public string RTMainKei_F, RTMainKei_H; //右端部のトップFG筋径、HC筋径
            public int RTMain1Num_F, RTMain2Num_F, RTMain3Num_F, RTMain1Num_H, RTMain2Num_H, RTMain3Num_H; //右端部のトップHG増し段数、HG、HC増し
            public string RBMainKei_F, RBMainKei_H; //右端部のボトムFG筋径、HC筋径
            public int RBMain1Num_F, RBMain2Num_F, RBMain3Num_F, RBMain1Num_H, RBMain2Num_H, RBMain3Num_H;   //右端部のボトムHG増し段数、HG、HC増し

            public string RSTPKei;   //右端部の主筋
            public int RSTPNum;     //右端部STPピッチ
            public double RSTPPich;    //右端部STP間隔
            public string RSTPKIGO;    //右端部の主筋記号
            public string RTMainStr;   //右のトップ引き出し線文言
            public string RBMainStr;   //右のボトム引き出し線文言
            public string RSTPStr;   //右のサイド引き出し線文言
            //****************
            //断面情報タブのマルチサイズ補強鉄筋のせい方向が描けないので対応 2019.02.15 end
            //****************


            public int LHaraKei;    //左端部ハラ筋径
            public int LHaraNum;   //左端部ハラ筋本数
            public int CHaraKei;    //中央部ハラ筋径
            public int CHaraNum;   //中央部ハラ筋本数
            public int RHaraKei;    //右端部ハラ筋径
            public int RHaraNum;   //右端部ハラ筋本数

            public double Sy, Sz; //Offsetの値

            //*****************
            // 左中央右共通
            //*****************
            public string LStirrupType1, LStirrupType2; //左・トップキーの補強筋タイプ
            public string CStirrupType1, CStirrupType2; //中央・ボトムキーの補強筋タイプ
            public string RStirrupType1, RStirrupType2; //右

            //************
            //ジョイント種別
            //************
            public string JointName; //ジョイント種別
            public string MainRebarKind_2nd; //主筋（20mm以下）
            public string MainRebarKind;
            public string STPRebarKind;

            //***********************
            //鉄骨ハンチの設定
            //***********************
            public bool HasSlabBothSide;  //左右に床がある
            public bool HasSlabOneSide;   //片側だけに床がある


            //***************
            //端部条件の設定
            //***************
            public string EdgeType;    //端部条件
            public string JointFugo;   //継手符号
            public string ShigFugo;    //支圧板符号
            public string EdgeTypes;   //対象部材の端部条件(始点)
            public string JointFugos;  //対象部材の端部条件（始点_継手符号）
            public string EdgeTypee;   //対象部材の端部条件(終点)
            public string JointFugoe;  //対象部材の端部条件(終点_継手符号)
            public string ShigFugos;   //対象部材の支圧板符号（始点）
            public string ShigFugoe;   //対象部材の支圧板符号（終点）

            public double Ljs, Lje, hs;    //仕口長さ
            //**********
            //切り欠き
            //**********
            public double CutOffLength_Start_Top, CutOffLength_Start_Bottom, CutOffLength_End_Top, CutOffLength_End_Bottom; //切り欠きの長さ（始点・上フランジ側），（始点・下フランジ側），（終点・上フランジ側），（終点・下フランジ側）

            //*********
            //補剛材情報
            //*********
            public string StiffenerFugos; //補剛材符号（始点）
            public double StiffenerLsts;    //補剛材長さ（始点）
            public string StiffenerFugoe;   //補剛材符号（終点）
            public double StiffenerLste;    //補剛区材長さ（終点）

            /// <summary>
            /// ハンチ厚
            /// </summary>
            public double HusagiAthu;

            //***********
            //鉄骨設計者指示欄
            //***********
            public string TMatKindStr; //トップ材料情報
            public string BMatKindStr;  //ボトム材料情報
            public string HojoStr;  //補剛材情報
            public string StructKind;    //構造種別

            /// <summary>
            /// 備考
            /// </summary>
            public string Bikou;

            //**********
            //母材材質
            //**********
            public string MatKind_Web_S, MatKind_Flange_S, MatKind_Web_C, MatKind_Flange_C, MatKind_Web_E, MatKind_Flange_E; //母材材質ウェブ（始点）、フランジ（始点）、ウェブ（中央）、フランジ（中央）、ウェブ（終点）、フランジ（終点）

            //*************
            //柱梁関係
            //*************
            public string BuzaiKind_S;   //部材種別始点
            public int SHokyoGNum_S;    //補強筋組数始点
            public int SHokyoNum_S;    //補強筋数始点
            public string SHokyoKei_S;   //補強筋径始点
            public string SHokyoKind_S;  //補強筋材料始点

            public double RibAtu_S;  //リブ厚始点
            public string RibMKind_S;   //リブ材料種別始点

            public int ABoltNum_S;  //アンカーボルト本数始点
            public int ABoltKei_S;  //アンカーボルト径始点
            public string ABoltMKind_S;  //アンカーボルト材料種別始点

            public int TeityakuNumU_S;  //底鉄筋上始点
            public int TeityakuNumD_S;   //底鉄筋下始点
            public string SJointType_S;    //筋かいジョイント種別始点
            public string SJointMemo_S;   //筋かいジョイント補足説明始点

            public double RCDeLen_S;   //RC性埋め込み長さ始点

            public string BuzaiKind_E;   //部材種別終点
            public int SHokyoGNum_E;    //補強筋組数終点
            public int SHokyoNum_E;    //補強筋数終点
            public string SHokyoKei_E;   //補強筋径終点
            public string SHokyoKind_E;      //補強筋材料終点

            public double RibAtu_E;   //リブ厚終点
            public string RibMKind_E;   //リブ材料種別終点

            public int ABoltNum_E;   //アンカーボルト本数終点
            public int ABoltKei_E;  //アンカーボルト径終点
            public string ABoltMKind_E; //アンカーボルト材料種別終点

            public int TeityakuNumU_E;  //底鉄筋上終点
            public int TeityakuNumD_E;   //底鉄筋下終点
            public string SJointType_E; //筋かいジョイント種別終点
            public string SJointMemo_E; //筋かいジョイント補足説明終点

            public double RCDeLen_E; //RC性埋め込み長さ終点

            /// <summary>
            /// Init sets this to false, so haunch output stays off unless a caller turns it on
            /// after Init.
            /// </summary>
            public bool IsHaunch; //ハンチ出力切り替えチェック
            /*************
             *  2025.0 漢字材種対応
             *************/
            public string MatKind;


            //*****************
            //鉄骨断面情報描画用の情報
            //*****************
            public double Hssw, Bssw, twssw, tfssw, rssw;   //始点側
            public double Hesw, Besw, twesw, tfesw, resw;   //終点側
            public double LR, CR, RR;   //左、中央、右側のRC比

            public string LSteelShape, CSteelShape, RSteelShape;    //左、中央、右側の鉄骨形状

            //**********
            //切り欠き
            //**********
            /// <summary>
            /// 切り欠きの有無　を入力もしくは自動で求めさせる場合はtrue、手入力の場合はfalse
            /// </summary>
            public bool Cutoff;

            /// <summary>
            /// Assigns a fixed default to every field it names: strings become empty, numbers 0 and
            /// bools false. The exceptions are BuzaiKind_S and BuzaiKind_E, which become "RC". The
            /// Hara fields, Sy, Sz, the slab flags, the cut-off lengths, the stiffener fields, LR,
            /// CR, RR and the three steel shapes are not assigned here and keep their current
            /// values.
            /// </summary>
            public void Init()
            {
                FamilyName = "";
                Fugo = "";
                kai1 = ""; kai2 = "";
                Fc = "";
                R = 0;
                Kt = 0;
                A = 0;
                B = 0;
                t1 = 0; t2 = 0;
                Shape = ""; SKind = "";

                LA = 0;
                LB = 0;
                Lt1 = 0; Lt2 = 0;
                LShape = ""; LSKind = "";

                CA = 0;
                CB = 0;
                Ct1 = 0; Ct2 = 0;
                CShape = ""; CSKind = "";

                RA = 0;
                RB = 0;
                Rt1 = 0; Rt2 = 0;
                RShape = ""; RSKind = "";

                D = 0;
                b = 0;
                LD = 0;
                Lb = 0;
                LTMainNum_F = 0; LBMainNum_F = 0;
                LTMainKei_F = ""; LTMain1Num_F = 0; LTMain2Num_F = 0; LTMain3Num_F = 0;
                LBMainKei_F = ""; LBMain1Num_F = 0; LBMain2Num_F = 0; LBMain3Num_F = 0;
                LTMainNum_H = 0; LBMainNum_H = 0;
                LTMainKei_H = ""; LTMain1Num_H = 0; LTMain2Num_H = 0; LTMain3Num_H = 0;
                LBMainKei_H = ""; LBMain1Num_H = 0; LBMain2Num_H = 0; LBMain3Num_H = 0;

                LSTPKei = ""; LSTPNum = 0; LSTPPich = 0; LSTPKIGO = "";
                LTMainStr = ""; LBMainStr = ""; LSTPStr = "";

                CD = 0;
                Cb = 0;
                CTMainNum_F = 0; CBMainNum_F = 0;
                CTMainKei_F = ""; CTMain1Num_F = 0; CTMain2Num_F = 0; CTMain3Num_F = 0;
                CBMainKei_F = ""; CBMain1Num_F = 0; CBMain2Num_F = 0; CBMain3Num_F = 0;
                CTMainNum_H = 0; CBMainNum_H = 0;
                CTMainKei_H = ""; CTMain1Num_H = 0; CTMain2Num_H = 0; CTMain3Num_H = 0;
                CBMainKei_H = ""; CBMain1Num_H = 0; CBMain2Num_H = 0; CBMain3Num_H = 0;

                CSTPKei = ""; CSTPNum = 0; CSTPPich = 0; CSTPKIGO = "";
                CTMainStr = ""; CBMainStr = ""; CSTPStr = "";

                RD = 0;
                Rb = 0;
                RTMainNum_F = 0; RBMainNum_F = 0;
                RTMainKei_F = ""; RTMain1Num_F = 0; RTMain2Num_F = 0; RTMain3Num_F = 0;
                RBMainKei_F = ""; RBMain1Num_F = 0; RBMain2Num_F = 0; RBMain3Num_F = 0;
                RTMainNum_H = 0; RBMainNum_H = 0;
                RTMainKei_H = ""; RTMain1Num_H = 0; RTMain2Num_H = 0; RTMain3Num_H = 0;
                RBMainKei_H = ""; RBMain1Num_H = 0; RBMain2Num_H = 0; RBMain3Num_H = 0;

                RSTPKei = ""; RSTPNum = 0; RSTPPich = 0; RSTPKIGO = "";
                RTMainStr = ""; RBMainStr = ""; RSTPStr = "";

                LStirrupType1 = ""; LStirrupType2 = "";

                CStirrupType1 = ""; CStirrupType2 = "";

                RStirrupType1 = ""; RStirrupType2 = "";

                JointName = "";
                MainRebarKind_2nd = "";
                MainRebarKind = "";
                STPRebarKind = "";
                EdgeType = "";
                JointFugo = "";
                ShigFugo = "";
                EdgeTypes = "";
                JointFugos = "";
                ShigFugos = "";
                EdgeTypee = "";
                JointFugoe = "";
                ShigFugoe = "";

                Ljs = 0;
                Lje = 0;
                hs = 0;
                HusagiAthu = 0;
                TMatKindStr = "";
                BMatKindStr = "";
                HojoStr = "";
                StructKind = "";
                Bikou = "";

                // This is one of only two strings that Init does not leave empty. A check for an
                // empty member kind therefore does not see a reset object as empty; it sees "RC"
                // at both ends.
                BuzaiKind_S = "RC";   //デフォルト値を登録 2020.04.09
                SHokyoGNum_S = 0;
                SHokyoNum_S = 0;
                SHokyoKei_S = "";
                SHokyoKind_S = "";

                RibAtu_S = 0;
                RibMKind_S = "";

                ABoltNum_S = 0;
                ABoltKei_S = 0;
                ABoltMKind_S = "";

                TeityakuNumU_S = 0;
                TeityakuNumD_S = 0;
                SJointType_S = "";
                SJointMemo_S = "";

                RCDeLen_S = 0;

                BuzaiKind_E = "RC"; //デフォルト値を登録 2020.04.09
                SHokyoGNum_E = 0;
                SHokyoNum_E = 0;
                SHokyoKei_E = "";
                SHokyoKind_E = "";

                RibAtu_E = 0;
                RibMKind_E = "";

                ABoltNum_E = 0;
                ABoltKei_E = 0;
                ABoltMKind_E = "";

                TeityakuNumU_E = 0;
                TeityakuNumD_E = 0;
                SJointType_E = "";
                SJointMemo_E = "";

                RCDeLen_E = 0;

                Hssw = 0;
                Bssw = 0;
                twssw = 0;
                tfssw = 0;
                rssw = 0;
                Hesw = 0;
                Besw = 0;
                twesw = 0;
                tfesw = 0;
                resw = 0;

                MatKind_Web_S = "";
                MatKind_Web_C = "";
                MatKind_Web_E = "";
                MatKind_Flange_S = "";
                MatKind_Flange_C = "";
                MatKind_Flange_E = "";

                // After Init, Cutoff is false, which puts the object in the manual state described
                // on the field.
                Cutoff = false;

                IsHaunch = false;

                /*************
                 *  2025.0 漢字材種対応
                 *************/
                MatKind = "";
            }

            /// <summary>
            /// コピー用メソッド
            /// </summary>
            /// <returns></returns>
            public FamilyParamerterStruct_Gir Clone()
            {
                // MemberwiseClone makes a shallow copy. Every field of this class is a number, a
                // bool or an immutable string, so assigning a field on the clone never changes the
                // source object.
                return (FamilyParamerterStruct_Gir)MemberwiseClone();
            }
        }


        /// <summary>
        /// Slaファミリで使われるパラメータを格納する構造体
        /// </summary>
        public class FamilyParamerterStruct_Sla
        {
            /// <summary>
            /// Every field in this class is a number or a string, and Init resets all of them, so
            /// after Init no value is left from an earlier use.
            /// </summary>
            public string Fugo;   //符号
            public double Depth;  //RC造スラブせい
            public double DeckPLDepth;  //デッキプレートせい
            public double PLDepth;  //RC造スラブ部分（コンクリート）のせい
            public double MizoB;  //コンクリート部分の入力用斜辺長

            //****************

            //トップ配筋情報

            //****************

            //大梁側

            public double Top_S_A_Out_D1; //径
            public double Top_S_A_Out_D2; //数
            public double Top_S_A_Out_Pitch; //間
            public double Top_S_A_Center_D1; //径
            public double Top_S_A_Center_D2; //数
            public double Top_S_A_Center_Pitch; //間
            public double Top_S_B_OC_D1; //径
            public double Top_S_B_OC_D2; //数
            public double Top_S_B_OC_Pitch; //間

            //小梁側

            public double Top_L_A_Out_D1; //径
            public double Top_L_A_Out_D2; //数
            public double Top_L_A_Out_Pitch; //間
            public double Top_L_A_Center_D1; //径
            public double Top_L_A_Center_D2; //数
            public double Top_L_A_Center_Pitch; //間
            public double Top_L_B_OC_D1; //径
            public double Top_L_B_OC_D2; //数
            public double Top_L_B_OC_Pitch; //間

            //****************

            //ボトム配筋情報

            //****************

            //大梁側

            public double Bot_S_A_Out_D1; //径
            public double Bot_S_A_Out_D2; //数
            public double Bot_S_A_Out_Pitch; //間
            public double Bot_S_A_Center_D1; //径
            public double Bot_S_A_Center_D2; //数
            public double Bot_S_A_Center_Pitch; //間
            public double Bot_S_B_OC_D1; //径
            public double Bot_S_B_OC_D2; //数
            public double Bot_S_B_OC_Pitch; //間

            //小梁側

            public double Bot_L_A_Out_D1; //径
            public double Bot_L_A_Out_D2; //数
            public double Bot_L_A_Out_Pitch; //間
            public double Bot_L_A_Center_D1; //径
            public double Bot_L_A_Center_D2; //数
            public double Bot_L_A_Center_Pitch; //間
            public double Bot_L_B_OC_D1; //径
            public double Bot_L_B_OC_D2; //数
            public double Bot_L_B_OC_Pitch; //間

            /// <summary>
            /// There are twelve numbered text slots, each reset to an empty string by Init. They
            /// are separate fields, so code reaching them by index must map the number to the field
            /// itself.
            /// </summary>
            public string RebarStr1; //鉄筋文字列
            public string RebarStr2; //鉄筋文字列
            public string RebarStr3; //鉄筋文字列
            public string RebarStr4; //鉄筋文字列
            public string RebarStr5; //鉄筋文字列
            public string RebarStr6; //鉄筋文字列
            public string RebarStr7; //鉄筋文字列
            public string RebarStr8; //鉄筋文字列
            public string RebarStr9; //鉄筋文字列
            public string RebarStr10; //鉄筋文字列
            public string RebarStr11; //鉄筋文字列
            public string RebarStr12; //鉄筋文字列

            /// <summary>
            /// Resets all five section values, all 36 rebar doubles and all twelve text slots, in
            /// declaration order.
            /// </summary>
            public void Init()
            {
                Fugo = "";
                Depth = 0;
                DeckPLDepth = 0;
                PLDepth = 0;
                MizoB = 0;
                Top_S_A_Out_D1 = 0;
                Top_S_A_Out_D2 = 0;
                Top_S_A_Out_Pitch = 0;
                Top_S_A_Center_D1 = 0;
                Top_S_A_Center_D2 = 0;
                Top_S_A_Center_Pitch = 0;
                Top_S_B_OC_D1 = 0;
                Top_S_B_OC_D2 = 0;
                Top_S_B_OC_Pitch = 0;
                Top_L_A_Out_D1 = 0;
                Top_L_A_Out_D2 = 0;
                Top_L_A_Out_Pitch = 0;
                Top_L_A_Center_D1 = 0;
                Top_L_A_Center_D2 = 0;
                Top_L_A_Center_Pitch = 0;
                Top_L_B_OC_D1 = 0;
                Top_L_B_OC_D2 = 0;
                Top_L_B_OC_Pitch = 0;
                Bot_S_A_Out_D1 = 0;
                Bot_S_A_Out_D2 = 0;
                Bot_S_A_Out_Pitch = 0;
                Bot_S_A_Center_D1 = 0;
                Bot_S_A_Center_D2 = 0;
                Bot_S_A_Center_Pitch = 0;
                Bot_S_B_OC_D1 = 0;
                Bot_S_B_OC_D2 = 0;
                Bot_S_B_OC_Pitch = 0;
                Bot_L_A_Out_D1 = 0;
                Bot_L_A_Out_D2 = 0;
                Bot_L_A_Out_Pitch = 0;
                Bot_L_A_Center_D1 = 0;
                Bot_L_A_Center_D2 = 0;
                Bot_L_A_Center_Pitch = 0;
                Bot_L_B_OC_D1 = 0;
                Bot_L_B_OC_D2 = 0;
                Bot_L_B_OC_Pitch = 0;
                RebarStr1 = "";
                RebarStr2 = "";
                RebarStr3 = "";
                RebarStr4 = "";
                RebarStr5 = "";
                RebarStr6 = "";
                RebarStr7 = "";
                RebarStr8 = "";
                RebarStr9 = "";
                RebarStr10 = "";
                RebarStr11 = "";
                RebarStr12 = "";
            }

            /// <summary>
            /// コピー用メソッド
            /// </summary>
            /// <returns></returns>
            public FamilyParamerterStruct_Sla Clone()
            {
                // The copy is independent of the source because every field is a value type or an
                // immutable string.
                return (FamilyParamerterStruct_Sla)MemberwiseClone();
            }
        }

        /// <summary>
        /// Walファミリで使われるパラメータを格納する構造体
        /// </summary>
        public class FamilyParamerterStruct_Wal
        {
            public string Fugo; //符号
            public string ConkKind; //種別
            public string HaiType; //配筋タイプ

            /// <summary>
            /// This is the only thickness value in the class. Init resets it to 0 together with the
            /// type strings above.
            /// </summary>
            public double Depth; //壁厚

            /// <summary>
            /// Init does not reset this flag, so a reused object keeps the previous wall's setting.
            /// </summary>
            public bool OWFlg;  //耐力壁チェック

            /// <summary>
            /// Diameter, count and pitch are held as three doubles per direction, in that order.
            /// </summary>
            public double TateD1, TateD2, TatePitch;   //縦筋情報（径、本数、ピッチ）
            public double YokoD1, YokoD2, YokoPitch;   //横筋情報（径、本数、ピッチ）

            /// <summary>
            /// Each A and B reinforcement pair stores the count first and the diameter second, the
            /// reverse of the D1/D2 order used in the other groups.
            /// </summary>
            public double HokyoA_TateNum, HokyoA_TateD; //A類補強筋情報（縦筋情報）（本数、径）
            public double HokyoA_YokoNum, HokyoA_YokoD; //A類補強筋情報（横筋情報）（本数、径）
            public double HokyoA_NanameNum, HokyoA_NanameD; //A類補強筋情報（斜め（筋情報）（本数、径）
            public double HokyoB_TateNum, HokyoB_TateD; //B類補強筋情報（縦筋情報）（本数、径）
            public double HokyoB_YokoNum, HokyoB_YokoD; //B類補強筋情報（横筋情報）（本数、径）
            public double HokyoB_NanameNum, HokyoB_NanameD; //B類補強筋情報（斜め（筋情報）（本数、径）

            //縦筋コンクリート開口部補強筋

            //トップ配筋情報
            public double O_Tate_T_D1;
            public double O_Tate_T_D2;
            public double O_Tate_T_Pitch;

            //中段配筋情報
            public double O_Tate_C_D1;
            public double O_Tate_C_D2;
            public double O_Tate_C_Pitch;

            //ボトム配筋情報
            public double O_Tate_B_D1;
            public double O_Tate_B_D2;
            public double O_Tate_B_Pitch;

            //横筋コンクリート開口部補強筋
            public double O_Yoko_O_D1;
            public double O_Yoko_O_D2;
            public double O_Yoko_O_Pitch;
            public double O_Yoko_O_D1_2;
            public double O_Yoko_O_D2_2;
            public double O_Yoko_O_Pitch_2;
            //中段配筋情報
            public double O_Yoko_C_D1;
            public double O_Yoko_C_D2;
            public double O_Yoko_C_Pitch;

            //縦筋境界壁先端補強筋

            //トップ配筋情報
            public double I_Tate_T_D1;
            public double I_Tate_T_D2;
            public double I_Tate_T_Pitch;

            //中段配筋情報
            public double I_Tate_C_D1;
            public double I_Tate_C_D2;
            public double I_Tate_C_Pitch;

            //ボトム配筋情報
            public double I_Tate_B_D1;
            public double I_Tate_B_D2;
            public double I_Tate_B_Pitch;

            //横筋境界壁先端補強筋
            public double I_Yoko_O_D1;
            public double I_Yoko_O_D2;
            public double I_Yoko_O_Pitch;
            public double I_Yoko_O_D1_2;
            public double I_Yoko_O_D2_2;
            public double I_Yoko_O_Pitch_2;
            //中段筋
            public double I_Yoko_C_D1;
            public double I_Yoko_C_D2;
            public double I_Yoko_C_Pitch;

            /// <summary>
            /// Ten text slots here, against twelve in the Sla class. Init empties all ten.
            /// </summary>
            public string RebarStr1; //鉄筋文字列
            public string RebarStr2; //鉄筋文字列
            public string RebarStr3; //鉄筋文字列
            public string RebarStr4; //鉄筋文字列
            public string RebarStr5; //鉄筋文字列
            public string RebarStr6; //鉄筋文字列
            public string RebarStr7; //鉄筋文字列
            public string RebarStr8; //鉄筋文字列
            public string RebarStr9; //鉄筋文字列
            public string RebarStr10; //鉄筋文字列

            /// <summary>
            /// Init does not reset TateHaiti. Clone copies this field as it is, so if RebarPos is a
            /// reference type the clone and the source share one object.
            /// </summary>
            public RebarPos TateHaiti;

            /// <summary>
            /// Resets every string, count and pitch field to empty or 0. It skips OWFlg and
            /// TateHaiti.
            /// </summary>
            public void Init()
            {
                Fugo = "";
                ConkKind = "";
                HaiType = "";
                Depth = 0;
                TateD1 = 0;
                TateD2 = 0;
                TatePitch = 0;
                YokoD1 = 0;
                YokoD2 = 0;
                YokoPitch = 0;
                HokyoA_TateNum = 0;
                HokyoA_TateD = 0;
                HokyoA_YokoNum = 0;
                HokyoA_YokoD = 0;
                HokyoA_NanameNum = 0;
                HokyoA_NanameD = 0;
                HokyoB_TateNum = 0;
                HokyoB_TateD = 0;
                HokyoB_YokoNum = 0;
                HokyoB_YokoD = 0;
                HokyoB_NanameNum = 0;
                HokyoB_NanameD = 0;

                O_Tate_T_D1 = 0;
                O_Tate_T_D2 = 0;
                O_Tate_T_Pitch = 0;

                O_Tate_C_D1 = 0;
                O_Tate_C_D2 = 0;
                O_Tate_C_Pitch = 0;

                O_Tate_B_D1 = 0;
                O_Tate_B_D2 = 0;
                O_Tate_B_Pitch = 0;

                O_Yoko_O_D1 = 0;
                O_Yoko_O_D2 = 0;
                O_Yoko_O_Pitch = 0;
                O_Yoko_O_D1_2 = 0;
                O_Yoko_O_D2_2 = 0;
                O_Yoko_O_Pitch_2 = 0;
                O_Yoko_C_D1 = 0;
                O_Yoko_C_D2 = 0;
                O_Yoko_C_Pitch = 0;

                I_Tate_T_D1 = 0;
                I_Tate_T_D2 = 0;
                I_Tate_T_Pitch = 0;

                I_Tate_C_D1 = 0;
                I_Tate_C_D2 = 0;
                I_Tate_C_Pitch = 0;

                I_Tate_B_D1 = 0;
                I_Tate_B_D2 = 0;
                I_Tate_B_Pitch = 0;

                I_Yoko_O_D1 = 0;
                I_Yoko_O_D2 = 0;
                I_Yoko_O_Pitch = 0;
                I_Yoko_O_D1_2 = 0;
                I_Yoko_O_D2_2 = 0;
                I_Yoko_O_Pitch_2 = 0;
                I_Yoko_C_D1 = 0;
                I_Yoko_C_D2 = 0;
                I_Yoko_C_Pitch = 0;


                RebarStr1 = "";
                RebarStr2 = "";
                RebarStr3 = "";
                RebarStr4 = "";
                RebarStr5 = "";
                RebarStr6 = "";
                RebarStr7 = "";
                RebarStr8 = "";
                RebarStr9 = "";
                RebarStr10 = "";
            }

            /// <summary>
            /// コピー用メソッド
            /// </summary>
            /// <returns></returns>
            public FamilyParamerterStruct_Wal Clone()
            {
                // The copy is shallow. Changing a number or string on the clone leaves the source
                // as it was, but TateHaiti follows the rule noted on that field.
                return (FamilyParamerterStruct_Wal)MemberwiseClone();
            }
        }

        /// <summary>
        /// Kisoファミリで使われるパラメータを格納する構造体
        /// </summary>
        public class FamilyParamerterStruct_Kiso
        {
            public string Fugo; //符号
            public string Kai;  //階

            //***********
            //柱脚の仕様
            //***********

            public int KuiType;   //基礎杭種類 0,1,2
            public double KuiAki; //杭間隔
            public double KuiPitch;   //杭ピッチ 0,1,2
            public double KuiKEI; //杭径
            public double KuiEmbedLength;   //杭への埋まり込み長さ

            //**********
            //断面寸法
            //**********
            public double BX, BY, D; //BX,BY,D
            /// <summary>
            /// Init sets tp_flag to false and zeroes B_t and D_t.
            /// </summary>
            public bool tp_flag;  //Tフラグ
            public double B_t, D_t; //B’,D’
            public double D1, D2, D3;   //D1,D2,D3
            public double eX, eY;   //eX,eY

            //***********
            //切り欠きの寸法
            //***********
            public double BcutA, BcutB, BcutC, BcutX, BcutX_2, BcutY;   //切り欠き寸法

            //***************
            //杭間隔とピッチの入力
            //***************
            public double KuiPitchX, KuiPitchY;   //杭ピッチのXとY

            //***************
            //アンカーボルト情報（上段）
            //***************
            public string UX_KEI;  //アンカーボルト径X方向
            public int UX_NUM;  //アンカーボルト径X方向

            public string UX_KIND; //アンカーボルト種類X方向
            public string UY_KEI;  //アンカーボルト径Y方向
            public int UY_NUM;  //アンカーボルト径Y方向

            public string UY_KIND; //アンカーボルト種類Y方向
            public string UN_KEI;  //アンカーボルト径斜め方向
            public int UN_NUM;  //アンカーボルト径斜め方向

            public string UN_KIND; //アンカーボルト種類斜め方向

            //***************
            //アンカーボルト情報（下段）
            //***************
            public string DX_KEI;  //アンカーボルト径X方向
            public int DX_NUM;  //アンカーボルト径X方向

            public string DX_KIND; //アンカーボルト種類X方向
            public string DY_KEI;  //アンカーボルト径Y方向
            public int DY_NUM;  //アンカーボルト径Y方向

            public string DY_KIND; //アンカーボルト種類Y方向
            public string DN_KEI;  //アンカーボルト径斜め方向
            public int DN_NUM;  //アンカーボルト径斜め方向

            public string DN_KIND; //アンカーボルト種類斜め方向

            //*******************
            //アンカーボルト情報２
            //*******************

            public bool H1_flag;  //Ｈ接頭有り無し_主筋
            public string H1_X_KEI;    //アンカーボルト径
            public int H1_X_NUM;    //アンカーボルト本数

            public string H1_X_KIND;   //アンカーボルト種類X方向
            public string H1_Y_KEI;    //アンカーボルト径
            public int H1_Y_NUM;    //アンカーボルト本数

            public string H1_Y_KIND;   //アンカーボルト種類Y方向
            public string H1_HOOP_KEI; //アンカーボルト径
            public int H1_HOOP_DAN; //アンカーボルト段数

            public string H1_HOOP_KIND;    //アンカーボルト種類周囲
            public bool H2_flag;  //Ｈ接頭有り無し_主筋
            public string H2_X_KEI;    //アンカーボルト径
            public int H2_X_NUM;    //アンカーボルト本数

            public string H2_X_KIND;   //アンカーボルト種類X方向
            public string H2_Y_KEI;    //アンカーボルト径
            public int H2_Y_NUM;    //アンカーボルト本数

            public string H2_Y_KIND;   //アンカーボルト種類Y方向
            public string H2_HOOP_KEI; //アンカーボルト径
            public int H2_HOOP_DAN; //アンカーボルト段数

            public string H2_HOOP_KIND;    //アンカーボルト種類周囲

            /// <summary>
            /// HOOP_Pitch is an int, unlike the double pitches used elsewhere in this file.
            /// </summary>
            public string HOOP_KEI;    //補強筋径
            public int HOOP_DAN;    //補強筋段数
            public int HOOP_Pitch;  //補強筋ピッチ
            public string HOOP_KIND;   //補強筋種類

            //帯筋・縦筋
            public bool TATE_flag;    //帯筋・縦筋の描き分けフラグ　false：帯筋 Lv0のみの場合があるのでFalse起動とする
            public string TATE_KEI;    //Tate径
            public string TATE_KIND;   //Tate種類
            public int HIGE_NUM;    //Yoko本数

            public string Outer_KEI;

            /// <summary>
            /// Both ranges and R_Pat have no comment. Init zeroes them, and nothing in this class
            /// reads them.
            /// </summary>
            public double Range_X_Rebar, Range_Y_Rebar;

            public int R_Pat;

            /// <summary>
            /// Assigns every field of this class: strings become empty, numbers 0 and flags false.
            /// No value from an earlier footing is left after this call.
            /// </summary>
            public void Init()
            {
                Fugo = "";
                Kai = "";

                KuiType = 0;
                KuiAki = 0;
                KuiPitch = 0;
                KuiKEI = 0;
                KuiEmbedLength = 0;
                //点１
                BX = 0;
                BY = 0;
                D = 0;
                tp_flag = false;
                B_t = 0;
                D_t = 0;
                //点２
                D1 = 0;
                D2 = 0;
                D3 = 0;
                //点３
                eX = 0;
                eY = 0;
                //BCutの値
                BcutA = 0;
                BcutB = 0;
                BcutC = 0;
                BcutX = 0;
                BcutX_2 = 0;
                BcutY = 0;

                KuiPitchX = 0;
                KuiPitchY = 0;

                //アンカーボルト情報（上段）

                UX_KEI = "";  //アンカーボルト径X方向
                UX_NUM = 0;  //アンカーボルト径X方向

                UX_KIND = ""; //アンカーボルト種類X方向
                UY_KEI = "";  //アンカーボルト径Y方向
                UY_NUM = 0;  //アンカーボルト径Y方向

                UY_KIND = ""; //アンカーボルト種類Y方向
                UN_KEI = "";  //アンカーボルト径斜め方向
                UN_NUM = 0;  //アンカーボルト径斜め方向

                UN_KIND = ""; //アンカーボルト種類斜め方向

                //アンカーボルト情報（下段）

                DX_KEI = "";  //アンカーボルト径X方向
                DX_NUM = 0;  //アンカーボルト径X方向

                DX_KIND = ""; //アンカーボルト種類X方向
                DY_KEI = "";  //アンカーボルト径Y方向
                DY_NUM = 0;  //アンカーボルト径Y方向

                DY_KIND = ""; //アンカーボルト種類Y方向
                DN_KEI = "";  //アンカーボルト径斜め方向
                DN_NUM = 0;  //アンカーボルト径斜め方向

                DN_KIND = "";

                //アンカーボルト情報２

                H1_flag = false;
                H1_X_KEI = "";    //アンカーボルト径
                H1_X_NUM = 0;    //アンカーボルト本数

                H1_X_KIND = "";   //アンカーボルト種類X方向
                H1_Y_KEI = "";    //アンカーボルト径
                H1_Y_NUM = 0;    //アンカーボルト本数

                H1_Y_KIND = "";   //アンカーボルト種類Y方向
                H1_HOOP_KEI = ""; //アンカーボルト径
                H1_HOOP_DAN = 0; //アンカーボルト段数

                H1_HOOP_KIND = "";    //アンカーボルト種類周囲
                H2_flag = false;
                H2_X_KEI = "";    //アンカーボルト径
                H2_X_NUM = 0;    //アンカーボルト本数

                H2_X_KIND = "";   //アンカーボルト種類X方向
                H2_Y_KEI = "";    //アンカーボルト径
                H2_Y_NUM = 0;    //アンカーボルト本数

                H2_Y_KIND = "";   //アンカーボルト種類Y方向
                H2_HOOP_KEI = ""; //アンカーボルト径
                H2_HOOP_DAN = 0; //アンカーボルト段数

                H2_HOOP_KIND = "";    //アンカーボルト種類周囲

                HOOP_KEI = "";    //補強筋径
                HOOP_DAN = 0;    //補強筋段数
                HOOP_Pitch = 0;  //補強筋ピッチ
                HOOP_KIND = "";   //補強筋種類

                TATE_flag = false;
                TATE_KEI = "";    //Tate径
                TATE_KIND = "";   //Tate種類
                HIGE_NUM = 0;    //Yoko本数

                Outer_KEI = "";

                Range_X_Rebar = 0;
                Range_Y_Rebar = 0;

                R_Pat = 0;
            }

            /// <summary>
            /// コピー用メソッド
            /// </summary>
            /// <returns></returns>
            public FamilyParamerterStruct_Kiso Clone()
            {
                // Every field is a number, a bool or a string, so the clone can be changed without
                // affecting the source.
                return (FamilyParamerterStruct_Kiso)MemberwiseClone();
            }

            /// <summary>
            /// アンカー筋の上段で各方向(X,Y,Naname)に配設された鉄筋径の最大値を取得
            /// </summary>
            /// <returns></returns>
            public double GetMaxKeiU()
            {
                // Each upper diameter string is converted with GetRebarSize, and the largest
                // result is kept by nesting two Math.Max calls. For example, sizes 19, 22 and 16
                // give Math.Max(19, Math.Max(22, 16)) = 22.
                var RebarSizeX = GetRebarSize(UX_KEI);
                var RebarSizeY = GetRebarSize(UY_KEI);
                var RebarSizeNaname = GetRebarSize(UN_KEI);
                return Math.Max(RebarSizeX, Math.Max(RebarSizeY, RebarSizeNaname));
            }

            /// <summary>
            /// アンカー筋の下段で各方向(X,Y,Naname)に配設された鉄筋径の最大値を取得
            /// </summary>
            /// <returns></returns>
            public double GetMaxKeiD()
            {
                // This mirrors GetMaxKeiU but reads the lower-group strings DX_KEI, DY_KEI and
                // DN_KEI.
                var RebarSizeX = GetRebarSize(DX_KEI);
                var RebarSizeY = GetRebarSize(DY_KEI);
                var RebarSizeNaname = GetRebarSize(DN_KEI);
                return Math.Max(RebarSizeX, Math.Max(RebarSizeY, RebarSizeNaname));
            }
        }

        /// <summary>
        /// 配筋モジュールの設定クラス
        /// </summary>
        public class RebarInitial
        {
            /// <summary>
            /// The three two-letter prefixes all contain D, and two of them contain S or U, so the
            /// order in which GetInitial tests these constants decides the result.
            /// </summary>
            internal const string TD = "TD";
            internal const string HD = "HD";
            internal const string SD = "SD";
            internal const string UD = "UD";
            internal const string D = "D";
            internal const string S = "S";
            internal const string U = "U";
            /// <summary>
            /// These factors are static but neither const nor readonly. An assignment anywhere
            /// changes the result of every later call to GetHoseiX and GetInitialLength.
            /// </summary>
            internal static double keisuLength1 = 2.2;
            internal static double keisuLength2 = 3;
            internal static double hoseiLength1 = 2.4;
            internal static double hoseiLength2 = 3.2;
            /// <summary>
            /// Returns half the difference between the text length and a prefix-dependent constant,
            /// times the text height. For "D13" with height 2: 2 x (3 - 2.4) x 0.5 = 0.6. For
            /// "SD345": 2 x (5 - 3.2) x 0.5 = 1.8. Text shorter than the constant gives a negative
            /// value, e.g. "D" gives 2 x (1 - 2.4) x 0.5 = -1.4.
            /// </summary>
            internal static double GetHoseiX(string str, double TNTHeight2)
            {
                // Only a one-letter prefix uses hoseiLength1. Both two-letter prefixes and a text
                // with no prefix (empty result) take the else branch.
                if (GetInitial(str).Length == 1)
                {
                    return TNTHeight2 * (str.Length - hoseiLength1) * 0.5;
                }
                else
                {
                    return TNTHeight2 * (str.Length - hoseiLength2) * 0.5;
                }
            }
            /// <summary>
            /// Scales the text height by a factor picked from the prefix length. With height 2,
            /// "D13" gives 2 x 2.2 = 4.4, "HD22" gives 2 x 3 = 6, and a text with no known prefix
            /// returns the height itself, 2.
            /// </summary>
            internal static double GetInitialLength(string str, double TNTHeight2)
            {
                var value = GetInitial(str);
                if (value.Length == 1)
                {
                    return TNTHeight2 * keisuLength1;
                }
                else if (value.Length == 2)
                {
                    return TNTHeight2 * keisuLength2;
                }
                else
                {
                    return TNTHeight2;
                }
            }
            /// <summary>
            /// Returns the first constant that occurs anywhere in the text, testing two-letter
            /// prefixes before one-letter ones. For example, "SD345" contains S, D and SD, and
            /// returns "SD" because SD is tested first. "HD22" returns "HD", not "D". A null text
            /// throws at the first Contains call.
            /// </summary>
            internal static string GetInitial(string str)
            {
                // string.Contains with a string argument compares ordinally and is case-sensitive,
                // so "sd345" matches none of the uppercase constants.
                if (str.Contains(TD))
                {
                    return TD;
                }
                else if (str.Contains(HD))
                {
                    return HD;
                }
                else if (str.Contains(SD))
                {
                    return SD;
                }
                else if (str.Contains(UD))
                {
                    return UD;
                }
                else if (str.Contains(D))
                {
                    return D;
                }
                else if (str.Contains(S))
                {
                    return S;
                }
                else if (str.Contains(U))
                {
                    return U;
                }
                // An empty result makes GetInitialLength return the bare height, and makes
                // GetHoseiX use hoseiLength2.
                return "";
            }
        }

        /// <summary>
        /// This is a plain holder with no methods. Both positions and DrawHind start at 0, and
        /// ConcKindCFT starts null until a caller sets it.
        /// </summary>
        public class SameConcKindCFT
        {
            /// <summary>
            /// 上側
            /// </summary>
            public double TopY = 0;
            /// <summary>
            /// 下側
            /// </summary>
            public double BottomY = 0;
            /// <summary>
            /// 描画フッグ
            /// </summary>
            public int DrawHind = 0;
            /// <summary>
            /// コンクリートの種類CFT
            /// </summary>
            public string? ConcKindCFT;
        }

        /// <summary>
        /// All three lists are static, so every part of the program adds to and reads the same
        /// lists, and a value of this struct carries no data of its own. Nothing here clears them,
        /// so entries build up for the life of the process.
        /// </summary>
        public struct logs
        {
            public static List<string> errorName = new List<string>();
            public static List<string> message = new List<string>();
            public static List<REXErrorLevel> errorLevel = new List<REXErrorLevel>();
        }


        /// <summary>
        /// Because this is a struct, assignment copies all eleven strings. Init must be called on
        /// the variable itself, since calling it on a copy, such as a value read from a list
        /// indexer, leaves the stored value unchanged.
        /// </summary>
        public struct KobaStruct_SBB
        {
            public string Fugo;
            public string Buzai;
            public string GPL;
            public string PWJPLs;
            public string HTB;
            public string FJPL;
            public string FJPLs;
            public string WJPLs;
            public string FHTB;
            public string WHTB;
            public string Bikou;
            /// <summary>
            /// A default value of this struct has null strings. Init sets all eleven to empty, so
            /// string operations on them do not throw.
            /// </summary>
            public void Init()
            {
                Fugo = "";
                Buzai = "";
                GPL = "";
                PWJPLs = "";
                HTB = "";
                FJPL = "";
                FJPLs = "";
                WJPLs = "";
                FHTB = "";
                WHTB = "";
                Bikou = "";
            }
        }

        internal class CSVRebarPositionData
        {
            internal double X1;
            internal double Y1;
            internal double X2;
            internal double Y2;
            internal RebarKeiKind Kind;
            internal RebarDirect Dir;
            /// <summary>
            /// Two records match only when direction, kind and all four coordinates are exactly
            /// equal. There is no tolerance, so X1 values of 1.0 and 1.0000001 count as different
            /// positions. A null argument throws on the first comparison.
            /// </summary>
            internal bool IsSame(CSVRebarPositionData data)
            {
                // Direction and kind are compared before the coordinates, so records that differ
                // in either return false without any coordinate being read.
                if (Dir != data.Dir) return false;
                if (Kind != data.Kind) return false;
                if (X1 != data.X1) return false;
                if (X2 != data.X2) return false;
                if (Y1 != data.Y1) return false;
                if (Y2 != data.Y2) return false;
                return true;
            }
            /// <summary>
            /// Builds a new record with the same six values. Later changes to the copy leave the
            /// original untouched, and IsSame between the two returns true until one of them
            /// changes.
            /// </summary>
            internal CSVRebarPositionData Duplicate()
            {
                return new CSVRebarPositionData()
                {
                    Kind = this.Kind,
                    Dir = this.Dir,
                    X1 = this.X1,
                    X2 = this.X2,
                    Y1 = this.Y1,
                    Y2 = this.Y2
                };
            }
        }

    }
}
