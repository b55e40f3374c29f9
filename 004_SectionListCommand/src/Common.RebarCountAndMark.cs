/*
 * Draws girder reinforcement annotations on a Revit section view: a rebar count label beside the
 * girder, a scaled rebar mark family instance, and a boxed error message when the hoop counts are
 * too high for the main bar counts. These are members of the partial Common class and share its
 * static state: the SCNPData option flags, the RK70 and RY80 spacings, GirConcWidth, the
 * ielementsToRotate list and DrawSetting_Common.LineKind1Id. Text is placed through CreateText and
 * lines through CreateCurve, with paper sizes converted by mm2ft and multiplied by the view scale.
 */
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Structure;
using Autodesk.Revit.UI;

namespace SectionListCommand;

public partial class Common
{
    /// <summary>
    /// Writes the bar count of one rebar row beside the girder. Rows are counted by step from the
    /// top or bottom face, and a count of zero or less draws nothing.
    /// </summary>
    private static void DrawRebarCountGirder(View view, Document doc, TextNoteType TNT, RebarCountPosition rebarCountPosition, GirConcstruct girConc, double XPosLeft, double XPosRight, double YPosTop, double YPosBottom, int count, int step, int Scale, bool isTop)
    {
        XYZ textOrigin = new XYZ();
        XYZ bVecX = new XYZ(1.0, 0.0, 0.0);
        XYZ uVec = new XYZ(0.0, 0.0, 0.0);
        TextAlign hozAlign = TextAlign.center;
        Parameter parameter = ((Element)TNT).get_Parameter(BuiltInParameter.TEXT_SIZE);
        // Each digit is allowed 3 mm of paper width, which Scale turns into model length.
        double charWidth = mm2ft(3.0, 0) * Scale;
        double textWidth = charWidth;
        double textHeight = mm2ft(1.5, 0) * Scale;
        double textY = 0.0;
        double rowGap = mm2ft(10.0, 0);
        double sideOffset = mm2ft(0.0, 0);
        // OptionFlag2 takes precedence over OptionFlag3, giving a row gap of 70 mm instead of 50
        // mm, against 10 mm when neither flag is set.
        if (SCNPData.OptionFlag2)
        {
            rowGap = mm2ft(70.0, 0);
        }
        else if (SCNPData.OptionFlag3)
        {
            if (girConc.SlabNumber >= 1)
            {
                // The extra 60 mm side offset applies only when there is at least one slab and any
                // of these depths is positive.
                if (girConc.SlabDepth_TOP > 0 || girConc.SlabDepth_BTM > 0 || girConc.WariishiDepth > 0 || girConc.SuteConDepth > 0)
                {
                    sideOffset = mm2ft(60.0, 0);
                }
            }
            rowGap = mm2ft(50.0, 0);
        }
        string s = "";
        if ((object)parameter != null)
        {
            // When the text type has a size, it replaces the 1.5 mm default height.
            textHeight = parameter.AsDouble() * Scale;
        }
        if (isTop)
        {
            // Step 1 sits at YPosTop - RK70, and each further step moves down by RY80 + rowGap.
            textY = YPosTop - RK70 - (RY80 + rowGap) * (step - 1);
        }
        else
        {
            // The bottom label is raised by one text height (textHeight) as well, so the text sits
            // inside the RK70 margin rather than hanging below it.
            textY = YPosBottom + RK70 + textHeight + (RY80 + rowGap) * (step - 1);
        }
        if (count > 0)
        {
            s = $"{count}";
        }
        else
        {
            return;
        }
        // Passed as the text width to CreateText; the scale multiplied into charWidth cancels here, so
        // a count of 12 gives 2 × 3 mm = 6 mm.
        textWidth = s.Length * charWidth / Scale;
        if (rebarCountPosition == RebarCountPosition.Right)
        {
            hozAlign = TextAlign.left;
            // On the right side the text is left-aligned, so it grows away from the girder. The
            // mirrored left case is right-aligned.
            textOrigin = new XYZ(XPosRight + (GirConcWidth + sideOffset), textY, 0.0);
        }
        else if (rebarCountPosition == RebarCountPosition.Left)
        {
            hozAlign = TextAlign.right;
            textOrigin = new XYZ(XPosLeft - (GirConcWidth + sideOffset), textY, 0.0);
        }
        CreateText(doc, view, textOrigin, bVecX, uVec, textWidth, s, hozAlign, TNT);
    }

    /// <summary>
    /// Places the symbol at pt in the section view and sets its "縮尺" parameter to scale.
    /// </summary>
    internal static FamilyInstance GenerateRebarMark(Document doc, XYZ pt, FamilySymbol symbol, View section, double scale)
    {
        FamilyInstance familyInstance = doc.Create.NewFamilyInstance(pt, symbol, section);
        Parameter parameter = ((Element)familyInstance).LookupParameter("縮尺");
        // The id is recorded only when the shared list exists. The mark is placed either way.
        if (ielementsToRotate != null)
        {
            ielementsToRotate.Add(((Element)familyInstance).Id);
        }
        parameter.Set(scale);
        return familyInstance;
    }

    internal static bool DrawErrorMessage_RebarNum(View view, Document doc, double XPosLeft, double XPosRight, double YPosTop, double YPosBottom, int Scale, int RebarNumMainZ_F1, int RebarNumMainZ_H1, int RebarNumMainY_F1, int RebarNumMainY_H1, int RebarNumHoopZ, int RebarNumHoopY, TextNoteType TNT_E, double TNT_EHeight2)
    {
        // Requires OptionFlag3 and at least two main bars in each direction. For example, Z bars
        // 1+1=2 with RebarNumHoopY=3 gives 2<3, so the message is drawn and true is returned.
        if (SCNPData.OptionFlag3 && RebarNumMainZ_F1 + RebarNumMainZ_H1 >= 2 && RebarNumMainY_F1 + RebarNumMainY_H1 >= 2 && (RebarNumMainZ_F1 + RebarNumMainZ_H1 < RebarNumHoopY || RebarNumMainY_F1 + RebarNumMainY_H1 < RebarNumHoopZ))
        {
            XYZ bVecX = new XYZ(1.0, 0.0, 0.0);
            XYZ uVec = new XYZ(0.0, 0.0, 0.0);
            XYZ textOrigin = new XYZ((XPosLeft + XPosRight) / 2.0, (YPosTop + YPosBottom) / 2.0 + TNT_EHeight2 * 1.5, 0.0);
            string s = "主筋本数に対して\nせん断補強筋が多いため\n作図不可";
            // Allows 12 × 1.4 text heights of paper width for the longest line.
            double textWidth = TNT_EHeight2 * 12.0 * 1.4 / Scale;
            CreateText(doc, view, textOrigin, bVecX, uVec, textWidth, s, TextAlign.center, TNT_E);
            CurveArray curveArray = new CurveArray();
            Curve curve;
            // The frame runs from 1 text height above the text origin to 6 below, and 8.4 heights
            // to either side. It is built as four separate top, bottom, left and right lines.
            double frameAbove = 1.0;
            double frameBelow = 6.0;
            XYZ p = new XYZ(textOrigin.X - TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y + TNT_EHeight2 * frameAbove, 0.0);
            XYZ pt = new XYZ(textOrigin.X + TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y + TNT_EHeight2 * frameAbove, 0.0);
            curve = CreateCurve(p, pt, doc);
            curveArray.Append(curve);
            XYZ p2 = new XYZ(textOrigin.X - TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y - TNT_EHeight2 * frameBelow, 0.0);
            pt = new XYZ(textOrigin.X + TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y - TNT_EHeight2 * frameBelow, 0.0);
            curve = CreateCurve(p2, pt, doc);
            curveArray.Append(curve);
            XYZ p3 = new XYZ(textOrigin.X - TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y + TNT_EHeight2 * frameAbove, 0.0);
            pt = new XYZ(textOrigin.X - TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y - TNT_EHeight2 * frameBelow, 0.0);
            curve = CreateCurve(p3, pt, doc);
            curveArray.Append(curve);
            XYZ p4 = new XYZ(textOrigin.X + TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y + TNT_EHeight2 * frameAbove, 0.0);
            pt = new XYZ(textOrigin.X + TNT_EHeight2 * (frameBelow + 2.4), textOrigin.Y - TNT_EHeight2 * frameBelow, 0.0);
            curve = CreateCurve(p4, pt, doc);
            curveArray.Append(curve);
            if ((object)curveArray != null && curveArray.Size > 0)
            {
                DetailCurveArray detailCurves = doc.Create.NewDetailCurveArray(view, curveArray);
                foreach (DetailCurve item in detailCurves)
                {
                    Parameter parameter = ((Element)item).get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                    // The line style is applied only when the curve has the parameter and a
                    // LineKind1Id is configured. Otherwise the curves keep their default style.
                    if ((object)parameter != null && DrawSetting_Common.LineKind1Id != null)
                    {
                        parameter.Set(DrawSetting_Common.LineKind1Id);
                    }
                }
            }
            return true;
        }
        return false;
    }
}
