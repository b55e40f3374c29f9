/*
 * Draws one structural section into a Revit view as detail curves, filled regions, dimensions and
 * text notes, as a single method of the partial Common class. Round columns take a short path: one
 * or two circles, an optional hatch, and diameter dimensions anchored to tiny stub curves. Every
 * other section builds slab, side and concrete-layer outlines, then left/right and up/down
 * dimension chains and, in the standard layout for the FG/FB/BB categories, a level line and level
 * mark. Outline curves are collected in CurveArrays and created in styled batches near the end.
 * Stubs are created at once because dimensions need their geometry references, and those exist
 * only after doc.Regenerate. Creating elements needs an open transaction on doc, which the caller
 * provides.
 */
using Autodesk.Revit.ApplicationServices;
using Autodesk.Revit.Attributes;
using Autodesk.Revit.DB;
using Autodesk.Revit.DB.Visual;
using Autodesk.Revit.UI;
using Autodesk.Revit.UI.Events;
using Microsoft.Win32;
using System;
using System.Collections.Generic;

namespace SectionListCommand {
    public partial class Common {
        #region void 鉄筋量
        /// <summary>
        /// Draws one section from Info[Infoind] into the view. Round columns are drawn as a circle;
        /// every other type gets slab edges, blinding-concrete and crushed-stone layers, dimensions
        /// and a level mark. The DC_* out curves are short stub lines kept as dimension references.
        /// YPosTop and YPosBottom can be moved by the level logic, and callers receive the moved
        /// values. Any exception stops drawing, keeps whatever was already created, and is reported
        /// with Fugo.
        /// </summary>
        internal static void DrawKutai(List<Common.Infostruct> Info, int Infoind, View view, Document doc, string Fugo,
            DimensionType DimTypeUD1, DimensionType DimTypeLR1, DimensionType DimTypeLR2,
            Common.DrawSettingStruct set, double Scale, double XPosLeft, double XPosRight, ref double YPosTop, ref double YPosBottom, Common.GirConcstruct girConc,
            out DetailCurve DC_Top_L, out DetailCurve DC_Top_R, out DetailCurve DC_Bottom_L, out DetailCurve DC_Bottom_R,
            out DetailCurve DC_Left_TOP, out DetailCurve DC_Left_BTM, out DetailCurve DC_Right_TOP, out DetailCurve DC_Right_BTM,
            int drawConc = 1, double right1FL = 0, string category = "", double hs = 0, bool b_HH = false,
            TextNoteType TNT3 = null, TextNoteType TNT3_2 = null, double girTopLevel = 0, ICollection<ElementId> ielementsToRotate = null)
        {
            // Line_Single collects outline lines in style LineKind1. They are created in one batch
            // near the end.
            CurveArray Line_Single = new CurveArray(); 
            // Collects the leader lines for the two concrete-layer labels. In the final batch they
            // are created with LineKind2 instead of the outline style.
            CurveArray Line_Single2 = new CurveArray(); //捨てコン
            // Holds the true section top whenever the drawn top line is lifted by hs. The final
            // batch creates these lines with LineKind16.
            CurveArray Line_Single3 = new CurveArray(); //升目線
            // Reference_2 serves the round-column left and right dimensions. Reference_1 serves
            // the up/down and overall-height chains. Reference_3 and Reference_4 serve the two
            // concrete-layer chains. Each array is cleared before it is reused, so references from
            // one dimension never leak into the next.
            ReferenceArray Reference_1 = new ReferenceArray();
            ReferenceArray Reference_2 = new ReferenceArray();
            ReferenceArray Reference_3 = new ReferenceArray();
            ReferenceArray Reference_4 = new ReferenceArray();
            // One Options object is shared by every get_Geometry call. Each branch sets
            // ComputeReferences and View on it before reading geometry. Without those settings the
            // returned Line objects carry no Reference, every reference array stays below two
            // entries, and no dimension is created.
            Options opt = new Options();

            XYZ StartPoint = new XYZ(0, 0, 0);
            XYZ EndPoint = new XYZ(0, 0, 0);
            XYZ g_CirclePoint = new XYZ(0, 0, 0);
            XYZ StartPoint2, EndPoint2, CPoint, XAxis, YAxis;
            XYZ dim_1, dim_2;
            Line l;

            // Each array pairs two stub curves whose references become the ends of one dimension.
            // They are rebuilt before each dimension that uses them, so their earlier contents do
            // not matter.
            DetailCurveArray DC_Top = null;
            DetailCurveArray DC_Bottom = null;
            DetailCurveArray DC_Left = null;
            DetailCurveArray DC_Right = null;

            // C# requires every out parameter to be assigned before the method returns normally.
            // Setting them to null first covers the swallowed-exception path and the b_HH early
            // return. A caller sees null for any stub that the chosen branch never creates.
            DC_Top_L = null;
            DC_Top_R = null;
            DC_Bottom_L = null;
            DC_Bottom_R = null;
            DC_Left_TOP = null;
            DC_Left_BTM = null;
            DC_Right_TOP = null;
            DC_Right_BTM = null;
            Curve curve;
            // Holds the outer circle of a round column, so that its line style and rotation entry
            // can be set once after either the RCST or the plain circle branch.
            DetailCurve circleCurve = null;
            // ConcW_L and ConcW_R mark the lowest edge of the conc_top layer, and ConcS_L and
            // ConcS_R the lower edge of the conc_bottom layer. Each stays null when its layer
            // depth is zero. The dimension code appends them only under the same depth checks, so
            // no null is ever dimensioned.
            DetailCurve ConcW_L = null;
            DetailCurve ConcW_R = null;
            DetailCurve ConcS_L = null;
            DetailCurve ConcS_R = null;

            double conc_top = mm2ft(girConc.WariishiDepth);
            double conc_bottom = mm2ft(girConc.SuteConDepth);
            double slab_TOP = mm2ft(girConc.SlabDepth_TOP);
            double slab_BTM = mm2ft(girConc.SlabDepth_BTM);

            // These hold the sideways extension widths and drop depths of the top slab. The two
            // width variables are reused later for the bottom slab. The bottomSlab_* pair is not
            // reset there, so it still holds the top-slab depths when the side lines are drawn.
            double topSlab_sideConSize_minusL = 0;
            double topSlab_sideConSize_minusR = 0;
            double bottomSlab_sideConSize_minusL = 0;
            double bottomSlab_sideConSize_minusR = 0;
            // Right-side and left-side lifts of the bottom slab. Both stay zero unless a bottom
            // slab exists on that side, in which case the side lines start that far above
            // YPosBottom.
            double slabBtm_S = 0;
            double slabBtm_TopPosition = 0;

            // FG, FB and BB categories get the level mark, the layer labels and the level-driven
            // shift.
            bool bFG_FB = false;
            CurveArray Line_Single4 = new CurveArray();
            // Always holds the most recently created dimension. The text-position tweaks further
            // down act on the dimension that was made just before them.
            Dimension dim;

            //補正
            double Correction = mm2ft(3, 0);
            // cr is 3 mm in feet scaled by Scale. Example: Scale 50 gives 150 mm, so text and
            // leader offsets grow with the drawing scale.
            double cr = Correction * Scale;
            // These are multipliers of cr for the label leaders. Example: at Scale 50, cr is 150
            // mm, so correction1 of 3.5 drops the first leader 525 mm and correction5 of 0.7 gives
            // a 105 mm tail.
            double correction1 = 3.5;
            double correction2 = 4.3;
            double correction3 = 0.5;
            double correction4 = 2;
            double correction5 = 0.7;
            double correction6 = 2;
            double high200 = 1300; //文字を伸ばす用
            double high200b = 500; //文字を伸ばす用

            // Any other category, including the default empty string, leaves bFG_FB false. That
            // skips the level shift, the layer labels, the text nudge and the level mark.
            if (category == CS.Texts.Category_FGG || category == CS.Texts.Category_FBB || category == CS.Texts.Category_BBB)
                bFG_FB = true;

            // Converted to feet once here; both values are used later as horizontal extensions of
            // the level line.
            high200 = mm2ft(high200);
            high200b = mm2ft(high200b);

            try
            {
                // This test chooses between the round path and the rectangular path. The
                // rectangular path assumes the outline spans XPosLeft to XPosRight and YPosBottom
                // to YPosTop.
                if (CS.JudgeType.IsColumn_Sylinder(Info[Infoind].Type))
                {
                    opt.ComputeReferences = true;
                    opt.View = view;

                    double r;
                    // RCST draws two concentric circles and hatches the inner one. Every other
                    // round section draws a single unhatched circle.
                    if (Info[Infoind].StructKind == "RCST")
                    {
                        // The radius is half the box width, and the centre is the midpoint of the
                        // box in both directions. Example: XPosLeft 0, XPosRight 600 mm,
                        // YPosBottom 0 and YPosTop 600 mm give a centre at (300, 300) and a radius
                        // of 300 mm.
                        r = (XPosRight - XPosLeft) / 2;
                        ft2mm(r);
                        g_CirclePoint = new XYZ(XPosLeft + ((XPosRight - XPosLeft) / 2), YPosBottom + ((YPosTop - YPosBottom) / 2), 0);

                        curve = CreateArc(g_CirclePoint, r, 0.0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        // The outer circle becomes its own detail curve right away, so it can be
                        // styled and listed for rotation below. The inner circle goes through
                        // Line_Single instead.
                        circleCurve = doc.Create.NewDetailCurve(view, curve);
                        double r2 = mm2ft(Info[Infoind].ParamCol.HusagiAthuRCST);
                        // The inner circle is smaller than the outer one by HusagiAthuRCST (mm),
                        // and it is the circle that gets hatched.
                        r = r - r2;
                        curve = CreateArc(g_CirclePoint, r, 0.0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        Line_Single.Append(curve);

                        // The inner circle is flushed here rather than in the final batch, because
                        // that batch lives in the rectangular branch and never runs for round
                        // columns.
                        if (Line_Single != null && Line_Single.Size > 0)
                        {
                            foreach (DetailCurve detailCurve in doc.Create.NewDetailCurveArray(view, Line_Single))
                            {
                                Parameter paramLineStyle = detailCurve.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                                if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                                {
                                    paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                                }
                            }
                            Line_Single.Clear();
                        }

                        // Ends up as the id of the FilledRegionType to use: the one found by name,
                        // or a new duplicate. It stays null if the category has no
                        // FilledRegionType at all, and then no hatch is drawn.
                        ElementId currentElementId = null;
                        ElementId hatchTypeId = null;

                        // カテゴリからパターン名を取得する
                        FilledRegionType filledRegionType = null;
                        FilledRegionType filledRegionTypetemp = null;
                        List<ElementFilter> catFilterList = new List<ElementFilter>();
                        bool bRCST = false;
                        // FilledRegionType を得るためのパラメータ
                        hatchTypeId = DrawSetting_Common.Hatch1_RCSTId;

                        // Category を得るためのパラメータ
                        FilteredElementCollector collector = new FilteredElementCollector(doc);

                        catFilterList.Clear();
                        // A collector on OST_DetailComponents returns FilledRegionType types,
                        // which are what the name search needs.
                        catFilterList.Add(new ElementCategoryFilter(BuiltInCategory.OST_DetailComponents));

                        var filter = new LogicalOrFilter(catFilterList);

                        // The collector has no type-or-instance filter. The as-casts in both loops
                        // skip every element that is not a FilledRegionType.
                        var catElementList = collector.WherePasses(filter).ToElements();

                        // filledRegionTypeNameに指定したFilledRegionTypeを取得する
                        foreach (Element ele in catElementList)
                        {
                            filledRegionType = ele as FilledRegionType;
                            // The match is by exact name. Setting ForegroundPatternId changes the
                            // type itself, so every region already using this type shows the new
                            // pattern too.
                            if (filledRegionType != null && filledRegionType.Name == DrawSetting_Common.Hatch1_RCST)
                            {
                                bRCST = true;
                                if (hatchTypeId != null) filledRegionType.ForegroundPatternId = hatchTypeId;
                                currentElementId = filledRegionType.Id;
                                break;
                            }
                        }

                        // When no type has the name, the first FilledRegionType found is
                        // duplicated under that name. The next run then finds it by name.
                        if (!bRCST)
                        {
                            //fill名が無い場合 デフォルトを使用する
                            foreach (Element ele in catElementList)
                            {
                                filledRegionType = ele as FilledRegionType;
                                if (filledRegionType != null)
                                {
                                    // FilledRegionType を複製し新しいFilledRegionTypeを作る
                                    filledRegionTypetemp = filledRegionType.Duplicate(DrawSetting_Common.Hatch1_RCST) as Autodesk.Revit.DB.FilledRegionType;

                                    // ハッチパターンの設定
                                    if (hatchTypeId != null) filledRegionTypetemp.ForegroundPatternId = hatchTypeId;
                                    currentElementId = filledRegionTypetemp.Id;
                                    break;
                                }
                            }
                        }

                        // These collections are filled only when the hatch is drawn. Otherwise
                        // they stay empty and are discarded.
                        List<Curve> cruves = new List<Curve>();
                        List<CurveLoop> curveloops = new List<CurveLoop>();
                        CurveLoop curveLoop = new CurveLoop();

                        // The hatch is drawn only when both a region type and a pattern id exist;
                        // otherwise the circle stays unhatched.
                        if ((currentElementId != null) && (hatchTypeId != null))
                        {
                            // The circle is split into two half arcs so the CurveLoop is built
                            // from open curves that join end to end.
                            curve = CreateArc(g_CirclePoint, r, 0.0, Math.PI / 2.0 * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                            cruves.Add(curve);
                            // The second half runs from π to 2π, starting where the first half
                            // ends. Both halves use the inner radius r, so the loop closes and the
                            // hatch fills exactly the inner circle.
                            curve = CreateArc(g_CirclePoint, r, +Math.PI / 2.0 * 2, Math.PI / 2.0 * 4, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                            cruves.Add(curve);

                            // CurveLoop.Create rejects curves that do not join end to end. Any
                            // failure here jumps to the catch, leaving both circles drawn but
                            // unhatched.
                            curveLoop = CurveLoop.Create(cruves);
                            curveloops.Add(curveLoop);

                            // The region's id is not added to ielementsToRotate, unlike the
                            // circles and stubs created in this branch.
                            FilledRegion filledRegion = FilledRegion.Create(
                                doc,
                                currentElementId,
                                view.Id,
                                curveloops
                            );
                        }
                    }
                    else
                    {
                        // Same centre and radius formula as RCST, but with one circle, no hatch
                        // and no type lookup.
                        r = (XPosRight - XPosLeft) / 2;
                        g_CirclePoint = new XYZ(XPosLeft + ((XPosRight - XPosLeft) / 2), YPosBottom + ((YPosTop - YPosBottom) / 2), 0);

                        curve = CreateArc(g_CirclePoint, r, 0.0, Math.PI * 2, new XYZ(1, 0, 0), new XYZ(0, 1, 0), doc);
                        circleCurve = doc.Create.NewDetailCurve(view, curve);
                    }
                    if (circleCurve != null)
                    {
                        Parameter paramLineStyle = circleCurve.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                        // ielementsToRotate is optional. Each created element that should be
                        // collected is added only when the caller passed a collection, so passing
                        // null turns every such addition off.
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(circleCurve.Id);
                        }
                    }

                    //寸法基部
                    {
                        // Stubs 1 mm long are centred on the circle at top and bottom. The L and R
                        // outputs point to the same element.
                        XYZ StartPoint_NULL = new XYZ(g_CirclePoint.X - mm2ft(0.5, 0), YPosTop, 0);
                        XYZ EndPoint_NULL = new XYZ(g_CirclePoint.X + mm2ft(0.5, 0), YPosTop, 0);
                        curve = CreateCurve(StartPoint_NULL, EndPoint_NULL, doc);
                        DC_Top_R = doc.Create.NewDetailCurve(view, curve);
                        DC_Top_L = DC_Top_R;
                        // The bottom stub mirrors the top one at YPosBottom, so the pair spans the
                        // full box height at the circle's centre X.
                        StartPoint_NULL = new XYZ(g_CirclePoint.X - mm2ft(0.5, 0), YPosBottom, 0);
                        EndPoint_NULL = new XYZ(g_CirclePoint.X + mm2ft(0.5, 0), YPosBottom, 0);
                        curve = CreateCurve(StartPoint_NULL, EndPoint_NULL, doc);
                        DC_Bottom_R = doc.Create.NewDetailCurve(view, curve);
                        DC_Bottom_L = DC_Bottom_R;

                        // For round sections DC_Top holds the top and bottom stubs. The left and
                        // right dimensions use it for height.
                        DC_Top = new DetailCurveArray();
                        DC_Top.Append(DC_Top_L);
                        DC_Top.Append(DC_Bottom_L);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Top_L.Id);
                        }
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Bottom_L.Id);
                        }
                        // These are vertical 1 mm stubs at the box edges, level with the circle's
                        // centre. Their pair spans the full width and later feeds the up/down
                        // dimensions of non-RCST round sections through DC_Right.
                        StartPoint_NULL = new XYZ(XPosLeft, g_CirclePoint.Y - mm2ft(0.5, 0), 0);
                        EndPoint_NULL = new XYZ(XPosLeft, g_CirclePoint.Y + mm2ft(0.5, 0), 0);
                        curve = CreateCurve(StartPoint_NULL, EndPoint_NULL, doc);
                        DC_Left_TOP = doc.Create.NewDetailCurve(view, curve);
                        DC_Left_BTM = DC_Left_TOP;
                        StartPoint_NULL = new XYZ(XPosRight, g_CirclePoint.Y - mm2ft(0.5, 0), 0);
                        EndPoint_NULL = new XYZ(XPosRight, g_CirclePoint.Y + mm2ft(0.5, 0), 0);
                        curve = CreateCurve(StartPoint_NULL, EndPoint_NULL, doc);
                        DC_Right_TOP = doc.Create.NewDetailCurve(view, curve);
                        DC_Right_BTM = DC_Right_TOP;

                        DC_Right = new DetailCurveArray();
                        // For RCST, DC_Right stays empty. That branch builds its own stubs and
                        // never reads DC_Right.
                        if (Info[Infoind].StructKind != "RCST")
                        {
                            DC_Right.Append(DC_Left_TOP);
                            DC_Right.Append(DC_Right_TOP);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Left_TOP.Id);
                            }
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Right_TOP.Id);
                            }
                        }
                    }

                    //左右の寸法線
                    if (set.Dim_Right || set.Dim_Left)
                    {
                        if (!SCNPData.OptionFlag3 || !SimOP47)
                        {
                            // Regenerate before reading geometry. Without it, freshly created
                            // curves return no references and no dimension is made.
                            doc.Regenerate();
                            // wt is the centre Y and wy the centre X. wx and wx2 are the box edges
                            // rebuilt from the centre, so they equal XPosLeft and XPosRight.
                            double wt = (YPosBottom + YPosTop) / 2;
                            double wy = (XPosLeft + XPosRight) / 2;
                            double wx = wy - ((XPosRight - XPosLeft) / 2);
                            double wx2 = wy + ((XPosRight - XPosLeft) / 2);
                            // wy2 and wy3 are the centre Y minus and plus half the width, so
                            // vertical extents are taken from the diameter. Example: width 600 mm
                            // puts the stubs 300 mm below and above the centre.
                            double wy2 = wt - ((XPosRight - XPosLeft) / 2);
                            double wy3 = wt + ((XPosRight - XPosLeft) / 2);

                            if (set.Dim_Right)
                            {
                                // Reference_2 is shared by the right and left dimensions. Clearing
                                // it here and again before the left side keeps one side's
                                // references out of the other's chain.
                                Reference_2.Clear();
                                if (Info[Infoind].StructKind == "RCST")
                                {
                                    // For RCST, new horizontal 1 mm stubs are made at the right
                                    // edge, level with the top and bottom of the circle, pointing
                                    // inward. They replace the earlier DC_Right_TOP and
                                    // DC_Right_BTM, so the caller receives these instead. Example:
                                    // centre Y 300 mm and width 600 mm place them at Y 600 and 0.
                                    XYZ StartPoint_NULL1 = new XYZ(wx2, wy3, 0);
                                    XYZ EndPoint_NULL1 = new XYZ(wx2 - mm2ft(1), wy3, 0);
                                    curve = CreateCurve(StartPoint_NULL1, EndPoint_NULL1, doc);
                                    DC_Right_TOP = doc.Create.NewDetailCurve(view, curve);
                                    XYZ StartPoint_NULL2 = new XYZ(wx2, wy2, 0);
                                    XYZ EndPoint_NULL2 = new XYZ(wx2 - mm2ft(1), wy2, 0);
                                    curve = CreateCurve(StartPoint_NULL2, EndPoint_NULL2, doc);
                                    DC_Right_BTM = doc.Create.NewDetailCurve(view, curve);

                                    DetailCurveArray dc = new DetailCurveArray();
                                    dc.Append(DC_Right_TOP);
                                    dc.Append(DC_Right_BTM);
                                    // These stubs were created after the Regenerate at the top of
                                    // this block, so another Regenerate is needed before their
                                    // geometry can give references.
                                    doc.Regenerate();
                                    foreach (DetailCurve detailCurve in dc)
                                    {
                                        // Options has ComputeReferences and View set, so the
                                        // geometry of each detail curve yields a Line whose
                                        // Reference can anchor a dimension.
                                        GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                        IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                        // Each detail curve's geometry is walked. Only Line
                                        // objects that carry a Reference are kept, so any other
                                        // geometry object adds nothing to the chain.
                                        enumerator.Reset();
                                        while (enumerator.MoveNext())
                                        {
                                            Line l2 = enumerator.Current as Line;
                                            if (l2 != null && l2.Reference != null)
                                                Reference_2.Append(l2.Reference);
                                        }
                                    }
                                }
                                else
                                {
                                    // Non-RCST round sections reuse DC_Top from the base block:
                                    // the top and bottom stubs at the centre X. The chain
                                    // therefore measures the full box height.
                                    foreach (DetailCurve detailCurve in DC_Top)
                                    {
                                        GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                        IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                        enumerator.Reset();
                                        while (enumerator.MoveNext())
                                        {
                                            Line l2 = enumerator.Current as Line;
                                            if (l2 != null && l2.Reference != null)
                                                Reference_2.Append(l2.Reference);
                                        }
                                    }
                                }

                                if (CS.JudgeType.IsSRC_Column_Sylinder(Info[Infoind].Type))
                                {
                                    dim_1 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosBottom, 0);
                                    dim_2 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosTop, 0);
                                }
                                else if (Info[Infoind].StructKind == "RCST")
                                {
                                    dim_1 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), YPosBottom, 0);
                                    dim_2 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), YPosTop, 0);
                                }
                                else
                                {
                                    dim_1 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosBottom, 0);
                                    dim_2 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosTop, 0);
                                }

                                // The dimension line is vertical at that offset and runs from
                                // YPosBottom to YPosTop. The references project onto it, so its
                                // length only positions the chain.
                                l = CreateCurve(dim_1, dim_2, doc) as Line;
                                // NewDimension needs at least two references, so no dimension is
                                // made when fewer are collected.
                                if (Reference_2.Size > 1)
                                {
                                    // When DimTypeLR1 is null, the NewDimension overload without a
                                    // type is used, and the document's default dimension type
                                    // applies.
                                    if (DimTypeLR1 != null)
                                    {
                                        dim = doc.Create.NewDimension(view, l, Reference_2, DimTypeLR1);
                                    }
                                    else
                                    {
                                        dim = doc.Create.NewDimension(view, l, Reference_2);
                                    }
                                }
                            }
                            // The left dimension mirrors the right one, sitting at XPosLeft minus
                            // the same kind of offset.
                            if (set.Dim_Left)
                            {
                                Reference_2.Clear();
                                if (Info[Infoind].StructKind == "RCST")
                                {
                                    // The RCST left stubs start on the left edge and point
                                    // outward, toward smaller X. They replace DC_Left_TOP and
                                    // DC_Left_BTM for the caller.
                                    XYZ StartPoint_NULL1 = new XYZ(wx, wy3, 0);
                                    XYZ EndPoint_NULL1 = new XYZ(wx - mm2ft(1), wy3, 0);
                                    curve = CreateCurve(StartPoint_NULL1, EndPoint_NULL1, doc);
                                    DC_Left_TOP = doc.Create.NewDetailCurve(view, curve);
                                    XYZ StartPoint_NULL2 = new XYZ(wx, wy2, 0);
                                    XYZ EndPoint_NULL2 = new XYZ(wx - mm2ft(1), wy2, 0);
                                    curve = CreateCurve(StartPoint_NULL2, EndPoint_NULL2, doc);
                                    DC_Left_BTM = doc.Create.NewDetailCurve(view, curve);

                                    DetailCurveArray dc = new DetailCurveArray();
                                    dc.Append(DC_Left_TOP);
                                    dc.Append(DC_Left_BTM);
                                    doc.Regenerate();
                                    foreach (DetailCurve detailCurve in dc)
                                    {
                                        GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                        IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                        enumerator.Reset();
                                        while (enumerator.MoveNext())
                                        {
                                            Line l2 = enumerator.Current as Line;
                                            if (l2 != null && l2.Reference != null)
                                                Reference_2.Append(l2.Reference);
                                        }
                                    }
                                }
                                else
                                {
                                    foreach (DetailCurve detailCurve in DC_Top)
                                    {
                                        GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                        IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                        enumerator.Reset();
                                        while (enumerator.MoveNext())
                                        {
                                            Line l2 = enumerator.Current as Line;
                                            if (l2 != null && l2.Reference != null)
                                                Reference_2.Append(l2.Reference);
                                        }
                                    }
                                }

                                if (CS.JudgeType.IsSRC_Column_Sylinder(Info[Infoind].Type))
                                {
                                    dim_1 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosBottom, 0);
                                    dim_2 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosTop, 0);
                                }
                                else if (Info[Infoind].StructKind == "RCST")
                                {
                                    dim_1 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), YPosBottom, 0);
                                    dim_2 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), YPosTop, 0);
                                }
                                else
                                {
                                    dim_1 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosBottom, 0);
                                    dim_2 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosTop, 0);
                                }

                                l = CreateCurve(dim_1, dim_2, doc) as Line;
                                if (Reference_2.Size > 1)
                                {
                                    if (DimTypeLR1 != null)
                                    {
                                        dim = doc.Create.NewDimension(view, l, Reference_2, DimTypeLR1);
                                    }
                                    else
                                    {
                                        dim = doc.Create.NewDimension(view, l, Reference_2);
                                    }
                                }
                            }
                        }
                    }
                    //UPの寸法線
                    if (set.Dim_Up || set.Dim_Down)
                    {
                        // Regenerate again so the stubs created in the left/right block, or in the
                        // base block, have references before the up/down chains read them.
                        doc.Regenerate();
                        double wt = (YPosBottom + YPosTop) / 2;
                        double wy = (XPosLeft + XPosRight) / 2;
                        double wx = wy - ((XPosRight - XPosLeft) / 2);
                        double wx2 = wy + ((XPosRight - XPosLeft) / 2);
                        double wy2 = wt - ((XPosRight - XPosLeft) / 2);
                        double wy3 = wt + ((XPosRight - XPosLeft) / 2);

                        if (set.Dim_Down)
                        {
                            Reference_1.Clear();
                            if (Info[Infoind].StructKind == "RCST")
                            {
                                // For RCST, vertical stubs hang 1 mm below the circle's lowest
                                // point at both box edges. They become the new DC_Left_BTM and
                                // DC_Right_BTM, and together they measure the diameter across the
                                // width.
                                XYZ StartPoint_NULL1 = new XYZ(wx, wy2, 0);
                                XYZ EndPoint_NULL1 = new XYZ(wx, wy2 - mm2ft(1), 0);
                                curve = CreateCurve(StartPoint_NULL1, EndPoint_NULL1, doc);
                                DC_Left_BTM = doc.Create.NewDetailCurve(view, curve);
                                XYZ StartPoint_NULL2 = new XYZ(wx2, wy2, 0);
                                XYZ EndPoint_NULL2 = new XYZ(wx2, wy2 - mm2ft(1), 0);
                                curve = CreateCurve(StartPoint_NULL2, EndPoint_NULL2, doc);
                                DC_Right_BTM = doc.Create.NewDetailCurve(view, curve);

                                DC_Bottom = new DetailCurveArray();
                                DC_Bottom.Append(DC_Left_BTM);
                                DC_Bottom.Append(DC_Right_BTM);
                                doc.Regenerate();
                                foreach (DetailCurve detailCurve in DC_Bottom)
                                {
                                    GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                    IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                    enumerator.Reset();
                                    while (enumerator.MoveNext())
                                    {
                                        Line l2 = enumerator.Current as Line;
                                        if (l2 != null && l2.Reference != null)
                                            Reference_1.Append(l2.Reference);
                                    }
                                }
                            }
                            else
                            {
                                // For non-RCST round sections, DC_Right holds the two
                                // centre-height edge stubs from the base block, so this chain
                                // spans the full width.
                                foreach (DetailCurve detailCurve in DC_Right)
                                {
                                    GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                    IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                    enumerator.Reset();
                                    while (enumerator.MoveNext())
                                    {
                                        Line l2 = enumerator.Current as Line;
                                        if (l2 != null && l2.Reference != null)
                                            Reference_1.Append(l2.Reference);
                                    }
                                }
                            }

                            // The up/down offsets follow the same SumpoLength_3 / SumpoLength_1 /
                            // SumpoLength_4 choice as the side dimensions, measured below
                            // YPosBottom here.
                            if (CS.JudgeType.IsSRC_Column_Sylinder(Info[Infoind].Type))
                            {
                                dim_1 = new XYZ(XPosLeft, YPosBottom - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                                dim_2 = new XYZ(XPosRight, YPosBottom - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                            }
                            else if (Info[Infoind].StructKind == "RCST")
                            {
                                dim_1 = new XYZ(XPosLeft, YPosBottom - mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), 0);
                                dim_2 = new XYZ(XPosRight, YPosBottom - mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), 0);
                            }
                            else
                            {
                                dim_1 = new XYZ(XPosLeft, YPosBottom - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                                dim_2 = new XYZ(XPosRight, YPosBottom - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                            }

                            l = CreateCurve(dim_1, dim_2, doc) as Line;
                            if (Reference_1.Size > 1)
                            {
                                if (DimTypeUD1 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1, DimTypeUD1);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1);
                                }

                                // Only in this flag combination is the round-section width
                                // dimension added to ielementsToRotate. Under the other flag
                                // combinations it is created but not collected.
                                if (SCNPData.OptionFlag3 && SimOP47)
                                {
                                    if (ielementsToRotate != null)
                                    {
                                        ielementsToRotate.Add(dim.Id);
                                    }
                                    // Replaces the measured text with φ and the width in mm.
                                    // Example: a width of 600 mm shows "φ600".
                                    dim.ValueOverride = "φ" + ft2mm(XPosRight - XPosLeft, 0).ToString();
                                }
                            }
                        }

                        // With both OptionFlag3 and SimOP47 set, only the lower dimension is
                        // drawn, labelled as a diameter. The left, right and upper ones are
                        // skipped.
                        if (!SCNPData.OptionFlag3 || !SimOP47)
                        {
                            if (set.Dim_Up)
                            {
                                Reference_1.Clear();
                                if (Info[Infoind].StructKind == "RCST")
                                {
                                    // For RCST, the upper stubs hang 1 mm down from the circle's
                                    // top at both edges. They become the new DC_Left_TOP and
                                    // DC_Right_TOP.
                                    XYZ StartPoint_NULL1 = new XYZ(wx, wy3, 0);
                                    XYZ EndPoint_NULL1 = new XYZ(wx, wy3 - mm2ft(1), 0);
                                    curve = CreateCurve(StartPoint_NULL1, EndPoint_NULL1, doc);
                                    DC_Left_TOP = doc.Create.NewDetailCurve(view, curve);
                                    XYZ StartPoint_NULL2 = new XYZ(wx2, wy3, 0);
                                    XYZ EndPoint_NULL2 = new XYZ(wx2, wy3 - mm2ft(1), 0);
                                    curve = CreateCurve(StartPoint_NULL2, EndPoint_NULL2, doc);
                                    DC_Right_TOP = doc.Create.NewDetailCurve(view, curve);

                                    // DC_Top is replaced here. Its earlier top/bottom pair was
                                    // already consumed by the side dimensions above.
                                    DC_Top = new DetailCurveArray();
                                    DC_Top.Append(DC_Left_TOP);
                                    DC_Top.Append(DC_Right_TOP);
                                    doc.Regenerate();
                                    foreach (DetailCurve detailCurve in DC_Top)
                                    {
                                        GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                        IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                        enumerator.Reset();
                                        while (enumerator.MoveNext())
                                        {
                                            Line l2 = enumerator.Current as Line;
                                            if (l2 != null && l2.Reference != null)
                                                Reference_1.Append(l2.Reference);
                                        }
                                    }
                                }
                                else
                                {
                                    foreach (DetailCurve detailCurve in DC_Right)
                                    {
                                        GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                        IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                        enumerator.Reset();
                                        while (enumerator.MoveNext())
                                        {
                                            Line l2 = enumerator.Current as Line;
                                            if (l2 != null && l2.Reference != null)
                                                Reference_1.Append(l2.Reference);
                                        }
                                    }
                                }

                                if (CS.JudgeType.IsSRC_Column_Sylinder(Info[Infoind].Type))
                                {
                                    dim_1 = new XYZ(XPosLeft, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                                    dim_2 = new XYZ(XPosRight, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                                }
                                else if (Info[Infoind].StructKind == "RCST")
                                {
                                    dim_1 = new XYZ(XPosLeft, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), 0);
                                    dim_2 = new XYZ(XPosRight, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_1 * Scale, 0), 0);
                                }
                                else
                                {
                                    dim_1 = new XYZ(XPosLeft, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                                    dim_2 = new XYZ(XPosRight, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                                }

                                l = CreateCurve(dim_1, dim_2, doc) as Line;
                                if (Reference_1.Size > 1)
                                {
                                    if (DimTypeUD1 != null)
                                    {
                                        dim = doc.Create.NewDimension(view, l, Reference_1, DimTypeUD1);
                                    }
                                    else
                                    {
                                        dim = doc.Create.NewDimension(view, l, Reference_1);
                                    }
                                }
                            }
                        }
                    }
                }
                else
                {
                    // dissmy starts at 0. In the standard layout for FG/FB/BB it becomes
                    // TopLevel_Max in feet, or -300 mm when no numeric level is shown.
                    // dispTopLevelStr is the level label, and an empty string later suppresses the
                    // level line and mark.
                    double dissmy = 0;
                    string dispTopLevelStr = "";

                    //全体図だと版上線が動くので、ここで事前にセットしておく
                    if (set.DrawLayoutMode == DrawLayoutMode.SimOp_Standard)
                    {
                        // Outside the standard layout, or for other categories, YPosTop and
                        // YPosBottom go back to the caller unchanged and dissmy stays 0.
                        if (bFG_FB)
                        {
                            // b_E is set only by the two modes that show numeric levels. Only
                            // those modes can trigger the girTopLevel shift below.
                            bool b_E = false;
                            dissmy = mm2ft(Info[Infoind].TopLevel_Max, 0);
                            if (set.DispTopLevel == DispTopLevelString2)
                            {
                                b_E = true;
                                // Equal min and max show one unsigned value. Ranges with one sign
                                // show unsigned "min～max". Ranges that cross zero keep their
                                // signs. Example: -50 and 30 give "-50～30".
                                if (Info[Infoind].TopLevel_Min == Info[Infoind].TopLevel_Max)
                                {
                                    dispTopLevelStr = Math.Abs(Info[Infoind].TopLevel_Min).ToString();
                                }
                                else if ((Info[Infoind].TopLevel_Min >= 0 && Info[Infoind].TopLevel_Max >= 0) ||
                                        (Info[Infoind].TopLevel_Min <= 0 && Info[Infoind].TopLevel_Max <= 0))
                                {
                                    dispTopLevelStr = Math.Abs(Info[Infoind].TopLevel_Min).ToString() + "～" + Math.Abs(Info[Infoind].TopLevel_Max).ToString();
                                }
                                else
                                {
                                    dispTopLevelStr = Info[Infoind].TopLevel_Min.ToString() + "～" + Info[Infoind].TopLevel_Max.ToString();
                                }
                            }
                            else if (set.DispTopLevel == DispTopLevelString3)
                            {
                                // In this mode a single level shows its unsigned value. A range
                                // shows only "※", and dissmy becomes -300 mm, so the section does
                                // not move.
                                b_E = true;
                                if (Info[Infoind].TopLevel_Min == Info[Infoind].TopLevel_Max)
                                {
                                    dispTopLevelStr = Math.Abs(Info[Infoind].TopLevel_Min).ToString();
                                }
                                else
                                {
                                    dispTopLevelStr = "※";
                                    dissmy = mm2ft(-300, 0);
                                }
                            }
                            else if (set.DispTopLevel == DispTopLevelString4)
                            {
                                // This mode always shows "※" and leaves the section where it was.
                                dispTopLevelStr = "※";
                                dissmy = mm2ft(-300, 0);
                            }
                            else
                            {
                                // Any other display mode gives an empty label. The level line and
                                // mark are then skipped, and the net shift is zero.
                                dispTopLevelStr = "";
                                dissmy = mm2ft(-300, 0);
                            }
                            // The shift is dissmy + 300 mm. In the "※" and blank cases dissmy is
                            // -300 mm, so the net shift is zero. Example: TopLevel_Max = -50 moves
                            // the section up 250 mm.
                            YPosTop += (dissmy + mm2ft(300));
                            YPosBottom += (dissmy + mm2ft(300));

                            // & on two bools evaluates both sides and acts as a logical and. When
                            // a level string is shown and girTopLevel > 0, the section moves down
                            // by girTopLevel + 100 mm.
                            if (girTopLevel > 0 & b_E)
                            {
                                YPosTop -= mm2ft(girTopLevel + 100);
                                YPosBottom -= mm2ft(girTopLevel + 100);
                            }
                        }
                    }

                    // These are set again for the rectangular branch, because the round branch
                    // sets them only inside its own block.
                    opt.ComputeReferences = true;
                    opt.View = view;
                    // The top slab sides extend GirConcWidth sideways and drop slab_TOP down. In
                    // DispSlabString1, SlabNumber 2 sets both sides and 1 sets only the right.
                    if (girConc.SlabDepth_TOP > 0)
                    {
                        // With OptionFlag3 off, both sides always extend. With it on,
                        // DispSlabString2 extends both sides, String3 only the left, String4 only
                        // the right, and any other mode neither side, which falls through to the
                        // plain top line below.
                        if (SCNPData.OptionFlag3)
                        {
                            if (set.DispSlabMode == DispSlabString1)
                            {
                                if (girConc.SlabNumber == 2)
                                {
                                    topSlab_sideConSize_minusL = GirConcWidth;
                                    bottomSlab_sideConSize_minusL = slab_TOP;
                                }

                                if (girConc.SlabNumber >= 1)
                                {
                                    topSlab_sideConSize_minusR = GirConcWidth;
                                    bottomSlab_sideConSize_minusR = slab_TOP;
                                }
                            }
                            else if (set.DispSlabMode == DispSlabString2)
                            {
                                topSlab_sideConSize_minusL = GirConcWidth;
                                bottomSlab_sideConSize_minusL = slab_TOP;
                                topSlab_sideConSize_minusR = GirConcWidth;
                                bottomSlab_sideConSize_minusR = slab_TOP;
                            }
                            else if (set.DispSlabMode == DispSlabString3)
                            {
                                topSlab_sideConSize_minusL = GirConcWidth;
                                bottomSlab_sideConSize_minusL = slab_TOP;
                            }
                            else if (set.DispSlabMode == DispSlabString4)
                            {
                                topSlab_sideConSize_minusR = GirConcWidth;
                                bottomSlab_sideConSize_minusR = slab_TOP;
                            }
                        }
                        else
                        {
                            topSlab_sideConSize_minusR = GirConcWidth;
                            topSlab_sideConSize_minusL = GirConcWidth;
                            bottomSlab_sideConSize_minusR = slab_TOP;
                            bottomSlab_sideConSize_minusL = slab_TOP;
                        }
                    }
                    else
                    {
                        topSlab_sideConSize_minusL = 0;
                        topSlab_sideConSize_minusR = 0;
                        bottomSlab_sideConSize_minusR = 0;
                        bottomSlab_sideConSize_minusL = 0;
                    }
                    // The top line spans from XPosLeft minus the left width to XPosRight plus the
                    // right width, so a side with zero width ends flush with the section edge.
                    if (topSlab_sideConSize_minusR > 0 || topSlab_sideConSize_minusL > 0)
                    {
                        // The slab line is raised by hs plus the slab depth. hs = 0 still counts
                        // here, unlike the strict hs > 0 used when there is no top slab.
                        bool bSlabExtend = SCNPData.OptionFlag3 && (category == CS.Texts.Category_FGG || category == CS.Texts.Category_FBB) && hs >= 0;
                        if (bSlabExtend)
                        {
                            // When both sides are set, the left value wins; both come from
                            // slab_TOP, so they are equal anyway.
                            double sa = 0;
                            if (topSlab_sideConSize_minusR > 0)
                            {
                                sa = bottomSlab_sideConSize_minusR;
                            }
                            if (topSlab_sideConSize_minusL > 0)
                            {
                                sa = bottomSlab_sideConSize_minusL;
                            }

                            StartPoint = new XYZ(XPosLeft - topSlab_sideConSize_minusL, YPosTop + sa + hs, 0);
                            EndPoint = new XYZ(XPosRight + topSlab_sideConSize_minusR, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        else
                        {
                            // Unlifted case: the long line sits at YPosTop itself, and the ledges
                            // drawn below mark the slab underside.
                            StartPoint = new XYZ(XPosLeft - topSlab_sideConSize_minusL, YPosTop, 0);
                            EndPoint = new XYZ(XPosRight + topSlab_sideConSize_minusR, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        //寸法基部
                        StartPoint = new XYZ(XPosRight, YPosTop, 0);
                        EndPoint = new XYZ(XPosRight - mm2ft(1), StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Top_R = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Top_R.Id);
                        }
                        StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                        EndPoint = new XYZ(XPosLeft + mm2ft(1), StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Top_L = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Top_L.Id);
                        }

                        if (bSlabExtend)
                        {
                            if (topSlab_sideConSize_minusL > 0) //左側にすきま
                            {
                                // With the slab lifted, each extended side gets a ledge at YPosTop
                                // + hs as the slab underside. Example: hs 100 mm and slab 150 mm
                                // give a ledge at +100 mm under a top line at +250 mm.
                                StartPoint = new XYZ(XPosLeft - topSlab_sideConSize_minusL, YPosTop + hs, 0);
                                EndPoint = new XYZ(XPosLeft, StartPoint.Y, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);
                            }
                            if (topSlab_sideConSize_minusR > 0) //右側にすきま
                            {
                                StartPoint = new XYZ(XPosRight, YPosTop + hs, 0);
                                EndPoint = new XYZ(XPosRight + topSlab_sideConSize_minusR, StartPoint.Y, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);
                            }
                        }
                        else
                        {
                            if (topSlab_sideConSize_minusL > 0) //左側にすきま
                            {
                                // Unlifted case: the ledge sits the slab depth below YPosTop.
                                // Example: a slab_TOP of 150 mm puts it 150 mm under the top line.
                                StartPoint = new XYZ(XPosLeft - topSlab_sideConSize_minusL, YPosTop - bottomSlab_sideConSize_minusL, 0);
                                EndPoint = new XYZ(XPosLeft, StartPoint.Y, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);
                            }
                            if (topSlab_sideConSize_minusR > 0) //右側にすきま
                            {
                                StartPoint = new XYZ(XPosRight, YPosTop - bottomSlab_sideConSize_minusR, 0);
                                EndPoint = new XYZ(XPosRight + topSlab_sideConSize_minusR, StartPoint.Y, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);
                            }
                        }

                        // With the slab raised, the actual section top is kept as a separate grid
                        // line (LineKind16).
                        if (bSlabExtend)
                        {
                            StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                            EndPoint = new XYZ(XPosRight, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single3.Append(curve);
                        }
                    }
                    else
                    {
                        //寸法基部
                        StartPoint = new XYZ(XPosRight, YPosTop, 0);
                        // With no side extension, the same pair of 1 mm inward stubs is created at
                        // the top corners.
                        EndPoint = new XYZ(XPosRight - mm2ft(1), StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Top_R = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Top_R.Id);
                        }
                        StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                        EndPoint = new XYZ(XPosLeft + mm2ft(1), StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Top_L = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Top_L.Id);
                        }

                        // hs must be strictly positive to raise the top line. The real top then
                        // goes to the grid-line set.
                        if (SCNPData.OptionFlag3 && (category == CS.Texts.Category_FGG || category == CS.Texts.Category_FBB) && hs > 0)
                        {
                            StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                            EndPoint = new XYZ(XPosRight, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single3.Append(curve);

                            StartPoint = new XYZ(XPosLeft, YPosTop + hs, 0);
                            EndPoint = new XYZ(XPosRight, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        else
                        {
                            // Plain case: the top edge runs across the section width only, at
                            // YPosTop.
                            StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                            EndPoint = new XYZ(XPosRight, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Top_L.Id);
                        }

                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Top_R.Id);
                        }
                    }

                    // The top-slab width variables are reused for the bottom slab. slabBtm_S is
                    // the right-side lift and slabBtm_TopPosition is the left-side lift.
                    if (girConc.SlabDepth_BTM > 0)
                    {
                        if (SCNPData.OptionFlag3)
                        {
                            // The width variables are reset here because the top-slab block left
                            // its values in them. Without the reset, a mode that selects fewer
                            // sides for the bottom slab would inherit top-slab widths.
                            topSlab_sideConSize_minusL = 0;
                            topSlab_sideConSize_minusR = 0;
                            slabBtm_S = 0;
                            slabBtm_TopPosition = 0;
                            if (set.DispSlabMode == DispSlabString1)
                            {
                                if (girConc.SlabNumber == 2)
                                {
                                    topSlab_sideConSize_minusL = GirConcWidth;
                                    slabBtm_TopPosition = slab_BTM;
                                }
                                if (girConc.SlabNumber >= 1)
                                {
                                    topSlab_sideConSize_minusR = GirConcWidth;
                                    slabBtm_S = slab_BTM;
                                }
                            }
                            else if (set.DispSlabMode == DispSlabString2)
                            {
                                topSlab_sideConSize_minusL = GirConcWidth;
                                slabBtm_TopPosition = slab_BTM;
                                topSlab_sideConSize_minusR = GirConcWidth;
                                slabBtm_S = slab_BTM;
                            }
                            else if (set.DispSlabMode == DispSlabString3)
                            {
                                topSlab_sideConSize_minusL = GirConcWidth;
                                slabBtm_TopPosition = slab_BTM;
                            }
                            else if (set.DispSlabMode == DispSlabString4)
                            {
                                topSlab_sideConSize_minusR = GirConcWidth;
                                slabBtm_S = slab_BTM;
                            }
                        }
                        else
                        {
                            topSlab_sideConSize_minusR = GirConcWidth;
                            topSlab_sideConSize_minusL = GirConcWidth;
                            slabBtm_S = slab_BTM;
                            slabBtm_TopPosition = slab_BTM;
                        }
                    }
                    else
                    {
                        topSlab_sideConSize_minusL = 0;
                        topSlab_sideConSize_minusR = 0;
                        slabBtm_S = 0;
                        slabBtm_TopPosition = 0;
                    }


                    // The bottom slab draws a ledge at slab_BTM above the bottom on each active
                    // side, plus a bottom line across both extensions.
                    if (topSlab_sideConSize_minusR > 0 || topSlab_sideConSize_minusL > 0)
                    {
                        if (topSlab_sideConSize_minusL > 0)
                        {
                            // The ledge sits slab_BTM above the section bottom on each active
                            // side. Example: a slab_BTM of 200 mm places it 200 mm above
                            // YPosBottom.
                            StartPoint = new XYZ(XPosLeft - topSlab_sideConSize_minusL, YPosBottom + slab_BTM, 0);
                            EndPoint = new XYZ(XPosLeft, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        if (topSlab_sideConSize_minusR > 0)
                        {
                            StartPoint = new XYZ(XPosRight, YPosBottom + slab_BTM, 0);
                            EndPoint = new XYZ(XPosRight + topSlab_sideConSize_minusR, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        // The bottom line spans across both active extensions. An inactive side
                        // contributes zero width and ends at the section edge.
                        StartPoint = new XYZ(XPosLeft - topSlab_sideConSize_minusL, YPosBottom, 0);
                        EndPoint = new XYZ(XPosRight + topSlab_sideConSize_minusR, StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        Line_Single.Append(curve);

                        // With a bottom slab, the bottom stubs are two separate 1 mm inward
                        // pieces, unlike the single shared line used when there is no bottom slab.
                        StartPoint = new XYZ(XPosRight, YPosBottom, 0);
                        EndPoint = new XYZ(XPosRight - mm2ft(1), StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Bottom_R = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Bottom_R.Id);
                        }
                        StartPoint = new XYZ(XPosLeft, YPosBottom, 0);
                        EndPoint = new XYZ(XPosLeft + mm2ft(1), StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Bottom_L = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Bottom_L.Id);
                        }
                    }
                    else
                    {
                        // With no bottom slab, a single full-width line serves as both bottom
                        // stubs, so DC_Bottom_L and DC_Bottom_R are the same element.
                        StartPoint = new XYZ(XPosLeft, YPosBottom, 0);
                        EndPoint = new XYZ(XPosRight, StartPoint.Y, 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Bottom_L = doc.Create.NewDetailCurve(view, curve);
                        DC_Bottom_R = DC_Bottom_L;
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Bottom_L.Id);
                        }

                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Bottom_R.Id);
                        }
                    }
                    //BTMここから
                    if (conc_top > 0 || conc_bottom > 0)
                    {
                        if (conc_bottom > 0)
                        {
                            // Both lines of this layer reach GirConcWidth beyond each side. The
                            // upper line runs along YPosBottom, on top of the section's own bottom
                            // line.
                            StartPoint = new XYZ(XPosLeft - GirConcWidth, YPosBottom, 0);
                            EndPoint = new XYZ(XPosRight + GirConcWidth, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                            StartPoint = new XYZ(XPosLeft - GirConcWidth, YPosBottom - conc_bottom, 0);
                            EndPoint = new XYZ(XPosRight + GirConcWidth, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);

                            // The ConcS stubs sit on the layer's lower edge, giving the layer and
                            // height dimensions a reference there.
                            StartPoint = new XYZ(XPosLeft, YPosBottom - conc_bottom, 0);
                            EndPoint = new XYZ(XPosLeft + mm2ft(1), StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            ConcS_L = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(ConcS_L.Id);
                            }

                            StartPoint = new XYZ(XPosRight, YPosBottom - conc_bottom, 0);
                            EndPoint = new XYZ(XPosRight - mm2ft(1), StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            ConcS_R = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(ConcS_R.Id);
                            }

                            // OptionFlag3 closes both ends of the layer with vertical lines at the
                            // extended edges.
                            if (SCNPData.OptionFlag3)
                            {
                                StartPoint = new XYZ(XPosLeft - GirConcWidth, YPosBottom - conc_bottom, 0);
                                EndPoint = new XYZ(StartPoint.X, YPosBottom, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);

                                StartPoint = new XYZ(XPosRight + GirConcWidth, YPosBottom - conc_bottom, 0);
                                EndPoint = new XYZ(StartPoint.X, YPosBottom, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);

                                if (SimOP10)
                                {
                                    // The hatch covers only a 150 mm strip at the left end of the
                                    // layer, not its full width.
                                    CreateSteConRegion(doc, view, XPosLeft - GirConcWidth, XPosLeft + mm2ft(150), YPosBottom, YPosBottom - conc_bottom);
                                }
                            }

                            if (SCNPData.OptionFlag2)
                            {
                                // Three diagonal strokes 30 mm apart are drawn at each end. A
                                // middle group is added only when the width exceeds five times the
                                // layer depth. Example: depth 50 mm needs a width over 250 mm.
                                double haba = mm2ft(30);
                                for (int i = 0; i <= 2; i++)
                                {
                                    // The right group: each stroke starts on YPosBottom and runs
                                    // down and left by conc_bottom in both X and Y, shifting 30 mm
                                    // left per step. Example: a conc_bottom of 50 mm makes the
                                    // first stroke go from XPosRight to XPosRight - 50 mm.
                                    StartPoint = new XYZ(XPosRight - (haba * i), YPosBottom, 0);
                                    EndPoint = new XYZ(XPosRight - conc_bottom - (haba * i), YPosBottom - conc_bottom, 0);
                                    curve = CreateCurve(StartPoint, EndPoint, doc);
                                    Line_Single.Append(curve);
                                }
                                for (int i = 0; i <= 2; i++)
                                {
                                    // The left group starts conc_bottom inside XPosLeft and ends
                                    // on XPosLeft plus 30 mm per step, so it slopes the same way
                                    // as the right group.
                                    StartPoint = new XYZ(XPosLeft + conc_bottom + (haba * i), YPosBottom, 0);
                                    EndPoint = new XYZ(XPosLeft + (haba * i), YPosBottom - conc_bottom, 0);
                                    curve = CreateCurve(StartPoint, EndPoint, doc);
                                    Line_Single.Append(curve);
                                }

                                if ((XPosRight - XPosLeft) > conc_bottom * 5)
                                {
                                    for (int i = 0; i <= 2; i++)
                                    {
                                        // The middle strokes start 30 mm apart, and the stroke
                                        // with i = 1 runs from centre + conc_bottom/2 down to
                                        // centre - conc_bottom/2, so the group is centred on the
                                        // section.
                                        StartPoint = new XYZ(((XPosLeft + XPosRight) / 2) - (conc_bottom / 2) - haba + conc_bottom + (haba * i), YPosBottom, 0);
                                        EndPoint = new XYZ(((XPosLeft + XPosRight) / 2) - (conc_bottom / 2) - haba + (haba * i), YPosBottom - conc_bottom, 0);
                                        curve = CreateCurve(StartPoint, EndPoint, doc);
                                        Line_Single.Append(curve);
                                    }
                                }
                            }
                        }

                        if (conc_top > 0)
                        {
                            // This layer starts at the lower edge of the conc_bottom layer, or at
                            // YPosBottom when conc_bottom is zero, because its Y values subtract
                            // conc_bottom.
                            StartPoint = new XYZ(XPosLeft - GirConcWidth, YPosBottom - conc_bottom, 0);
                            EndPoint = new XYZ(XPosRight + GirConcWidth, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                            StartPoint = new XYZ(XPosLeft - GirConcWidth, YPosBottom - conc_bottom - conc_top, 0);
                            EndPoint = new XYZ(XPosRight + GirConcWidth, StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);

                            // The ConcW stubs sit on the lowest concrete edge. They anchor the
                            // conc_top layer dimensions.
                            StartPoint = new XYZ(XPosLeft, YPosBottom - conc_bottom - conc_top, 0);
                            EndPoint = new XYZ(XPosLeft + mm2ft(1), StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            ConcW_L = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(ConcW_L.Id);
                            }

                            StartPoint = new XYZ(XPosRight, YPosBottom - conc_bottom - conc_top, 0);
                            EndPoint = new XYZ(XPosRight - mm2ft(1), StartPoint.Y, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            ConcW_R = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(ConcW_R.Id);
                            }

                            if (SCNPData.OptionFlag3)
                            {
                                StartPoint = new XYZ(XPosLeft - GirConcWidth, YPosBottom - conc_bottom - conc_top, 0);
                                EndPoint = new XYZ(StartPoint.X, YPosBottom - conc_bottom, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);

                                StartPoint = new XYZ(XPosRight + GirConcWidth, YPosBottom - conc_bottom - conc_top, 0);
                                EndPoint = new XYZ(StartPoint.X, YPosBottom - conc_bottom, 0);
                                curve = CreateCurve(StartPoint, EndPoint, doc);
                                Line_Single.Append(curve);

                                if (SimOP10)
                                {
                                    // The HatchSaiseki region covers the same 150 mm strip at the
                                    // left end, this time over the conc_top layer.
                                    CreateFilledRegion(doc, view, DrawSetting_Common.HatchSaisekiId, DrawSetting_Common.HatchSaiseki, false, XPosLeft - GirConcWidth, XPosLeft + mm2ft(150), YPosBottom - conc_bottom, YPosBottom - conc_bottom - conc_top);
                                }
                            }
                        }
                    }
                    /*左右の寸法線ここから*/
                    if (set.Dim_Right || set.Dim_Left)
                    {
                        // Regenerate so that all stubs created above give references before the
                        // side chains read them.
                        doc.Regenerate();
                        if (set.Dim_Right)
                        {
                            DC_Right = new DetailCurveArray();
                            DetailCurveArray ckd = new DetailCurveArray();
                            DetailCurveArray ckd2 = new DetailCurveArray();
                            // ckd spans the blinding layer, ckd2 spans the crushed stone, and
                            // DC_Right spans the whole section height.
                            if (conc_bottom > 0)
                            {
                                // Example: with conc_bottom 50 mm, this chain holds DC_Bottom_R at
                                // YPosBottom and ConcS_R 50 mm below it, so it measures 50 mm.
                                ckd.Append(DC_Bottom_R);
                                ckd.Append(ConcS_R);
                            }
                            if (conc_top > 0)
                            {
                                if (conc_bottom > 0)
                                {
                                    ckd2.Append(ConcS_R);
                                }
                                else
                                {
                                    // When conc_bottom is zero, the conc_top layer hangs straight
                                    // from YPosBottom, so its chain starts at DC_Bottom_R.
                                    ckd2.Append(DC_Bottom_R);
                                }
                                ckd2.Append(ConcW_R);
                            }

                            // This chain measures the overall height. With no bottom slab,
                            // DC_Bottom_R is the full-width bottom line, which still yields a
                            // horizontal reference.
                            DC_Right.Append(DC_Top_R);
                            DC_Right.Append(DC_Bottom_R);

                            Reference_3.Clear();
                            foreach (DetailCurve detailCurve in ckd)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_3.Append(l2.Reference);
                                }
                            }

                            Reference_4.Clear();
                            foreach (DetailCurve detailCurve in ckd2)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_4.Append(l2.Reference);
                                }
                            }

                            Reference_1.Clear();
                            foreach (DetailCurve detailCurve in DC_Right)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_1.Append(l2.Reference);
                                }
                            }

                            // SRC columns and girders offset the side dimensions by SumpoLength_3
                            // and all other sections by SumpoLength_4, each multiplied by Scale.
                            if (CS.JudgeType.IsSRC_Column_Square(Info[Infoind].Type) || CS.JudgeType.IsSRC_Girder(Info[Infoind].Type))
                            {
                                dim_1 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosBottom, 0);
                                dim_2 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosTop, 0);
                            }
                            else
                            {
                                dim_1 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosBottom, 0);
                                dim_2 = new XYZ(XPosRight + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosTop, 0);
                            }
                            // All three dimensions share one line, so they are placed as segments
                            // at the same offset.
                            l = CreateCurve(dim_1, dim_2, doc) as Line;
                            // The blinding-layer chain uses DimTypeLR2, while the crushed-stone
                            // chain and the height chain use DimTypeLR1. A layer of zero depth
                            // leaves its array empty, so that dimension is skipped.
                            if (Reference_3.Size > 1)
                            {
                                if (DimTypeLR2 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_3, DimTypeLR2);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_3);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }
                            }
                            if (Reference_4.Size > 1)
                            {
                                if (DimTypeLR1 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_4, DimTypeLR1);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_4);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }
                            }
                            if (Reference_1.Size > 1)
                            {
                                if (DimTypeLR1 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1, DimTypeLR1);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }
                            }
                        }

                        if (set.Dim_Left)
                        {
                            // The left side mirrors the right, using the L stubs. Here drawConc
                            // also gates the layer dimensions, and labels and text nudges follow.
                            DC_Left = new DetailCurveArray();
                            DetailCurveArray ckd = new DetailCurveArray();
                            DetailCurveArray ckd2 = new DetailCurveArray();
                            if (conc_bottom > 0)
                            {
                                ckd.Append(DC_Bottom_L);
                                ckd.Append(ConcS_L);
                            }
                            if (conc_top > 0)
                            {
                                if (conc_bottom > 0)
                                {
                                    ckd2.Append(ConcS_L);
                                }
                                else
                                {
                                    ckd2.Append(DC_Bottom_L);
                                }
                                ckd2.Append(ConcW_L);
                            }

                            DC_Left.Append(DC_Top_L);
                            DC_Left.Append(DC_Bottom_L);

                            Reference_3.Clear();
                            foreach (DetailCurve detailCurve in ckd)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_3.Append(l2.Reference);
                                }
                            }

                            Reference_4.Clear();
                            foreach (DetailCurve detailCurve in ckd2)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_4.Append(l2.Reference);
                                }
                            }

                            Reference_1.Clear();
                            foreach (DetailCurve detailCurve in DC_Left)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_1.Append(l2.Reference);
                                }
                            }

                            if (CS.JudgeType.IsSRC_Column_Square(Info[Infoind].Type) || CS.JudgeType.IsSRC_Girder(Info[Infoind].Type))
                            {
                                dim_1 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosBottom, 0);
                                dim_2 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), YPosTop, 0);
                            }
                            else
                            {
                                dim_1 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosBottom, 0);
                                dim_2 = new XYZ(XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), YPosTop, 0);
                            }

                            l = CreateCurve(dim_1, dim_2, doc) as Line;
                            // Left layer dimensions need drawConc >= 1. drawConc 2 also adds the
                            // leader and label in the standard layout.
                            if (Reference_3.Size > 1 && drawConc >= 1)
                            {
                                if (DimTypeLR2 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_3, DimTypeLR2);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_3);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }
                                if (set.DrawLayoutMode == DrawLayoutMode.SimOp_Standard)
                                {
                                    if (bFG_FB && drawConc == 2)
                                    {
                                        // The leader starts cr × 0.5 left of the section at the
                                        // blinding-layer bottom, slants to an elbow 2 cr left and
                                        // 3.5 cr lower, then runs a 0.7 cr horizontal tail.
                                        // Example: a cr of 150 mm gives a start 75 mm left, an
                                        // elbow 300 mm left and 525 mm down, and a 105 mm tail.
                                        StartPoint = new XYZ(XPosLeft - (cr * correction3), YPosBottom - conc_bottom, 0);
                                        EndPoint = new XYZ(XPosLeft - (cr * correction4), StartPoint.Y - (cr * correction1), 0);
                                        curve = CreateCurve(StartPoint, EndPoint, doc);
                                        Line_Single2.Append(curve);

                                        StartPoint2 = new XYZ(EndPoint.X, EndPoint.Y, 0);
                                        EndPoint2 = new XYZ(StartPoint2.X - (cr * correction5), StartPoint2.Y, 0);
                                        curve = CreateCurve(StartPoint2, EndPoint2, doc);
                                        Line_Single2.Append(curve);

                                        CPoint = new XYZ(XPosLeft - (cr * 10), StartPoint2.Y + (cr / 1.4), 0);
                                        XAxis = new XYZ(1, 0, 0);
                                        YAxis = new XYZ(0, 0, 0);
                                        // The label is placed 10 cr left of the section and cr /
                                        // 1.4 above the elbow. It uses TNT3 and is given
                                        // Correction × 8.
                                        CreateText(doc, view, CPoint, XAxis, YAxis, Correction * 8, "捨てコンクリート", TextAlign.left, TNT3);
                                    }
                                }
                            }
                            if (Reference_4.Size > 1 && drawConc >= 1)
                            {
                                if (DimTypeLR1 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_4, DimTypeLR1);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_4);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }
                                // With OptionFlag3 on and a blinding-layer chain present, the
                                // crushed-stone dimension text moves down by 3 mm × Scale.
                                // Example: at Scale 50 it drops 150 mm.
                                if (SCNPData.OptionFlag3)
                                {
                                    //普通の文字位置変更
                                    if (dim != null && Reference_3.Size > 1)
                                    {
                                        XYZ oldpos = dim.TextPosition;
                                        double tky = mm2ft(3.0) * Scale;
                                        oldpos = new XYZ(oldpos.X, oldpos.Y - tky, oldpos.Z);
                                        dim.TextPosition = oldpos;
                                    }
                                }

                                if (set.DrawLayoutMode == DrawLayoutMode.SimOp_Standard)
                                {
                                    if (bFG_FB && drawConc == 2)
                                    {
                                        // The second leader starts 0.2 cr left at the lowest
                                        // concrete edge, drops 4.3 cr to an elbow 2 cr left, then
                                        // runs a 2 cr tail. Example: a cr of 150 mm gives a 645 mm
                                        // drop and a 300 mm tail.
                                        StartPoint = new XYZ(XPosLeft - (cr * 0.2), YPosBottom - conc_bottom - conc_top, 0);
                                        EndPoint = new XYZ(XPosLeft - (cr * correction4), StartPoint.Y - (cr * correction2), 0);
                                        curve = CreateCurve(StartPoint, EndPoint, doc);
                                        Line_Single2.Append(curve);

                                        StartPoint2 = new XYZ(EndPoint.X, EndPoint.Y, 0);
                                        EndPoint2 = new XYZ(StartPoint2.X - (cr * correction6), StartPoint2.Y, 0);
                                        curve = CreateCurve(StartPoint2, EndPoint2, doc);
                                        Line_Single2.Append(curve);

                                        CPoint = new XYZ(XPosLeft - (cr * 10), StartPoint2.Y + (cr / 1.4), 0);
                                        XAxis = new XYZ(1, 0, 0);
                                        YAxis = new XYZ(0, 0, 0);
                                        CreateText(doc, view, CPoint, XAxis, YAxis, Correction * 6, "砕石転圧", TextAlign.left, TNT3);
                                    }
                                }
                            }
                            // The overall-height chain is always drawn on the left when it has two
                            // references, whatever drawConc is.
                            if (Reference_1.Size > 1)
                            {
                                if (DimTypeLR1 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1, DimTypeLR1);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }

                                if (set.DrawLayoutMode == DrawLayoutMode.SimOp_Standard)
                                {
                                    if (bFG_FB)
                                    {
                                        if (dim != null)
                                        {
                                            XYZ oldpos = dim.TextPosition;
                                            double tky = mm2ft(3.0) * Scale;
                                            // The height text moves right by 1.6 × (3 mm × Scale)
                                            // for sections of 1000 mm or more, otherwise 1.2 ×.
                                            if (ft2mm(YPosTop - YPosBottom) >= 1000)
                                            {
                                                tky *= 1.6;
                                            }
                                            else
                                            {
                                                tky *= 1.2;
                                            }
                                            oldpos = new XYZ(oldpos.X + tky, oldpos.Y, oldpos.Z);
                                            dim.TextPosition = oldpos;
                                        }
                                    }
                                }
                            }
                        }
                    }
                    if (conc_top > 0 || conc_bottom > 0)
                    {
                        // The side lines run from the bottom-slab ledge up past the raised slab
                        // line. The extra height depends on DispSlabString and SlabNumber.
                        if (SCNPData.OptionFlag3 && (category == CS.Texts.Category_FGG || category == CS.Texts.Category_FBB) && hs >= 0)
                        {
                            // The left side line starts at the left bottom-slab lift, so it meets
                            // the bottom-slab ledge rather than YPosBottom.
                            StartPoint = new XYZ(XPosLeft, YPosBottom + slabBtm_TopPosition, 0);
                            if (set.DispSlabMode == DispSlabString1)
                            {
                                if (girConc.SlabNumber == 1)
                                {
                                    // When only the right side extends, the left side line climbs
                                    // to the top of the lifted slab at YPosTop + hs + slab depth.
                                    // Example: hs 100 mm and slab 150 mm end it 250 mm above
                                    // YPosTop.
                                    EndPoint = new XYZ(XPosLeft, YPosTop + hs + (Math.Max(bottomSlab_sideConSize_minusL, bottomSlab_sideConSize_minusR)), 0);
                                }
                                else if (girConc.SlabNumber == 2)
                                {
                                    // When both sides extend, the left side line stops at the
                                    // ledge at YPosTop + hs.
                                    EndPoint = new XYZ(XPosLeft, YPosTop + hs, 0);
                                }
                                else
                                {
                                    EndPoint = new XYZ(XPosLeft, YPosTop + hs + (Math.Max(bottomSlab_sideConSize_minusL, bottomSlab_sideConSize_minusR)), 0);
                                }
                            }
                            else if (set.DispSlabMode == DispSlabString2)
                            {
                                // DispSlabString2 extends both sides, so the left side line stops
                                // at the ledge.
                                EndPoint = new XYZ(XPosLeft, YPosTop + hs, 0);
                            }
                            else if (set.DispSlabMode == DispSlabString3)
                            {
                                EndPoint = new XYZ(XPosLeft, YPosTop + hs, 0);
                            }
                            else if (set.DispSlabMode == DispSlabString4)
                            {
                                // DispSlabString4 extends only the right, so the left side line
                                // climbs to the lifted slab's top edge.
                                EndPoint = new XYZ(XPosLeft, YPosTop + hs + (Math.Max(bottomSlab_sideConSize_minusL, bottomSlab_sideConSize_minusR)), 0);
                            }

                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);

                            // These vertical stubs hang 1 mm down from the top corners. The bottom
                            // stubs rise 1 mm from the lowest concrete edge, so the width
                            // dimensions below sit clear of the layers.
                            StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                            EndPoint = new XYZ(XPosLeft, YPosTop - mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Left_TOP = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Left_TOP.Id);
                            }
                            StartPoint = new XYZ(XPosLeft, YPosBottom - conc_bottom - conc_top, 0);
                            EndPoint = new XYZ(XPosLeft, YPosBottom - conc_bottom - conc_top + mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Left_BTM = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Left_BTM.Id);
                            }

                            // The right side line defaults to the ledge at YPosTop + hs. It rises
                            // to the slab top only in String1 with SlabNumber below 1, and in
                            // String3.
                            StartPoint = new XYZ(XPosRight, YPosBottom + slabBtm_S, 0);
                            EndPoint = new XYZ(XPosRight, YPosTop + hs, 0);
                            if (set.DispSlabMode == DispSlabString1)
                            {
                                if (girConc.SlabNumber >= 1)
                                {
                                    EndPoint = new XYZ(XPosRight, YPosTop + hs, 0);
                                }
                                else
                                {
                                    EndPoint = new XYZ(XPosRight, YPosTop + hs + Math.Max(bottomSlab_sideConSize_minusL, bottomSlab_sideConSize_minusR), 0);
                                }
                            }
                            else if (set.DispSlabMode == DispSlabString2)
                            {
                                EndPoint = new XYZ(XPosRight, YPosTop + hs, 0);
                            }
                            else if (set.DispSlabMode == DispSlabString3)
                            {
                                EndPoint = new XYZ(XPosRight, YPosTop + hs + Math.Max(bottomSlab_sideConSize_minusL, bottomSlab_sideConSize_minusR), 0);
                            }
                            else if (set.DispSlabMode == DispSlabString4)
                            {
                                EndPoint = new XYZ(XPosRight, YPosTop + hs, 0);
                            }
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);

                            StartPoint = new XYZ(XPosRight, YPosTop, 0);
                            EndPoint = new XYZ(XPosRight, YPosTop - mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Right_TOP = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Right_TOP.Id);
                            }

                            StartPoint = new XYZ(XPosRight, YPosBottom - conc_bottom - conc_top, 0);
                            EndPoint = new XYZ(XPosRight, YPosBottom - conc_bottom - conc_top + mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Right_BTM = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Right_BTM.Id);
                            }
                        }
                        else
                        {
                            // Unlifted case: each side line runs from its bottom lift up to the
                            // top-slab ledge on that side. With no slab on a side, it reaches
                            // YPosTop.
                            StartPoint = new XYZ(XPosLeft, YPosBottom + slabBtm_TopPosition, 0);
                            EndPoint = new XYZ(XPosLeft, YPosTop - bottomSlab_sideConSize_minusL, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);

                            StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                            EndPoint = new XYZ(XPosLeft, YPosTop - mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Left_TOP = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Left_TOP.Id);
                            }

                            StartPoint = new XYZ(XPosLeft, YPosBottom - conc_bottom - conc_top, 0);
                            EndPoint = new XYZ(XPosLeft, YPosBottom - conc_bottom - conc_top + mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Left_BTM = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Left_BTM.Id);
                            }

                            StartPoint = new XYZ(XPosRight, YPosBottom + slabBtm_S, 0);
                            EndPoint = new XYZ(XPosRight, YPosTop - bottomSlab_sideConSize_minusR, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);

                            StartPoint = new XYZ(XPosRight, YPosTop, 0);
                            EndPoint = new XYZ(XPosRight, YPosTop - mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Right_TOP = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Right_TOP.Id);
                            }
                            StartPoint = new XYZ(XPosRight, YPosBottom - conc_bottom - conc_top, 0);
                            EndPoint = new XYZ(XPosRight, YPosBottom - conc_bottom - conc_top + mm2ft(1), 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            DC_Right_BTM = doc.Create.NewDetailCurve(view, curve);
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(DC_Right_BTM.Id);
                            }
                        }
                    }
                    else
                    {
                        // Without concrete layers, the sides reach YPosTop + hs only when hs > 0.
                        // Each side starts at its own bottom-slab lift.
                        bool bExtendUp = SCNPData.OptionFlag3 && (category == CS.Texts.Category_FGG || category == CS.Texts.Category_FBB) && hs > 0;
                        if (bExtendUp)
                        {
                            // When the top is lifted, the left side line reaches YPosTop + hs.
                            // With SlabNumber 1 it goes further, by the right-side slab depth.
                            StartPoint = new XYZ(XPosLeft, YPosBottom + slabBtm_TopPosition, 0);
                            if (girConc.SlabNumber == 1)
                            {
                                EndPoint = new XYZ(XPosLeft, YPosTop + bottomSlab_sideConSize_minusR + hs, 0);
                            }
                            else
                            {
                                EndPoint = new XYZ(XPosLeft, YPosTop + hs, 0);
                            }
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        else
                        {
                            StartPoint = new XYZ(XPosLeft, YPosBottom + slabBtm_TopPosition, 0);
                            EndPoint = new XYZ(XPosLeft, YPosTop - bottomSlab_sideConSize_minusL, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        StartPoint = new XYZ(XPosLeft, YPosTop, 0);
                        EndPoint = new XYZ(XPosLeft, YPosTop - mm2ft(1), 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Left_TOP = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Left_TOP.Id);
                        }

                        // With no concrete layers, the bottom stubs rise 1 mm from YPosBottom
                        // itself.
                        StartPoint = new XYZ(XPosLeft, YPosBottom, 0);
                        EndPoint = new XYZ(XPosLeft, YPosBottom + mm2ft(1), 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Left_BTM = doc.Create.NewDetailCurve(view, curve);

                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Left_BTM.Id);
                        }

                        if (bExtendUp)
                        {
                            StartPoint = new XYZ(XPosRight, YPosBottom + slabBtm_S, 0);
                            EndPoint = new XYZ(XPosRight, YPosTop + hs, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        else
                        {
                            StartPoint = new XYZ(XPosRight, YPosBottom + slabBtm_S, 0);
                            EndPoint = new XYZ(XPosRight, YPosTop - bottomSlab_sideConSize_minusR, 0);
                            curve = CreateCurve(StartPoint, EndPoint, doc);
                            Line_Single.Append(curve);
                        }
                        StartPoint = new XYZ(XPosRight, YPosTop, 0);
                        EndPoint = new XYZ(XPosRight, YPosTop - mm2ft(1), 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Right_TOP = doc.Create.NewDetailCurve(view, curve);

                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Right_TOP.Id);
                        }

                        StartPoint = new XYZ(XPosRight, YPosBottom, 0);
                        EndPoint = new XYZ(XPosRight, YPosBottom + mm2ft(1), 0);
                        curve = CreateCurve(StartPoint, EndPoint, doc);
                        DC_Right_BTM = doc.Create.NewDetailCurve(view, curve);
                        if (ielementsToRotate != null)
                        {
                            ielementsToRotate.Add(DC_Right_BTM.Id);
                        }
                    }
                    /*上の寸法線*/
                    if (set.Dim_Up || set.Dim_Down)
                    {
                        // Regenerate so that the corner stubs created just above give references.
                        doc.Regenerate();
                        if (set.Dim_Down)
                        {
                            // The lower dimension is offset below both concrete layers so it
                            // clears them.
                            DC_Bottom = new DetailCurveArray();
                            DC_Bottom.Append(DC_Left_BTM);
                            DC_Bottom.Append(DC_Right_BTM);

                            Reference_1.Clear();
                            foreach (DetailCurve detailCurve in DC_Bottom)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_1.Append(l2.Reference);
                                }
                            }

                            if (CS.JudgeType.IsSRC_Column_Square(Info[Infoind].Type) || CS.JudgeType.IsSRC_Girder(Info[Infoind].Type))
                            {
                                dim_1 = new XYZ(XPosLeft, YPosBottom - conc_top - conc_bottom - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                                dim_2 = new XYZ(XPosRight, YPosBottom - conc_top - conc_bottom - mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                            }
                            else
                            {
                                dim_1 = new XYZ(XPosLeft, YPosBottom - conc_top - conc_bottom - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                                dim_2 = new XYZ(XPosRight, YPosBottom - conc_top - conc_bottom - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                            }

                            l = CreateCurve(dim_1, dim_2, doc) as Line;
                            if (Reference_1.Size > 1)
                            {
                                if (DimTypeUD1 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1, DimTypeUD1);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }
                            }
                        }

                        if (set.Dim_Up)
                        {
                            // The upper chain uses the two top-corner stubs, which sit at YPosTop
                            // even when the slab line is lifted.
                            DC_Top = new DetailCurveArray();
                            DC_Top.Append(DC_Left_TOP);
                            DC_Top.Append(DC_Right_TOP);

                            Reference_1.Clear();
                            foreach (DetailCurve detailCurve in DC_Top)
                            {
                                GeometryElement geometryElement = ((Element)detailCurve).get_Geometry(opt);
                                IEnumerator<GeometryObject> enumerator = geometryElement.GetEnumerator();
                                enumerator.Reset();
                                while (enumerator.MoveNext())
                                {
                                    Line l2 = enumerator.Current as Line;
                                    if (l2 != null && l2.Reference != null)
                                        Reference_1.Append(l2.Reference);
                                }
                            }

                            if (CS.JudgeType.IsSRC_Column_Square(Info[Infoind].Type) || CS.JudgeType.IsSRC_Girder(Info[Infoind].Type))
                            {
                                dim_1 = new XYZ(XPosLeft, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                                dim_2 = new XYZ(XPosRight, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_3 * Scale, 0), 0);
                            }
                            else
                            {
                                dim_1 = new XYZ(XPosLeft, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                                dim_2 = new XYZ(XPosRight, YPosTop + mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0), 0);
                            }

                            l = CreateCurve(dim_1, dim_2, doc) as Line;
                            if (Reference_1.Size > 1)
                            {
                                if (DimTypeUD1 != null)
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1, DimTypeUD1);
                                }
                                else
                                {
                                    dim = doc.Create.NewDimension(view, l, Reference_1);
                                }
                                if (ielementsToRotate != null)
                                {
                                    ielementsToRotate.Add(dim.Id);
                                }
                            }
                        }
                    }

                    if (set.DrawLayoutMode == DrawLayoutMode.SimOp_Standard)
                    {
                        if (bFG_FB)
                        {
                            if (dispTopLevelStr != "")
                            {
                                // The top was shifted by dissmy plus 300 mm, so subtracting dissmy
                                // gives the level line 300 mm above the unshifted top. If the
                                // girTopLevel shift was applied, that amount is also taken off.
                                // Example: original top 0, TopLevel_Max -50 gives YPosTop = +250
                                // mm and levelY = +300 mm.
                                double levelY = YPosTop - dissmy;
                                // The level line is drawn only when right1FL > 0. It extends
                                // high200 left of the section and high200b past right1FL.
                                if (right1FL > 0)
                                {
                                    StartPoint = new XYZ(XPosLeft - high200, levelY, 0);
                                    EndPoint = new XYZ(right1FL + high200b, levelY, 0);
                                    curve = CreateCurve(StartPoint, EndPoint, doc);
                                    Line_Single4.Append(curve);
                                    // The ▽ text is placed cr right of the level line's start and
                                    // cr plus StringCorrection_H2 above the line. The floor text
                                    // sits one further cr higher.
                                    CPoint = new XYZ(XPosLeft - high200 + (cr * 1), levelY + cr + StringCorrection_H2, 0);

                                    XAxis = new XYZ(1, 0, 0);
                                    YAxis = new XYZ(0, 0, 0);
                                    CreateText(doc, view, CPoint, XAxis, YAxis, Correction * 2, "▽", TextAlign.center, TNT3);

                                    CPoint = new XYZ(XPosLeft - high200 + (cr * 1), levelY + (cr * 2) + StringCorrection_H2, 0);

                                    // BBB shows the fixed text "FL". The other two categories show
                                    // Info[Infoind].FloorName.
                                    if (category == CS.Texts.Category_BBB)
                                    {
                                        CreateText(doc, view, CPoint, XAxis, YAxis, Correction * 3, "FL", TextAlign.center, TNT3);
                                    }
                                    else
                                    {
                                        CreateText(doc, view, CPoint, XAxis, YAxis, Correction * 3, Info[Infoind].FloorName, TextAlign.center, TNT3);
                                    }
                                }
                                // dissmy is compared through its string form, so the mark is
                                // skipped only when dissmy is exactly zero.
                                if (dissmy.ToString() != "0")
                                {
                                    // dissx lies 3 mm × Scale left of the section. dissx2 lies at
                                    // the SumpoLength_4 offset, or 6 more when levelY < YPosTop,
                                    // which happens only when dissmy is positive.
                                    double dissx = XPosLeft - mm2ft(3.0 * Scale, 0);
                                    double dissx2 = XPosLeft - mm2ft(DrawSetting_Common.SumpoLength_4 * Scale, 0);
                                    double yakm = 0;
                                    if (levelY < YPosTop)
                                    {
                                        dissx2 = XPosLeft - mm2ft((DrawSetting_Common.SumpoLength_4 + 6) * Scale, 0);

                                        // The gap is the section height minus the level's depth
                                        // below the top. Smaller gaps give a larger yakm: 200, 180
                                        // or 130 mm. Gaps of 250 mm or more get none.
                                        if (ft2mm(YPosTop - YPosBottom) - ft2mm(YPosTop - levelY) < DefSize)
                                        {
                                            yakm = mm2ft(200.0);
                                        }
                                        else if (ft2mm(YPosTop - YPosBottom) - ft2mm(YPosTop - levelY) < 150.0)
                                        {
                                            yakm = mm2ft(180.0);
                                        }
                                        else if (ft2mm(YPosTop - YPosBottom) - ft2mm(YPosTop - levelY) < 250.0)
                                        {
                                            yakm = mm2ft(130.0);
                                        }
                                    }

                                    //捨てコンが無い場合は鉄筋天端符号を生成しない
                                    bool isTaTensou_filter = true;
                                    // With drawConc 0 the level mark is not drawn.
                                    if (drawConc == 0)
                                    {
                                        isTaTensou_filter = false;
                                    }
                                    if (isTaTensou_filter)
                                    {
                                        // DrawSumpo receives both X positions, the level and top
                                        // heights, 20 mm, the label text and yakm. Nothing it
                                        // creates is added to ielementsToRotate here.
                                        DrawSumpo(Info[Infoind], view, doc, TNT3, TNT3_2, dissx, dissx2, levelY, YPosTop, mm2ft(20.0), Correction, cr, dispTopLevelStr, true, yakm);
                                    }
                                }
                            }
                            // The level line is flushed with LineKind7 before the b_HH check, so
                            // it survives b_HH. Its ids are not added to ielementsToRotate.
                            if (Line_Single4 != null && Line_Single4.Size > 0)
                            {
                                foreach (DetailCurve detailCurve in doc.Create.NewDetailCurveArray(view, Line_Single4))
                                {
                                    Parameter paramLineStyle = detailCurve.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                                    if (paramLineStyle != null && DrawSetting_Common.LineKind7Id != null)
                                    {
                                        paramLineStyle.Set(DrawSetting_Common.LineKind7Id);
                                    }
                                }
                                Line_Single4.Clear();
                            }
                        }
                    }

                    // When b_HH is set, the batched outline, leader and grid lines are dropped
                    // without being created. The stub curves, dimensions, texts and hatches made
                    // earlier are kept.
                    if (b_HH)
                    {
                        Line_Single.Clear();
                        Line_Single2.Clear();
                        Line_Single3.Clear();
                        return;
                    }

                    // Batched creation: outlines get LineKind1, leaders LineKind2 and grid lines
                    // LineKind16. Each style is applied only if it is set.
                    if (Line_Single != null && Line_Single.Size > 0)
                    {
                        // Each created outline curve is styled and, when a collection was passed,
                        // added to ielementsToRotate.
                        foreach (DetailCurve detailCurve in doc.Create.NewDetailCurveArray(view, Line_Single))
                        {
                            Parameter paramLineStyle = detailCurve.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                            if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                            {
                                paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                            }
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(detailCurve.Id);
                            }
                        }
                        Line_Single.Clear();
                    }
                    if (Line_Single2 != null && Line_Single2.Size > 0)
                    {
                        foreach (DetailCurve detailCurve in doc.Create.NewDetailCurveArray(view, Line_Single2))
                        {
                            Parameter paramLineStyle = detailCurve.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                            if (paramLineStyle != null && DrawSetting_Common.LineKind2Id != null)
                            {
                                paramLineStyle.Set(DrawSetting_Common.LineKind2Id);
                            }
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(detailCurve.Id);
                            }
                        }
                        Line_Single2.Clear();
                    }

                    if (Line_Single3 != null && Line_Single3.Size > 0)
                    {
                        foreach (DetailCurve detailCurve in doc.Create.NewDetailCurveArray(view, Line_Single3))
                        {
                            Parameter paramLineStyle = detailCurve.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                            if (paramLineStyle != null && DrawSetting_Common.LineKind16Id != null)
                            {
                                paramLineStyle.Set(DrawSetting_Common.LineKind16Id);
                            }
                            if (ielementsToRotate != null)
                            {
                                ielementsToRotate.Add(detailCurve.Id);
                            }
                        }
                        Line_Single3.Clear();
                    }

                    // The stub curves were created one by one, so they are restyled to LineKind1
                    // here.
                    if (DC_Bottom_L != null)
                    {
                        Parameter paramLineStyle = DC_Bottom_L.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (DC_Bottom_R != null)
                    {
                        Parameter paramLineStyle = DC_Bottom_R.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (DC_Top_L != null)
                    {
                        Parameter paramLineStyle = DC_Top_L.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (DC_Top_R != null)
                    {
                        Parameter paramLineStyle = DC_Top_R.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (DC_Left_TOP != null)
                    {
                        Parameter paramLineStyle = DC_Left_TOP.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (DC_Left_BTM != null)
                    {
                        Parameter paramLineStyle = DC_Left_BTM.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (DC_Right_TOP != null)
                    {
                        Parameter paramLineStyle = DC_Right_TOP.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (DC_Right_BTM != null)
                    {
                        Parameter paramLineStyle = DC_Right_BTM.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    // The concrete stubs exist only when their layer depth is positive. For a zero
                    // depth they stay null, and these checks skip them.
                    if (ConcS_L != null)
                    {
                        Parameter paramLineStyle = ConcS_L.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (ConcS_R != null)
                    {
                        Parameter paramLineStyle = ConcS_R.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (ConcW_L != null)
                    {
                        Parameter paramLineStyle = ConcW_L.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                    if (ConcW_R != null)
                    {
                        Parameter paramLineStyle = ConcW_R.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE);
                        if (paramLineStyle != null && DrawSetting_Common.LineKind1Id != null)
                        {
                            paramLineStyle.Set(DrawSetting_Common.LineKind1Id);
                        }
                    }
                }
            }
            catch
            {
                // The catch takes every exception type and the method then returns normally.
                // YPosTop and YPosBottom may already be shifted, and the out parameters hold
                // whichever stubs were made before the failure.
                AddError(CS.Texts.ErrorMessage_Notice, CS.Texts.WarningMessage_DrawKutai + "(" + Fugo + ")", Common.REXErrorLevel.Info);
            }
        }
        #endregion
    }
}
