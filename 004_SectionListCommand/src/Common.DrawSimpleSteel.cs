/*
 * Draws a simplified two-dimensional steel cross-section into a Revit view, as an H shape, a round
 * pipe or a box, chosen by the TekkotsuType_SimOP value. It draws the outline, the leader marks
 * with short labels, optional fill hatches and, for category SCC, a fixed caption. The flags set
 * from DanmenNum, D, IsHaunch and HaveSidePL only decide which leader labels the H shape gets;
 * pipe and box draw all of their leaders every time. Outline and leader curves are gathered into
 * two CurveArrays and only turned into detail curves at the end, each with its own line style.
 * Texts and filled regions are requested as each branch runs, and any exception is caught and
 * reported with Fugo.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Architecture;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Selection;
using SectionListCommand.CS;
using System;
using System.Collections.Generic;
using System.Linq;
using Parameter = Autodesk.Revit.DB.Parameter;
using Path = System.IO.Path;
using Autodesk.Revit.UI.Events;
using Autodesk.Revit.Attributes;

namespace SectionListCommand
{
    public partial class Common
    {
        #region " TekkotsuType_SimOP型のタイプ設定（TekkotsuType_SimOPで表示する柱/大梁；シンプル表示用） ******************************** 2022.01.28追加 "

        /// <summary>
        /// TekkotsuType_SimOP型のタイプ設定（TekkotsuType_SimOPで表示する柱/大梁；シンプル表示用）
        /// </summary>
        internal static void DrawTekkotsu_SimOP(View view, Document doc, TekkotsuType_SimOP type, string Fugo, double XPosLeft, double XPosRight, double YPosTop, double YPosBottom, double ZA, double ZB,
                                         double Zt1, double Zt2, Double Rz, double Scale, DrawSettingStruct set, TextNoteType TNT3, string category,
                                         string CFTTopKaiName, int DanmenNum, int D, bool IsHaunch, bool IsCanti, bool HaveSidePL)
        {
            //鉄骨作成
            //標記する鉄骨のタイプを判定
            ReferenceArray ReferenceArrayOld = new ReferenceArray();
            ReferenceArray ReferenceArrayNew = new ReferenceArray();
            Autodesk.Revit.DB.Options OP = new Autodesk.Revit.DB.Options();
            XYZ P1 = new XYZ();
            XYZ P2 = new XYZ();
            XYZ tr;
            XYZ br;
            // CA gathers the section outline and DetailCA the leader and dimension marks. Neither
            // is placed in the view until the end of the try block, so an exception before that
            // point leaves no outline or leader curves at all.
            CurveArray CA = new CurveArray();
            CurveArray DetailCA = new CurveArray();
            DetailCurveArray DCA = new DetailCurveArray();
            DetailCurveArray DetailCADCA = new DetailCurveArray();
            Autodesk.Revit.DB.Parameter P7;
            Curve C;
            double Left1;
            double Left2;
            double Right1;
            double Right2;
            double Top;
            double TopIn;
            double Bottom;
            double BottomIn;
            // Stays 0 unless an H section has side plates. It then holds a quarter of the original
            // ZB, which is the width of each hatched plate strip at the flange ends.
            double syuuseiAtukiPL = 0;
            double TexOffsidesouhaba;
            double XPosMiddle;
            double YPosMiddle;
            double R;
            // Despite its name, filledRegionTypeFillPatternIdFoundation ends up holding a
            // FilledRegionType id. That id is the type handed to FilledRegion.Create in the pipe
            // branch; filledRegionTypeFillPatternId holds the pattern id applied to that type.
            ElementId filledRegionTypeFillPatternId = null;
            ElementId filledRegionTypeFillPatternIdFoundation = null;
            FilledRegionType filledRegionType1 = null;
            FilledRegionType filledRegionType1Foundation = null;

            // Shared list that is cleared before use, so the OR filter built from it holds only
            // the one category filter added in the pipe branch.
            IList<ElementFilter> filters = new List<ElementFilter>();
            LogicalOrFilter orFilter;
            IList<Element> els;
            string HatchName;
            string id;
            string text = "";

            //網掛けの有無
            bool Szuseikan_Left = false;
            bool Szuseikan_LeftHaunch = false;
            bool Szuseikan_Bottom = false;
            bool Szuseikan_BottomPL = false;
            bool Szuseikan_Web = false;
            bool Szuseikan_Right = false;
            bool TekkotuFlag = false;   //躯体作成フラグ　2022.04.04
            // Tells whether a fill region type with the wanted name already exists, which decides
            // between reusing it and duplicating another type under that name.
            bool finded4 = false;

            OP.ComputeReferences = true;
            OP.View = view;
            if (type == TekkotsuType_SimOP.Box_Build_CFT || type == TekkotsuType_SimOP.Box_Build_CFT_Square || type == TekkotsuType_SimOP.Box_CFT || type == TekkotsuType_SimOP.Box_CFT_Square || type == TekkotsuType_SimOP.Pipe_CFT)  //スぺつなし書く
            {
                // Only Box_Build_CFT, Box_Build_CFT_Square, Box_CFT, Box_CFT_Square and Pipe_CFT
                // set this flag, so the H branch never sees it true. It turns on the concrete
                // hatch inside the pipe or box and the two-line title above the section.
                TekkotuFlag = true;
            }

            #region " 網掛け判定 "
            // These flags are read only in the H branch. For example, DanmenNum 2 with D 1 and
            // side plates gives H, Be, tw and tf. DanmenNum 2 with D 2 gives only B, plus He when
            // IsHaunch is set. At most one of H/He and one of B/Be is ever set.
            if (DanmenNum == 1)
            {
                Szuseikan_Left = true;
                Szuseikan_Bottom = true;
                Szuseikan_Web = true;
                Szuseikan_Right = true;
            }
            else if (DanmenNum == 2)
            {
                // With two sections, D 1 gets the full label set. The bottom leader becomes the
                // plate variant Be when side plates exist, so the labels B and Be are never drawn
                // together.
                if (D == 1)
                {
                    Szuseikan_Left = true;
                    if (HaveSidePL == true)
                    {
                        Szuseikan_BottomPL = true;
                    }
                    else
                    {
                        Szuseikan_Bottom = true;
                    }
                    Szuseikan_Web = true;
                    Szuseikan_Right = true;//1段目の右の赤丸作成用
                }
                else
                {
                    Szuseikan_Bottom = true;
                    // The haunch label He replaces H, and it appears only here, for the second of
                    // two sections.
                    if (IsHaunch == true)
                    {
                        Szuseikan_LeftHaunch = true;
                    }
                }
            }
            else
            {
                // Any DanmenNum other than 1 or 2, including 0 or negative values, falls here. D 1
                // gives H and Be, D 2 gives B, tw and tf, and any other D gives only B.
                if (D == 1)
                {
                    Szuseikan_Left = true;
                    Szuseikan_BottomPL = true;
                }
                else if (D == 2)
                {
                    Szuseikan_Bottom = true;
                    Szuseikan_Web = true;
                    Szuseikan_Right = true;
                }
                else
                {
                    Szuseikan_Bottom = true;
                }
            }
            #endregion
            // Any exception from here on is swallowed and reported through AddError in the catch
            // at the end. Texts and filled regions already requested are not removed there.
            try
            {
                // In the H branch ZA is the depth, ZB the flange width, Zt1 the web thickness and
                // Zt2 the flange thickness. The section is centred horizontally on XPosLeft + Rz,
                // not on the middle of the panel.
                if (type == TekkotsuType_SimOP.H || type == TekkotsuType_SimOP.H_Build)
                {
                    //はりの作成
                    if ((DanmenNum == 2 & D == 2) & IsHaunch == true)
                    {
                        // A haunched second section is drawn at half its depth. For example, ZA
                        // 600 becomes 300, and every coordinate below Top shrinks with it.
                        ZA = ZA / 2;
                    }
                    if (HaveSidePL == true)
                    {
                        // The width grows by half to make room for the side plates. For example,
                        // ZB 200 gives syuuseiAtukiPL 50 and a new ZB of 300. This has to happen
                        // before the fillet radius and the x coordinates are worked out, because
                        // both read the new ZB.
                        syuuseiAtukiPL = ZB / 4;
                        ZB = ZB + syuuseiAtukiPL * 2;
                    }
                    if (type == TekkotsuType_SimOP.H_Build) //はりビルトアップはフィレットを作成しない
                    {
                        // A built-up H gets no fillet. With a radius of 0 the flange and web lines
                        // meet directly, and the fillet arcs further down are skipped.
                        TexOffsidesouhaba = 0;
                    }
                    else
                    {
                        // The fillet radius is an eighth of the possibly widened flange width. For
                        // example, ZB 300 gives 37.5.
                        TexOffsidesouhaba = ZB / 8;
                    }
                    // For example, XPosLeft 0, Rz 500, ZB 200 and Zt1 8 give Left1 400, Right1
                    // 600, Left2 496 and Right2 504. The web of thickness Zt1 is centred inside
                    // the flange.
                    Left1 = XPosLeft + Rz - ZB / 2;
                    Left2 = XPosLeft + Rz - Zt1 / 2;
                    Right1 = XPosLeft + Rz + ZB / 2;
                    Right2 = XPosLeft + Rz + Zt1 / 2;
                    // The top flange sits 30% of the panel height below YPosTop. For example,
                    // YPosTop 1000, YPosBottom 0, Zt2 12 and ZA 400 give Top 700, TopIn 688,
                    // Bottom 300 and BottomIn 312.
                    Top = YPosTop - (YPosTop - YPosBottom) * 0.3;
                    TopIn = Top - Zt2;
                    Bottom = Top - ZA;
                    BottomIn = Bottom + Zt2;

                    XPosMiddle = (Left1 + Right1) / 2;
                    //  上フランジ
                    P1 = new XYZ(Left1, Top, 0.0);
                    // The outer flange face spans the full width. The two inner-face pieces below
                    // stop one fillet radius short of the web, so the fillet arcs can close each
                    // gap.
                    P2 = new XYZ(Right1, Top, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Left1, TopIn, 0.0);
                    P2 = new XYZ(Left2 - TexOffsidesouhaba, TopIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Right2 + TexOffsidesouhaba, TopIn, 0.0);
                    P2 = new XYZ(Right1, TopIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);

                    //PLの薄い線追加、それに網掛け追加（上フランジ）
                    if (HaveSidePL == true)
                    {
                        // Each side-plate strip is syuuseiAtukiPL wide and fills the full flange
                        // thickness, at the outer end of the flange on each side.
                        CreateFilledRegion(doc, view, DrawSetting_Common.Hatch_NuritubusiId, DrawSetting_Common.Hatch_Nuritubusi, false, Left1, Left1 + syuuseiAtukiPL, Top, TopIn, 0.0);
                        CreateFilledRegion(doc, view, DrawSetting_Common.Hatch_NuritubusiId, DrawSetting_Common.Hatch_Nuritubusi, false, Right1 - syuuseiAtukiPL, Right1, Top, TopIn, 0.0);
                    }

                    //      下フランジ
                    P1 = new XYZ(Left1, BottomIn, 0.0);
                    // This mirrors the top flange: the inner faces stop one fillet radius short of
                    // the web and the outer face spans Left1 to Right1.
                    P2 = new XYZ(Left2 - TexOffsidesouhaba, BottomIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Right2 + TexOffsidesouhaba, BottomIn, 0.0);
                    P2 = new XYZ(Right1, BottomIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Left1, Bottom, 0.0);
                    P2 = new XYZ(Right1, Bottom, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);

                    //PLの薄い線追加、それに網掛け追加（下フランジ）
                    if (HaveSidePL == true)
                    {
                        // These are the same plate strips as on the top flange, placed between
                        // BottomIn and Bottom.
                        CreateFilledRegion(doc, view, DrawSetting_Common.Hatch_NuritubusiId, DrawSetting_Common.Hatch_Nuritubusi, false, Left1, Left1 + syuuseiAtukiPL, BottomIn, Bottom, 0.0);
                        CreateFilledRegion(doc, view, DrawSetting_Common.Hatch_NuritubusiId, DrawSetting_Common.Hatch_Nuritubusi, false, Right1 - syuuseiAtukiPL, Right1, BottomIn, Bottom, 0.0);
                    }

                    //  引き出し線
                    if (Szuseikan_Right == true)//1段目の右の赤丸作成用
                    {
                        //右赤丸作成
                        P1 = new XYZ(Right1 + mm2ft(1) * Scale, Top, 0.0);
                        // The tf mark draws two short ticks from 1 to 3 scaled units right of the
                        // flange, at Top and at TopIn. A vertical line at the 3-unit mark then
                        // joins them.
                        P2 = new XYZ(Right1 + mm2ft(3) * Scale, Top, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Right1 + mm2ft(1) * Scale, TopIn, 0.0);
                        P2 = new XYZ(Right1 + mm2ft(3) * Scale, TopIn, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Right1 + mm2ft(3) * Scale, Top, 0.0);
                        P2 = new XYZ(Right1 + mm2ft(3) * Scale, TopIn, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        // The marker circles reuse P1 and P2 from the vertical line just built, so
                        // they land on its two ends. Their radius is mm2ft(10) and is not
                        // multiplied by Scale, unlike the offsets.
                        C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);
                        C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);

                        // The label sits 5 scaled units right of the flange, halfway through the
                        // flange thickness.
                        P1 = new XYZ(Right1 + mm2ft(5) * Scale, (Top + TopIn) / 2, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, 2.0 / Scale, "tf", TextAlign.center, TNT3);
                    }
                    //  引出し線　tw
                    if (Szuseikan_Web == true)
                    {
                        // The tw mark crosses the web horizontally from Right2 to Left2 at
                        // mid-height between the inner flange faces. It has a circle at each end.
                        P1 = new XYZ(Right2, (TopIn + BottomIn) / 2, 0.0);
                        P2 = new XYZ(Left2, P1.Y, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);
                        C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);

                        // The label sits 2 scaled units right of the web face, at the height of
                        // the crossing line.
                        P1 = new XYZ(Right2 + mm2ft(2) * Scale, P1.Y, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, 2.0 / Scale, "tw", TextAlign.center, TNT3);
                    }
                    //  引出し線　H
                    if (Szuseikan_Left == true)
                    {
                        // The H dimension sits left of the section. Ticks at Top and Bottom run
                        // from 1 to 3 scaled units out, and a vertical line at 3 units carries
                        // circles at both ends.
                        P1 = new XYZ(Left1 - mm2ft(1) * Scale, Top, 0.0);
                        P2 = new XYZ(Left1 - mm2ft(3) * Scale, Top, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Left1 - mm2ft(1) * Scale, Bottom, 0.0);
                        P2 = new XYZ(Left1 - mm2ft(3) * Scale, Bottom, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Left1 - mm2ft(3) * Scale, Top, 0.0);
                        P2 = new XYZ(Left1 - mm2ft(3) * Scale, Bottom, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);
                        C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);

                        P1 = new XYZ(Left1 - mm2ft(5) * Scale, (Top + Bottom) / 2, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, 2.0 / Scale, "H", TextAlign.center, TNT3);
                    }
                    //  引出し線　He
                    if (Szuseikan_LeftHaunch == true)
                    {
                        // The He mark has exactly the same geometry as the H mark. Only the label
                        // differs, and the flag table never sets both.
                        P1 = new XYZ(Left1 - mm2ft(1) * Scale, Top, 0.0);
                        P2 = new XYZ(Left1 - mm2ft(3) * Scale, Top, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Left1 - mm2ft(1) * Scale, Bottom, 0.0);
                        P2 = new XYZ(Left1 - mm2ft(3) * Scale, Bottom, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Left1 - mm2ft(3) * Scale, Top, 0.0);
                        P2 = new XYZ(Left1 - mm2ft(3) * Scale, Bottom, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);
                        C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);

                        P1 = new XYZ(Left1 - mm2ft(5) * Scale, (Top + Bottom) / 2, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, 2.0 / Scale, "He", TextAlign.center, TNT3);
                    }

                    //  全体線外側
                    //      左
                    P1 = new XYZ(Left1, Top, 0.0);
                    // The flange edges span Top to TopIn and BottomIn to Bottom. The web faces in
                    // between are shortened by the fillet radius at each end to meet the fillet
                    // arcs.
                    P2 = new XYZ(Left1, TopIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Left2, TopIn - TexOffsidesouhaba, 0.0);
                    P2 = new XYZ(Left2, BottomIn + TexOffsidesouhaba, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Left1, BottomIn, 0.0);
                    P2 = new XYZ(Left1, Bottom, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    //      右
                    P1 = new XYZ(Right1, Top, 0.0);
                    P2 = new XYZ(Right1, TopIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    // The right web face is shortened in the same way so that it meets the
                    // right-hand fillet arcs.
                    P1 = new XYZ(Right2, TopIn - TexOffsidesouhaba, 0.0);
                    P2 = new XYZ(Right2, BottomIn + TexOffsidesouhaba, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Right1, BottomIn, 0.0);
                    P2 = new XYZ(Right1, Bottom, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    //  引出し線　B
                    if (Szuseikan_Bottom == true)
                    {
                        // The B dimension hangs below the section. Vertical ticks at Left1 and
                        // Right1 run from 1 to 4.5 scaled units down, and a horizontal line at 4.5
                        // units joins them.
                        P1 = new XYZ(Left1, Bottom - mm2ft(1) * Scale, 0.0);
                        P2 = new XYZ(Left1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Right1, Bottom - mm2ft(1) * Scale, 0.0);
                        P2 = new XYZ(Right1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Left1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        P2 = new XYZ(Right1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        // P1 and P2 here are the ends of the horizontal dimension line, so the
                        // circles sit on that line, not on the ticks.
                        C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);
                        C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);

                        // The label is centred horizontally and placed 1 scaled unit below the
                        // bottom flange.
                        P1 = new XYZ((Left1 + Right1) / 2, Bottom - mm2ft(1) * Scale, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 0, 0);
                        CreateText(doc, view, P1, tr, br, 2.0 / Scale, "B", TextAlign.center, TNT3);
                    }
                    //  引出し線　Be
                    if (Szuseikan_BottomPL == true)
                    {
                        // The Be mark has the same geometry as B and is only chosen when side
                        // plates are flagged.
                        P1 = new XYZ(Left1, Bottom - mm2ft(1) * Scale, 0.0);
                        P2 = new XYZ(Left1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Right1, Bottom - mm2ft(1) * Scale, 0.0);
                        P2 = new XYZ(Right1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(Left1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        P2 = new XYZ(Right1, Bottom - mm2ft(4.5) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);
                        C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);

                        P1 = new XYZ((Left1 + Right1) / 2, Bottom - mm2ft(1) * Scale, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 0, 0);
                        CreateText(doc, view, P1, tr, br, 2.0 / Scale, "Be", TextAlign.center, TNT3);
                    }
                    // Skipped for H_Build, where the radius is 0. Each quarter arc is centred in
                    // the empty corner beside the web, one radius from both the web face and the
                    // inner flange face. Its angle range joins the shortened web line to the
                    // shortened flange line.
                    if (TexOffsidesouhaba > 0)
                    {
                        //      左上
                        C = CreateArc(new XYZ(Left2 - TexOffsidesouhaba, TopIn - TexOffsidesouhaba, 0.0), TexOffsidesouhaba, 0, Math.PI / 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        // The centre is (Left2 - r, TopIn - r) with angles 0 to π/2, so the arc
                        // runs from (Left2, TopIn - r) to (Left2 - r, TopIn). For example, with r
                        // 25 and Left2 496 it runs from x 496 to x 471.
                        CA.Append(C);
                        //      右上
                        C = CreateArc(new XYZ(Right2 + TexOffsidesouhaba, TopIn - TexOffsidesouhaba, 0.0), TexOffsidesouhaba, Math.PI / 2, Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        // The right-hand corners use the quadrants that face left, π/2 to π at the
                        // top and π to 3π/2 at the bottom.
                        CA.Append(C);
                        //      左下
                        C = CreateArc(new XYZ(Left2 - TexOffsidesouhaba, BottomIn + TexOffsidesouhaba, 0.0), TexOffsidesouhaba, 3 * Math.PI / 2, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        //      右下
                        C = CreateArc(new XYZ(Right2 + TexOffsidesouhaba, BottomIn + TexOffsidesouhaba, 0.0), TexOffsidesouhaba, Math.PI, 3 * Math.PI / 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                    }

                    // For category SCC only, this writes a fixed template caption naming the
                    // symbols, not the member's actual sizes. The BH form is used for H_Build.
                    if (category == CS.Texts.Category_SCC)
                    {
                        //タイプと断面表記
                        if (type == TekkotsuType_SimOP.H_Build)
                        {
                            //ビルトアップ化
                            text = "BH - H x B x tw x tf";
                        }
                        else
                        {
                            text = "H - H x B x tw x tf";
                        }

                        // The caption sits 6 scaled units below the inner bottom flange face. Its
                        // width argument is the panel width divided by Scale rather than the 2.0 /
                        // Scale used for leader labels.
                        P1 = new XYZ(XPosMiddle, BottomIn - mm2ft(6) * Scale, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, (XPosRight - XPosLeft) / Scale, text, TextAlign.center, TNT3);
                    }

                }
                else if (type == TekkotsuType_SimOP.Pipe || type == TekkotsuType_SimOP.Pipe_CFT)
                {
                    //  小梁の作成
                    //  内径
                    YPosMiddle = (YPosBottom + YPosTop) / 2;
                    // In the pipe branch ZA is the outer diameter and Zt1 the wall thickness, and
                    // the pipe is centred in the panel. Of the extent values below, only Left1,
                    // Right1, Bottom and BottomIn are read later.
                    XPosMiddle = (XPosLeft + XPosRight) / 2;
                    Left1 = XPosMiddle - ZA / 2;
                    Left2 = Left1 + Zt1;
                    Right1 = XPosMiddle + ZA / 2;
                    Right2 = Right1 - Zt1;
                    Bottom = YPosMiddle - ZA / 2;
                    BottomIn = Bottom + Zt1;
                    Top = YPosMiddle + ZA / 2;
                    TopIn = Top - Zt1;

                    //  外径
                    R = ZA / 2;
                    // This is a full-circle outer wall. For example, a panel 0..1000 by 0..800
                    // with ZA 300 and Zt1 10 gives a centre of (500, 400), an outer radius of 150
                    // and an inner radius of 140.
                    C = CreateArc(new XYZ(XPosMiddle, YPosMiddle, 0.0), R, 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    CA.Append(C);
                    //  内径
                    R = (ZA - Zt1 * 2) / 2;
                    C = CreateArc(new XYZ(XPosMiddle, YPosMiddle, 0.0), R, 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    CA.Append(C);

                    //  引き出し線
                    //      t
                    P1 = new XYZ(XPosMiddle + ZA / 2, YPosMiddle, 0.0);
                    // The t mark crosses the wall horizontally at the centre height, from the
                    // outer radius to the inner radius. With the example numbers it runs from x
                    // 650 to x 640.
                    P2 = new XYZ(XPosMiddle + (ZA - Zt1 * 2) / 2, P1.Y, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);
                    C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);

                    P1 = new XYZ(P1.X + mm2ft(2) * Scale, P1.Y, 0.0);
                    tr = new XYZ(1, 0, 0);
                    br = new XYZ(0, 1, 0);
                    CreateText(doc, view, P1, tr, br, 2.0 / Scale, "t", TextAlign.center, TNT3);
                    //   D
                    P1 = new XYZ(Left1, Bottom - mm2ft(1) * Scale, 0.0);
                    // The D dimension hangs below the pipe, with ticks 1 to 5 scaled units down at
                    // the left and right extremes and a joining line at 5 units.
                    P2 = new XYZ(Left1, Bottom - mm2ft(5) * Scale, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    P1 = new XYZ(Right1, Bottom - mm2ft(1) * Scale, 0.0);
                    P2 = new XYZ(Right1, Bottom - mm2ft(5) * Scale, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    P1 = new XYZ(Left1, Bottom - mm2ft(5) * Scale, 0.0);
                    P2 = new XYZ(Right1, Bottom - mm2ft(5) * Scale, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);
                    C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);

                    P1 = new XYZ((Left1 + Right1) / 2, Bottom - mm2ft(1) * Scale, 0.0);
                    tr = new XYZ(1, 0, 0);
                    br = new XYZ(0, 0, 0);
                    CreateText(doc, view, P1, tr, br, 2.0 / Scale, "D", TextAlign.center, TNT3);
                    // This is true only for Pipe_CFT, and it fills the inside of the inner circle
                    // with the Hatch1 pattern.
                    if (TekkotuFlag == true)
                    {
                        filledRegionTypeFillPatternId = DrawSetting_Common.Hatch1Id;
                        HatchName = DrawSetting_Common.Hatch1;
                        //斜線１の作成
                        FilteredElementCollector collector = new FilteredElementCollector(doc);

                        // The collector gathers detail-component category elements. Only those
                        // that cast to FilledRegionType are considered in the loops below.
                        filters.Clear();
                        filters.Add(new ElementCategoryFilter(BuiltInCategory.OST_DetailComponents));
                        orFilter = new LogicalOrFilter(filters);
                        els = collector.WherePasses(orFilter).ToElements();

                        foreach (Element e in els)
                        {
                            filledRegionType1 = e as FilledRegionType;
                            if (filledRegionType1 != null)
                            {
                                // The first type whose name matches is reused. Its foreground
                                // pattern is overwritten with Hatch1Id, and that change applies to
                                // the type itself, not just to this one fill.
                                if (filledRegionType1.Name == HatchName)
                                {
                                    finded4 = true;
                                    if (filledRegionTypeFillPatternId != null)
                                    {
                                        filledRegionType1.ForegroundPatternId = filledRegionTypeFillPatternId;
                                    }
                                    // The loop stops at the first match, so a duplicate name
                                    // further on is never touched.
                                    filledRegionTypeFillPatternIdFoundation = filledRegionType1.Id;
                                    break;
                                }
                            }
                        }

                        //該当する網掛けがない場合は、類似の列挙型の網掛けを複製する
                        if (finded4 == false)
                        {
                            // When no type with the name exists, the first FilledRegionType found
                            // is duplicated under HatchName. A later call then finds that copy in
                            // the first loop instead of duplicating again.
                            foreach (Element e in els)
                            {
                                filledRegionType1 = e as FilledRegionType;
                                if (filledRegionType1 != null)
                                {
                                    // If no FilledRegionType was collected at all, neither loop
                                    // sets a type id, and the fill below is skipped.
                                    filledRegionType1Foundation = filledRegionType1.Duplicate(HatchName) as FilledRegionType;
                                    if (filledRegionTypeFillPatternId != null)
                                    {
                                        filledRegionType1Foundation.ForegroundPatternId = filledRegionTypeFillPatternId;
                                    }
                                    filledRegionTypeFillPatternIdFoundation = filledRegionType1Foundation.Id;
                                    break;
                                }
                            }
                        }
                        // The inner boundary is built from two half arcs, 0 to π and π to 2π,
                        // joined end to end into one closed CurveLoop.
                        List<Curve> Curve_horz1 = new List<Curve>();
                        IList<CurveLoop> Curve_ = new List<CurveLoop>();
                        CurveLoop curveloop_horz1; //内径のカーブループ

                        // The fill is created only when both a type and a pattern id are known. A
                        // null Hatch1Id therefore suppresses the hatch even if the type was found.
                        if ((filledRegionTypeFillPatternIdFoundation != null & (filledRegionTypeFillPatternId != null)))
                        {
                            R = (ZA - Zt1 * 2) / 2;
                            C = CreateArc(new XYZ(XPosMiddle, YPosMiddle, 0.0), R, 0, Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                            Curve_horz1.Add(C);

                            C = CreateArc(new XYZ(XPosMiddle, YPosMiddle, 0.0), R, Math.PI, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                            Curve_horz1.Add(C);

                            curveloop_horz1 = CurveLoop.Create(Curve_horz1);
                            Curve_.Add(curveloop_horz1);

                            // This places the region in the given view using the single
                            // inner-circle loop, so the wall itself stays unfilled.
                            FilledRegion.Create(doc, filledRegionTypeFillPatternIdFoundation, view.Id, Curve_);
                        }
                    }
                    if (category == CS.Texts.Category_SCC)
                    {
                        // Fixed caption template for pipes, positioned 7 scaled units below the
                        // inner bottom wall.
                        text = "P - D x t";

                        P1 = new XYZ(XPosMiddle, BottomIn - mm2ft(7) * Scale, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, (XPosRight - XPosLeft) / Scale, text, TextAlign.center, TNT3);
                    }
                }
                else
                {
                    // Built-up boxes get square corners with a radius of 0. The other box types
                    // get a corner radius of ZB / 8, and the same radius is used for the inner
                    // corners.
                    if (type == TekkotsuType_SimOP.Box_Build || type == TekkotsuType_SimOP.Box_Build_CFT || type == TekkotsuType_SimOP.Box_Build_CFT_Square || type == TekkotsuType_SimOP.Box_Build_Square)
                    {
                        TexOffsidesouhaba = 0;
                    }
                    else
                    {
                        TexOffsidesouhaba = ZB / 8;
                    }
                    YPosMiddle = (YPosBottom + YPosTop) / 2;
                    XPosMiddle = (XPosLeft + XPosRight) / 2;
                    // In the box branch ZA is the width, ZB the height, Zt2 the side wall and Zt1
                    // the top and bottom wall. For example, a panel 0..1000 by 0..800 with ZA 300,
                    // ZB 400, Zt1 12 and Zt2 16 gives Left1 350, Left2 366, Right2 634, Right1
                    // 650, Bottom 200, BottomIn 212, TopIn 588, Top 600 and radius 50.
                    Left1 = XPosMiddle - ZA / 2;
                    Left2 = Left1 + Zt2;
                    Right1 = XPosMiddle + ZA / 2;
                    Right2 = Right1 - Zt2;
                    Bottom = YPosMiddle - ZB / 2;
                    BottomIn = Bottom + Zt1;
                    Top = YPosMiddle + ZB / 2;
                    TopIn = Top - Zt1;


                    //  全体線
                    //      下
                    P1 = new XYZ(Left1 + TexOffsidesouhaba, Bottom, 0.0);
                    // Every horizontal face is shortened by the corner radius at each end. The
                    // vertical faces are shortened the same way, leaving room for the eight corner
                    // arcs.
                    P2 = new XYZ(Right1 - TexOffsidesouhaba, Bottom, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Left2 + TexOffsidesouhaba, BottomIn, 0.0);
                    P2 = new XYZ(Right2 - TexOffsidesouhaba, BottomIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    //      上
                    P1 = new XYZ(Left2 + TexOffsidesouhaba, TopIn, 0.0);
                    P2 = new XYZ(Right2 - TexOffsidesouhaba, TopIn, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Left1 + TexOffsidesouhaba, Top, 0.0);
                    P2 = new XYZ(Right1 - TexOffsidesouhaba, Top, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    //      引き出し線

                    if (type == TekkotsuType_SimOP.Box_Build || type == TekkotsuType_SimOP.Box_Build_CFT || type == TekkotsuType_SimOP.Box_Build_CFT_Square || type == TekkotsuType_SimOP.Box_Build_Square)
                    {
                        // Built-up boxes label the side wall t1 because a separate t2 mark is
                        // added for the bottom plate. Other boxes use a single t.
                        id = "t1";
                    }
                    else
                    {
                        id = "t";
                    }
                    // The t mark crosses the right side wall horizontally, from Right1 to Right2,
                    // at mid-height between the inner faces.
                    P1 = new XYZ(Right1, (TopIn + BottomIn) / 2, 0.0);
                    P2 = new XYZ(Right2, P1.Y, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);
                    C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);

                    P1 = new XYZ(P1.X + mm2ft(2) * Scale, P1.Y, 0.0);
                    tr = new XYZ(1, 0, 0);
                    br = new XYZ(0, 1, 0);
                    CreateText(doc, view, P1, tr, br, 2.0 / Scale, id, TextAlign.center, TNT3);
                    //      D
                    P1 = new XYZ(Left1 - mm2ft(1) * Scale, Top, 0.0);
                    // The D dimension sits left of the box. Ticks at Top and Bottom run 1 to 3
                    // scaled units out, and a vertical line at 3 units carries circles at both
                    // ends.
                    P2 = new XYZ(Left1 - mm2ft(3) * Scale, Top, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    P1 = new XYZ(Left1 - mm2ft(1) * Scale, Bottom, 0.0);
                    P2 = new XYZ(Left1 - mm2ft(3) * Scale, Bottom, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    P1 = new XYZ(Left1 - mm2ft(3) * Scale, Top, 0.0);
                    P2 = new XYZ(Left1 - mm2ft(3) * Scale, Bottom, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);
                    C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);

                    P1 = new XYZ(Left1 - mm2ft(5) * Scale, (Top + Bottom) / 2, 0.0);
                    tr = new XYZ(1, 0, 0);
                    br = new XYZ(0, 1, 0);
                    CreateText(doc, view, P1, tr, br, 2.0 / Scale, "D", TextAlign.center, TNT3);

                    //    全体線内側
                    //        左
                    P1 = new XYZ(Left1, Bottom + TexOffsidesouhaba, 0.0);
                    // The outer vertical faces are shortened by the radius from Bottom and Top.
                    // The inner faces are shortened from BottomIn and TopIn.
                    P2 = new XYZ(Left1, Top - TexOffsidesouhaba, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Left2, BottomIn + TexOffsidesouhaba, 0.0);
                    P2 = new XYZ(Left2, TopIn - TexOffsidesouhaba, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    //        右
                    P1 = new XYZ(Right2, BottomIn + TexOffsidesouhaba, 0.0);
                    P2 = new XYZ(Right2, TopIn - TexOffsidesouhaba, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    P1 = new XYZ(Right1, Bottom + TexOffsidesouhaba, 0.0);
                    P2 = new XYZ(Right1, Top - TexOffsidesouhaba, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    CA.Append(C);
                    //  引出し線　B
                    P1 = new XYZ(Left1, Bottom - mm2ft(1) * Scale, 0.0);
                    // The B dimension hangs below the box, with ticks 1 to 5 scaled units down and
                    // a joining line at 5 units.
                    P2 = new XYZ(Left1, Bottom - mm2ft(5) * Scale, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    P1 = new XYZ(Right1, Bottom - mm2ft(1) * Scale, 0.0);
                    P2 = new XYZ(Right1, Bottom - mm2ft(5) * Scale, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    P1 = new XYZ(Left1, Bottom - mm2ft(5) * Scale, 0.0);
                    P2 = new XYZ(Right1, Bottom - mm2ft(5) * Scale, 0.0);
                    C = CreateCurve(P1, P2, doc);
                    DetailCA.Append(C);
                    C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);
                    C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    DetailCA.Append(C);

                    P1 = new XYZ((Left1 + Right1) / 2, Bottom - mm2ft(1) * Scale, 0.0);
                    tr = new XYZ(1, 0, 0);
                    br = new XYZ(0, 0, 0);
                    CreateText(doc, view, P1, tr, br, 2.0 / Scale, "B", TextAlign.center, TNT3);
                    //  引出し線　t2
                    if (type == TekkotsuType_SimOP.Box_Build || type == TekkotsuType_SimOP.Box_Build_CFT || type == TekkotsuType_SimOP.Box_Build_CFT_Square || type == TekkotsuType_SimOP.Box_Build_Square)
                    {
                        // Built-up boxes only. A vertical mark crosses the bottom plate at ZB / 6
                        // in from Left1. With the example numbers that is x 416.67, from y 200 to
                        // y 212.
                        P1 = new XYZ(Left1 + ZB / 6, Bottom, 0.0);
                        P2 = new XYZ(P1.X, BottomIn, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        C = CreateArc(P1, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);
                        C = CreateArc(P2, mm2ft(10), 0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        DetailCA.Append(C);

                        P1 = new XYZ(P1.X, BottomIn - mm2ft(1.5) * Scale, 0.0);
                        tr = new XYZ(0, 1, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, 2.0 / Scale, "t2", TextAlign.center, TNT3);
                    }
                    //半径
                    if (TexOffsidesouhaba > 0)
                    {
                        // The first four arcs round the inner corners and the last four round the
                        // outer corners. Each is centred one radius in from both faces, and each
                        // is given the quadrant facing its own corner.
                        C = CreateArc(new XYZ(Left2 + TexOffsidesouhaba, TopIn - TexOffsidesouhaba, 0.0), TexOffsidesouhaba, Math.PI / 2, Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        C = CreateArc(new XYZ(Right2 - TexOffsidesouhaba, TopIn - TexOffsidesouhaba, 0.0), TexOffsidesouhaba, 0, Math.PI / 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        C = CreateArc(new XYZ(Left2 + TexOffsidesouhaba, BottomIn + TexOffsidesouhaba, 0.0), TexOffsidesouhaba, Math.PI, 3 * Math.PI / 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        C = CreateArc(new XYZ(Right2 - TexOffsidesouhaba, BottomIn + TexOffsidesouhaba, 0.0), TexOffsidesouhaba, 3 * Math.PI / 2, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        C = CreateArc(new XYZ(Left1 + TexOffsidesouhaba, Top - TexOffsidesouhaba, 0.0), TexOffsidesouhaba, Math.PI / 2, Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        C = CreateArc(new XYZ(Right1 - TexOffsidesouhaba, Top - TexOffsidesouhaba, 0.0), TexOffsidesouhaba, 0, Math.PI / 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        C = CreateArc(new XYZ(Left1 + TexOffsidesouhaba, Bottom + TexOffsidesouhaba, 0.0), TexOffsidesouhaba, Math.PI, 3 * Math.PI / 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                        C = CreateArc(new XYZ(Right1 - TexOffsidesouhaba, Bottom + TexOffsidesouhaba, 0.0), TexOffsidesouhaba, 3 * Math.PI / 2, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        CA.Append(C);
                    }

                    //網掛け（柱内）
                    if (TekkotuFlag == true)
                    {
                        // This is true only for the four CFT box types, and it hatches the inner
                        // rectangle between the walls. The corner radius is passed along so the
                        // fill can follow the rounded inner corners.
                        filledRegionTypeFillPatternId = DrawSetting_Common.Hatch1Id;
                        HatchName = DrawSetting_Common.Hatch1;
                        CreateFilledRegion(doc, view, filledRegionTypeFillPatternId, HatchName, false, Left2, Right2, TopIn, BottomIn, TexOffsidesouhaba);
                    }

                    if (category == CS.Texts.Category_SCC)
                    {
                        //タイプと断面表記
                        if (type == TekkotsuType_SimOP.Box_Build || type == TekkotsuType_SimOP.Box_Build_CFT || type == TekkotsuType_SimOP.Box_Build_CFT_Square || type == TekkotsuType_SimOP.Box_Build_Square)
                        {
                            // Fixed caption template; the BB form lists both wall thicknesses for
                            // built-up boxes.
                            text = "BB - B x D x t1 x t2";
                        }
                        else
                        {
                            text = "B - B x D x t";
                        }

                        // The caption is centred under the box, 7 scaled units below the inner
                        // bottom face.
                        P1 = new XYZ(XPosMiddle, BottomIn - mm2ft(7) * Scale, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 1, 0);
                        CreateText(doc, view, P1, tr, br, (XPosRight - XPosLeft) / Scale, text, TextAlign.center, TNT3);
                    }
                }

                //CFT用型用のタイトル表示ここから．仕方なく外側に作る
                if (CFTTopKaiName != "" && CFTTopKaiName != null)
                {
                    // The title needs both a non-empty CFTTopKaiName and a CFT type. The test for
                    // "" runs first, but a null name still fails the second test. Top and
                    // XPosMiddle come from whichever branch ran above.
                    if (TekkotuFlag == true)
                    {
                        // These are offsets in the same units passed to mm2ft, each multiplied by
                        // Scale below: 8.5 for the bent leader, 5 for how far it drops below Top,
                        // and 10 and 6 for the two text rows.
                        double offset1 = 8.5d;
                        double offset2 = 5d;
                        double offset3 = 10d;
                        double offset4 = 6d;
                        double offset5 = 4d;
                        //タイプと断面表記
                        P1 = new XYZ(XPosMiddle, Top + mm2ft(offset1) * Scale, 0.0);
                        // The leader runs 4 scaled units left from above the section centre, then
                        // drops straight down to 5 scaled units below Top, crossing into the
                        // section.
                        P2 = new XYZ(P1.X - mm2ft(offset5) * Scale, Top + mm2ft(offset1) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(P2.X, P2.Y, 0.0);
                        P2 = new XYZ(P2.X, Top - mm2ft(offset2) * Scale, 0.0);
                        C = CreateCurve(P1, P2, doc);
                        DetailCA.Append(C);
                        P1 = new XYZ(XPosMiddle, Top + mm2ft(offset3) * Scale, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 0, 0);
                        // The first row sits at 10 scaled units above Top and the second at 6.
                        // Both are left-aligned from the section centre, with a width argument of
                        // 4 / Scale.
                        CreateText(doc, view, P1, tr, br, 4 / Scale, "充填コンクリート", TextAlign.left, TNT3);
                        P1 = new XYZ(XPosMiddle, Top + mm2ft(offset4) * Scale, 0.0);
                        tr = new XYZ(1, 0, 0);
                        br = new XYZ(0, 0, 0);
                        // The second row is CFTTopKaiName followed by a fixed suffix.
                        CreateText(doc, view, P1, tr, br, 4 / Scale, CFTTopKaiName + "まで", TextAlign.left, TNT3);
                    }
                }
                //CF用型用のタイトル表示ここまで

                //引き出し線は実線
                if ((DetailCA != null && DetailCA.Size > 0))
                {
                    // Leader curves are created in the view in one batch. Each then has its line
                    // style parameter set to LineKind12Id; if that id is null, the curves keep the
                    // default style.
                    foreach (DetailCurve DC in doc.Create.NewDetailCurveArray(view, DetailCA))
                    {
                        P7 = DC.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if ((P7 != null) && DrawSetting_Common.LineKind12Id != null)
                        {
                            P7.Set(DrawSetting_Common.LineKind12Id);
                        }
                    }
                }

                //外形線は中線にセットする
                if ((CA != null) && CA.Size > 0)
                {
                    // Outline curves are created the same way but styled with LineKind1Id, which
                    // keeps them visually distinct from the leader marks.
                    foreach (DetailCurve DC in doc.Create.NewDetailCurveArray(view, CA))
                    {
                        P7 = DC.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if ((P7 != null) && DrawSetting_Common.LineKind1Id != null)
                        {
                            P7.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    // Any curves already held in DetailCADCA receive the same outline style. This
                    // runs only when CA produced curves.
                    if (DetailCADCA.Size > 0)
                    {
                        foreach (DetailCurve DC in DetailCADCA)
                        {
                            P7 = DC.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                            if ((P7 != null) && DrawSetting_Common.LineKind1Id != null)
                            {
                                P7.Set(DrawSetting_Common.LineKind1Id);
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {
                // Every failure in the drawing is reduced to one info-level notice. The message
                // carries the member symbol Fugo in parentheses so the affected section can be
                // identified, and the method then returns normally.
                AddError(CS.Texts.ErrorMessage_Notice, CS.Texts.WarningMessage_DrawTekkotu + "(" + Fugo + ")", REXErrorLevel.Info);
            }
        }
        #endregion
    }
}
