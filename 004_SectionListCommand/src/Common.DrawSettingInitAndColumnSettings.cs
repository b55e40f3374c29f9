/*
 * Sets up the default drawing options and the empty parameter containers for a Revit section-list
 * command. DrawSettingStruct.Init writes a fixed default into each drawing option it sets: list
 * file, scales, dimension sides, frame flags, row heights, column widths, layout counts,
 * foundation cover and display switches. Several of those defaults copy or branch on
 * SCNPData.OptionFlag3, so that flag must be set before Init runs. Clone gives a field-by-field
 * copy for callers that need to change settings without touching the original. The family-setting
 * structs only hold List<string> fields, and a default instance leaves them null until its Init
 * allocates them.
 */
using Autodesk.Revit.DB;
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using SectionListCommand.CS;

namespace SectionListCommand
{
    public partial class Common
    {
        //**********************************************************
        // 印刷オプションの構造
        //**********************************************************
        public partial struct DrawSettingStruct : ICloneable
        {
            /// <summary>
            /// Init does not look at any value already in the struct and only assigns defaults, so
            /// calling it on an edited instance discards the user's settings. SCNPData.OptionFlag3
            /// is read while Init runs, which means a later change to the flag does not update a
            /// struct that was already initialised.
            /// </summary>
            public void Init()
            {
                //リストファイル名
                ListFile = Texts.SelectNotDraw;
                // With OptionFlag3 set, the three drawing kinds get separate scale values: 40 for
                // section, 250 for plan and 150 for framing, per the inline comments.
                if (SCNPData.OptionFlag3 == true)
                {
                    Scale = 40; //断面図スケール
                    Scale_Kai = 250; //伏図スケール
                    Scale_Sugata = 150; //軸組図スケール
                }
                else
                {
                    // Without OptionFlag3, section, plan and framing scales all share the value
                    // 50.
                    Scale = 50; //断面図スケール
                    Scale_Kai = 50; //伏図スケール
                    Scale_Sugata = 50; //軸組図スケール
                }
                //寸法      
                Dim_Up = false;
                // Dimensions are drawn only on the lower and right sides by default, with the
                // upper and left sides off.
                Dim_Down = true;
                Dim_Left = false;
                Dim_Right = true;
                SameFL = 2;
                SameMark = "↑";
                NoData = 1;
                //継手位置作図フラグ
                DrawYose = true;
                //項目作図フラグ
                Koumoku = true;
                //符号枠作図フラグ
                FugoWaku = true;
                //位置枠作図フラグ
                IchiWaku = true;
                //断面枠作図フラグ              
                DanmenWaku = true;
                //断面参考図フラグ              
                Danmen2Waku = 0;
                //断面リスト：鉄骨枠フラグ
                TekkotsuWaku = true;
                //断面リスト：寸法枠フラグ
                SunpoWaku = true;
                //断面リスト：主筋枠フラグ
                MainWaku = true;
                //BxD枠作図フラグ
                BxDWaku = true;
                //断面リスト：スターラップ枠フラグ
                Hoop_StpWaku = true;
                //断面リスト　補助筋枠フラグ
                HojoWaku = true;
                //断面リスト　腹筋枠フラグ
                HaraWaku = true;
                //断面リスト　備考リストフラグ
                BikouWaku = true;
                //断面リスト：配筋枠フラグ
                RebarWaku = true;
                //断面リスト：開口補強筋枠フラグ
                DepthWaku = true;
                //断面リスト：部材形状・リストファイル名枠フラグ
                BuzaiWaku = true;
                //全断面出力
                SendanType = 1;
                // SendanType is first set to 1 and then overwritten with 0 only when OptionFlag3
                // is true, so these two steps must stay in this order for the flag to take effect.
                if (SCNPData.OptionFlag3 == true)
                {
                    SendanType = 0;
                }
                //断面リスト：材料集計をテーブルに出力するか
                MatTekkothu = true;
                // HokyoWaku, RibWaku and ABoltWaku turn on the reinforcement, rib and anchor-bolt
                // frames, matching their H_Rebar_* heights set below.
                HokyoWaku = true;
                RibWaku = true;
                ABoltWaku = true;
                //符号番号出力：最大符号番号
                MAX_FugoNum = "自動";
                //タイトル
                H_Title = 30;
                //符号                              
                H_Fugo = 6;
                //位置
                H_Ichi = 6;
                //断面 
                H_Danmen = TekkotuDanmenSizeH1;
                //断面2
                H_Danmen2 = TekkotuDanmenSizeH2;
                //BｘD
                H_BxD = 6;
                //柱・梁リスト
                H_ListKoumoku = 6;
                //寸法
                H_Sunpo = 6;
                //項目
                H_Koumoku = 18; //項目タイトル、断面、寸法
                //配筋
                H_Rebar = 12;
                //柱・梁 主筋　1段目・2段目
                H_Rebar_Main = 6;
                //補助筋
                H_Rebar_Hojo = 6;
                //型枠高さ寸法、ハンチ上面高さ寸法、欠き込み寸法
                H_Sunpo_Min = 12;
                //鉄骨
                H_Tekkotsu = 6;
                //空白行
                H_Row = 7;
                //フープ筋スタラップ
                H_Rebar_Hoop_STP = 6;
                //腹筋
                H_Rebar_Hara = 6;
                //記事
                H_Bikou = 6;
                //補強筋
                H_Rebar_Hokyo = 6;
                //リブ筋
                H_Rebar_Rib = 6;
                //アンカーボルトセット
                H_Rebar_ABolt = 6;

                //幅
                W_Title = 150;
                // Each column width is an independent constant. Nothing here derives one width
                // from another or from W_Title, so changing one value leaves the others as they
                // are.
                W_Koumoku = 25;
                W_Danmen = 75;
                W_Fugo = 20;
                W_Material = 10;
                W_Sunpo = 60;
                W_Bolt = 15;
                W_Joint1 = 10;
                W_Joint2 = 15;
                W_PLA = 15;
                W_Depth = 20;
                W_Ichi = 30;
                W_Rebar1 = 90;
                W_Rebar2 = 90;
                W_Bikou = 80;
                W_Buzai = 60;
                W_BxD = 10;
                //寸法線余白
                Aki_Dim_UD = 3;
                // Left/right dimension-line margin uses the same value, 3, as the up/down margin
                // above.
                Aki_Dim_LR = 3;
                //組図領域
                DrawArea = false;
                // The framing-area size of 570 by 780 is filled in even though DrawArea starts
                // false, so switching DrawArea on later already finds a size in place.
                H_DrawArea = 570;
                W_DrawArea = 780;
                CalcHara = 1;
                HaraKei = 13;
                //配置
                LayOutStringTATE = "";
                // Both layout strings start empty and both size modes start at 0, leaving
                // LayOutNumTATE = 5 and LayOutNumYOKO = 10 as the default counts.
                LayOutStringYOKO = "";
                WakuSizeModeTATE_ = 0;
                WakuSizeModeYOKO_ = 0;
                LayOutNumTATE = 5;
                LayOutNumYOKO = 10;
                //コンクリ天端等
                girConc.Ini();
                // girConc.Ini() on the line just above resets the nested GirConcstruct to zero
                // depths with all four flags true. TopLevel then starts as an empty string.
                TopLevel = "";
                DrawBikou = 1;
                LayoutMode = 0;

                //継手タイプ
                H_JointType = 6;
                // The joint-type row is drawn by default with height 6, unlike JointType3 below,
                // which follows OptionFlag3.
                JointType = true;

                //パネル詳細
                H_Panel = 6;
                // Panel copies OptionFlag3 directly, so the panel-detail row is on only in that
                // mode, while its height of 6 is set either way.
                Panel = SCNPData.OptionFlag3;

                //柱脚部
                H_Bottom = 20;
                //柱頂部
                H_BPL_T = 20;
                //柱脚部
                H_BPL_B = 20;

                //その他枠
                H_Other = 6;
                // The column-bottom, top-plate, bottom-plate and JointType3 frames all copy
                // OptionFlag3, and their heights of 20 are set above whatever the flag is.
                Bottom = SCNPData.OptionFlag3;
                BPL_T = SCNPData.OptionFlag3;
                BPL_B = SCNPData.OptionFlag3;
                JointType3 = SCNPData.OptionFlag3;

                //補助筋 
                HojoTethuWaku = SCNPData.OptionFlag3;
                // The auxiliary-bar frame follows OptionFlag3, and its size defaults to height 6
                // and width 10.
                H_HojoTethu = 6; W_HojoTethu = 10;
                //PC筋
                HusagiWaku = SCNPData.OptionFlag3;
                // The PC-bar frame also follows OptionFlag3 and shares the 6-by-10 default size.
                H_Husagi = 6; W_Husagi = 10;
                //項目位置入力
                AkiSun = 120;
                // AkiSun = 120 and Arrangement = 100 are the defaults for item-position input.
                Arrangement = 100;
                //基礎符号
                KisoFugo = true;
                // The foundation code frame is on by default, with height 10.
                H_KisoFugo = 10;
                //立面図
                RitumenWaku = true;
                // The elevation view frame is on, with height 70. The plan and both section views
                // below are also on, each at height 95.
                H_Ritumen = 70;
                //平面図
                HeimenWaku = true;
                H_Heimen = 95;
                //断面図1
                Hokyo1Waku = true;
                H_Hokyo1 = 95;
                //断面図2
                Hokyo2Waku = true;
                H_Hokyo2 = 95;
                //必要かぶり厚さ
                KaburiTop = 70;
                // Top, side and bottom cover all default to 70, and pile cover to 100.
                KaburiYoko = 70;
                KaburiBtm = 70;
                KaburiKui = 100;
                // 捨てコン、砕石下端高さ
                SuteCon = true;
                // Blinding concrete and crushed-stone layers are both drawn, with depths of 50 and
                // 60.
                SuteConDepth = 50;
                Wariishi = true;
                WariishiDepth = 60;
                //杭長
                KuiLength = 200;
                // Pile length defaults to 200, and both top and bottom cover for the items named
                // HigeKaburi default to 100.
                HigeKaburiTop = 100;
                HigeKaburiBtm = 100;
                //断面リスト
                //立面
                //レベル
                SunpoRitumenLevel = true; SunpoRitumenLevelAki = 10;
                //杭天端高さ
                SunpoRitumenTeichaku = true; SunpoRitumenTeichakuAki = 1;
                //砕石下端高さ
                SunpoRitumenSuteWari = true; SunpoRitumenSuteWariAki = 3;
                //砕石下端高さ～杭天端高さの距離
                SunpoRitumenFLDistance = 10;
                //配筋下端高さ
                SunpoRitumenHaikin = false; SunpoRitumenHaikinAki = 3;
                //平面
                //杭芯
                SunpoHeimenKuiSin = true; SunpoHeimenKuiSinAki = 3;
                //配筋
                SunpoHeimenHaikin = true; SunpoHeimenHaikinAki = 6;
                //杭天端
                SunpoHeimenTeichaku = true; SunpoHeimenTeichakuAki = 1;
                //杭頭天端配筋詳細
                DrawTeichaku = true;

                // The layout starts in DrawLayoutMode.SLM_Standard, and the item-title, joint and
                // border switches that follow are on by default.
                DrawLayoutMode = DrawLayoutMode.SLM_Standard;
                Koumoku2 = true;//項目タイトル
                Joint = true;//継手
                W_Joint = 12;//継手
                DrawBorder = true;
                DispSlabMode = DispSlabString1;//DispSlabString1：標準　DispSlabString2：詳細

                //2025寸法
                Disp_JointZentai = true;
                // Of the three joint display choices, only the overall joint view starts on. The
                // individual joint view and joint dimension display are off.
                Disp_JointKobetu = false;
                Disp_JointSunpo = false;

                // The girder level display is on by default.
                Disp_GirLevel = true;

                // Each flag on these lines is paired with its column width: end-shape type 18, Lj
                // 12 and stiffener 20.
                TanbuKeijoTYPE = true; W_TanbuKeijoTYPE = 18;
                Lj = true; W_Lj = 12;
                Stiffener = true; W_Stiffener = 20;

                // These display and frame switches for the framing drawing and the column top and
                // bottom plates all default to on.
                DispHNemaki = true;
                SugataSCCWaku = true;
                BPL_T_TOPHOOPWaku = true;
                BPL_T_BikouWaku = true;
                BPL_B_TOPHOOPWaku = true;
                BPL_B_TunagiWaku = true; //下柱既製杭対応
                // BPL_B_TunagiHyouki is an integer option, set to 1, that goes with the
                // BPL_B_TunagiWaku frame above.
                BPL_B_TunagiHyouki = 1; //下柱既製杭対応
                SugataSCC = true;
                // The structural-core and protective-layer bars are off for the section view here,
                // while their FFF counterparts below default to on.
                KouzouNemaki_Section = false; //躯体芯鉄筋
                HogoNemaki_Section = false; //保護筋
                // The mortar size defaults to 30 by 30, the same values later given to the FFF
                // mortar size.
                H_Mortar = 30; W_Mortar = 30;
                DispSlabMode = DispSlabString1;
                // DispTopLevel starts with DispTopLevelString2, and DispSlabMode is set again to
                // DispSlabString1.
                DispTopLevel = DispTopLevelString2;
                FFF_H_Mortar = 30; FFF_W_Mortar = 30;

                // With this flag on, the column-top hoop is labelled with the text TOPHOOP, per
                // the inline comment.
                FFF_TOPHOOPString = true; //柱頭部のフープを表記「TOPHOOP」にする
                FFF_JoubuHasira = true;  //FFF地中梁仕口部見付け
                FFF_KouzouNemaki = true;  //躯体芯鉄筋
                FFF_HogoNemaki = true;  //保護層芯鉄筋
                FFF_FoundationColumn = true;  //基礎柱
                // Among the FFF *_Rebar switches, only the girder-joint one starts on. The other
                // three are off even though their non-Rebar flags above are on.
                FFF_JoubuHasira_Rebar = true;  //FFF地中梁仕口部見付け
                FFF_KouzouNemaki_Rebar = false;  //躯体芯鉄筋
                FFF_HogoNemaki_Rebar = false;  //保護層芯鉄筋
                FFF_FoundationColumn_Rebar = false; //基礎柱
                // The anchor coefficient column starts visible, with width 9.
                W_A = 9; A = true; //アンカー係数等
            }
            /// <summary>
            /// MemberwiseClone works on the boxed struct and copies each field as it stands. Fields
            /// of reference type would then point to the same objects in the original and the copy,
            /// while strings, being immutable, act like independent values. The nested girConc is a
            /// struct, so it is copied by value.
            /// </summary>
            public DrawSettingStruct Clone()
            {
                return (DrawSettingStruct)MemberwiseClone();
            }

            /// <summary>
            /// The explicit ICloneable implementation returns the struct boxed as object, so
            /// callers through the interface must cast it back. Code calling Clone directly gets
            /// the typed struct without boxing.
            /// </summary>
            object ICloneable.Clone()
            {
                return Clone();
            }
        }


        //**********************************************************
        // コード参照を使いやすい型に変える、要素へのリンク
        //**********************************************************
        public struct ElementStyleStruct //線種、線スタイル
        {
            /// <summary>
            /// Name holds the style's display text, and ID links it to the Revit element.
            /// </summary>
            public string Name; //名前
            public Autodesk.Revit.DB.ElementId ID; //要素のID
            /// <summary>
            /// After Init, ID is null, so any code that passes ID on to Revit must first check that
            /// a real ElementId has been assigned.
            /// </summary>
            public void Init()
            {
                Name = "";
                ID = null;
            }
        }

        /// <summary>
        /// The fields are internal, so code outside this assembly cannot read or set the concrete
        /// and slab defaults.
        /// </summary>
        public struct GirConcstruct
        {
            internal int WariishiDepth;
            internal int SuteConDepth;
            internal int SlabDepth_TOP;
            internal int SlabDepth_BTM;
            internal bool Wariishi;
            internal bool SuteCon;
            internal bool Slab_TOP;
            internal bool Slab_BTM;
            internal int SlabNumber;
            /// <summary>
            /// Ini zeroes all four depths and SlabNumber while setting every layer flag to true.
            /// DrawSettingStruct.Init relies on this through girConc.
            /// </summary>
            internal void Ini()
            {
                WariishiDepth = 0;
                SuteConDepth = 0;
                SlabDepth_TOP = 0;
                SlabDepth_BTM = 0;

                Wariishi = true;
                SuteCon = true;
                Slab_TOP = true;
                Slab_BTM = true;
                SlabNumber = 0;
            }
        }

        //**********************************************************
        // Floor_Common Familyのパラメータを取得する構造（Familyの数だけ作る）
        //**********************************************************
        public struct FamilySettingStruct_Common
        {
            /// <summary>
            /// A default instance leaves all five lists null, so Init must run before anything is
            /// added to them.
            /// </summary>
            public List<string> Fugo; //符号
            public List<string> Kai1;
            public List<string> Kai2;
            public List<string> FloorStrings;
            public List<string> Fc;
            /// <summary>
            /// Init replaces each list with a new empty one rather than clearing it, so any other
            /// copy of this struct keeps the old lists and their contents.
            /// </summary>
            public void Init()
            {
                Fugo = new List<string>();
                Kai1 = new List<string>();
                Kai2 = new List<string>();
                FloorStrings = new List<string>();
                Fc = new List<string>();
            }
        }

        //**********************************************************
        // Floor_Col Familyのパラメータを取得する構造
        //**********************************************************
        public struct FamilySettingStruct_Common_Col
        {
            //KyX
            public List<string> Ky; //kcn
            /// <summary>
            /// The Ky/Ry and Kz/Rz lists pair up by their KyX and KzZ group comments.
            /// </summary>
            public List<string> Ry; //rcn
            //KzZ
            public List<string> Kz; //kcm
            public List<string> Rz; //rcm

            //BxD 図心
            public List<string> TKy;
            public List<string> TRy;
            public List<string> TKz;
            public List<string> TRz;
            public List<string> BKy;
            public List<string> BRy;
            public List<string> BKz;
            public List<string> BRz;

            //鉄骨部材
            //X
            public List<string> TDy; //tdn
            public List<string> TDz; //tdm

            //tWX,tFXa,bFXs,stt1,stt2,stt3,stt4,stt5,stt6,tcX
            //溶接H(ddalso,flangealso)
            //tFa,bFs,tWa,stt1,stt2,stt3,stt4,stt5,stt6,flange
            public List<string> TYA; //tFXa tFa
            /// <summary>
            /// TYA, TYB, TYt1, TYt2 and TYShape are the five steel-section values for the Y group,
            /// and TZA through TZShape repeat the same five for Z.
            /// </summary>
            public List<string> TYB; //bFXs bFs
            public List<string> TYt1; //tWX tWa
            public List<string> TYt2;
            public List<string> TYShape;

            //tBXスカラップ有無
            //4隅スカラップ有り,なし,4分円スカラップ

            //Z(ddalso,flangealso)
            //面意匠は、外内面取り有無tBZ,
            public List<string> TZA; //tBZ
            public List<string> TZB; //bBZ
            public List<string> TZt1; //tWZ
            public List<string> TZt2; //tFZ
            public List<string> TZShape;
            //角面取り表示有無

            //細部形状略　natural、tijioとなど記載（文字列記載）
            public List<string> TSKind;

            //下側
            public List<string> BDy;
            /// <summary>
            /// From the 下側 comment on, the B-prefixed lists repeat the T-prefixed steel lists field
            /// for field: BDy/BDz, then BY*, BZ* and BSKind.
            /// </summary>
            public List<string> BDz;

            public List<string> BYA;
            public List<string> BYB;
            public List<string> BYt1;
            public List<string> BYt2;
            public List<string> BYShape;

            public List<string> BZA;
            public List<string> BZB;
            public List<string> BZt1;
            public List<string> BZt2;
            public List<string> BZShape;

            public List<string> BSKind;

            //RC
            //tWX,tFXa,bFXs,stt1,stt2,stt3,stt4,stt5,stt6,tcX
            //溶接H(ddalso,flagealso)
            public List<string> ConcKindCFT;
            /// <summary>
            /// HaikinTypey and HaikinTypez hold the bar-layout type for the two directions, using
            /// the same y/z split as the lists above.
            /// </summary>
            public List<string> HaikinTypey;
            public List<string> HaikinTypez;
            public List<string> YoseX;
            public List<string> YoseY;
            /// <summary>
            /// The TMain* lists hold the T-side main-bar values. Each count comes in F and H
            /// variants with suffixes 1 and 2, and the THoop* lists after them hold the hoop
            /// values.
            /// </summary>
            public List<string> TMainKei_F;
            public List<string> TMainKei_H;
            public List<string> TMainnyNum_F1;
            public List<string> TMainnyNum_H1;
            public List<string> TMainnyNum_F2;
            public List<string> TMainnyNum_H2;
            public List<string> TMainnzNum_F1;
            public List<string> TMainnzNum_H1;
            public List<string> TMainnzNum_F2;
            public List<string> TMainnzNum_H2;
            public List<string> THoopKei;
            public List<string> THoopnyNum;
            public List<string> THoopnzNum;
            public List<string> THoopPich;
            public List<string> THoopKIGO;
            //下筋
            //tWX,tFXa,bFXs,stt1,stt2,stt3,stt4,stt5,stt6,tcX
            //溶接H(ddalso,flagealso)
            public List<string> BMainKei_F;
            /// <summary>
            /// The BMain* and BHoop* lists mirror the TMain* and THoop* lists above one for one, so
            /// adding a field on one side normally means adding its partner on the other.
            /// </summary>
            public List<string> BMainKei_H;
            public List<string> BMainnyNum_F1;
            public List<string> BMainnyNum_H1;
            public List<string> BMainnyNum_F2;
            public List<string> BMainnyNum_H2;
            public List<string> BMainnzNum_F1;
            public List<string> BMainnzNum_H1;
            public List<string> BMainnzNum_F2;
            public List<string> BMainnzNum_H2;
            public List<string> BHoopKei;
            public List<string> BHoopnyNum;
            public List<string> BHoopnzNum;
            public List<string> BHoopPich;
            public List<string> BHoopKIGO;

            /// <summary>
            /// The Sub* lists keep ny and nz values separate for both the bar size and the count.
            /// </summary>
            public List<string> SubKeiny;
            public List<string> SubKeinz;
            public List<string> SubNumny;
            public List<string> SubNumnz;

            /// <summary>
            /// These six *Strings lists hold ready-to-print text for each code, split into top and
            /// bottom for main, hoop and sub reinforcement.
            /// </summary>
            public List<string> TopMainReinforcementStrings;
            public List<string> TopHoopStrings;
            public List<string> BottomMainReinforcementStrings;
            public List<string> BottomHoopStrings;
            public List<string> TopSubReinforcementStrings;
            public List<string> BottomSubReinforcementStrings;

            /// <summary>
            /// MainRebarKind and its _2nd list hold two separate main-bar kinds, and the B- and
            /// T-prefixed versions further down have the same pair.
            /// </summary>
            public List<string> MainRebarKind_2nd;
            public List<string> MainRebarKind;

            public List<string> HoopRebarKind;

            //開口補強筋
            public List<string> TopHoopKei;
            public List<string> TopHoopNum;
            public List<string> TopHoopKind;

            //パネル部後付けフープ筋
            public List<string> BPanelHoopKei;
            /// <summary>
            /// The BPanelHoop* lists keep X and Y counts separately, and the TPanelHoop* lists
            /// below repeat this same five-field set.
            /// </summary>
            public List<string> BPanelHoopXNum;
            public List<string> BPanelHoopYNum;
            public List<string> BPanelHoopPitch;
            public List<string> BPanelHoopKind;

            //共通
            public List<string> L2_Keisu; //lq2
            /// <summary>
            /// StructKind and MatKind hold a value for each member, while TMatKind and BMatKind
            /// below hold separate materials for the two ends when they differ.
            /// </summary>
            public List<string> StructKind; //構造種別          
            public List<string> MatKind; //材料種別

            //同一コンクリート等の場合の上下の材料
            public List<string> TMatKind;
            public List<string> BMatKind;
            public List<string> HojoTekkinKei; //せん断補強筋径
            //梁PC筋
            public List<string> HusagiAthu;
            public List<string> HusagiMatRCSS;
            //柱PC対応
            public List<string> HusagiAthuRCST;
            /// <summary>
            /// The column PC lists come in pairs: HusagiAthuRCST/PAthuRCST and
            /// HusagiMatRCST/PMatRCST.
            /// </summary>
            public List<string> PAthuRCST;
            public List<string> HusagiMatRCST;
            public List<string> PMatRCST;
            public List<string> BMainRebarKind_2nd;
            public List<string> BMainRebarKind;
            public List<string> TMainRebarKind_2nd;
            public List<string> TMainRebarKind;

            public List<string> TPanelHoopKei;
            public List<string> TPanelHoopXNum;
            public List<string> TPanelHoopYNum;
            public List<string> TPanelHoopPitch;
            public List<string> TPanelHoopKind;
            /// <summary>
            /// The Axial* lists cover four positions (Top_X, Top_Y, Bottom_X, Bottom_Y), each with
            /// the same four fields Kei, Num, Kind and Pos.
            /// </summary>
            public List<string> AxialKei_Top_X;
            public List<string> AxialNum_Top_X;
            public List<string> AxialKind_Top_X;
            public List<string> AxialPos_Top_X;
            public List<string> AxialKei_Top_Y;
            public List<string> AxialNum_Top_Y;
            public List<string> AxialKind_Top_Y;
            public List<string> AxialPos_Top_Y;
            public List<string> AxialKei_Bottom_X;
            public List<string> AxialNum_Bottom_X;
            public List<string> AxialKind_Bottom_X;
            public List<string> AxialPos_Bottom_X;
            public List<string> AxialKei_Bottom_Y;
            public List<string> AxialNum_Bottom_Y;
            public List<string> AxialKind_Bottom_Y;
            public List<string> AxialPos_Bottom_Y;
            public List<string> HasHookTop;
            public List<string> TugiteKeisu;
            /// <summary>
            /// One declaration creates two separate fields, SteelShape and BPLName, and both are
            /// List&lt;string&gt;.
            /// </summary>
            public List<string> SteelShape, BPLName;
            public List<string> ABoltName;
            public List<string> BottomBikou;

            /// <summary>
            /// BPL_D, BPL_B and BPL_H are three separate string lists, and the B here has nothing
            /// to do with the B prefix used elsewhere.
            /// </summary>
            public List<string> BPL_D;
            public List<string> BPL_B;
            public List<string> BPL_H;

            /// <summary>
            /// Init gives each list field declared in this struct a new empty list. Because this is
            /// a struct, assigning an instance copies the list references rather than the lists, so
            /// both copies add to the same lists until one of them calls Init again.
            /// </summary>
            public void Init()
            {
                //符号ごとの記載内容リスト
                TopMainReinforcementStrings = new List<string>();
                TopHoopStrings = new List<string>();
                BottomMainReinforcementStrings = new List<string>();
                BottomHoopStrings = new List<string>();
                TopSubReinforcementStrings = new List<string>();
                BottomSubReinforcementStrings = new List<string>();

                //主筋、図心
                TKy = new List<string>();
                TRy = new List<string>();
                TKz = new List<string>();
                TRz = new List<string>();
                BKy = new List<string>();
                BRy = new List<string>();
                BKz = new List<string>();
                BRz = new List<string>();
                Ky = new List<string>();
                Ry = new List<string>();
                Kz = new List<string>();
                Rz = new List<string>();
                //部材せい、幅
                TDy = new List<string>();
                TDz = new List<string>();
                //部諸元
                TYA = new List<string>(); TYB = new List<string>(); TYt1 = new List<string>(); TYt2 = new List<string>(); TYShape = new List<string>();
                TZA = new List<string>(); TZB = new List<string>(); TZt1 = new List<string>(); TZt2 = new List<string>(); TZShape = new List<string>();
                TSKind = new List<string>();
                //下側
                BDy = new List<string>();
                BDz = new List<string>();
                BYA = new List<string>(); BYB = new List<string>(); BYt1 = new List<string>(); BYt2 = new List<string>(); BYShape = new List<string>();
                BZA = new List<string>(); BZB = new List<string>(); BZt1 = new List<string>(); BZt2 = new List<string>(); BZShape = new List<string>();
                BSKind = new List<string>();
                ConcKindCFT = new List<string>();
                HaikinTypey = new List<string>();
                HaikinTypez = new List<string>();

                //2025
                YoseX = new List<string>();
                YoseY = new List<string>();
                TMainKei_F = new List<string>();
                TMainKei_H = new List<string>();
                TMainnyNum_F1 = new List<string>();
                TMainnyNum_H1 = new List<string>();
                TMainnyNum_F2 = new List<string>();
                TMainnyNum_H2 = new List<string>();
                TMainnzNum_F1 = new List<string>();
                TMainnzNum_H1 = new List<string>();
                TMainnzNum_F2 = new List<string>();
                TMainnzNum_H2 = new List<string>();
                THoopKei = new List<string>();
                THoopnyNum = new List<string>();
                THoopnzNum = new List<string>();
                THoopPich = new List<string>();
                THoopKIGO = new List<string>();

                BMainKei_F = new List<string>();
                BMainKei_H = new List<string>();
                BMainnyNum_F1 = new List<string>();
                BMainnyNum_H1 = new List<string>();
                BMainnyNum_F2 = new List<string>();
                BMainnyNum_H2 = new List<string>();
                BMainnzNum_F1 = new List<string>();
                BMainnzNum_H1 = new List<string>();
                BMainnzNum_F2 = new List<string>();
                BMainnzNum_H2 = new List<string>();
                BHoopKei = new List<string>();
                BHoopnyNum = new List<string>();
                BHoopnzNum = new List<string>();
                BHoopPich = new List<string>();
                BHoopKIGO = new List<string>();
                //腹筋
                SubKeiny = new List<string>();
                SubKeinz = new List<string>();
                SubNumny = new List<string>();
                SubNumnz = new List<string>();

                //FFF対応
                MainRebarKind_2nd = new List<string>();
                MainRebarKind = new List<string>();
                BMainRebarKind_2nd = new List<string>();
                BMainRebarKind = new List<string>();
                TMainRebarKind_2nd = new List<string>();
                TMainRebarKind = new List<string>();

                //フープ筋からスターラップ筋への切り替え
                HoopRebarKind = new List<string>();

                //開口補強筋
                TopHoopKei = new List<string>();
                TopHoopNum = new List<string>();
                TopHoopKind = new List<string>();

                //パネル部後付けフープ筋
                BPanelHoopKei = new List<string>();
                BPanelHoopXNum = new List<string>();
                BPanelHoopYNum = new List<string>();
                BPanelHoopPitch = new List<string>();
                BPanelHoopKind = new List<string>();

                //梁の主筋補正係数
                L2_Keisu = new List<string>();
                //各部材で異なるパラメータ
                StructKind = new List<string>();//構造種別
                MatKind = new List<string>();   //材料種別
                TMatKind = new List<string>();
                BMatKind = new List<string>();

                //各部材に存在しないパラメータの初期化
                HojoTekkinKei = new List<string>();
                //梁PC筋
                HusagiAthu = new List<string>();//H_pcas
                HusagiMatRCSS = new List<string>();//H_pckind
                //柱PC筋
                HusagiAthuRCST = new List<string>();//P_pcas
                PAthuRCST = new List<string>(); //P_pcaf
                HusagiMatRCST = new List<string>();//P_pckind
                PMatRCST = new List<string>(); //P_pckindf

                BMainRebarKind_2nd = new List<string>();
                BMainRebarKind = new List<string>();
                TMainRebarKind_2nd = new List<string>();
                TMainRebarKind = new List<string>();
                //パネル部後付けフープ筋
                TPanelHoopKei = new List<string>();
                TPanelHoopXNum = new List<string>();
                TPanelHoopYNum = new List<string>();
                TPanelHoopPitch = new List<string>();
                TPanelHoopKind = new List<string>();
                //追加軸方向鉄筋
                AxialKei_Top_X = new List<string>();
                AxialNum_Top_X = new List<string>();
                AxialKind_Top_X = new List<string>();
                AxialPos_Top_X = new List<string>();
                AxialKei_Top_Y = new List<string>();
                AxialNum_Top_Y = new List<string>();
                AxialKind_Top_Y = new List<string>();
                AxialPos_Top_Y = new List<string>();
                AxialKei_Bottom_X = new List<string>();
                AxialNum_Bottom_X = new List<string>();
                AxialKind_Bottom_X = new List<string>();
                AxialPos_Bottom_X = new List<string>();
                AxialKei_Bottom_Y = new List<string>();
                AxialNum_Bottom_Y = new List<string>();
                AxialKind_Bottom_Y = new List<string>();
                AxialPos_Bottom_Y = new List<string>();

                HasHookTop = new List<string>();
                TugiteKeisu = new List<string>();
                SteelShape = new List<string>(); BPLName = new List<string>();
                ABoltName = new List<string>();
                BottomBikou = new List<string>();
                BPL_D = new List<string>();
                BPL_B = new List<string>();
                BPL_H = new List<string>();


            }
        }





        //**********************************************************
        // Floor_Col Familyのパラメータを取得する構造
        //**********************************************************
        public struct FamilySettingStruct_Col
        {

            /// <summary>
            /// 符号
            /// </summary>
            public List<string> FamilyName;


            //---------------
            // リストの初期化
            //---------------
            public void Init()
            {
                // Init allocates the struct's single list, FamilyName, and a default instance
                // leaves it null until this runs.
                FamilyName = new List<string>();
            }//public void Init()

        }
        //**********************************************************




    }//public partial class Common
}//namespace 
