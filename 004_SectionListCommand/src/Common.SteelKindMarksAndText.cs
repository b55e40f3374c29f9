/*
 * Draws the small marks that go with steel-kind text in section lists, places Revit text notes,
 * measures screen text, and resets or fills the static per-list drawing settings. DrawSKindType
 * appends line, arc and ellipse outlines to the caller's CurveArray and returns that same array.
 * CreateText and CreateText2 both configure one of the shared TextNoteOptions instances before
 * calling TextNote.Create. The Init methods reset LayoutMode, ListFile and DetailInfo for each
 * list kind they name. SetListFile then overwrites ListFile only for lists flagged in
 * DrawSetting_AutoDraw, so when it runs after InitListFile, unflagged lists keep SelectNotDraw.
 */
using System;
using Autodesk.Revit.DB;

namespace SectionListCommand {
    public partial class Common {

        /// <summary>
        /// 線種図形作成
        /// </summary>
        /// <param name="type"></param>
        /// <param name="doc"></param>
        /// <param name="CA"></param>
        /// <param name="SKindWidth"></param>
        /// <param name="Scale"></param>
        /// <param name="sx"></param>
        /// <param name="sy"></param>
        /// <param name="StrLength"></param>
        /// <param name="IsSSS"></param>
        /// <returns></returns>
        internal static CurveArray DrawSKindType(int type, Document doc, CurveArray CA, double TNT3Height2, double SKindWidth, int Scale, double sx, double sy, int StrLength, bool IsSSS = false) {
            // One curve variable is reused for every segment. Each segment is appended before the
            // next one is created, so overwriting it loses nothing.
            Curve c;
            // Every size below is a millimetre value times u0 (1.0). Each goes through mm2ft and
            // is multiplied by Scale, so D1 = 2.0 gives a drawn offset of mm2ft(2.0) * Scale.
            double u0 = 1.0;
            double x, WorkSpace;
            double D1 = 2.0 * u0;
            double D2 = 1.4 * u0;
            double r0 = 0.8 * u0;
            double r1 = 2.4 * u0;
            double l1 = 1.0 * u0;
            double l0 = 0.8 * u0;
            double w1 = 1.0 * u0;
            // The doubling happens before any branch reads SKindWidth, so all offsets, widths and
            // centres below use the doubled value. For example, 0.01 becomes 0.02 and the usual
            // centre becomes sx - 0.01.
            if (SCNPData.OptionFlag3) {
                SKindWidth *= 2;
            }
            // Type numbers outside 1 to 8 match no branch, so CA comes back unchanged. Type 1 is a
            // closed ellipse from 0 to 2π, centred half a width left of sx. Its X radius is
            // SKindWidth * 0.8 and its Y radius is mm2ft(D1) * Scale.
            if (type == 1) { //＜ＳＳＳ①白小丸＞
                x = sx - SKindWidth / 2;
                double startParam = 0;
                double endParam = 2 * Math.PI;
                c = CreateEllipse(new XYZ(x, sy, 0), SKindWidth * l0, mm2ft(D1) * Scale, new XYZ(1, 0, 0), new XYZ(0, 1, 0), startParam, endParam, doc);
                CA.Append(c);
            } else if (type == 2) { //＜ＳＳＳ②白小太丸＞
                // x is fixed from the incoming width before the width is changed below. The
                // rectangle stays centred at sx - originalWidth/2 while its own width changes.
                x = sx - SKindWidth / 2;
                // With IsSSS the rectangle becomes a square whose side equals its height, 2 *
                // mm2ft(D1) * Scale. Otherwise the width scales with StrLength: 1 gives ×1.8, 2
                // gives ×1.4, and any other value (including 0) gives ×1.264. For example, a width
                // of 0.1 with StrLength 2 becomes 0.14 and spans x ± 0.07.
                if (IsSSS) {
                    SKindWidth = mm2ft(D1) * Scale * 2;
                } else if (StrLength == 1) {
                    SKindWidth *= 1.8;
                } else if (StrLength == 2) {
                    SKindWidth *= 1.4;
                } else {
                    SKindWidth *= 1.264;
                }
                // The edges run top, right, bottom, left, each starting where the previous one
                // ended, so the outline is closed. The half-height is always mm2ft(D1) * Scale.
                c = CreateCurve(new XYZ(x - SKindWidth / 2, sy + mm2ft(D1) * Scale, 0), new XYZ(x + SKindWidth / 2, sy + mm2ft(D1) * Scale, 0), doc);
                CA.Append(c);
                c = CreateCurve(new XYZ(x + SKindWidth / 2, sy + mm2ft(D1) * Scale, 0), new XYZ(x + SKindWidth / 2, sy - mm2ft(D1) * Scale, 0), doc);
                CA.Append(c);
                c = CreateCurve(new XYZ(x + SKindWidth / 2, sy - mm2ft(D1) * Scale, 0), new XYZ(x - SKindWidth / 2, sy - mm2ft(D1) * Scale, 0), doc);
                CA.Append(c);
                c = CreateCurve(new XYZ(x - SKindWidth / 2, sy - mm2ft(D1) * Scale, 0), new XYZ(x - SKindWidth / 2, sy + mm2ft(D1) * Scale, 0), doc);
                CA.Append(c);
            } else if (type == 3) { //＜ＳＳＳ③白小ひし＞

                // Type 3 is a diamond. Its vertical half-diagonal is mm2ft(r1) * Scale (2.4 mm
                // scaled). Its horizontal half-diagonal is SKindWidth * l1, which equals
                // SKindWidth because l1 is 1.0. Vertices go top, right, bottom, left.
                WorkSpace = l1;
                x = sx - SKindWidth / 2;
                c = CreateCurve(new XYZ(x, sy + mm2ft(r1) * Scale, 0), new XYZ(x + SKindWidth * WorkSpace, sy, 0), doc);//1-2
                CA.Append(c);
                c = CreateCurve(new XYZ(x + SKindWidth * WorkSpace, sy, 0), new XYZ(x, sy - mm2ft(r1) * Scale, 0), doc);//2-3
                CA.Append(c);
                c = CreateCurve(new XYZ(x, sy - mm2ft(r1) * Scale, 0), new XYZ(x - SKindWidth * WorkSpace, sy, 0), doc);//3-4
                CA.Append(c);
                c = CreateCurve(new XYZ(x - SKindWidth * WorkSpace, sy, 0), new XYZ(x, sy + mm2ft(r1) * Scale, 0), doc);//4-1
                CA.Append(c);
            } else if (type == 4) { //＜ＳＳＳ④半黒白大丸＞
                // Type 4 is two concentric circles. When IsSSS is set without OptionFlag3, they
                // sit at the usual half-width centre with radii of D1 and D2, that is 2.0 mm and
                // 1.4 mm before mm2ft and Scale.
                if (IsSSS && !SCNPData.OptionFlag3) {
                    x = sx - SKindWidth / 2;
                    c = CreateArc(new XYZ(x, sy, 0), mm2ft(D1) * Scale, 0.0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    CA.Append(c);
                    c = CreateArc(new XYZ(x, sy, 0), mm2ft(D2) * Scale, 0.0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    CA.Append(c);
                } else {
                    // In the other case the centre moves further left, by a full width plus
                    // mm2ft(D1) * Scale. The radii become D2 × 1.8 = 2.52 mm and w1 × 2 = 2.0 mm,
                    // before mm2ft and Scale.
                    double WorkScale = 1.8;
                    x = sx - SKindWidth - mm2ft(D1) * Scale;
                    c = CreateArc(new XYZ(x, sy, 0), mm2ft(D2) * Scale * WorkScale, 0.0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    CA.Append(c);
                    WorkScale = 2;
                    c = CreateArc(new XYZ(x, sy, 0), mm2ft(w1) * Scale * WorkScale, 0.0, 2 * Math.PI, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                    CA.Append(c);
                }
            } else if (type == 5) { //＜ＳＳＳ⑤黒白中丸＞
                // Type 5 is two concentric squares. SKindWidth is reused as the full side length
                // after x is fixed. The side is 2 × D1 first, then 2 × D2, giving half-sides of
                // 2.0 mm and 1.4 mm scaled.
                if (IsSSS && !SCNPData.OptionFlag3) {
                    x = sx - SKindWidth / 2;
                    SKindWidth = mm2ft(D1) * Scale * 2;
                    c = CreateCurve(new XYZ(x - SKindWidth / 2, sy + SKindWidth / 2, 0), new XYZ(x + SKindWidth / 2, sy + SKindWidth / 2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + SKindWidth / 2, sy + SKindWidth / 2, 0), new XYZ(x + SKindWidth / 2, sy - SKindWidth / 2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + SKindWidth / 2, sy - SKindWidth / 2, 0), new XYZ(x - SKindWidth / 2, sy - SKindWidth / 2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - SKindWidth / 2, sy - SKindWidth / 2, 0), new XYZ(x - SKindWidth / 2, sy + SKindWidth / 2, 0), doc);
                    CA.Append(c);
                    // Only the side length changes here; x stays the same, so the second square
                    // shares the first square's centre.
                    SKindWidth = mm2ft(D2) * Scale * 2;
                    c = CreateCurve(new XYZ(x - SKindWidth / 2, sy + SKindWidth / 2, 0), new XYZ(x + SKindWidth / 2, sy + SKindWidth / 2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + SKindWidth / 2, sy + SKindWidth / 2, 0), new XYZ(x + SKindWidth / 2, sy - SKindWidth / 2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + SKindWidth / 2, sy - SKindWidth / 2, 0), new XYZ(x - SKindWidth / 2, sy - SKindWidth / 2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - SKindWidth / 2, sy - SKindWidth / 2, 0), new XYZ(x - SKindWidth / 2, sy + SKindWidth / 2, 0), doc);
                    CA.Append(c);
                } else {
                    // Same shifted centre as type 4. The outer half-side is D2 × 1.8 = 2.52 mm;
                    // the inner one, set by WorkScale 2.1, is w1 × 2.1 = 2.1 mm, both before mm2ft
                    // and Scale.
                    double WorkScale = 1.8;
                    x = sx - SKindWidth - mm2ft(D1) * Scale;

                    //外側四角
                    c = CreateCurve(new XYZ(x - mm2ft(D2) * Scale * WorkScale, sy + mm2ft(D2) * Scale * WorkScale, 0), new XYZ(x + mm2ft(D2) * Scale * WorkScale, sy + mm2ft(D2) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + mm2ft(D2) * Scale * WorkScale, sy + mm2ft(D2) * Scale * WorkScale, 0), new XYZ(x + mm2ft(D2) * Scale * WorkScale, sy - mm2ft(D2) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + mm2ft(D2) * Scale * WorkScale, sy - mm2ft(D2) * Scale * WorkScale, 0), new XYZ(x - mm2ft(D2) * Scale * WorkScale, sy - mm2ft(D2) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - mm2ft(D2) * Scale * WorkScale, sy - mm2ft(D2) * Scale * WorkScale, 0), new XYZ(x - mm2ft(D2) * Scale * WorkScale, sy + mm2ft(D2) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    WorkScale = 2.1;
                    //内側四角
                    c = CreateCurve(new XYZ(x - mm2ft(w1) * Scale * WorkScale, sy + mm2ft(w1) * Scale * WorkScale, 0), new XYZ(x + mm2ft(w1) * Scale * WorkScale, sy + mm2ft(w1) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + mm2ft(w1) * Scale * WorkScale, sy + mm2ft(w1) * Scale * WorkScale, 0), new XYZ(x + mm2ft(w1) * Scale * WorkScale, sy - mm2ft(w1) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + mm2ft(w1) * Scale * WorkScale, sy - mm2ft(w1) * Scale * WorkScale, 0), new XYZ(x - mm2ft(w1) * Scale * WorkScale, sy - mm2ft(w1) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - mm2ft(w1) * Scale * WorkScale, sy - mm2ft(w1) * Scale * WorkScale, 0), new XYZ(x - mm2ft(w1) * Scale * WorkScale, sy + mm2ft(w1) * Scale * WorkScale, 0), doc);
                    CA.Append(c);

                }
            } else if (type == 6) { //＜ＳＳＳ⑥黒白中＞
                // Type 6 is two concentric diamonds with equal vertical and horizontal
                // half-diagonals. Here those are r1 = 2.4 mm and then D2 = 1.4 mm, scaled.
                // SKindWidth is reused to hold each half-diagonal.
                if (IsSSS && !SCNPData.OptionFlag3) {
                    WorkSpace = l1;
                    x = sx - SKindWidth / 2;
                    SKindWidth = mm2ft(r1) * Scale;
                    c = CreateCurve(new XYZ(x, sy + SKindWidth, 0), new XYZ(x + SKindWidth, sy, 0), doc);//1-2
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + SKindWidth, sy, 0), new XYZ(x, sy - SKindWidth, 0), doc);//2-3
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x, sy - SKindWidth, 0), new XYZ(x - SKindWidth, sy, 0), doc);//3-4
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - SKindWidth, sy, 0), new XYZ(x, sy + SKindWidth, 0), doc);//4-1
                    CA.Append(c);
                    SKindWidth = mm2ft(D2) * Scale;
                    c = CreateCurve(new XYZ(x, sy + SKindWidth, 0), new XYZ(x + SKindWidth, sy, 0), doc);//1-2
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + SKindWidth, sy, 0), new XYZ(x, sy - SKindWidth, 0), doc);//2-3
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x, sy - SKindWidth, 0), new XYZ(x - SKindWidth, sy, 0), doc);//3-4
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - SKindWidth, sy, 0), new XYZ(x, sy + SKindWidth, 0), doc);//4-1
                    CA.Append(c);
                } else {
                    // With the shifted centre, the outer diamond's half-diagonal is D2 × 2.1 =
                    // 2.94 mm and the inner one's is w1 × 2.3 = 2.3 mm, before mm2ft and Scale.
                    double WorkScale = 2.1;
                    x = sx - SKindWidth - mm2ft(D1) * Scale;
                    //外角四角
                    c = CreateCurve(new XYZ(x, sy + mm2ft(D2) * Scale * WorkScale, 0), new XYZ(x + mm2ft(D2) * Scale * WorkScale, sy, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + mm2ft(D2) * Scale * WorkScale, sy, 0), new XYZ(x, sy - mm2ft(D2) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x, sy - mm2ft(D2) * Scale * WorkScale, 0), new XYZ(x - mm2ft(D2) * Scale * WorkScale, sy, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - mm2ft(D2) * Scale * WorkScale, sy, 0), new XYZ(x, sy + mm2ft(D2) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    WorkScale = 2.3;
                    //内側四角
                    c = CreateCurve(new XYZ(x, sy + mm2ft(w1) * Scale * WorkScale, 0), new XYZ(x + mm2ft(w1) * Scale * WorkScale, sy, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + mm2ft(w1) * Scale * WorkScale, sy, 0), new XYZ(x, sy - mm2ft(w1) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x, sy - mm2ft(w1) * Scale * WorkScale, 0), new XYZ(x - mm2ft(w1) * Scale * WorkScale, sy, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - mm2ft(w1) * Scale * WorkScale, sy, 0), new XYZ(x, sy + mm2ft(w1) * Scale * WorkScale, 0), doc);
                    CA.Append(c);
                }
            } else if (type == 7) { //＜ＳＳＳ⑦黒三角＞
                // Type 7 draws only when OptionFlag3 is on; otherwise nothing is appended. Width
                // scales with StrLength: 1 gives ×2, 2 gives ×1.8 with no TNT3Height2 adjustment,
                // and any other value gives ×1.264.
                if (SCNPData.OptionFlag3) {
                    x = sx - SKindWidth / 2;
                    double WorkLine = 0.1;
                    if (StrLength == 1) {
                        SKindWidth *= 2;
                    } else if (StrLength == 2) {
                        SKindWidth *= 1.8;
                        WorkLine = 0;
                    } else {
                        SKindWidth *= 1.264;
                    }
                    // hen2 is the height of an equilateral triangle with side SKindWidth (side/2 ×
                    // √3), lowered by TNT3Height2 × WorkLine. For example, a width of 0.2,
                    // WorkLine 0.1 and TNT3Height2 0.05 give 0.1732 - 0.005 = 0.1682.
                    double hen2 = SKindWidth / 2 * Math.Sqrt(3) - TNT3Height2 * WorkLine;
                    // The base line sits below sy by mm2ft(D1) * Scale, plus the same TNT3Height2
                    // × WorkLine amount taken off the height.
                    double y2 = sy - mm2ft(D1) * Scale - TNT3Height2 * WorkLine;
                    // Base from right to left, then left corner to apex, then right corner to
                    // apex. The apex sits at x, above the middle of the base.
                    c = CreateCurve(new XYZ(x + SKindWidth / 2, y2, 0), new XYZ(x - SKindWidth / 2, y2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - SKindWidth / 2, y2, 0), new XYZ(x, y2 + hen2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + SKindWidth / 2, y2, 0), new XYZ(x, y2 + hen2, 0), doc);
                    CA.Append(c);
                }
            } else if (type == 8) { //＜ＳＳＳ⑧黒太三角＞
                // Type 8 also draws only with OptionFlag3. It makes an outer equilateral triangle
                // and an inner one sharing the same vertical axis at x, which uses the shifted
                // centre of types 4 to 6.
                if (SCNPData.OptionFlag3) {
                    double WorkScale = 1.6;
                    x = sx - SKindWidth - mm2ft(D1) * Scale;
                    double WorkLine = 0.2;
                    double WorkLine2 = 0.1;
                    // The half-base is D1 × √3/2 × 1.6 ≈ 2.771 mm and the height is D1 × 1.5 × 1.6
                    // = 4.8 mm. Since 2.771 × √3 ≈ 4.8, the triangle is equilateral. It is centred
                    // on sy and raised by 0.2 × TNT3Height2.
                    double y32 = mm2ft(D1 * Math.Sqrt(3) / 2) * Scale * WorkScale;
                    double y2 = mm2ft(D1 * 3 / 2) * Scale * WorkScale;
                    double y = sy - y2 / 2 + TNT3Height2 * WorkLine;
                    double y3 = sy + y2 / 2 + TNT3Height2 * WorkLine;
                    c = CreateCurve(new XYZ(x - y32, y, 0), new XYZ(x + y32, y, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - y32, y, 0), new XYZ(x, y3, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + y32, y, 0), new XYZ(x, y3, 0), doc);
                    CA.Append(c);
                    // For the inner triangle, WorkHen is ≈ 2.771 mm and WorkHen2 = 0.8 × √3/2 ≈
                    // 0.693 mm. The inner half-base is 2.771 - 0.693 × √3 ≈ 1.571 mm, scaled, plus
                    // 0.2 × TNT3Height2.
                    double WorkHen = D1 * Math.Sqrt(3) / 2 * WorkScale;
                    double WorkHen2 = r0 * Math.Sqrt(3) / 2;
                    double wx = mm2ft(WorkHen - WorkHen2 * Math.Sqrt(3)) * Scale + TNT3Height2 * WorkLine;
                    // The inner base sits 0.693 mm (scaled) above the outer base, less 0.1 ×
                    // TNT3Height2. The inner apex sits 1.386 mm below the outer apex, plus 0.2 ×
                    // TNT3Height2.
                    double wy4 = y + mm2ft(WorkHen2) * Scale - TNT3Height2 * WorkLine2;
                    double wy2 = y3 - mm2ft(WorkHen2 * 2) * Scale + TNT3Height2 * WorkLine;
                    c = CreateCurve(new XYZ(x + wx, wy4, 0), new XYZ(x - wx, wy4, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x - wx, wy4, 0), new XYZ(x, wy2, 0), doc);
                    CA.Append(c);
                    c = CreateCurve(new XYZ(x + wx, wy4, 0), new XYZ(x, wy2, 0), doc);
                    CA.Append(c);
                }
            }
            // The array passed in is the one returned, so callers can chain several calls onto one
            // CurveArray.
            return CA;
        }

        /// <summary>
        /// テキスト作成
        /// </summary>
        /// <param name="doc"></param>
        /// <param name="view"></param>
        /// <param name="op"></param>
        /// <param name="bp"></param>
        /// <param name="up"></param>
        /// <param name="width"></param>
        /// <param name="str"></param>
        /// <param name="ta"></param>
        /// <param name="tnt"></param>
        /// <returns></returns>
        internal static TextNote CreateText(Document doc, View view, XYZ op, XYZ bp, XYZ up, double width, string str, TextAlign ta, TextNoteType tnt) {
            // FontSize stays 0 when the type has no TEXT_SIZE parameter, which makes the vertical
            // offset below zero.
            Parameter p;
            double FontSize = 0;
            p = tnt.get_Parameter(BuiltInParameter.TEXT_SIZE);
            if (p != null) {
                FontSize = p.AsDouble();
            }
            XYZ WorkOP2;
            // A positive bp.Y selects vertical text: the note is placed at op unchanged and
            // rotated 90° further down. Otherwise the text is horizontal and its origin is raised
            // by FontSize × StringCorrection. For the List_Tekkotsu1 string the raise is 2.05
            // times that amount.
            if (bp.Y > 0) {
                WorkOP2 = new XYZ(op.X, op.Y, op.Z);
            } else {
                if (str == CS.Texts.List_Tekkotsu1) {
                    WorkOP2 = new XYZ(op.X, op.Y + (FontSize * StringCorrection * 2.05), op.Z);
                } else {
                    WorkOP2 = new XYZ(op.X, op.Y + FontSize * StringCorrection, op.Z);
                }
            }
            // The new instance is replaced by one of the shared static options objects, so the
            // Rotation and TypeId set below change that shared object. Both methods set both
            // properties on every call, so values left by an earlier call are overwritten before
            // TextNote.Create. Any alignment other than left or center falls through to right.
            TextNoteOptions tno_Tate = new TextNoteOptions();
            if (ta == TextAlign.left) {
                tno_Tate = tno_Left;
            } else if (ta == TextAlign.center) {
                tno_Tate = tno_Center;
            } else {
                tno_Tate = tno_Right;
            }
            if (bp.Y > 0) {
                tno_Tate.Rotation = deg2rad(90);
            } else {
                tno_Tate.Rotation = deg2rad(0);
            }
            tno_Tate.TypeId = tnt.Id;

            // Math.Abs lets a width computed as a negative difference be passed as its magnitude.
            return TextNote.Create(doc, view.Id, WorkOP2, Math.Abs(width), str, tno_Tate);
        }


        /// <summary>
        /// テキスト作成
        /// </summary>
        /// <param name="doc"></param>
        /// <param name="view"></param>
        /// <param name="op"></param>
        /// <param name="bp"></param>
        /// <param name="up"></param>
        /// <param name="width"></param>
        /// <param name="str"></param>
        /// <param name="ta"></param>
        /// <param name="tnt"></param>
        /// <returns></returns>
        internal static TextNote CreateText2(Document doc, View view, XYZ op, XYZ bp, XYZ up, double width, string str, TextAlign ta, TextNoteType tnt, double deg) {
            Parameter p;
            double FontSize = 0;
            // The font size is read the same way as in CreateText, but this variant places the
            // note exactly at op, with no vertical offset.
            p = tnt.get_Parameter(BuiltInParameter.TEXT_SIZE);
            if (p != null) {
                FontSize = p.AsDouble();
            }

            XYZ WorkOP2 = new XYZ(op.X, op.Y, op.Z);

            TextNoteOptions tno_Tate = new TextNoteOptions();
            if (ta == TextAlign.left) {
                tno_Tate = tno_Left;
            } else if (ta == TextAlign.center) {
                tno_Tate = tno_Center;
            } else {
                tno_Tate = tno_Right;
            }

            // The caller gives the rotation in degrees. A value of 90 matches the vertical case of
            // CreateText, and 0 matches its horizontal case.
            tno_Tate.Rotation = deg2rad(deg);
            tno_Tate.TypeId = tnt.Id;

            return TextNote.Create(doc, view.Id, WorkOP2, Math.Abs(width), str, tno_Tate);
        }


        /// <summary>
        /// DPI取得
        /// </summary>
        /// <returns></returns>
        internal static float GetDpiX() {
            float f;
            // DPI取得のために一時的に作成したGraphicsオブジェクト
            using (System.Drawing.Graphics g = System.Drawing.Graphics.FromHwnd(System.IntPtr.Zero)) {
                f = g.DpiX;
                float workFloat = g.DpiY;
            }
            return f;
        }

        /// <summary>
        /// 文字幅取得
        /// </summary>
        /// <param name="text"></param>
        /// <param name="font"></param>
        /// <param name="defSize"></param>
        /// <returns></returns>
        internal static double GetStringWidth(string text, System.Drawing.Font font, double defSize) {
            double width;
            //一時的にGraphics Objectを作成
            width = text.Length * defSize;
            using (System.Drawing.Graphics g = System.Drawing.Graphics.FromHwnd(System.IntPtr.Zero)) {
                // The result is the GDI+ MeasureString width of the text in the given font on the
                // screen Graphics. It is a pixel-based measure, not drawing units.
                width = g.MeasureString(text, font).Width;
            }
            return width;
        }


        /// <summary>
        /// 封筒モードを決定する。
        /// </summary>
        /// <param name="mode"></param>
        internal static void InitLayoutMode(int mode) {
            // Each of the seventeen settings objects named here, including BRA, receives the same
            // mode.
            DrawSetting_FGG.LayoutMode = mode;
            DrawSetting_FBB.LayoutMode = mode;
            DrawSetting_GGG.LayoutMode = mode;
            DrawSetting_BBB.LayoutMode = mode;
            DrawSetting_CCC.LayoutMode = mode;
            DrawSetting_SGG.LayoutMode = mode;
            DrawSetting_SBB.LayoutMode = mode;
            DrawSetting_BRA.LayoutMode = mode;
            DrawSetting_SCC.LayoutMode = mode;
            DrawSetting_SLA.LayoutMode = mode;
            DrawSetting_WWW.LayoutMode = mode;
            DrawSetting_BWW.LayoutMode = mode;
            DrawSetting_SSS.LayoutMode = mode;
            DrawSetting_FF1.LayoutMode = mode;
            DrawSetting_FF2.LayoutMode = mode;
            DrawSetting_RCSS.LayoutMode = mode;
            DrawSetting_HECOS.LayoutMode = mode;
        }

        /// <summary>
        /// リストファイルを全選択不可にする。
        /// </summary>
        internal static void InitListFile() {
            // Each list named here is set to the SelectNotDraw marker, so none is drawn until a
            // list file is chosen. BRA is not among them.
            DrawSetting_FGG.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_FBB.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_GGG.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_BBB.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_CCC.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_SGG.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_SBB.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_SCC.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_SLA.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_WWW.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_BWW.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_SSS.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_FF1.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_FF2.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_RCSS.ListFile = CS.Texts.SelectNotDraw;
            DrawSetting_HECOS.ListFile = CS.Texts.SelectNotDraw;
        }

        /// <summary>
        /// Empties the detail collections for the same sixteen lists that InitListFile resets.
        /// </summary>
        internal static void InitDetailInfo() {
            DetailInfo_FGG.Clear();
            DetailInfo_FBB.Clear();
            DetailInfo_GGG.Clear();
            DetailInfo_BBB.Clear();
            DetailInfo_CCC.Clear();
            DetailInfo_SGG.Clear();
            DetailInfo_SBB.Clear();
            DetailInfo_SCC.Clear();
            DetailInfo_SLA.Clear();
            DetailInfo_WWW.Clear();
            DetailInfo_BWW.Clear();
            DetailInfo_SSS.Clear();
            DetailInfo_FF1.Clear();
            DetailInfo_FF2.Clear();
            DetailInfo_RCSS.Clear();
            DetailInfo_HECOS.Clear();
        }

        /// <summary>
        /// 自動作成での処理
        /// </summary>
        internal static void SetListFile() {
            // Only lists whose Draw flag is set take the auto-draw sheet family name. The rest
            // keep whatever ListFile they already had, which is SelectNotDraw after InitListFile.
            if (DrawSetting_AutoDraw.DrawFGG) {
                DrawSetting_FGG.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawFBB) {
                DrawSetting_FBB.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawGGG) {
                DrawSetting_GGG.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawBBB) {
                DrawSetting_BBB.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawCCC) {
                DrawSetting_CCC.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawSGG) {
                DrawSetting_SGG.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawSBB) {
                DrawSetting_SBB.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawSCC) {
                DrawSetting_SCC.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawSLA) {
                DrawSetting_SLA.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawWWW) {
                DrawSetting_WWW.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawBWW) {
                DrawSetting_BWW.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawSSS) {
                DrawSetting_SSS.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawFF1) {
                DrawSetting_FF1.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawFF2) {
                DrawSetting_FF2.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawRCSS) {
                DrawSetting_RCSS.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
            if (DrawSetting_AutoDraw.DrawHECOS) {
                DrawSetting_HECOS.ListFile = DrawSetting_AutoDraw.SheetFamilyName;
            }
        }
    }
}
