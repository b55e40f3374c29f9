/*
 * Draws a column-base elevation detail into a Revit view: the outline of the column base, the
 * mortar and plate under it, break marks, level markers, DrawSumpo dimensions, main bars with
 * hooks, hoop lines and the hoop label. Category and the DrawSettingStruct flags set which parts
 * appear. The vertical levels all come from sp.Y plus cutWidth, cutDepth and nemakiDepth, and the
 * horizontal positions from the midpoint of sp and ep. Lines and arcs are collected in five
 * CurveArrays, one per line style, and are turned into detail curves only at the end. Texts and
 * DrawSumpo marks are created as soon as they are reached, and any exception is reported through
 * AddError.
 */
using Autodesk.Revit.DB;
using Autodesk.Revit.UI;
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.DB.Structure;

using System;
using System.Linq;
using System.Xml.Linq;

using SectionListCommand.CS;

namespace SectionListCommand {
    public partial class Common {
        /// <summary>
        /// The horizontal centre is the midpoint of sp.X and ep.X, and sp.Y is the vertical
        /// reference. FLPosY = -999 asks for the 1FL level to be computed. kisoHeight &gt; 0
        /// changes how cutWidth and cutDepth are derived. A nonzero BottomRebarY raises the lower
        /// end of the bars and adds bottom bends. Scale multiplies the annotation spacing. paramCol
        /// and hashiragata.ParamCol can be written to when the base has no plate and no nemaki
        /// depth, and a null hashiragata is replaced by a new Infostruct.
        /// </summary>
        internal static void DrawSectionNemaki(
            Infostruct info, View view, Document doc,
            string Fugo, DrawSettingStruct set, XYZ sp, XYZ ep,
            FamilyParamerterStruct_Col paramCol, TextNoteType TNT3, TextNoteType TNT3_2, TextNoteType TNT2,
            double Scale, string category, Infostruct hashiragata,
            double FLPosY = -999, double kisoHeight = 0, double kisoHeight_Hosei = 0, double BottomRebarY = 0
            ) {
            // Main geometry: outline, break marks, hoops and bars. Created with the LineKind1Id
            // style.
            CurveArray cta = new CurveArray();
            // The 1FL line and the B.PL note leader. Created with the LineKind7Id style.
            CurveArray cta2 = new CurveArray();
            // Filled only by DrawHoopStirrup. Created with the LineKind9Id style.
            CurveArray cta3 = new CurveArray();
            // Filled only by CreateRectangle around an S/U hoop label. Created with the
            // LineKind1Id style.
            CurveArray cta4 = new CurveArray();
            // Mortar, plate and BYA outlines. Created with the LineKind16Id style.
            CurveArray cta5 = new CurveArray();
            Options op = new Options();
            XYZ sp1 = new XYZ(0, 0, 0), ep1 = new XYZ(0, 0, 0), ep2 = new XYZ(0, 0, 0);
            Curve line;
            Parameter p;
            double x, rightPos, basePos, leftPos, locStp;
            double Length, Length2;
            double colLength;
            double centerOffset = 0;
            double nemakiDepth = 0;// 根巻きの根巻き天端のレベル
            // These constants start in the unconverted unit and are converted with mm2ft inside
            // the try block. Any new use placed before its conversion line would be off by the
            // conversion factor.
            double cutWidth = 300;// B.PL幅
            double cutDepth = 600;
            double funcWidth = 330;// 障害物幅：計画 300+鋼材厚*2
            double funcDepth = 150;
            // Size of the break mark zigzag: each slanted segment rises or falls by funcSumpo2
            // over a run of funcSumpo2, centred on leftPos.
            double funcSumpo2 = 30;
            // Corner inset of the mortar trapezoid. It is converted only inside the plate branch,
            // so it stays unconverted when that branch is skipped.
            double circretsu = 10;
            double sumpoOffsetVertical = 300;// 法墨の設置位置オフセット
            double sumpoOffsetVertical2 = 70;// 右側の法墨の設置位置オフセット
            double sumpoOffsetV = 600;// 法墨の寸法線の位置
            double sumpoOffsetV2 = 180;// 右側の法墨の寸法線の位置
            double sumpoOffsetV3_LenL = 1300;// 1FLラインの伸び：左
            double sumpoOffsetV3_LenR = 500;// 1FLラインの伸び：右
            // cover is a small fixed length used as a text width factor. cover2 scales it by Scale
            // and is the unit for annotation offsets, so labels keep the same printed spacing at
            // any view scale. With Scale 100, cover2 is mm2ft(300, 0).
            double cover = mm2ft(3, 0);
            double cover2 = cover * Scale;
            // Passed only to DrawHoopStirrup.
            double sH = mm2ft(2, 0) * Scale;
            string hoopForStr1;
            string hoopStr = ""; // base symbol
            bool isSection_UorS = false;
            double stpVal = 0;
            double pitchtw = 0;
            double hoopX, Len11, yeah;
            XYZ hoopSp, hoopEp, stirrupSp, stirrupEp;
            bool sumpo1F = false;
            double extentLength = 0;

            // The mortar sizes stay unconverted: each geometric use wraps them in mm2ft, and
            // replaceHeight.ToString() is used directly as the dimension text.
            double replaceHeight = DrawSetting_SCC.H_Mortar;
            double replaceWitch = DrawSetting_SCC.W_Mortar;
            // Added to BottomRebarY to get the lower bar limit when BottomRebarY is set.
            double defRebarDia = mm2ft(DefSize, 0);
            double Len1, Len2, Len3, Len4;
            double Len1_2 = 0;
            double straightLen, hookLen, hookTail, circretsu1;

            // Set only when the last bar gets a bottom bend, and passed later to DrawSumpoL2. If
            // no bend is drawn they stay 0.
            double hookBottomYX2 = 0;
            double hookBottomYX1 = 0;
            double hookBottomY = 0;

            // HOOP
            double x2;
            double x3;
            double y;
            double spacingHoop;
            double sumpo, sumpo1, sumpo2;
            double hoopInset, rebarOffset, hookRadius, sumpoGap, anchorLength, extentOffset;
            double rebarX, rebarBottom, rebarTop;

            // isLineVisibleTop1 gates the nemaki-top label. isLineVisible, set later, means a
            // separate lower bar set drawn from hashiragata.
            bool isLineVisibleTop1, isLineVisible;
            bool normalRebar;
            // Set when paramCol.BYA and nemakiDepth are both zero. The base top then becomes a
            // break line just above FLPosY, and most nemaki dimensions are skipped.
            bool is5F = false;

            // 数式で整理
            if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                replaceHeight = DrawSetting_FF1.FFF_H_Mortar;
                replaceWitch = DrawSetting_FF1.FFF_W_Mortar;
            }

            try {
                // colLength is the column width shown in this elevation. x and rightPos are its
                // left and right faces, placed around leftPos, which holds the centre line.
                colLength = mm2ft(paramCol.TDy, 0);
                // centerOffset is still 0 here, so leftPos is exactly the midpoint of sp.X and
                // ep.X.
                centerOffset = mm2ft(centerOffset, 0);

                leftPos = ((sp.X + ep.X) / 2) + centerOffset;
                x = leftPos - colLength / 2;
                rightPos = leftPos + colLength / 2;
                funcDepth = mm2ft(funcDepth, 0);
                funcSumpo2 = mm2ft(funcSumpo2, 0);

                // With kisoHeight > 0, cutWidth is negative and cutDepth is its opposite, so sp.Y
                // + cutWidth + cutDepth equals sp.Y. For example, kisoHeight 800 and
                // kisoHeight_Hosei 50 put sp.Y + cutWidth mm2ft(850, 0) below sp.Y. Otherwise the
                // defaults 300 and 600 are converted.
                if (kisoHeight > 0) {
                    cutWidth = -mm2ft(kisoHeight + kisoHeight_Hosei, 0);
                    cutDepth = -cutWidth;
                } else {
                    cutWidth = mm2ft(cutWidth, 0);
                    cutDepth = mm2ft(cutDepth, 0);
                }

                // When the nemaki height differs, a fixed 300 replaces info.NemakiHeight. FF
                // categories check the _Top flag and the others check HasDifferentNemakiHeight.
                if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                    if (info.HasDifferentNemakiHeight_Top) {
                        nemakiDepth = 300;
                    } else {
                        nemakiDepth = info.NemakiHeight;
                    }
                } else {
                    if (info.HasDifferentNemakiHeight) {
                        nemakiDepth = 300;
                    } else {
                        nemakiDepth = info.NemakiHeight;
                    }
                }
                nemakiDepth = mm2ft(nemakiDepth, 0);
                funcWidth = mm2ft(funcWidth, 0);

                // 柱鉄筋情報のフラグの設定
                bool hoopNemaki = true, vertNemaki = true, hoopMai = true, vertMai = true, hoopNemakidaien = true;
                if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                    // Without FFF_FoundationColumn every part is switched off. Otherwise MatKind
                    // picks the HogoNemaki, KouzouNemaki or the other setting group.
                    if (!set.FFF_FoundationColumn) {
                        hoopNemaki = false;
                        hoopMai = false;
                        hoopNemakidaien = false;
                        vertNemaki = false;
                        vertMai = false;
                    } else {
                        hoopNemaki = set.FFF_JoubuHasira;
                        vertNemaki = set.FFF_FoundationColumn;
                        vertMai = set.FFF_FoundationColumn_Rebar;
                        if (info.ParamCol.MatKind == HogoNemaki) {
                            if (!set.FFF_HogoNemaki) {
                                hoopMai = false;
                                hoopNemakidaien = false;
                            } else {
                                hoopNemakidaien = set.FFF_HogoNemaki_Rebar;
                            }
                        } else if (info.ParamCol.MatKind == KouzouNemaki) {
                            if (!set.FFF_KouzouNemaki) {
                                hoopMai = false;
                                hoopNemakidaien = false;
                            } else {
                                hoopNemakidaien = set.FFF_KouzouNemaki_Rebar;
                            }
                        } else {
                            // Any other MatKind uses the FFF_JoubuHasira settings and sets
                            // sumpo1F, which later hides the nemaki-top label.
                            hoopMai = set.FFF_JoubuHasira;
                            vertNemaki = set.FFF_JoubuHasira;
                            hoopNemakidaien = set.FFF_JoubuHasira_Rebar;
                            vertMai = set.FFF_JoubuHasira_Rebar;
                            sumpo1F = true;
                        }
                        // These two checks enforce that hoopNemakidaien implies hoopMai and that
                        // vertMai implies vertNemaki, whatever the settings held.
                        if (hoopMai == false) {
                            hoopNemakidaien = false;
                        }
                        if (vertNemaki == false) {
                            vertMai = false;
                        }
                    }
                }

                // Each height has a numeric value for geometry and a string for its dimension
                // text. An empty string or "※" stands in when no number is shown.
                double diffNemakiHeight = 0;
                string diffNemakiHeight_V = "";
                double cutWidth_2 = 0;
                string cutWidth_2_V = "";
                double nemakiHeight = 0;
                string nemakiHeight_V = "";

                // 1FLの高さを計算（根巻天端より上の高さを求めて、根巻天端-その高さ=1FLの高さ）
                int lvIndex = LV_SCC.FindIndex(a => a.Name == "1FL");// 1FLの番号
                if (lvIndex >= 0) {
                    double hei = LV_SCC[lvIndex].Elevation * 1000;
                    diffNemakiHeight = info.TopHeight - hei;
                }

                // The -999 sentinel asks for FL to be placed diffNemakiHeight below the nemaki
                // top. For example, with a diff of 200, FLPosY ends mm2ft(200, 0) below sp.Y +
                // cutWidth + cutDepth + nemakiDepth.
                if (FLPosY == -999) {
                    FLPosY = sp.Y + cutWidth + cutDepth + nemakiDepth - mm2ft(diffNemakiHeight, 0);
                }

                // && binds tighter than ||, so this reads: (FF category and the top height
                // differs) or (other category and the height differs).
                if ((category == Texts.Category_FF1 || category == Texts.Category_FF2) && info.HasDifferentNemakiHeight_Top ||
                (category != Texts.Category_FF1 && category != Texts.Category_FF2) && info.HasDifferentNemakiHeight) {
                    // For differing heights, a fixed 500 is drawn and both labels read "※".
                    nemakiHeight = 500;
                    nemakiHeight_V = "※";
                    diffNemakiHeight_V = "※";

                } else {
                    // A zero diff labels the whole nemaki height. A positive diff leaves
                    // nemakiHeight at 0, which skips the main nemaki dimension, and sets
                    // cutWidth_2; for example, NemakiHeight 600 and diff 200 give 400. A negative
                    // diff labels both the height and the magnitude of the diff.
                    if (diffNemakiHeight == 0) {
                        nemakiHeight = info.NemakiHeight;
                        nemakiHeight_V = nemakiHeight.ToString();
                    } else if (diffNemakiHeight > 0) {
                        diffNemakiHeight_V = diffNemakiHeight.ToString();
                        cutWidth_2 = info.NemakiHeight - diffNemakiHeight;
                        cutWidth_2_V = Math.Abs(cutWidth_2).ToString();

                    } else {
                        diffNemakiHeight_V = (-diffNemakiHeight).ToString();
                        nemakiHeight = info.NemakiHeight;
                        nemakiHeight_V = nemakiHeight.ToString();
                    }
                }

                // From here on these values are in drawing units. The matching strings keep the
                // unconverted numbers.
                sumpoOffsetVertical = mm2ft(sumpoOffsetVertical, 0);
                sumpoOffsetVertical2 = mm2ft(sumpoOffsetVertical2, 0);
                sumpoOffsetV = mm2ft(sumpoOffsetV, 0);
                sumpoOffsetV2 = mm2ft(sumpoOffsetV2, 0);
                sumpoOffsetV3_LenL = mm2ft(sumpoOffsetV3_LenL, 0);
                sumpoOffsetV3_LenR = mm2ft(sumpoOffsetV3_LenR, 0);
                nemakiHeight = mm2ft(nemakiHeight, 0);
                cutWidth_2 = mm2ft(cutWidth_2, 0);
                diffNemakiHeight = mm2ft(diffNemakiHeight, 0);

                op.ComputeReferences = true;
                op.View = view;

                // locStp is the lowest drawn level. basePos is the top of the column outline,
                // which is FLPosY + funcWidth for is5F, and otherwise includes nemakiDepth only
                // when hoopMai is set.
                locStp = sp.Y + cutWidth;
                if (paramCol.BYA == 0 && nemakiDepth == 0) {
                    // 根巻き無し＆B.PLの下部配筋が無し
                    is5F = true;
                    basePos = FLPosY + funcWidth;
                } else {
                    if (hoopMai) {
                        basePos = locStp + cutDepth + nemakiDepth;
                    } else {
                        basePos = locStp + cutDepth;
                    }
                }

                // y keeps this first basePos, which is used as the bar top when is5F is set.
                y = basePos;

                // B.PL天端
                sp1 = new XYZ(x, basePos, 0);
                ep1 = new XYZ(rightPos, sp1.Y, 0);

                if (vertNemaki) {
                    // For is5F the top is drawn as a break line: a flat run from funcDepth outside
                    // the left face, a zigzag up by funcSumpo2 and down past leftPos to funcSumpo2
                    // below, then a flat run to funcDepth outside the right face.
                    if (is5F) {
                        Length = x;
                        Length2 = rightPos;
                        Len1 = basePos;

                        sp1 = new XYZ(Length - funcDepth, Len1, 0);
                        ep1 = new XYZ(leftPos - funcSumpo2 * 2, Len1, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                        sp1 = new XYZ(ep1.X, ep1.Y, 0);
                        ep1 = new XYZ(leftPos - funcSumpo2, Len1 + funcSumpo2, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                        sp1 = new XYZ(ep1.X, ep1.Y, 0);
                        ep1 = new XYZ(leftPos, Len1, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                        sp1 = new XYZ(ep1.X, ep1.Y, 0);
                        ep1 = new XYZ(leftPos + funcSumpo2, Len1 - funcSumpo2, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                        sp1 = new XYZ(ep1.X, ep1.Y, 0);
                        ep1 = new XYZ(leftPos + funcSumpo2 * 2, Len1, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                        sp1 = new XYZ(ep1.X, ep1.Y, 0);
                        ep1 = new XYZ(Length2 + funcDepth, Len1, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                    } else {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                }

                Len1 = locStp;
                // The same break mark is drawn at locStp for categories other than FF1 and FF2.
                // The points are always advanced, even when vertNemaki hides the segments, so each
                // segment starts at the previous end point.
                if (category != Texts.Category_FF1 && category != Texts.Category_FF2) {
                    // 一点鎖線のバツ印の設置
                    sp1 = new XYZ(x - funcDepth, Len1, 0);
                    ep1 = new XYZ(leftPos - funcSumpo2 * 2, Len1, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos - funcSumpo2, Len1 + funcSumpo2, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos, Len1, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos + funcSumpo2, Len1 - funcSumpo2, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos + funcSumpo2 * 2, Len1, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(rightPos + funcDepth, Len1, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                }

                // For FF1 and FF2 the two faces start kisoHeight above sp.Y + cutWidth. Otherwise
                // they start at locStp. Both reach up to basePos.
                if(category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                    //上下を3点にする
                    sp1 = new XYZ(x, sp.Y + cutWidth + mm2ft(kisoHeight,0), 0);
                    ep1 = new XYZ(x, basePos, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                    sp1 = new XYZ(rightPos, sp.Y + cutWidth + mm2ft(kisoHeight, 0), 0);
                    ep1 = new XYZ(rightPos, basePos, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                } else {
                    sp1 = new XYZ(x, locStp, 0);
                    ep1 = new XYZ(x, basePos, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                    sp1 = new XYZ(rightPos, locStp, 0);
                    ep1 = new XYZ(rightPos, basePos, 0);
                    if (vertNemaki) {
                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);
                    }
                }

                // & on two bools gives the same result as &&, but without short-circuit. This
                // block adds the mortar and plate outlines to cta5 and a break line above them to
                // cta.
                if (paramCol.BYA > 0 & hoopNemaki) {
                    Len1 = locStp + cutDepth;
                    sp1 = new XYZ(x, Len1, 0);
                    ep1 = new XYZ(rightPos, Len1, 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);
                    circretsu = mm2ft(circretsu, 0);
                    // The mortar trapezoid spans BPL_B plus replaceWitch on each side, and its top
                    // edge is shortened by circretsu at each end. For example, BPL_B 500 and
                    // replaceWitch 50 give a 600 bottom and a 580 top.
                    Len1 = locStp + cutDepth + mm2ft(replaceHeight, 0);
                    Len2 = Len1 - mm2ft(replaceHeight, 0);
                    Length = (leftPos) - (mm2ft(paramCol.BPL_B, 0) / 2) - mm2ft(replaceWitch, 0);
                    Length2 = (leftPos) + (mm2ft(paramCol.BPL_B, 0) / 2) + mm2ft(replaceWitch, 0);
                    sp1 = new XYZ(Length + circretsu, Len1, 0);
                    ep1 = new XYZ(Length2 - circretsu, Len1, 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);
                    sp1 = new XYZ(Length, Len2, 0);
                    ep1 = new XYZ(Length2, Len2, 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);
                    sp1 = new XYZ(Length + circretsu, Len1, 0);
                    ep1 = new XYZ(Length, Len2, 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);
                    sp1 = new XYZ(Length2 - circretsu, Len1, 0);
                    ep1 = new XYZ(Length2, Len2, 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);

                    // The plate rectangle sits on the mortar top and is drawn only when both of
                    // its sizes are positive.
                    if (paramCol.BPL_H > 0 && paramCol.BPL_B > 0) {
                        Len1 = locStp + cutDepth + mm2ft(replaceHeight, 0) + mm2ft(paramCol.BPL_H, 0);
                        Len2 = Len1 - mm2ft(paramCol.BPL_H, 0);
                        Length = (leftPos) - (mm2ft(paramCol.BPL_B, 0) / 2);
                        Length2 = (leftPos) + (mm2ft(paramCol.BPL_B, 0) / 2);
                        sp1 = new XYZ(Length, Len1, 0);
                        ep1 = new XYZ(Length2, Len1, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta5.Append(line);

                        sp1 = new XYZ(Length, Len2, 0);
                        ep1 = new XYZ(Length2, Len2, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta5.Append(line);

                        sp1 = new XYZ(Length, Len1, 0);
                        ep1 = new XYZ(Length, Len2, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta5.Append(line);

                        sp1 = new XYZ(Length2, Len1, 0);
                        ep1 = new XYZ(Length2, Len2, 0);
                        line = CreateCurve(sp1, ep1, doc);
                        cta5.Append(line);
                    }

                    // Len1 is the plate top; the BPL_H term adds nothing when BPL_H is 0. Len2 is
                    // the break level above the nemaki top, raised to at least FLPosY + funcWidth.
                    Len1 = locStp + cutDepth + mm2ft(replaceHeight, 0) + mm2ft(paramCol.BPL_H, 0);
                    Len2 = locStp + cutDepth + nemakiDepth + funcWidth;
                    if (Len2 < FLPosY + funcWidth) {
                        Len2 = FLPosY + funcWidth;
                    }

                    // The break line spans the BYA width and extends funcDepth beyond it on each
                    // side.
                    Length = (leftPos) - (mm2ft(paramCol.BYA, 0) / 2);
                    Length2 = (leftPos) + (mm2ft(paramCol.BYA, 0) / 2);
                    sp1 = new XYZ(Length - funcDepth, Len2, 0);
                    ep1 = new XYZ(leftPos - funcSumpo2 * 2, Len2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta.Append(line);
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos - funcSumpo2, Len2 + funcSumpo2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta.Append(line);
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos, Len2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta.Append(line);
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos + funcSumpo2, Len2 - funcSumpo2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta.Append(line);
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(leftPos + funcSumpo2 * 2, Len2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta.Append(line);
                    sp1 = new XYZ(ep1.X, ep1.Y, 0);
                    ep1 = new XYZ(Length2 + funcDepth, Len2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta.Append(line);

                    // The BYA outline has a top edge at the plate top and two sides up to the
                    // break level. It has no bottom edge.
                    sp1 = new XYZ(Length, Len1, 0);
                    ep1 = new XYZ(Length2, Len1, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);
                    sp1 = new XYZ(Length, Len1, 0);
                    ep1 = new XYZ(Length, Len2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);
                    sp1 = new XYZ(Length2, Len1, 0);
                    ep1 = new XYZ(Length2, Len2, 0);

                    line = CreateCurve(sp1, ep1, doc);
                    cta5.Append(line);
                }

                // Places the nemaki-top label at sp.Y + cutWidth + cutDepth + nemakiDepth, to the
                // left of the dimension column.
                Len1 = sp.Y + cutWidth + cutDepth + nemakiDepth;
                isLineVisibleTop1 = hoopMai;
                if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                    if (sumpo1F) {
                        isLineVisibleTop1 = false;
                    }
                }
                if (isLineVisibleTop1) {
                    sp1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV + (cover2 * 1), Len1 + (cover2 * 1.2) + (StringCorrection_H2), 0);
                    ep1 = new XYZ(1, 0, 0);
                    ep2 = new XYZ(0, 0, 0);
                    CreateText(doc, view, sp1, ep1, ep2, cover * 10, "▽根巻天端", Common.TextAlign.left, TNT3);
                }

                Len1 = FLPosY;
                // The 1FL line and its marker text appear only when kisoHeight <= 0. The line
                // extends sumpoOffsetV3_LenL to the left and sumpoOffsetV3_LenR to the right.
                if (kisoHeight <= 0) {
                    sp1 = new XYZ(x - sumpoOffsetV3_LenL, Len1, 0);
                    ep1 = new XYZ(rightPos + sumpoOffsetV3_LenR, Len1, 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta2.Append(line);
                    sp1 = new XYZ(x - sumpoOffsetV3_LenL + (cover2 * 1), Len1 + cover2 + (StringCorrection_H2), 0);
                    ep1 = new XYZ(1, 0, 0);
                    ep2 = new XYZ(0, 0, 0);
                    CreateText(doc, view, sp1, ep1, ep2, cover * 2, "▽", Common.TextAlign.center, TNT3);
                    sp1 = new XYZ(x - sumpoOffsetV3_LenL + (cover2 * 1), Len1 + (cover2 * 2) + (StringCorrection_H2), 0);
                    CreateText(doc, view, sp1, ep1, ep2, cover * 5, "1FL", Common.TextAlign.center, TNT3);
                }

                if (nemakiHeight > 0 & vertNemaki) {
                    // When is5F is false but hoopMai is off, one dimension runs from the cut top
                    // to the nemaki top minus the diff, and its text comes from ft2mm of that
                    // span. When is5F is set, nothing is drawn here.
                    if (is5F || !hoopMai) {
                        if (!is5F & vertNemaki) {// 根巻有り⇒無しの場合、法墨を1F障害物下端に設置する
                            Len2 = sp.Y + cutWidth + cutDepth;
                            Len1 = Len2 + nemakiDepth - diffNemakiHeight;
                            DrawSumpo(info, view, doc, TNT3, TNT3_2, x - sumpoOffsetVertical, x - sumpoOffsetVertical - sumpoOffsetV, Len1, Len2, mm2ft(20, 0), cover, cover2, ft2mm(nemakiHeight - diffNemakiHeight, 0).ToString(), true, 0);
                        }
                    } else {
                        // In the normal case the nemaki height is dimensioned from the cut top. A
                        // negative diff stacks a second dimension of its magnitude directly above
                        // it.
                        Len2 = sp.Y + cutWidth + cutDepth;
                        Len1 = Len2 + nemakiDepth;
                        DrawSumpo(info, view, doc, TNT3, TNT3_2, x - sumpoOffsetVertical, x - sumpoOffsetVertical - sumpoOffsetV, Len1, Len2, mm2ft(20, 0), cover, cover2, nemakiHeight_V, true, 0);
                        if (diffNemakiHeight < 0) {
                            Len2 = sp.Y + cutWidth + cutDepth + nemakiDepth;
                            Len1 = Len2 - diffNemakiHeight;
                            DrawSumpo(info, view, doc, TNT3, TNT3_2, x - sumpoOffsetVertical, x - sumpoOffsetVertical - sumpoOffsetV, Len1, Len2, mm2ft(20, 0), cover, cover2, diffNemakiHeight_V, true, 0);
                        }
                    }
                }

                // Len2 = Len1 below makes the second dimension start where the first one ends. It
                // depends on Len1 as last set just above.
                if (cutWidth_2 > 0 || diffNemakiHeight > 0) {
                    if (paramCol.BYA > 0) {
                        if (Math.Abs(cutWidth_2) > 0 & vertNemaki) {
                            Len2 = sp.Y + cutWidth + cutDepth;
                            Len1 = Len2 + cutWidth_2;
                            if (Math.Abs(Len1 - Len2) > 0) {
                                DrawSumpo(info, view, doc, TNT3, TNT3_2, x - sumpoOffsetVertical, x - sumpoOffsetVertical - sumpoOffsetV, Len1, Len2, mm2ft(20, 0), cover, cover2, cutWidth_2_V, true, 0);
                            }
                        }

                        if (diffNemakiHeight > 0 && !is5F) {
                            if (hoopMai) {
                                Len2 = Len1;
                                Len1 = sp.Y + cutWidth + cutDepth + nemakiDepth;
                                if (Math.Abs(Len1 - Len2) > 0) {
                                    DrawSumpo(info, view, doc, TNT3, TNT3_2, x - sumpoOffsetVertical, x - sumpoOffsetVertical - sumpoOffsetV, Len1, Len2, mm2ft(20, 0), cover, cover2, diffNemakiHeight_V, true, 0);
                                }
                            }
                        }
                    }
                }

                // Adds the B.PL-bottom dimension and label. For FF categories whose kisoHeight
                // differs from cutDepth, it also adds a dimension between the two levels, labelled
                // with their converted difference.
                if (replaceHeight > 0 && paramCol.BYA > 0) {
                    Len2 = sp.Y + cutWidth + cutDepth;
                    Len1 = Len2 + mm2ft(replaceHeight, 0);
                    if (hoopNemaki) {
                        DrawSumpo(info, view, doc, TNT3, TNT3_2, x - sumpoOffsetVertical, x - sumpoOffsetVertical - sumpoOffsetV, Len1, Len2, mm2ft(20, 0), cover, cover2, replaceHeight.ToString(), false, 0);
                        sp1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV + (cover2 * 1), Len1 + cover2 * 1.2 + (StringCorrection_H2), 0);
                        ep1 = new XYZ(1, 0, 0);
                        ep2 = new XYZ(0, 0, 0);
                        CreateText(doc, view, sp1, ep1, ep2, cover * 10, "▽B.PL下端", Common.TextAlign.left, TNT3);
                    }

                    if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                        if (mm2ft(kisoHeight, 0) != cutDepth) {
                            if (vertNemaki) {
                                Len2 = sp.Y + cutWidth + mm2ft(kisoHeight, 0);
                                Len1 = sp.Y + cutWidth + cutDepth;

                                DrawSumpo(info, view, doc, TNT3, TNT3_2, x - sumpoOffsetVertical, x - sumpoOffsetVertical - sumpoOffsetV, Len1, Len2, mm2ft(20, 0), cover, cover2, ft2mm(Len1 - Len2, 0).ToString(), false, 0);
                            }
                        }
                    }
                }

                // For categories other than FF1 and FF2, a vertical leader runs down from the cut
                // top to just above sp.Y + cutWidth, with a short slanted tick and two lines of
                // note text.
                Len1 = sp.Y + cutWidth + cutDepth;
                Len2 = sp.Y + cutWidth + cover2 * 2;

                if (category != Texts.Category_FF1 && category != Texts.Category_FF2) {
                    sp1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV, Len1, 0);
                    ep1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV, Len2, 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta2.Append(line);
                    sp1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV, Len2, 0);
                    ep1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV + mm2ft(10, 0), Len2 + mm2ft(20, 0), 0);
                    line = CreateCurve(sp1, ep1, doc);
                    cta2.Append(line);

                    Length = cover2 * 2;
                    sp1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV - (Length * 1), Len2 - cover2 * 0.2, 0);
                    ep1 = new XYZ(1, 0, 0);
                    ep2 = new XYZ(0, 0, 0);
                    CreateText(doc, view, sp1, ep1, ep2, cover * 10, "B.PL下部", Common.TextAlign.left, TNT3);
                    sp1 = new XYZ(x - sumpoOffsetVertical - sumpoOffsetV - (Length * 1), Len2 - cover2 * 1.5, 0);
                    ep1 = new XYZ(1, 0, 0);
                    ep2 = new XYZ(0, 0, 0);
                    CreateText(doc, view, sp1, ep1, ep2, cover * 10, "柱型配筋による", Common.TextAlign.left, TNT3);
                }

                string fHoop = "";
                // Builds the hoop label into hoopStr. fHoop is passed as an empty prefix.
                Sheet.SetHoopStpStr(ref hoopStr, fHoop, paramCol.TopHoopKei, paramCol.TopHoopNum, paramCol.TopHoopNum, 0, paramCol.TopHoopKind, SCNPData.OptionFlag3);

                // These defaults are unconverted; they are converted together after the anchor
                // length is set.
                hoopInset = 40;
                rebarOffset = DefSize;
                sumpo = Len1 - rebarOffset;
                hookRadius = 25;
                sumpo2 = 0;
                sumpoGap = 10;
                anchorLength = 455;
                extentOffset = 5;
                // anchorLength is the integer parsed from TMainKei_F times TugiteKeisu. For
                // example, a parsed 22 and a coefficient 35 give 770 before mm2ft.
                Length = paramCol.TugiteKeisu;// 基礎定着定数
                string tugitH = paramCol.TMainKei_F;
                double tugitHvalue = GetIntegerFromString(tugitH);
                isLineVisible = false;
                // A null hashiragata is replaced so that the reads of hashiragata.ParamCol below
                // have an object to work on.
                if (hashiragata == null) {
                    hashiragata = new Infostruct();
                }
                // With is5F, the top-side hoop and bar values are overwritten from the bottom-side
                // values of hashiragata. These writes go into paramCol and into
                // hashiragata.ParamCol.
                if (is5F) {
                    paramCol.THoopnzNum = hashiragata.ParamCol.BHoopnzNum;
                    hashiragata.ParamCol.THoopnzNum = hashiragata.ParamCol.BHoopnzNum;
                    paramCol.THoopnyNum = hashiragata.ParamCol.BHoopnyNum;
                    hashiragata.ParamCol.THoopnyNum = hashiragata.ParamCol.BHoopnyNum;
                    paramCol.THoopPich = hashiragata.ParamCol.BHoopPich;
                    hashiragata.ParamCol.THoopPich = hashiragata.ParamCol.BHoopPich;
                    paramCol.HoopRebarKind = hashiragata.ParamCol.HoopRebarKind;
                    paramCol.TMainnzNum_F1 = hashiragata.ParamCol.BMainnzNum_F1;
                    hashiragata.ParamCol.TMainnzNum_F1 = hashiragata.ParamCol.BMainnyNum_F1;
                    paramCol.TMainnyNum_F1 = hashiragata.ParamCol.BMainnzNum_F1;
                    hashiragata.ParamCol.TMainnyNum_F1 = hashiragata.ParamCol.BMainnyNum_F1;
                    paramCol.TMainRebarKind = hashiragata.ParamCol.BMainRebarKind;
                    hashiragata.ParamCol.TMainRebarKind = hashiragata.ParamCol.BMainRebarKind;
                } else if (info.ParamCol.MatKind == HogoNemaki || paramCol.TMainnzNum_F1 != hashiragata.ParamCol.BMainnzNum_F1) {
                    isLineVisible = true;
                }

                anchorLength = tugitHvalue * Length;
                locStp = sp.Y + cutWidth;
                // A nonzero BottomRebarY moves the lower limit up to one bar diameter above it.
                // The hoop loops stop just above this level.
                if(BottomRebarY != 0) {
                    locStp = BottomRebarY + defRebarDia;
                }

                // set rebar position.
                x = leftPos - colLength / 2;
                rightPos = leftPos + colLength / 2;

                hoopInset = mm2ft(hoopInset, 0);
                rebarOffset = mm2ft(rebarOffset, 0);
                hookRadius = mm2ft(hookRadius, 0);
                sumpoGap = mm2ft(sumpoGap, 0);
                extentOffset = mm2ft(extentOffset, 0);
                anchorLength = mm2ft(anchorLength, 0);

                // Hoop lines need at least two hoops and a non-empty hoop kind.
                if (paramCol.THoopnzNum >= 2 && paramCol.THoopnzNum >= 2 && paramCol.HoopRebarKind != "") {
                    spacingHoop = mm2ft(paramCol.THoopPich, 0);

                    // 根枷トラス筋描画
                    if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                        // 根枷トラス筋横線位置はx1～x2の中心位置とする。
                        x2 = (x + rightPos) / 2;
                    } else {
                        x2 = x + hoopInset;
                    }

                    // トラス筋横線
                    x3 = rightPos - hoopInset;

                    // The first hoop sits rebarOffset below basePos. sumpo, the level of the extra
                    // line drawn later, starts sumpoGap below it.
                    sumpo1 = basePos - rebarOffset;
                    sumpo = sumpo1 - sumpoGap;

                    // With equal pitches, one loop runs down from sumpo1 by spacingHoop. For
                    // example, a start of 1000 and a pitch of 100 give lines at 1000, 900 and so
                    // on while they stay above locStp + mm2ft(10, 0). A line is drawn above the
                    // cut top when hoopNemakidaien is set, and below it when vertMai is set.
                    if (paramCol.THoopPich == hashiragata.ParamCol.BHoopPich) {
                        if (nemakiDepth == 0 || !hoopNemakidaien) {
                            sumpo = sumpo1 - sumpoGap;
                            sumpo2 = sumpo1;
                        }
                        for (double tmpY = sumpo1; tmpY > locStp + mm2ft(10, 0); tmpY -= spacingHoop) {
                            if ((hoopNemakidaien && tmpY >= sp.Y + cutWidth + cutDepth) || (vertMai && tmpY <= sp.Y + cutWidth + cutDepth)) {
                                sp1 = new XYZ(x2, tmpY, 0);
                                ep1 = new XYZ(x3, tmpY, 0);
                                line = CreateCurve(sp1, ep1, doc);
                                cta.Append(line);
                            }

                            // 基礎内に入った場合は、法墨の位置を変更する。
                            if (tmpY > sp.Y + cutWidth + cutDepth) {
                                sumpo2 = tmpY - spacingHoop;
                                if (info.ParamCol.MatKind == HogoNemaki) {
                                    sumpo = tmpY - spacingHoop - sumpoGap;
                                }
                            }
                        }
                    } else {
                        // With different pitches, the upper loop stops at the cut top. The lower
                        // set then restarts rebarOffset below the cut top, using the pitch of
                        // hashiragata.
                        if (hoopNemakidaien) {
                            for (double tmpY = sumpo1; tmpY > locStp + mm2ft(10, 0); tmpY -= spacingHoop) {
                                if (tmpY < sp.Y + cutWidth + cutDepth) {
                                    break;
                                }
                                sp1 = new XYZ(x2, tmpY, 0);
                                ep1 = new XYZ(x3, tmpY, 0);
                                line = CreateCurve(sp1, ep1, doc);
                                cta.Append(line);
                            }
                        }

                        if (vertMai && hashiragata.ParamCol.BHoopnzNum >= 2 && hashiragata.ParamCol.BHoopnzNum >= 2 && hashiragata.ParamCol.HoopRebarKind != "") {
                            spacingHoop = mm2ft(hashiragata.ParamCol.BHoopPich, 0);
                            sumpo1 = sp.Y + cutWidth + cutDepth - rebarOffset;
                            if (info.ParamCol.MatKind == HogoNemaki) {
                                sumpo = sumpo1 - sumpoGap;
                            }
                            sumpo2 = sumpo1;
                            for (double tmpY = sumpo1; tmpY > locStp + mm2ft(10, 0); tmpY -= spacingHoop) {
                                sp1 = new XYZ(x2, tmpY, 0);
                                ep1 = new XYZ(x3, tmpY, 0);
                                line = CreateCurve(sp1, ep1, doc);
                                cta.Append(line);
                            }
                        }
                    }

                    // トラス筋描画
                    if (hoopStr != "") {
                        if ((info.ParamCol.MatKind == HogoNemaki) || hoopNemakidaien) {
                            if ((info.ParamCol.MatKind != HogoNemaki) || vertMai) {
                                if (!is5F) {
                                    sp1 = new XYZ(x2, sumpo, 0);
                                    ep1 = new XYZ(x3, sumpo, 0);
                                    line = CreateCurve(sp1, ep1, doc);
                                    cta.Append(line);
                                }
                            }
                        }
                    }
                }

                // && binds tighter than |, so this reads: (count >= 2 and hoopNemakidaien) or
                // (vertMai and the bar kind is non-empty).
                if (paramCol.TMainnzNum_F1 >= 2 && hoopNemakidaien | vertMai && paramCol.TMainRebarKind != "") {
                    // Len1 and Len2 are first taken back into the unconverted unit for the bend
                    // arithmetic, and are converted again below.
                    Len1 = ft2mm(sp.Y + cutWidth + mm2ft(kisoHeight, 0), 0);
                    Len2 = ft2mm(BottomRebarY + defRebarDia, 0);
                    // Bars are spread evenly between rebarOffset inside each face. For example, a
                    // width of 600, an offset of 50 and 4 bars give a spacing of (600 - 100) / 3,
                    // about 166.7.
                    spacingHoop = (rightPos - x - rebarOffset * 2) / (paramCol.TMainnzNum_F1 - 1);
                    rebarX = x + rebarOffset;
                    // Unless a separate lower set is shown and vertMai is set, bars stop
                    // anchorLength below the cut top. With vertMai and no lower set, they go down
                    // to locStp.
                    if (!isLineVisible) {
                        if (!vertMai) {
                            rebarBottom = sp.Y + cutWidth + cutDepth - anchorLength;
                        } else {
                            rebarBottom = locStp;
                        }
                    } else {
                        rebarBottom = sp.Y + cutWidth + cutDepth - anchorLength;
                    }
                    // The bar top is the first basePos for is5F, sumpo2 when hoops above the cut
                    // are off, and otherwise hoopInset below basePos.
                    if (is5F) {
                        rebarTop = y;
                    } else {
                        if (!hoopNemakidaien) {
                            rebarTop = sumpo2;
                        } else {
                            rebarTop = basePos - hoopInset;
                        }
                    }

                    // Bend values: Len3 is 8 diameters and hookLen is at least 150. Len1_2 is the
                    // bend diameter from GetMageKei, and circretsu1 = π·Len1_2/4 is a quarter arc.
                    // Len4 = diameter times L2_Keisu is the length to be reached. straightLen is
                    // the run down to the bend.
                    double mage_kei = GetDoubleFromString(hashiragata.ParamCol.BMainKei_F);
                    Len3 = mage_kei * 8;
                    Len1_2 = GetMageKei(hashiragata.ParamCol.BMainKei_F, hashiragata.ParamCol.BMainRebarKind);
                    Len4 = mage_kei * hashiragata.ParamCol.L2_Keisu;
                    straightLen = Len1 - Len2 - Len1_2 / 2;
                    hookLen = Math.Max(Len3, 150);
                    double pi = System.Math.PI;
                    circretsu1 = System.Math.PI * Len1_2 / 4;

                    Len1 = mm2ft(Len1, 0);
                    Len2 = mm2ft(Len2, 0);
                    mage_kei = mm2ft(mage_kei, 0);
                    Len3 = mm2ft(Len3, 0);
                    Len1_2 = mm2ft(Len1_2, 0);
                    Len4 = mm2ft(Len4, 0);
                    straightLen = mm2ft(straightLen, 0);
                    hookLen = mm2ft(hookLen, 0);
                    circretsu1 = mm2ft(circretsu1, 0);
                    // If Len4 does not exceed the straight run, arc and hook together, the tail is
                    // hookLen. Otherwise the tail takes up the rest: for example, Len4 800,
                    // straight 300 and arc 50 give a tail of 450.
                    if (Len4 < straightLen + circretsu1 + hookLen) {
                        normalRebar = true;
                        hookTail = hookLen;
                    } else {
                        normalRebar = false;
                        hookTail = Len4 - (straightLen + circretsu1);
                    }

                    // 主筋描画
                    for (int i = 0; i <= paramCol.TMainnzNum_F1 - 1; i++) {
                        // With a bottom bend, the last bar starts half a bend diameter above Len2,
                        // so its quarter arc ends at Len2.
                        if (!isLineVisible && BottomRebarY != 0 && i == paramCol.TMainnzNum_F1 - 1) {
                            sp1 = new XYZ(rebarX, Len2 + Len1_2 / 2, 0);
                        } else {
                            sp1 = new XYZ(rebarX, rebarBottom, 0);
                        }
                        ep1 = new XYZ(rebarX, rebarTop, 0);
                        // FF categories draw only the bars at or to the right of the centre line.
                        if (category != Texts.Category_FF1 && category != Texts.Category_FF2 || !(rebarX < (x + rightPos) / 2)) {
                            line = CreateCurve(sp1, ep1, doc);
                            cta.Append(line);

                            // 基礎三面主筋描画
                            if (BottomRebarY != 0 && !isLineVisible) {
                                if (i < paramCol.TMainnzNum_F1 - 1) {
                                    line = CreateCurve(sp1, new XYZ(sp1.X + mm2ft(20, 0), sp1.Y + mm2ft(60, 0), 0), doc);
                                    cta.Append(line);
                                } else if (i == paramCol.TMainnzNum_F1 - 1) {
                                    line = CreateArc(new XYZ(sp1.X + Len1_2 / 2, sp1.Y, sp1.Z), Len1_2 / 2, pi, pi * 1.5, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                    cta.Append(line);

                                    line = CreateCurve(
                                        new XYZ(sp1.X + Len1_2 / 2, sp1.Y - Len1_2 / 2, sp1.Z),
                                            new XYZ(sp1.X + Len1_2 / 2 + hookTail, sp1.Y - Len1_2 / 2, sp1.Z),
                                            doc);
                                    cta.Append(line);

                                    hookBottomY = sp1.Y - Len1_2 / 2;
                                    hookBottomYX1 = sp1.X + Len1_2 / 2;
                                    hookBottomYX2 = sp1.X + Len1_2 / 2 + hookTail;
                                }
                            }

                            // Top hooks go on the first and last bars only: a half arc whose
                            // centre is hookRadius inward, then a leg down by two radii, so the
                            // hook turns toward the column centre.
                            if (hashiragata.ParamCol.HasHookTop && info.ParamCol.MatKind != HogoNemaki) {
                                if (hoopNemakidaien && !is5F) {
                                    if (i == 0) {
                                        line = CreateArc(new XYZ(sp1.X + hookRadius, rebarTop, 0), hookRadius, 0, pi, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                        cta.Append(line);
                                        sp1 = new XYZ(sp1.X + hookRadius * 2, rebarTop - hookRadius * 2, 0);
                                        ep1 = new XYZ(sp1.X, rebarTop, 0);
                                        line = CreateCurve(sp1, ep1, doc);
                                        cta.Append(line);
                                    } else if (i == paramCol.TMainnzNum_F1 - 1) {
                                        line = CreateArc(new XYZ(sp1.X - hookRadius, rebarTop, 0), hookRadius, 0, pi, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                        cta.Append(line);
                                        sp1 = new XYZ(sp1.X - hookRadius * 2, rebarTop - hookRadius * 2, 0);
                                        ep1 = new XYZ(sp1.X, rebarTop, 0);
                                        line = CreateCurve(sp1, ep1, doc);
                                        cta.Append(line);
                                    }
                                }
                            }
                        }

                        rebarX = rebarX + spacingHoop;
                    }

                    // The anchor length is dimensioned on the right side, except in FF categories
                    // and for KouzouNemaki without a lower set.
                    if (!(category == Texts.Category_FF1 || category == Texts.Category_FF2) && anchorLength > 0) {
                        if (!(info.ParamCol.MatKind == KouzouNemaki && !isLineVisible)) {
                            DrawSumpo(info, view, doc, TNT3, TNT3_2, rightPos + sumpoOffsetVertical2, rightPos + sumpoOffsetVertical2 + sumpoOffsetV2, sp.Y + cutWidth + cutDepth, sp.Y + cutWidth + cutDepth - anchorLength, mm2ft(20, 0), cover, cover2, ft2mm(anchorLength, 0).ToString(), true, 0);
                        }
                    }

                    if (isLineVisible & vertMai && hashiragata.ParamCol.BMainRebarKind != "") {
                        // The lower set uses the bottom bar count of hashiragata. When
                        // anchorLength > 0, its first and last bars are moved extentOffset outward
                        // so they do not sit on top of the upper bars.
                        spacingHoop = (rightPos - x - rebarOffset * 2) / (hashiragata.ParamCol.BMainnzNum_F1 - 1);
                        rebarBottom = locStp;
                        rebarTop = sumpo2;
                        rebarX = x + rebarOffset;

                        for (int i = 0; i <= hashiragata.ParamCol.BMainnzNum_F1 - 1; i++) {
                            extentLength = 0;
                            if (anchorLength > 0) {
                                if (i == 0) {
                                    extentLength = -extentOffset;
                                } else if (i == hashiragata.ParamCol.BMainnzNum_F1 - 1) {
                                    extentLength = extentOffset;
                                }
                            }
                            if (BottomRebarY != 0 && i == hashiragata.ParamCol.BMainnzNum_F1 - 1) {
                                sp1 = new XYZ(rebarX + extentLength, Len2 + Len1_2 / 2, 0);
                            } else {
                                sp1 = new XYZ(rebarX + extentLength, rebarBottom, 0);
                            }
                            ep1 = new XYZ(rebarX + extentLength, rebarTop, 0);
                            if (!(category == Texts.Category_FF1 || category == Texts.Category_FF2) || !(rebarX < (x + rightPos) / 2)) {
                                line = CreateCurve(sp1, ep1, doc);
                                cta.Append(line);

                                if (BottomRebarY != 0) {
                                    if (i < hashiragata.ParamCol.BMainnzNum_F1 - 1) {
                                        line = CreateCurve(sp1, new XYZ(sp1.X + mm2ft(20, 0), sp1.Y + mm2ft(60, 0), 0), doc);
                                        cta.Append(line);
                                    } else if (i == hashiragata.ParamCol.BMainnzNum_F1 - 1) {
                                        line = CreateArc(new XYZ(sp1.X + Len1_2 / 2, sp1.Y, sp1.Z), Len1_2 / 2, pi, pi * 1.5, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                        cta.Append(line);

                                        line = CreateCurve(
                                            new XYZ(sp1.X + Len1_2 / 2, sp1.Y - Len1_2 / 2, sp1.Z),
                                                new XYZ(sp1.X + Len1_2 / 2 + hookTail, sp1.Y - Len1_2 / 2, sp1.Z),
                                                doc);
                                        cta.Append(line);

                                        hookBottomY = sp1.Y - Len1_2 / 2;
                                        hookBottomYX1 = sp1.X + Len1_2 / 2;
                                        hookBottomYX2 = sp1.X + Len1_2 / 2 + hookTail;
                                    }
                                }
                                // In this set top hooks appear only for HogoNemaki, while the
                                // upper set hooks only bars of other kinds.
                                if (hashiragata.ParamCol.HasHookTop && info.ParamCol.MatKind == HogoNemaki) {
                                    if (i == 0) {
                                        line = CreateArc(new XYZ(sp1.X + hookRadius, rebarTop, 0), hookRadius, 0, pi, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                        cta.Append(line);
                                        sp1 = new XYZ(sp1.X + hookRadius * 2, rebarTop - hookRadius * 2, 0);
                                        ep1 = new XYZ(sp1.X, rebarTop, 0);
                                        line = CreateCurve(sp1, ep1, doc);
                                        cta.Append(line);
                                    } else if (i == hashiragata.ParamCol.BMainnzNum_F1 - 1) {
                                        line = CreateArc(new XYZ(sp1.X - hookRadius, rebarTop, 0), hookRadius, 0, pi, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                                        cta.Append(line);
                                        sp1 = new XYZ(sp1.X - hookRadius * 2, rebarTop - hookRadius * 2, 0);
                                        ep1 = new XYZ(sp1.X, rebarTop, 0);
                                        line = CreateCurve(sp1, ep1, doc);
                                        cta.Append(line);
                                    }
                                }
                            }

                            rebarX = rebarX + spacingHoop;
                        }
                    }

                    // 鉄筋径の説明文の挿入
                    if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                        double l1, l2, l3;
                        l3 = mm2ft(65, 0);

                        l1 = hookBottomYX1 - (x + rightPos) / 2;
                        l2 = hookBottomY - (sp.Y + cutWidth) + mm2ft(DefSize, 0);
                        if (set.SuteCon) {
                            l2 += mm2ft(set.SuteConDepth, 0);
                        }
                        if (set.Wariishi) {
                            l2 += mm2ft(set.WariishiDepth, 0);
                        }
                        DrawSumpoL2(info, view, doc, TNT3, TNT3_2, Len1, hookBottomY, hookBottomYX1 - Len1_2 / 2, hookBottomYX1, hookBottomYX2, Len1_2, l1, l2, l3, mm2ft(20, 0), cover, cover2, true, !normalRebar);
                    }

                }

                // For FF categories the hoop label is dropped when the setting is off, or when the
                // relevant hoops or bars are hidden for the MatKind.
                if (category == Texts.Category_FF1 || category == Texts.Category_FF2) {
                    if (!set.FFF_TOPHOOPString || !hoopNemakidaien && (info.ParamCol.MatKind != HogoNemaki) ||
                        !vertMai && (info.ParamCol.MatKind == HogoNemaki)) {
                        hoopStr = "";
                    }
                }

                // For HogoNemaki, the label anchor sits about one hoop pitch below the cut top.
                // Otherwise it sits above basePos, each time raised by cover2 * 3.
                if (info.ParamCol.MatKind == HogoNemaki) {
                    hoopSp = new XYZ(rightPos, sp.Y + cutWidth + cutDepth - mm2ft(paramCol.THoopPich + 30, 0) + cover2 * 3, 0);
                    hoopEp = new XYZ(rightPos + cover2 * 10, hoopSp.Y, 0);
                } else {
                    hoopSp = new XYZ(rightPos, basePos + cover2 * 3, 0);
                    hoopEp = new XYZ(rightPos + cover2 * 10, hoopSp.Y, 0);
                }

                // x3 now holds cover2 and is passed to DrawHoopStirrup.
                x3 = cover2;
                if (hoopStr != "") {
                    // A label starting with S or U later gets a rectangle drawn around it.
                    if (hoopStr.StartsWith("S") || hoopStr.StartsWith("U")) {
                        isSection_UorS = true;
                    } else {
                        isSection_UorS = false;
                    }

                    // Reformats hoopStr and returns the stirrup value stpVal and the drawing pitch
                    // pitchtw.
                    Sheet.Calc_DrawHOOP_STP(paramCol.TopHoopNum, paramCol.TopHoopNum, hoopStr, 6.0, DrawSetting_CCC.SendanType, out hoopStr, out stpVal, out pitchtw);
                    if (hoopStr != "" && !is5F) {
                        // Strings of up to two characters get no offset. Longer ones get the hoop
                        // count as a prefix and a text offset hoopX.
                        if (hoopStr.Length == 0 || hoopStr.Length == 1 || hoopStr.Length == 2) {
                            hoopX = 0;
                        } else {
                            hoopStr = paramCol.TopHoopNum.ToString() + hoopStr;
                            hoopX = cover2 * 5 / 1.3;
                        }
                        int n;
                        // Two hoops use n = 1 and a factor of 0.6. Otherwise n is one less than
                        // the count and the factor is 0.8; it scales pitchtw and stpVal for
                        // DrawHoopStirrup.
                        if (paramCol.TopHoopNum == 2) {
                            n = 1;
                            yeah = 0.6;
                        } else {
                            n = paramCol.TopHoopNum - 1;
                            yeah = 0.8;
                        }

                        // yeah2 is the symbol width: hoopX plus n - 1 pitches at view scale. Len1
                        // centres the symbol cover2 * 4 to the right of the anchor.
                        double yeah2 = hoopX + mm2ft(pitchtw * (n - 1), 0) * Scale;
                        Len1 = hoopSp.X + cover2 * 4 - yeah2 / 2;
                        // A two-part leader runs from the label down to the sumpo level.
                        sp1 = new XYZ(Len1 - cover2 * 1.5, hoopSp.Y - cover2 / 2, 0);
                        ep1 = new XYZ(sp1.X - cover2 * 0.5, sp1.Y, 0);

                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                        sp1 = new XYZ(ep1.X, ep1.Y, 0);
                        ep1 = new XYZ(sp1.X - cover2 * 1.8, sumpo, 0);

                        line = CreateCurve(sp1, ep1, doc);
                        cta.Append(line);

                        double Len15 = cover2 * 0.2;

                        Len11 = Len1 - cover2 * 0.1;

                        // Two DrawHoopStirrup calls, offset diagonally by Len15 and with opposite
                        // last flags, draw the doubled hoop symbol. Only the second call's
                        // hoopForStr1 is used.
                        stirrupSp = new XYZ(hoopSp.X, hoopSp.Y, 0);
                        stirrupEp = new XYZ(hoopEp.X, hoopEp.Y, 0);

                        DrawHoopStirrup(doc, view, TNT2, cta3, stirrupSp, stirrupEp, 1, hoopX, yeah2, Len11, paramCol.TopHoopNum, paramCol.TopHoopNum, hoopStr, x3, pitchtw * yeah, stpVal * yeah, Scale, cover2, sH, true, out hoopForStr1, true);

                        Len11 = Len1 + cover2 * 0.1;
                        stirrupSp = new XYZ(hoopSp.X + Len15, hoopSp.Y - Len15, 0);
                        stirrupEp = new XYZ(hoopEp.X + Len15, hoopEp.Y - Len15, 0);

                        DrawHoopStirrup(doc, view, TNT2, cta3, stirrupSp, stirrupEp, 1, hoopX, yeah2, Len11, paramCol.TopHoopNum, paramCol.TopHoopNum, hoopStr, x3, pitchtw * yeah, stpVal * yeah, Scale, cover2, sH, true, out hoopForStr1, false);

                        // The hoop text is centred over the symbol, and its width grows with
                        // pitchtw and the hoop count.
                        sp1 = new XYZ(hoopSp.X + cover2 * 4 + mm2ft(pitchtw * paramCol.TopHoopNum * 0.5, 0) * Scale, hoopSp.Y - x3 / 2 + cover2 / 2, 0);
                        ep1 = new XYZ(1, 0, 0);
                        ep2 = new XYZ(0, 0, 0);
                        CreateText(doc, view, sp1, ep1, ep2, cover * 20, hoopForStr1, Common.TextAlign.center, TNT3);

                        // The box size comes from RebarInitial lengths of the label and of "D13".
                        // It is drawn into cta4.
                        if (isSection_UorS) {
                            Len1 = cover2 * 0.22;
                            Length = mm2ft(20, 0);

                            Len2 = RebarInitial.GetInitialLength(hoopForStr1, cover2) + RebarInitial.GetInitialLength("D13", cover2);
                            Length = Length - cover2 * 0.3;

                            sp1 = new XYZ(sp1.X - Length * 0.5, sp1.Y + Len1, 0);
                            CreateRectangle(doc, cta4, sp1, Len2, cover2 * 1.4);
                        }

                        // The "(二重巻き)" note goes cover2 * 1.4 below the hoop text.
                        sp1 = new XYZ(sp1.X, sp1.Y - cover2 * 1.4, 0);
                        ep1 = new XYZ(1, 0, 0);
                        ep2 = new XYZ(0, 0, 0);

                        CreateText(doc, view, sp1, ep1, ep2, cover * 20, "(二重巻き)", Common.TextAlign.center, TNT3);
                    }
                }

                // Each array becomes detail curves in the view. The line style is set only when
                // the style id is not null, and the array is cleared afterwards.
                if (cta != null && cta.Size > 0) {
                    foreach (DetailCurve item in doc.Create.NewDetailCurveArray(view, cta)) {
                        p = item.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (p != null && DrawSetting_Common.LineKind1Id != null) {
                            p.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }

                    cta.Clear();
                }

                if (cta2 != null && cta2.Size > 0) {
                    foreach (DetailCurve item in doc.Create.NewDetailCurveArray(view, cta2)) {
                        p = item.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (p != null && DrawSetting_Common.LineKind7Id != null) {
                            p.Set(DrawSetting_Common.LineKind7Id);
                        }
                    }

                    cta2.Clear();
                }

                if (cta3 != null && cta3.Size > 0) {
                    foreach (DetailCurve item in doc.Create.NewDetailCurveArray(view, cta3)) {
                        p = item.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (p != null && DrawSetting_Common.LineKind9Id != null) {
                            p.Set(DrawSetting_Common.LineKind9Id);
                        }
                    }

                    cta3.Clear();
                }

                if (cta4 != null && cta4.Size > 0) {
                    foreach (DetailCurve item in doc.Create.NewDetailCurveArray(view, cta4)) {
                        p = item.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (p != null && DrawSetting_Common.LineKind1Id != null) {
                            p.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }

                    cta4.Clear();
                }

                if (cta5 != null && cta5.Size > 0) {
                    foreach (DetailCurve item in doc.Create.NewDetailCurveArray(view, cta5)) {
                        p = item.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (p != null && DrawSetting_Common.LineKind16Id != null) {
                            p.Set(DrawSetting_Common.LineKind16Id);
                        }
                    }
                    cta5.Clear();
                }

            } catch {
                // Any exception inside the try block ends up here and is reported at Info level
                // with Fugo; nothing is rethrown. Texts, dimensions and curve arrays already
                // created stay in the document, while curves not yet flushed are lost.
                AddError(Texts.ErrorMessage_Notice, "根巻の立面図描画に失敗しました。(" + Fugo + ")", REXErrorLevel.Info);
            }
        }
    }
}
