/*
 * Draws the cross-section of a wall's rebar into a sheet view, fitted to the frame whose corners
 * arrive in sp and ep. Bar circles are spaced down the frame by the wall's horizontal-bar pitch,
 * between the two wall faces. One branch draws a single bar layer on the wall centre line; the
 * other draws two layers inset from the faces, with tie lines between them about every metre. Most
 * curves are only appended to the caller's CA1, CA2 and CA3 arrays, but the two face ticks become
 * detail curves at once so their references can drive a Revit dimension. Any exception ends the
 * drawing and is logged as a notice.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows;

using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {

        /// <summary>
        /// sp and ep are passed by ref and reused as scratch endpoints for every curve, so on
        /// return they hold the last curve drawn, not the original frame corners. Callers that need
        /// the frame afterwards must keep their own copy.
        /// </summary>
        static void DrawDanmenWall(Common.FamilyParamerterStruct_Wal paramWal, Common.DrawSettingStruct set, Document doc, ViewSheet sheet, View view, Transaction transaction, ref XYZ sp, ref XYZ ep, UV maxpointS, UV minpointS, ref CurveArray CADum, ref CurveArray CA3, ref CurveArray CA2, ref CurveArray CA1, TextNoteType TNT3, TextNoteType TNT4, TextNoteType TNT45, TextNoteType TNT6, TextNoteType TNT8, Common.SheetInfo sinfo, string category, double Scale, double Scale_Kai, double Scale_Sugata, double W_Title2, double WakuSize_H2, double W_List2, double H_Title2, double TNT3Height2, double TNT4Height2, double TNT45Height2, double TNT6Height2, double TNT8Height2, double Aki_Zumen_Title2, double Aki_Zumen_ShukuSyaku2, double space_L, double space_U, DimensionType DimTypeUD1, DimensionType DimTypeLR1, DimensionType DimTypeLR2)
        {
            var LineSepaStep = 1200.0;//回り筋の幅
            #region "Declaration"
            // Base symbol size in millimetres, scaled with the drawing. At Scale 50 it is 50 mm,
            // giving bar circles of radius 10 mm (tmpHight / 5) and highlight circles of radius 50
            // mm.
            double tmpHight = 1.0 * Scale;


            #endregion
            // Row indices (0 = top bar) whose two bar circles get a tie line in the double-layer
            // branch; filled just before the per-bar loop.
            List<int> tateIndex = new List<int>();
            // Geometry options reused later to pull referenceable lines out of the face-tick
            // detail curves.
            Options opt = new Options();
            // Sets a shared static correction that later text placement reads, scaled from the
            // default by the drawing scale; at set.Scale 100 it becomes twice the default. The
            // value persists after this method returns.
            Common.StringCorrection = Common.StringCorrectionDefault * set.Scale / 50.0;

            try
            {



                #region "Declaration"
                // Clear gap in millimetres from each wall face to the inner bar line in the
                // double-layer layout.
                var TateKanKan = 50.0;//タテ筋本
                // Inset from a wall face to an inner bar line: 50 mm plus one bar-circle diameter
                // (2 × tmpHight / 5). At Scale 50 that is 50 + 20 = 70 mm, converted to feet.
                var LineSepaSta = Common.mm2ft(TateKanKan + tmpHight / 5.0 * 2.0, 0); //筋の起点距離
                var LineSepaStep_ = Common.mm2ft(LineSepaStep, 0); //筋の起点距離
                var hoseiTateLn = 10.0;
                var dHankei = Common.mm2ft(hoseiTateLn, 0);
                // Wall thickness in millimetres; converted below to TateMaxWD, the horizontal
                // distance between the two face lines.
                var d = paramWal.Depth;
                var Barsu = 0;
                var TextSize = TNT3Height2;
                var d1 = paramWal.YokoD1;
                // Horizontal-bar pitch in millimetres; as TateRangeL it is the vertical spacing
                // between consecutive bar circles.
                var d4 = paramWal.YokoPitch;
                var dMarugimax = Common.mm2ft(d1, 0);
                var TateRangeL = Common.mm2ft(d4, 0); //本 yoko
                var TateMaxWD = Common.mm2ft(d, 0); //墙厚方向的长度

                double hankei;
                // Frame width (positive when ep is right of sp) and frame height. All later x and
                // y positions are derived from these two values.
                var zettaiti = ep.X - sp.X;
                var scalexy = Math.Abs(ep.Y - sp.Y);
                // Text height handed to CreateText: 70 % of the frame height divided by the
                // drawing scale.
                var TextSize2 = (scalexy * 0.7) / Scale;

                XYZ TextPoint1 = null;
                var Zeroptstf = new XYZ(sp.X, sp.Y - 0, 0);
                // Label texts: "タテ" plus the vertical-bar spec and "ヨコ" plus the horizontal-bar
                // spec. Both are placed at the left of the section.
                var configcurvesstr1 = "タテ  " + paramWal.RebarStr1;
                var configcurvesstr2 = "ヨコ  " + paramWal.RebarStr2;


                #endregion

                double[] pos_ty = null;
                double[] new_y = new double[6];
                double yl = 0, x_re_left = 0, x_re_right = 0, y_up = 0, y_low = 0;

                // Maruw (frame height) and temp4 (frame width) are the values the layout below
                // works from.
                var Maruw = scalexy;
                var temp4 = zettaiti;

                //'Y方向中央が納まる納まるようにする

                //戦闘筋位置追加(y方向)  2019/06/07
                set.Dim_Down = true;
                // Switches the dimension flags on the settings object before layout: dimensions go
                // below the section, not above.
                set.Dim_Up = false;
                // Space reserved for the dimension strip below the bars, in millimetres scaled by
                // the drawing scale. yl is the same space in feet.
                var Dimhosei = (Common.DrawSetting_Common.SumpoLength_4 - Common.DrawSetting_Common.DimensionCorrection) * Scale; //戦闘寸法下部補正量//
                yl = Common.mm2ft(Dimhosei, 0);
                // Usable bar height: frame height minus the dimension strip twice and another 500
                // mm. Barsu is the number of whole pitches that fit, plus one. Example: hankei =
                // 3.5 × pitch gives (int)3.5 + 1 = 4 bars. Because the cast truncates toward zero,
                // a slightly negative hankei still yields 1.
                hankei = Maruw - Common.mm2ft(Dimhosei, 0) * 2 - Common.mm2ft(500, 0);
                Barsu = (int)(hankei / TateRangeL) + 1;
                // Since Maruw − hankei = 2·yl + 500 mm, this puts the top bar yl/2 + 250 mm + 200
                // mm below the frame top. y_low lies one full hankei below it.
                y_up = sp.Y - (Maruw - hankei - yl) / 2 - Common.mm2ft(200, 0);
                y_low = y_up - hankei;


                //寸法不足対応　戦闘筋位置追加 2019/06/07
                x_re_left = sp.X + (temp4 - TateMaxWD) / 2 + TNT3Height2 * 2;
                // The two wall faces sit TateMaxWD apart. x_re_left centres that thickness in the
                // frame and then shifts it right by two text heights, leaving room for the labels
                // on the left.
                x_re_right = x_re_left + TateMaxWD;


                // If Barsu is 0 or less, no bars, labels or leaders are drawn, but the face ticks
                // and the dimension below are still created from the x/y values computed above.
                if (Barsu > 0)
                {
                    // "S" selects the single-layer layout. Any other HaiType value, including
                    // null, falls to the double-layer layout.
                    if (paramWal.HaiType == "S")
                    {
                        //片筋
                        #region "片筋時"
                        pos_ty = new double[4 + 1];
                        // Single-layer columns: [0] vertical-bar label, five text heights left of
                        // the left face. [1] horizontal-bar label, three text heights left. [2]
                        // left face. [3] wall centre. [4] right face.
                        pos_ty[0] = x_re_left - TNT3Height2 * 5;
                        pos_ty[1] = x_re_left - TNT3Height2 * 3;
                        pos_ty[2] = x_re_left;
                        pos_ty[3] = (x_re_left + x_re_right) / 2;
                        pos_ty[4] = x_re_right;

                        // Row heights: [0] top bar, [1] one pitch above the bottom of the bar
                        // range, [3] bottom of the bar range. Label text and leaders are
                        // positioned relative to these.
                        new_y[0] = y_up; //上
                        new_y[1] = y_low + TateRangeL;
                        new_y[2] = y_low + TextSize / 2;
                        new_y[3] = y_low;


                        //テキスト表示
                        //テキスト横方法
                        TextPoint1 = new XYZ(pos_ty[0], new_y[3] + TextSize * 4 / 5, 0);
                        XYZ AxisVect = new XYZ(0, 1, 0);
                        XYZ BaseVect = new XYZ(0, 0, 0);

                        // The "タテ" label goes in column 0, just above the bottom; the "ヨコ" label
                        // goes in column 1, 2.5 text heights above new_y[1].
                        Common.CreateText(doc, view, TextPoint1, AxisVect, BaseVect, TextSize2, configcurvesstr1, Common.TextAlign.left, TNT3);
                        TextPoint1 = new XYZ(pos_ty[1], new_y[1] + TextSize * 5 / 2, 0);
                        AxisVect = new XYZ(0, 1, 0);
                        BaseVect = new XYZ(0, 0, 0);
                        Common.CreateText(doc, view, TextPoint1, AxisVect, BaseVect, TextSize2, configcurvesstr2, Common.TextAlign.left, TNT3);

                        // The face lines and the centre line all run from the top bar down to one
                        // text height below the bar range, so they pass through the leader line
                        // drawn at new_y[3] − TextSize/2.
                        sp = new XYZ(pos_ty[2], new_y[0], 0);
                        ep = new XYZ(pos_ty[2], new_y[3] - TextSize, 0);
                        var @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        //外側垂直線 pos_ty(3)
                        sp = new XYZ(pos_ty[3], new_y[0], 0);
                        ep = new XYZ(pos_ty[3], new_y[3] - TextSize, 0); //上
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);

                        //external Curve pos_ty(4)
                        sp = new XYZ(pos_ty[4], new_y[0], 0);
                        ep = new XYZ(pos_ty[4], new_y[3] - TextSize, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        // One small circle per bar, stepping down one pitch each time from the
                        // top. Each centre is shifted left by the circle's radius, so every circle
                        // touches the centre line from the left.
                        for (var i = 0; i < Barsu; i++)
                        {
                            var tmpX = pos_ty[3] - Common.mm2ft(tmpHight / 5.0);
                            var tmpY= new_y[0] - TateRangeL * i;

                            //上部円弧
                            @as = Common.CreateArc(new XYZ(tmpX, tmpY, 0), Common.mm2ft(tmpHight / 5.0), 0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                            CA2.Append(@as);


                            // Only the second bar from the bottom is highlighted. With Barsu = 1
                            // no index equals −1, so neither the highlight nor its leader is
                            // drawn.
                            if (i == Barsu - 2)
                            {
                                //円弧大
                                @as = Common.CreateArc(new XYZ(tmpX, tmpY, 0), Common.mm2ft(tmpHight), 0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                CA2.Append(@as);

                                sp = new XYZ(tmpX - Common.mm2ft(tmpHight) * 2, tmpY + Common.mm2ft(tmpHight) / 6, 0);
                                ep = new XYZ(tmpX - Common.mm2ft(tmpHight), tmpY, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                                sp = new XYZ(tmpX - Common.mm2ft(tmpHight) * 2, tmpY - Common.mm2ft(tmpHight) / 6, 0);
                                ep = new XYZ(tmpX - Common.mm2ft(tmpHight), tmpY, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);

                                // Leader from the horizontal-bar label column to the ring, plus a
                                // vertical tick one text height up toward the "ヨコ" text.
                                sp = new XYZ(pos_ty[1] + TNT3Height2, tmpY, 0);
                                ep = new XYZ(tmpX - Common.mm2ft(tmpHight), tmpY, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);

                                sp = new XYZ(pos_ty[1] + TNT3Height2, tmpY, 0);
                                ep = new XYZ(pos_ty[1] + TNT3Height2, tmpY + TextSize, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                            }
                        }

                        //高；さ部分
                        sp = new XYZ(pos_ty[0] + TNT3Height2, new_y[3] - TextSize / 2, 0);
                        ep = new XYZ(pos_ty[3], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        sp = new XYZ(pos_ty[0] + TNT3Height2, new_y[3] - TextSize / 2, 0);
                        ep = new XYZ(pos_ty[0] + TNT3Height2, new_y[3] + TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        //最左　高；さ横線
                        sp = new XYZ(pos_ty[3] - Common.mm2ft(tmpHight), new_y[3] - TextSize / 2 + Common.mm2ft(tmpHight) / 6, 0);
                        ep = new XYZ(pos_ty[3], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);

                        sp = new XYZ(pos_ty[3] - Common.mm2ft(tmpHight), new_y[3] - TextSize / 2 - Common.mm2ft(tmpHight) / 6, 0);
                        ep = new XYZ(pos_ty[3], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        #endregion
                        // The dimension below measures between the two wall faces at the bottom of
                        // the bar range.
                        x_re_left = pos_ty[2];
                        x_re_right = pos_ty[4];
                        y_low = new_y[3];
                    }
                    else
                    {
                        //200714 '複筋の場合
                        #region "複筋時"

                        pos_ty = new double[5 + 1];
                        // Double-layer columns: [2] and [5] are the wall faces; [3] and [4] are
                        // the inner bar lines, each set in from its face by LineSepaSta.
                        pos_ty[0] = x_re_left - TNT3Height2 * 5;
                        pos_ty[1] = x_re_left - TNT3Height2 * 3;
                        pos_ty[2] = x_re_left;
                        pos_ty[3] = x_re_left + LineSepaSta;
                        pos_ty[5] = x_re_right;
                        pos_ty[4] = pos_ty[5] - LineSepaSta;

                        new_y[0] = y_up; //上
                        new_y[1] = y_low + TateRangeL;
                        new_y[2] = y_low + TextSize / 2;
                        new_y[3] = y_low;
                        //テキスト表示
                        TextPoint1 = new XYZ(pos_ty[0], new_y[3] + TextSize * 4 / 5, 0);
                        XYZ AxisVect = new XYZ(0, 1, 0);
                        XYZ BaseVect = new XYZ(0, 0, 0);
                        Common.CreateText(doc, view, TextPoint1, AxisVect, BaseVect, TextSize2, configcurvesstr1, Common.TextAlign.left, TNT3);
                        TextPoint1 = new XYZ(pos_ty[1], new_y[1] + TextSize * 5 / 2, 0);
                        AxisVect = new XYZ(0, 1, 0);
                        BaseVect = new XYZ(0, 0, 0);
                        Common.CreateText(doc, view, TextPoint1, AxisVect, BaseVect, TextSize2, configcurvesstr2, Common.TextAlign.left, TNT3);


                        sp = new XYZ(pos_ty[2], new_y[0], 0);
                        ep = new XYZ(pos_ty[2], new_y[3] - TextSize, 0);
                        var @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        //external Curve pos_ty(3)/pos_ty(4)
                        sp = new XYZ(pos_ty[3], new_y[0], 0);
                        ep = new XYZ(pos_ty[3], new_y[3] - TextSize, 0); //上
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        //external Curve pos_ty (4)
                        sp = new XYZ(pos_ty[4], new_y[0], 0);
                        ep = new XYZ(pos_ty[4], new_y[3] - TextSize, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        //external Curve pos_ty(5)
                        sp = new XYZ(pos_ty[5], new_y[0], 0);
                        ep = new XYZ(pos_ty[5], new_y[3] - TextSize, 0); //上
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);


                        // Picks the rows that get tie lines, working upward from the bottom bar,
                        // which is always tied. The distance since the last tie grows by one pitch
                        // per row, and a row is tied once it exceeds 1000 mm. Example: pitch 200
                        // mm, Barsu 10 → rows 9 and 4 (row 4 is reached at 1200 mm; row 0 only
                        // reaches 1000 mm, which is not more than 1000).
                        tateIndex.Add(Barsu - 1);
                        var lenSum = TateRangeL;
                        for (var i = Barsu - 2; i >= 0; i--)
                        {
                            lenSum += TateRangeL;
                            if (Common.ft2mm(lenSum) > 1000)
                            {
                                tateIndex.Add(i);
                                lenSum = TateRangeL;
                            }
                        }

                        for (int i = 0, loopTo1 = Barsu - 1; i <= loopTo1; i++)
                        {
                            #region "各筋"
                            double tmpX = 0, tmpY = 0, tmpX2 = 0, tmpY2 = 0;

                            // With both option flags on and the vertical bars set to Uti, or with
                            // either flag off, the left circle sits on the face side of line [3]
                            // and the right circle on the face side of line [4]. With both flags
                            // on and another TateHaiti, both circles sit on the wall-centre side.
                            // Either way each circle touches its line.
                            if (SCNPData.OptionFlag3 && Common.SimOP17)
                            {
                                if (paramWal.TateHaiti == Common.RebarPos.Uti)
                                {
                                    tmpX = pos_ty[3] - Common.mm2ft(tmpHight / 5.0);
                                }
                                else
                                {
                                    tmpX = pos_ty[3] + Common.mm2ft(tmpHight / 5.0);
                                }
                            }
                            else
                            {
                                tmpX = pos_ty[3] - Common.mm2ft(tmpHight / 5.0);
                            }

                            // Both circles of a row share this y, one pitch below the previous
                            // row.
                            tmpY = new_y[0] - TateRangeL * i;



                            //上部円弧
                            @as = Common.CreateArc(new XYZ(tmpX, tmpY, 0), Common.mm2ft(tmpHight / 5.0), 0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                            CA2.Append(@as);

                            if (SCNPData.OptionFlag3 && Common.SimOP17)
                            {
                                if (paramWal.TateHaiti == Common.RebarPos.Uti)
                                {
                                    tmpX2 = pos_ty[4] + Common.mm2ft(tmpHight / 5.0);
                                }
                                else
                                {
                                    tmpX2 = pos_ty[4] - Common.mm2ft(tmpHight / 5.0);
                                }
                            }
                            else
                            {
                                tmpX2 = pos_ty[4] + Common.mm2ft(tmpHight / 5.0);
                            }

                            tmpY2 = new_y[0] - TateRangeL * i;
                            @as = Common.CreateArc(new XYZ(tmpX2, tmpY2, 0), Common.mm2ft(tmpHight / 5.0), 0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                            CA2.Append(@as);

                            //下部の線
                            if (tateIndex.Contains(i))
                            {
                                // The tie line joins the tops of the two circles (centre y plus
                                // radius) and goes into CA3, apart from the other curves.
                                sp = new XYZ(tmpX, tmpY + Common.mm2ft(tmpHight / 5.0), 0);
                                ep = new XYZ(tmpX2, tmpY2 + Common.mm2ft(tmpHight / 5.0), 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA3.Append(@as);
                            }
                            //円弧下

                            if (i == Barsu - 2)
                            {
                                //円弧大
                                @as = Common.CreateArc(new XYZ(tmpX, tmpY, 0), Common.mm2ft(tmpHight), 0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                CA2.Append(@as);

                                sp = new XYZ(tmpX - Common.mm2ft(tmpHight) * 2, tmpY + Common.mm2ft(tmpHight) / 6, 0);
                                ep = new XYZ(tmpX - Common.mm2ft(tmpHight), tmpY, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                                sp = new XYZ(tmpX - Common.mm2ft(tmpHight) * 2, tmpY - Common.mm2ft(tmpHight) / 6, 0);
                                ep = new XYZ(tmpX - Common.mm2ft(tmpHight), tmpY, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                                //右端　円弧大
                                @as = Common.CreateArc(new XYZ(tmpX2, tmpY2, 0), Common.mm2ft(tmpHight), 0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                CA2.Append(@as);

                                sp = new XYZ(tmpX2 - Common.mm2ft(tmpHight) * 2, tmpY2 + Common.mm2ft(tmpHight) / 6, 0);
                                ep = new XYZ(tmpX2 - Common.mm2ft(tmpHight), tmpY2, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                                sp = new XYZ(tmpX2 - Common.mm2ft(tmpHight) * 2, tmpY2 - Common.mm2ft(tmpHight) / 6, 0);
                                ep = new XYZ(tmpX2 - Common.mm2ft(tmpHight), tmpY2, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                                //高t線
                                sp = new XYZ(pos_ty[1] + TNT3Height2, tmpY, 0);
                                ep = new XYZ(tmpX - Common.mm2ft(tmpHight), tmpY, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                                sp = new XYZ(tmpX + Common.mm2ft(tmpHight), tmpY, 0);
                                ep = new XYZ(tmpX2 - Common.mm2ft(tmpHight), tmpY2, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);

                                sp = new XYZ(pos_ty[1] + TNT3Height2, tmpY, 0);
                                ep = new XYZ(pos_ty[1] + TNT3Height2, tmpY + TextSize, 0);
                                @as = Common.CreateCurve(sp, ep, doc);
                                CA1.Append(@as);
                            }
                            #endregion
                        }

                        //材　高さ
                        sp = new XYZ(pos_ty[0] + TNT3Height2, new_y[3] - TextSize / 2, 0);
                        ep = new XYZ(pos_ty[4], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        sp = new XYZ(pos_ty[0] + TNT3Height2, new_y[3] - TextSize / 2, 0);
                        ep = new XYZ(pos_ty[0] + TNT3Height2, new_y[3] + TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        sp = new XYZ(pos_ty[3] - Common.mm2ft(tmpHight), new_y[3] - TextSize / 2 + Common.mm2ft(tmpHight) / 6, 0);
                        ep = new XYZ(pos_ty[3], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);

                        sp = new XYZ(pos_ty[3] - Common.mm2ft(tmpHight), new_y[3] - TextSize / 2 - Common.mm2ft(tmpHight) / 6, 0);
                        ep = new XYZ(pos_ty[3], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);
                        //最右横線
                        sp = new XYZ(pos_ty[4] - Common.mm2ft(tmpHight), new_y[3] - TextSize / 2 + Common.mm2ft(tmpHight) / 6, 0);
                        ep = new XYZ(pos_ty[4], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);

                        sp = new XYZ(pos_ty[4] - Common.mm2ft(tmpHight), new_y[3] - TextSize / 2 - Common.mm2ft(tmpHight) / 6, 0);
                        ep = new XYZ(pos_ty[4], new_y[3] - TextSize / 2, 0);
                        @as = Common.CreateCurve(sp, ep, doc);
                        CA1.Append(@as);

                        #endregion
                        // The dimension below measures between the outer faces [2] and [5], not
                        // between the inner bar lines.
                        x_re_left = pos_ty[2];
                        x_re_right = pos_ty[5];


                        y_low = new_y[3];
                    }//片筋/複筋　の終わり
                }//Barsu=0の終わり

                //戦闘筋位置追加(y方向)  2019/06/07
                opt.ComputeReferences = true;
                // With ComputeReferences set and the view assigned, the detail curves' geometry
                // returns lines that carry references NewDimension can use.
                opt.View = view;
                CurveArray crvArray = new CurveArray();
                XYZ yChoE = new XYZ(0, 0, 0);
                XYZ yChoE2 = new XYZ(0, 0, 0);
                ReferenceArray ReferArraydelta = new ReferenceArray();
                // Left face tick: from one text height below the bar range to 1 mm above it. It is
                // appended to CA1 and also created here as a detail curve in the view.
                XYZ ytoe = new XYZ(x_re_left, y_low - TextSize, 0);
                yChoE2 = new XYZ(x_re_left, y_low + Common.mm2ft(1), 0);
                var crv = Common.CreateCurve(ytoe, yChoE2, doc);
                CA1.Append(crv);
                var detailcurve4 = doc.Create.NewDetailCurve(view, crv);
                var groupDatas = detailcurve4.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                // The line style is applied only when the curve exposes the graphics-style
                // parameter and a style id is configured; otherwise the default style stays.
                if (groupDatas != null)
                {
                    if (Common.DrawSetting_Common.LineKind1Id != null)
                    {
                        groupDatas.Set(Common.DrawSetting_Common.LineKind1Id);
                    }
                }
                // Same tick at the right face, so the dimension has two references to measure
                // between.
                XYZ ytoe3 = new XYZ(x_re_right, y_low - TextSize, 0);
                yChoE2 = new XYZ(x_re_right, y_low + Common.mm2ft(1), 0);
                var crv2 = Common.CreateCurve(ytoe3, yChoE2, doc);
                CA1.Append(crv2);
                var detailcurve5 = doc.Create.NewDetailCurve(view, crv2);
                var groupDatas2 = detailcurve5.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                if (groupDatas2 != null)
                {
                    if (Common.DrawSetting_Common.LineKind1Id != null)
                    {
                        groupDatas2.Set(Common.DrawSetting_Common.LineKind1Id);
                    }
                }
                // Regenerates the document so the new detail curves have computed geometry before
                // their references are read below.
                doc.Regenerate();



                DetailCurveArray detailcurves = new DetailCurveArray();
                detailcurves.Append(detailcurve4);
                detailcurves.Append(detailcurve5);

                ReferArraydelta.Clear();
                #region "  各線"
                // Only Line geometry objects that have a reference are collected; anything else
                // returned by get_Geometry is skipped.
                foreach (DetailCurve item in detailcurves)
                {
                    var geome1 = item.get_Geometry(opt).GetEnumerator();
                    geome1.Reset();
                    while (geome1.MoveNext())
                    {
                        //線だけろくだする
                        var curv = geome1.Current as Autodesk.Revit.DB.Line;
                        if ((curv != null) && curv.Reference != null)
                        {
                            ReferArraydelta.Append(curv.Reference);
                        }
                    }
                }
                #endregion

                // Dimension line: horizontal across both faces, SumpoLength_4 × Scale mm below the
                // bar range and raised by a quarter text height.
                XYZ ytoe4 = new XYZ(x_re_left, y_low - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale) + TextSize / 4, 0);
                XYZ ytoe5 = new XYZ(x_re_right, y_low - Common.mm2ft(Common.DrawSetting_Common.SumpoLength_4 * Scale) + TextSize / 4, 0);
                var Ln = Common.CreateCurve(ytoe4, ytoe5, doc) as Autodesk.Revit.DB.Line;


                // A dimension needs at least two references; with fewer, none is created and no
                // error is raised.
                if (ReferArraydelta.Size > 1)
                {
                    // Uses DimTypeUD1 when it is given, otherwise the document's default dimension
                    // type.
                    if (DimTypeUD1 != null)
                    {
                        //寸法作成
                        var Dim = doc.Create.NewDimension(view, Ln, ReferArraydelta, DimTypeUD1);
                    }
                    else
                    {
                        //寸法作成
                        var Dim = doc.Create.NewDimension(view, Ln, ReferArraydelta);
                    }
                }
            }
            catch
            {
                // Any failure ends the drawing without rethrowing and is recorded at Info level,
                // tagged with the wall's Fugo. Curves already appended and elements already
                // created before the failure are not removed here.
                Common.AddError(Texts.ErrorMessage_Notice, Texts.WarningMessage_DrawKutai + "(" + paramWal.Fugo + ")", Common.REXErrorLevel.Info);

            }
        }
    }
}
