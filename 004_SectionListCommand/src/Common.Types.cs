/*
 * Declares the shared vocabulary of the section-list code: run modes, drawing and layout choices,
 * and the family type codes. Many of these codes are also exposed as const int, so an int Type
 * value can be compared or switched on directly. The layout records are structs that hold list
 * references, so a plain copy shares those lists. DetailSettingStruct therefore offers Init to get
 * fresh lists and Clone to get separate ones. A second namespace adds Sheet's steel-type fields
 * and a rebar segment record that is built by two constructors.
 */
using System.Collections.Generic;
using Autodesk.Revit.DB;

namespace SectionListCommand
{
    // The enums, type codes and records of Common that its callers use.
    public partial class Common
    {
        /// <summary>
        /// What the run does. The auto-draw button's AutoDraw is the normal full drawing, and so are
        /// the other names the mode is compared with (Auto, LayoutAuto, Initial, NormalCommand): the
        /// drawing code acts only for Normal and LayoutDraw.
        /// </summary>
        public enum CommandType
        {
            Normal,
            /// <summary>
            /// AutoDraw through NormalCommand are aliases with value 0, so each compares equal to
            /// Normal. Enum.ToString or Enum.GetName on 0 may return any of these names, so code
            /// should not depend on the printed name.
            /// </summary>
            AutoDraw = Normal,
            Auto = Normal,
            LayoutAuto = Normal,
            Initial = Normal,
            NormalCommand = Normal,
            /// <summary>
            /// Implicit numbering continues from the last alias (0), so LayoutDraw is 1,
            /// CalcLayout1 to CalcLayout3 are 2 to 4, and StraightExport is 5.
            /// </summary>
            LayoutDraw,
            CalcLayout1,
            CalcLayout2,
            CalcLayout3,
            StraightExport,
        }

        public enum REXErrorLevel { Info, Warning, Error }

        public enum TextAlign { left, center, right }

        public enum DrawLayoutMode { Default, Standard, SimOp_Standard, SimOpA_SGG, SimOpB_SGG, SimOpA_OBMEREL, SLM_Standard, Detail_Version }

        /// <summary>mm: positions in mm; Rate: in percent of the sheet size; W: by width.</summary>
        public enum SunpouType { mm, Rate, W }

        /// <summary>
        /// None is 0, so an unset field of this type reads None.
        /// </summary>
        public enum TekkotsuType_SimOP { None, H, H_Build, Box, Box_Square, Box_Build, Box_Build_Square, Box_CFT, Box_CFT_Square, Box_Build_CFT, Box_Build_CFT_Square, Pipe, Pipe_CFT }

        /// <summary>End condition; the instance codes 1-4 (or 10-40) of Infostruct.GetEdgeTypeS/E.</summary>
        public enum EdgeType { Go = 1, SidePlate = 2, Build = 3, Pin = 4 }

        /// <summary>
        /// The lowercase all is 0, which is also the value of an unset field.
        /// </summary>
        public enum DanmenType { all, LeftCenter, LeftRight, CenterRight, EdgeCenter, LeftCenterRight }

        public enum DanmenPos { Left, Right }

        public enum RebarCountPosition { Left, Right }

        public enum CSVRebarKind { Column, Gir }

        public enum FLOORMODE { normal, top, bottom }

        public enum RebarPos { Uti, Exterior, Interior }

        public enum RebarKeiKind { First, Second }

        public enum RebarDirect { X, Y }

        /// <summary>
        /// Family kinds. The value is the type code kept in Infostruct.Type and compared with the
        /// int codes below: RC columns 1-2, steel columns 101-119, SRC columns 201-217 (square) and
        /// 251-267 (round), girders 301-303 (RC), 310-317 (steel), 320-327 (steel cantilever),
        /// 401-402 (SRC), braces 601-605.
        /// </summary>
        public enum FamilyType
        {
            NoType = 0,
            C_RC_Square = 1, C_RC_Sylinder = 2,
            Beam_Rect = 9,
            /// <summary>
            /// Members after an explicit value count up by one: C_S_Hy to C_S_HH are 101 to 105,
            /// HT1 to HT6 are 106 to 111, T1H to T6H are 112 to 117, and BXS and PS are 118 and
            /// 119.
            /// </summary>
            C_S_Hy = 101, C_S_Hz, C_S_BX, C_S_P, C_S_HH,
            C_S_HT1, C_S_HT2, C_S_HT3, C_S_HT4, C_S_HT5, C_S_HT6,
            C_S_T1H, C_S_T2H, C_S_T3H, C_S_T4H, C_S_T5H, C_S_T6H,
            C_S_BXS, C_S_PS,
            /// <summary>
            /// The square SRC set repeats the steel column order from 201 and ends with
            /// C_SRC_Square_T6H at 217. The round set below does the same from 251 to 267.
            /// </summary>
            C_SRC_Square_Hy = 201, C_SRC_Square_Hz, C_SRC_Square_BX, C_SRC_Square_P, C_SRC_Square_HH,
            C_SRC_Square_HT1, C_SRC_Square_HT2, C_SRC_Square_HT3, C_SRC_Square_HT4, C_SRC_Square_HT5, C_SRC_Square_HT6,
            C_SRC_Square_T1H, C_SRC_Square_T2H, C_SRC_Square_T3H, C_SRC_Square_T4H, C_SRC_Square_T5H, C_SRC_Square_T6H,
            C_SRC_Sylinder_Hy = 251, C_SRC_Sylinder_Hz, C_SRC_Sylinder_BX, C_SRC_Sylinder_P, C_SRC_Sylinder_HH,
            C_SRC_Sylinder_HT1, C_SRC_Sylinder_HT2, C_SRC_Sylinder_HT3, C_SRC_Sylinder_HT4, C_SRC_Sylinder_HT5, C_SRC_Sylinder_HT6,
            C_SRC_Sylinder_T1H, C_SRC_Sylinder_T2H, C_SRC_Sylinder_T3H, C_SRC_Sylinder_T4H, C_SRC_Sylinder_T5H, C_SRC_Sylinder_T6H,
            G_RC = 301, G_RC_Hunch, G_RC_Canti,
            G_S_H = 310, G_S_H_Hunch, G_S_BX, G_S_P, G_S_T, G_S_L, G_S_FB, G_S_C,
            /// <summary>
            /// G_S_BX_Canti is set to 322, so no member has 321. Each cantilever code is then its
            /// girder code plus ten: G_S_H 310 pairs with 320, G_S_BX 312 with 322, and G_S_C 317
            /// with 327.
            /// </summary>
            G_S_H_Canti = 320, G_S_BX_Canti = 322, G_S_P_Canti, G_S_T_Canti, G_S_L_Canti, G_S_FB_Canti, G_S_C_Canti,
            Hy_ECOS = 350,
            G_SRC_H = 401, G_SRC_H_Canti,
            Bra_S_H = 601, Bra_S_C, Bra_S_P, Bra_S_T, Bra_S_BX,
            Kiso_Box = 701,
        }

        public const int Idx_1 = -1, Idx0 = 0, Idx1 = 1, Idx2 = 2, Idx401 = 401, Idx460 = 460;

        /// <summary>
        /// The casts make these compile-time constants, so an int Type code can be matched against
        /// them in switch case labels as well as with ==; C_Square is 1 and C_Sylinder is 2.
        /// </summary>
        public const int C_Square = (int)FamilyType.C_RC_Square, C_Sylinder = (int)FamilyType.C_RC_Sylinder;

        /// <summary>
        /// S_CF and S_CFsylinder are 118 and 119, the BXS and PS column codes. S_P here is the
        /// column pipe code 104, not a girder code.
        /// </summary>
        public const int S_Hy = (int)FamilyType.C_S_Hy, S_Hz = (int)FamilyType.C_S_Hz, S_BX = (int)FamilyType.C_S_BX,
            S_P = (int)FamilyType.C_S_P, S_CF = (int)FamilyType.C_S_BXS, S_CFsylinder = (int)FamilyType.C_S_PS,
            S_HH = (int)FamilyType.C_S_HH,
            S_HT1 = (int)FamilyType.C_S_HT1, S_HT2 = (int)FamilyType.C_S_HT2, S_HT3 = (int)FamilyType.C_S_HT3,
            S_HT4 = (int)FamilyType.C_S_HT4, S_HT5 = (int)FamilyType.C_S_HT5, S_HT6 = (int)FamilyType.C_S_HT6,
            S_T1H = (int)FamilyType.C_S_T1H, S_T2H = (int)FamilyType.C_S_T2H, S_T3H = (int)FamilyType.C_S_T3H,
            S_T4H = (int)FamilyType.C_S_T4H, S_T5H = (int)FamilyType.C_S_T5H, S_T6H = (int)FamilyType.C_S_T6H;

        public const int SRC_C_Square_Hy = (int)FamilyType.C_SRC_Square_Hy, SRC_C_Square_Hz = (int)FamilyType.C_SRC_Square_Hz,
            SRC_C_Square_BX = (int)FamilyType.C_SRC_Square_BX, SRC_C_Square_P = (int)FamilyType.C_SRC_Square_P,
            SRC_C_Square_HH = (int)FamilyType.C_SRC_Square_HH,
            SRC_C_Square_HT1 = (int)FamilyType.C_SRC_Square_HT1, SRC_C_Square_HT2 = (int)FamilyType.C_SRC_Square_HT2,
            SRC_C_Square_HT3 = (int)FamilyType.C_SRC_Square_HT3, SRC_C_Square_HT4 = (int)FamilyType.C_SRC_Square_HT4,
            SRC_C_Square_HT5 = (int)FamilyType.C_SRC_Square_HT5, SRC_C_Square_HT6 = (int)FamilyType.C_SRC_Square_HT6,
            SRC_C_Square_T1H = (int)FamilyType.C_SRC_Square_T1H, SRC_C_Square_T2H = (int)FamilyType.C_SRC_Square_T2H,
            SRC_C_Square_T3H = (int)FamilyType.C_SRC_Square_T3H, SRC_C_Square_T4H = (int)FamilyType.C_SRC_Square_T4H,
            SRC_C_Square_T5H = (int)FamilyType.C_SRC_Square_T5H, SRC_C_Square_T6H = (int)FamilyType.C_SRC_Square_T6H;

        public const int SRC_C_Sylinder_Hy = (int)FamilyType.C_SRC_Sylinder_Hy, SRC_C_Sylinder_Hz = (int)FamilyType.C_SRC_Sylinder_Hz,
            SRC_C_Sylinder_BX = (int)FamilyType.C_SRC_Sylinder_BX, SRC_C_Sylinder_P = (int)FamilyType.C_SRC_Sylinder_P,
            SRC_C_Sylinder_HH = (int)FamilyType.C_SRC_Sylinder_HH,
            SRC_C_Sylinder_HT1 = (int)FamilyType.C_SRC_Sylinder_HT1, SRC_C_Sylinder_HT2 = (int)FamilyType.C_SRC_Sylinder_HT2,
            SRC_C_Sylinder_HT3 = (int)FamilyType.C_SRC_Sylinder_HT3, SRC_C_Sylinder_HT4 = (int)FamilyType.C_SRC_Sylinder_HT4,
            SRC_C_Sylinder_HT5 = (int)FamilyType.C_SRC_Sylinder_HT5, SRC_C_Sylinder_HT6 = (int)FamilyType.C_SRC_Sylinder_HT6,
            SRC_C_Sylinder_T1H = (int)FamilyType.C_SRC_Sylinder_T1H, SRC_C_Sylinder_T2H = (int)FamilyType.C_SRC_Sylinder_T2H,
            SRC_C_Sylinder_T3H = (int)FamilyType.C_SRC_Sylinder_T3H, SRC_C_Sylinder_T4H = (int)FamilyType.C_SRC_Sylinder_T4H,
            SRC_C_Sylinder_T5H = (int)FamilyType.C_SRC_Sylinder_T5H, SRC_C_Sylinder_T6H = (int)FamilyType.C_SRC_Sylinder_T6H;

        /// <summary>
        /// G_Rect_R, G_Rect_L and G_Rect_A are 301, 302 and 303.
        /// </summary>
        public const int G_Rect_R = (int)FamilyType.G_RC, G_Rect_L = (int)FamilyType.G_RC_Hunch, G_Rect_A = (int)FamilyType.G_RC_Canti;

        /// <summary>
        /// S_H is 310 and S_BOX is 312. The girder pipe G_S_P (313) gets no constant in this group,
        /// while its cantilever does, as S_P_L at 323.
        /// </summary>
        public const int S_H = (int)FamilyType.G_S_H, S_BOX = (int)FamilyType.G_S_BX, S_T = (int)FamilyType.G_S_T,
            S_L = (int)FamilyType.G_S_L, S_FB = (int)FamilyType.G_S_FB, S_C = (int)FamilyType.G_S_C,
            S_H_L = (int)FamilyType.G_S_H_Canti, S_BOX_L = (int)FamilyType.G_S_BX_Canti, S_P_L = (int)FamilyType.G_S_P_Canti,
            S_T_L = (int)FamilyType.G_S_T_Canti, S_L_L = (int)FamilyType.G_S_L_Canti, S_FB_L = (int)FamilyType.G_S_FB_Canti,
            S_C_L = (int)FamilyType.G_S_C_Canti;

        /// <summary>
        /// SRC_G_A is the SRC cantilever girder code 402.
        /// </summary>
        public const int SRC_G_A = (int)FamilyType.G_SRC_H_Canti;

        /// <summary>Layout of the section lists of one sheet.</summary>
        public struct DetailSettingStruct
        {
            public string Category;
            public string SheetName;
            public double Top;
            public double Left;
            public double WakuWidth;
            public double WakuHeight;
            public bool Title;
            public bool SetFlag;
            public SunpouType SunpouTypeC;
            public SunpouType SunpouTypeR;
            public List<DetailRowStruct> Row;
            public List<DetailColumnStruct> Column;
            public int ColumnCount;
            public int Option1;
            public int Option2;
            public int DanSGG;
            public bool SugataSCC;
            public bool BottomSCC;
            public bool BPLTopSCC;
            public bool BPLBottomSCC;
            public int H_Bottom;
            public int H_BPL_T;
            public int H_BPL_B;

            public void Init()
            {
                // Overwriting this first zeroes every field, so bools are false, numbers are 0 and
                // both SunpouType fields are mm, before the strings and lists below get non-null
                // values. Calling Init on a copy read from a List indexer or a property leaves the
                // stored value unchanged.
                this = default(DetailSettingStruct);
                Category = "";
                SheetName = "";
                Row = new List<DetailRowStruct>();
                Column = new List<DetailColumnStruct>();
            }

            /// <summary>A copy with its own row and column lists.</summary>
            public DetailSettingStruct Clone()
            {
                // The struct assignment copies every field, including the two list references,
                // which the next two lines replace.
                DetailSettingStruct copy = this;
                // new List copies the rows, and each DetailRowStruct is copied by value. However,
                // its inner lists such as PositionName1 and DanmenCount are references still
                // shared with the source. A null list stays null in the copy.
                if (Row != null) copy.Row = new List<DetailRowStruct>(Row);
                if (Column != null) copy.Column = new List<DetailColumnStruct>(Column);
                return copy;
            }
        }

        /// <summary>
        /// Every list here is null in a new value, and nothing in this type creates them, so a
        /// caller must assign them before adding items.
        /// </summary>
        public struct DetailRowStruct
        {
            public string Name1;
            public string Name2;
            public double Sunpou;
            public List<string> PositionName1;
            public List<string> PositionName2;
            public List<string> PositionName3;
            public List<int> DanmenCount;
            public List<string> Type_Instance_Name;
            public List<bool> HantenFlg;
        }

        public struct DetailColumnStruct
        {
            public string Name;
            public double Sunpou;
            public string LocationName;
            public string LocationName2;
            public string DanmenKaiNeme;
        }

        /// <summary>One sheet of a category's list: its rows (H) and columns (W) of sections.</summary>
        public struct SheetInfo
        {
            public string name;
            public ElementId eID;
            public int SheetNo;
            public int HstartIdx;
            public int HendIdx;
            public int WstartIdx;
            public int WendIdx;
            public int DanSGG;
            public double Left;
            public double Top;
            public double SSSSunpoHeight;
            public bool SugataSCC;
            public DrawElementInfo DrawElement;
        }

        /// <summary>A level.</summary>
        public struct LVstruct
        {
            public string Name;
            public double Elevation;
            public ElementId eID;
            /// <summary>
            /// NameList and eIDList are null until a caller assigns them.
            /// </summary>
            public List<string> NameList;
            public List<ElementId> eIDList;
        }

        public struct SteelDimension
        {
            public double A;
            public double B;
            public double t1;
            public double t2;
        }

        public struct SheetFamilyInfo
        {
            public string Name;
            public double Width;
            public double Height;

            /// <summary>
            /// Sets all three fields, so the result does not depend on anything the value held
            /// before.
            /// </summary>
            public void Init(string name, double width, double height)
            {
                Name = name;
                Width = width;
                Height = height;
            }
        }

        internal struct SelectionInfoStruct
        {
        }

        // Per-frame position names and types of the SimOpA_OBMEREL layout, read by SetPosition.
        public static string[] PositionName1_OBMEREL, PositionName2_OBMEREL, PositionName3_OBMEREL;
        /// <summary>
        /// These static arrays are shared by every user of Common and are null until assigned, so
        /// indexing them earlier throws NullReferenceException.
        /// </summary>
        public static int[] Type_OBMEREL;
    }

    /// <summary>Layout compared with a sheet's SunpouType: positions in percent of the sheet.</summary>
    internal static class ScheduleMode
    {
        /// <summary>
        /// A const, so the value Rate is compiled into every place that uses it.
        /// </summary>
        internal const Common.SunpouType Layout = Common.SunpouType.Rate;
    }

    /// <summary>Type codes of walls.</summary>
    internal enum CapturePartType { OpeningInnerWall = 503 }

    internal static class R_LCR_KeyValues
    {
        internal const int LCR_R_L = 0, LCR_R_LR = 1, LCR_R_RR = 2, LCR_R_OO = 3;
    }

    internal static class D_BBFT_KeyValues
    {
        internal const int D_B = 0, D_FT = 1;
    }
}

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        private partial class TekkotsuInfo_SimOP
        {
            /// <summary>
            /// In a new instance count is 0, type1 and type2 are None, and cftTopKaiName_ is null.
            /// </summary>
            private int count;
            private Common.TekkotsuType_SimOP type1;
            private Common.TekkotsuType_SimOP type2;
            private string cftTopKaiName_;
        }

        /// <summary>A bar or an area between (sx, sy) and (ex, ey); areaFlag marks an area that takes bars, startSet/endSet its edge bars.</summary>
        internal struct RebarLayoutStructure
        {
            public double sx;
            public double sy;
            public double ex;
            public double ey;
            public bool areaFlag;
            public bool startSet;
            public bool endSet;

            /// <summary>
            /// A new segment is an area (areaFlag true) with neither edge bar set.
            /// </summary>
            public RebarLayoutStructure(double sx, double sy, double ex, double ey)
            {
                this.sx = sx;
                this.sy = sy;
                this.ex = ex;
                this.ey = ey;
                areaFlag = true;
                startSet = false;
                endSet = false;
            }

            public RebarLayoutStructure(RebarLayoutStructure r, bool areaFlag, bool startSet, bool endSet)
            {
                // Copying r first takes its four coordinates, and only the three flags are then
                // replaced. For example, passing r with true, true, false gives the same line as
                // r, with its start edge set and its end edge not set.
                this = r;
                this.areaFlag = areaFlag;
                this.startSet = startSet;
                this.endSet = endSet;
            }
        }
    }
}
