/*
 * Holds the drawing defaults for the section list in one struct, and its Init method fills the
 * struct with fixed values. Line style and hatch names are stored as strings, each beside an
 * ElementId field of the same name. Init never assigns those ids, so they stay null. The steel
 * drawing code checks the ids against null and keeps the default curve style when one is unset.
 * Run Init before using the SKind lists, because a default struct leaves them null. Init also
 * resets the static Common key strings and reads SCNPData.OptionFlag3.
 */
using System;
using System.Collections.Generic;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;

using SectionListCommand.CS;

namespace SectionListCommand
{
    public partial class Common
    {
        /// <summary>
        /// Drawing defaults shared by every list: fonts, line style and hatch names, dimension
        /// sizes and sheet options.
        /// </summary>
        public struct DrawSettingStructCommon
        {
            
            /// <summary>
            /// Init does not assign ListFile or ConvertDate, so both stay null after it runs unless
            /// something else sets them.
            /// </summary>
            public string ListFile;
            public bool CloseDisp;
            public string ConvertDate;
            public bool Title;
            public bool Hoop_STP_Tsume;
            public int Aki_Zemen_Scale;
            public int Aki_Zemen_Title;
            public int SumpoLength_1;
            public int SumpoLength_2;
            public int SumpoLength_3;
            public int SumpoLength_4;
            /// <summary>
            /// Init sets DimensionCorrection to 3, and the four SumpoLength values to 9, 6, 15 and
            /// 10.
            /// </summary>
            public int DimensionCorrection;
            public string font;


            /// <summary>
            /// Each style name pairs with the LineKindNId field of the same number below. In the
            /// shown steel drawing, LineKind1Id styles the section outlines and LineKind12Id styles
            /// the leader curves.
            /// </summary>
            public string LineKind1;
            public string LineKind2;
            public string LineKind3;
            public string LineKind4;
            public string LineKind5;
            public string LineKind6;
            public string LineKind7;
            public string LineKind8;
            public string LineKind9;
            public string LineKind10;
            public string LineKind11;
            public string LineKind12;
            public string LineKind13;
            public string LineKind15;
            public string LineKind16;
            public string LineKind17;
            public string LineKind18;
            public string LineKindNotVisible;

            /// <summary>
            /// Init fills both key strings by copying them from the static Common defaults, not
            /// from literals of their own.
            /// </summary>
            public string KeyString_Text;
            public string KeyString_Dimension;

            /// <summary>
            /// In the steel drawing, Hatch_Nuritubusi names the solid side-plate strips on H
            /// flanges, and Hatch1 names the concrete fill inside pipe and box sections.
            /// </summary>
            public string Hatch1;
            public string Hatch2;
            public string Hatch1_RCST;
            public string Hatch2_RCST;
            public string Hatch_Nuritubusi;
            public string HatchSaiseki;

            //ElementId
            public ElementId LineKind1Id;
            public ElementId LineKind2Id;
            public ElementId LineKind3Id;
            public ElementId LineKind4Id;
            public ElementId LineKind5Id;
            public ElementId LineKind6Id;
            public ElementId LineKind7Id;
            public ElementId LineKind8Id;
            public ElementId LineKind9Id;
            public ElementId LineKind10Id;
            public ElementId LineKind11Id;
            public ElementId LineKind12Id;
            public ElementId LineKind13Id;
            public ElementId LineKind15Id;
            public ElementId LineKind16Id;
            public ElementId LineKind17Id;
            public ElementId LineKind18Id;
            public ElementId LineKindNotVisibleId;

            /// <summary>
            /// Hatch ids are null after Init as well. The pipe concrete hatch is created only when
            /// Hatch1Id is non-null and a region type named Hatch1 is found or duplicated.
            /// </summary>
            public ElementId Hatch1Id;
            public ElementId Hatch1IdforDLL;
            public ElementId Hatch2Id;
            public ElementId Hatch1_RCSTId;
            public ElementId Hatch2_RCSTId;
            public ElementId Hatch_NuritubusiId;
            public ElementId HatchSaisekiId;

            /// <summary>
            /// Each SKind name has a matching SKindNs list below, and both start empty after Init.
            /// </summary>
            public string SKind1;
            public string SKind2;
            public string SKind3;
            public string SKind4;
            public string SKind5;
            public string SKind6;
            public string SKind7;
            public string SKind8;

            /// <summary>
            /// Init creates these lists; a default struct leaves them null.
            /// </summary>
            public List<string> SKind1s;
            public List<string> SKind2s;
            public List<string> SKind3s;
            public List<string> SKind4s;
            public List<string> SKind5s;
            public List<string> SKind6s;
            public List<string> SKind7s;
            public List<string> SKind8s;

            /// <summary>
            /// Init leaves DispSteelKind false.
            /// </summary>
            public bool DispSteelKind;
            public int SheetNumber;
            public int Version;
            public double DanmenWidthRate;

            public bool Rotate_CCC;
            public bool UseSameTypeSheet;

            /// <summary>
            /// Sets the defaults; it also overwrites the shared Common key strings as a side
            /// effect.
            /// </summary>
            public void Init()
            {
                // Font name used for the list text; Init always overwrites it, so values set
                // before Init are lost.
                font = "HGｺﾞｼｯｸM";
                Title = true;
                CloseDisp = true;
                Hoop_STP_Tsume = false;
                // Init sets both Aki_Zemen values to 10.
                Aki_Zemen_Scale = 10;
                Aki_Zemen_Title = 10;

                SumpoLength_1 = 9;
                SumpoLength_2 = 6;
                // Derived from the two before it: 9 + 6 = 15. Changing either one later does not
                // update it.
                SumpoLength_3 = SumpoLength_1 + SumpoLength_2;
                SumpoLength_4 = 10;

                DimensionCorrection = 3;

                LineKind1 = "<細線>";
                LineKind2 = "<細線>";
                LineKind3 = "<中心線>";
                LineKind4 = "<細線>";
                LineKind5 = "<細線>";
                LineKind6 = "<細線>";
                LineKind7 = "<中心線>";
                LineKind8 = "<太線>";
                LineKind9 = "<細線>";
                LineKind10 = "<オーバーヘッド>";
                LineKind11 = "<細線>";
                LineKind12 = "<細線>";
                LineKind13 = "<細線>";
                LineKind15 = "S_断面表_中心線";
                LineKind16 = "S_断面表_点線";
                LineKind17 = "S_断面表_破線";
                LineKind18 = "S_断面表_細線";
                LineKindNotVisible = "<非表示>";

                // Written to static Common fields, so every Init call resets them for all users.
                Common.DefaultKeyString_Text = "断面リスト用文字";
                Common.DefaultKeyString_Dimension = "断面リスト用寸法";
                // These copies must come after the static assignments above. In the other order
                // they would take the previous static values, not the new defaults.
                KeyString_Text = Common.DefaultKeyString_Text;
                KeyString_Dimension = Common.DefaultKeyString_Dimension;

                Hatch1 = "アルミニウム 1";
                Hatch2 = "斜め下 1.5 mm";
                Hatch1_RCST = "S_断面表_RC-45-5";
                Hatch2_RCST = "S_断面表_ANSI31-135-20";
                Hatch_Nuritubusi = "SLM_ハッチング塗り潰し";
                HatchSaiseki = "S_断面表_RC-45-5";
                DispSteelKind = false;


                // Steel kind names start empty; an empty name means nothing is set.
                SKind1 = "";
                SKind2 = "";
                SKind3 = "";
                SKind4 = "";
                SKind5 = "";
                SKind6 = "";
                SKind7 = "";
                SKind8 = "";

                // Every Init call replaces all eight lists with new empty ones, so earlier entries
                // are dropped. A copy of the struct made before Init keeps the old list objects.
                SKind1s= new List<string>();
                SKind2s = new List<string>();
                SKind3s = new List<string>();
                SKind4s = new List<string>();
                SKind5s = new List<string>();
                SKind6s = new List<string>();
                SKind7s = new List<string>();
                SKind8s = new List<string>();

                // SheetNumber starts at 100 and Version at 1.
                SheetNumber = 100;
                Version = 1;

                // DanmenWidthRate is set to 0.8.
                DanmenWidthRate = 0.8;
                Rotate_CCC = true;
                // This false is only the starting value; the OptionFlag3 check below can turn it
                // on.
                UseSameTypeSheet = false;

                // UseSameTypeSheet is forced on when OptionFlag3 is set, whatever the default
                // above.
                if (SCNPData.OptionFlag3 == true)
                {
                    UseSameTypeSheet = true;
                }
            }
        }
    }
}
