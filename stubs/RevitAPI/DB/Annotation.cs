// STAND-IN of the CAD host's API: view-specific annotation (detail curves, text notes, filled regions,
// dimensions) and their types. Written from the add-in's calls; each created element records its owner view.
using System;
using System.Collections.Generic;
using System.Linq;

namespace Autodesk.Revit.DB
{
    public class CurveElement : Element
    {
        internal CurveElement() { }
        public Curve GeometryCurve { get; internal set; }

        /// <summary>The line styles a curve may take: the document's styles of the lines category (the invisible-lines
        /// style stands in its own category, -2000064, and is not among them).</summary>
        public ICollection<ElementId> GetLineStyleIds() =>
            Document.AllElements().OfType<GraphicsStyle>().Where(g => g.Category?.Id.Value == (long)BuiltInCategory.OST_Lines).Select(g => g.Id).ToList();

        public override GeometryElement get_Geometry(Options options)
        {
            // Options.View is not read here, while the host uses it to return the geometry as seen
            // in that view.
            var c = GeometryCurve.WithReference(options != null && options.ComputeReferences ? new Reference(this) : null);
            return new GeometryElement(new GeometryObject[] { c });
        }
    }

    public class DetailCurve : CurveElement { internal DetailCurve() { } }

    public class TextNoteOptions
    {
        public TextNoteOptions() { }
        public TextNoteOptions(ElementId typeId) { TypeId = typeId; }
        public ElementId TypeId { get; set; } = ElementId.InvalidElementId;
        public double Rotation { get; set; }
        public HorizontalTextAlignment HorizontalAlignment { get; set; } = HorizontalTextAlignment.Left;
    }

    public class TextNote : Element
    {
        internal TextNote() { }
        public string Text { get; set; }
        public XYZ Coord { get; internal set; }
        public double Width { get; set; }
        public double Rotation { get; internal set; }
        public HorizontalTextAlignment HorizontalAlignment { get; set; }

        public static TextNote Create(Document document, ElementId viewId, XYZ position, double width, string text, TextNoteOptions options)
        {
            if (!(document.GetElement(options.TypeId) is TextNoteType)) throw new Exceptions.ArgumentsInconsistentException("The text note type is not valid.");
            var view = document.GetElement(viewId) as View ?? throw new Exceptions.ArgumentsInconsistentException("The view is not valid.");
            var t = new TextNote { Text = text, Coord = position, Width = width, Rotation = options.Rotation, HorizontalAlignment = options.HorizontalAlignment, TypeId = options.TypeId };
            return document.AddInView(t, view, BuiltInCategory.OST_TextNotes);
        }
    }

    public class TextNoteType : ElementType { internal TextNoteType() { } }

    public class FilledRegionType : ElementType
    {
        internal FilledRegionType() { }
        public ElementId ForegroundPatternId { get; set; } = ElementId.InvalidElementId;
        internal override void CopyTo(ElementType copy) => ((FilledRegionType)copy).ForegroundPatternId = ForegroundPatternId;
    }

    public class FilledRegion : Element
    {
        internal FilledRegion() { }
        private List<CurveLoop> loops;
        public IList<CurveLoop> GetBoundaries() => loops;

        public static FilledRegion Create(Document document, ElementId typeId, ElementId viewId, IList<CurveLoop> boundaries)
        {
            if (!(document.GetElement(typeId) is FilledRegionType)) throw new Exceptions.ArgumentsInconsistentException("The filled region type is not valid.");
            var view = document.GetElement(viewId) as View ?? throw new Exceptions.ArgumentsInconsistentException("The view is not valid.");
            // Only missing or empty loops are refused here. Loops that are not closed or that
            // cross themselves are accepted, while the host rejects such boundaries.
            if (boundaries == null || boundaries.Count == 0 || boundaries.Any(l => l.NumberOfCurves() == 0))
                throw new Exceptions.ArgumentsInconsistentException("The boundaries are empty.");
            var r = new FilledRegion { TypeId = typeId, loops = boundaries.ToList() };
            return document.AddInView(r, view, BuiltInCategory.OST_DetailComponents);
        }
    }

    public class DimensionType : ElementType { internal DimensionType() { } }

    public class Dimension : Element
    {
        internal Dimension() { }
        public Curve Curve { get; internal set; }
        public XYZ TextPosition { get; set; }
        public string ValueOverride { get; set; } = "";
    }
}
