using Autodesk.Revit.DB;
using Element = Autodesk.Revit.DB.Element;
using XYZ = Autodesk.Revit.DB.XYZ;
using CurveElement = Autodesk.Revit.DB.CurveElement;

namespace SectionListCommand.CS
{
    internal partial class Sheet
    {
        /// <summary>
        /// Auto layout lets the runtime order the fields.
        /// </summary>
        [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Auto)]
        private struct aq
        {
            public int Scale;
            public string category;
        }
        private struct KuiPositionStructure 
        {
            public XYZ top;
            public XYZ btm;
            public double KEI;
        }
        public struct SetLayoutStructure
        {
            public int strInd;
            public int endInd;
        }
#if DECOMPILER_LEFTOVER // unused, and j<,> exists nowhere: left out of the build
        private sealed partial class bi
        {
            /// <summary>
            /// Returns true only for a curve owned by this view whose line style is none of the
            /// reserved kinds. Lines owned by other views, or model curves with no owner view, are
            /// rejected.
            /// </summary>
            internal bool mi(j<Element, CurveElement> item)
            {
                // Checked first so the style parameter is read only for lines drawn in this view.
                if (item.type.OwnerViewId == this.vd.Id)
                {
                    // The style's display string is compared against each reserved kind; a match
                    // on any of them rejects the line, and LineKindNotVisible is rejected too.
                    // LineKind14 is not in the list, so lines in that style pass. The comparison
                    // is ordinal and case-sensitive, so a renamed or localized style name no
                    // longer matches and the line is picked up.
                    if ((item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind1 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind2 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind3 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind4 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind5 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind6 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind7 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind8 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind9 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind10 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind11 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind12 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind13 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind15 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind16 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind17 && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKind18) && item.type.get_Parameter(BuiltInParameter.BUILDING_CURVE_GSTYLE).AsValueString() != Common.DrawSetting_Common.LineKindNotVisible)
                        return true;
                }
                // Reached when the line belongs to another view or uses a reserved style.
                return false;
            }
        }
#endif
    }
}
