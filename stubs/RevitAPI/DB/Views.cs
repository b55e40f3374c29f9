// STAND-IN of the CAD host's API: views, plan and drafting views, sheets with their title blocks,
// viewports and view family types. Written from the add-in's calls; plain in-memory objects.
using System;
using System.Collections.Generic;
using System.Linq;

namespace Autodesk.Revit.DB
{
    public class View : Element
    {
        internal View() { }
        public bool IsTemplate { get; internal set; }
        public ViewFamily ViewFamily { get; internal set; }

        /// <summary>View names are unique among views of one class (sheet names may repeat).</summary>
        public override string Name
        {
            get => base.Name;
            set
            {
                if (Document != null && !(this is ViewSheet) && Document.AllElements().Any(e => e != this && e.GetType() == GetType() && e.Name == value))
                    throw new Exceptions.ArgumentsInconsistentException("The name is already in use: " + value);
                base.Name = value;
            }
        }

        public int Scale
        {
            get => get_Parameter(BuiltInParameter.VIEW_SCALE)?.AsInteger() ?? 1;
            set => AddBuiltIn(BuiltInParameter.VIEW_SCALE, StorageType.Integer).Set(value);
        }

        /// <summary>The extent in sheet units (feet): of the owned annotation, divided by the scale.</summary>
        public virtual BoundingBoxUV Outline
        {
            get
            {
                // Only annotation owned by the view counts here: curves, text, filled regions and
                // dimensions. Model elements add nothing, unlike Revit, whose outline follows the
                // view's extent on the sheet. For example, text at x = 10 ft in a 1:50 view gives
                // a U of 0.2.
                var pts = Document.AllElements().Where(e => e.OwnerViewId == Id).SelectMany(PointsOf).ToList();
                if (pts.Count == 0) return new BoundingBoxUV();
                double s = Math.Max(1, Scale);
                return new BoundingBoxUV(pts.Min(p => p.X) / s, pts.Min(p => p.Y) / s, pts.Max(p => p.X) / s, pts.Max(p => p.Y) / s);
            }
        }

        private static IEnumerable<XYZ> PointsOf(Element e)
        {
            if (e is CurveElement c) return new[] { c.GeometryCurve.GetEndPoint(0), c.GeometryCurve.GetEndPoint(1) };
            if (e is TextNote t) return new[] { t.Coord };
            if (e is FilledRegion r) return r.GetBoundaries().SelectMany(l => l.Select(x => x.GetEndPoint(0)));
            if (e is Dimension d) return new[] { d.Curve.GetEndPoint(0), d.Curve.GetEndPoint(1) };
            return new XYZ[0];
        }
    }

    public class ViewPlan : View { internal ViewPlan() { } }

    public class ViewDrafting : View
    {
        internal ViewDrafting() { }

        public static ViewDrafting Create(Document document, ElementId viewFamilyTypeId)
        {
            var vft = document.GetElement(viewFamilyTypeId) as ViewFamilyType;
            if (vft == null || vft.ViewFamily != ViewFamily.Drafting) throw new Exceptions.ArgumentsInconsistentException("The view family type is not a drafting type.");
            var v = new ViewDrafting { ViewFamily = ViewFamily.Drafting, TypeId = viewFamilyTypeId };
            v.Name = document.UniqueViewName(typeof(ViewDrafting), vft.Name);
            document.Add(v, BuiltInCategory.OST_Views);
            v.Scale = 1;
            return v;
        }
    }

    public class ViewSheet : View
    {
        internal ViewSheet() { }
        private string number;

        public string SheetNumber
        {
            get => number;
            set
            {
                if (Document.AllElements().OfType<ViewSheet>().Any(s => s != this && s.number == value))
                    throw new Exceptions.ArgumentsInconsistentException("The sheet number is already in use: " + value);
                number = value;
            }
        }

        /// <summary>A new sheet; with a title-block type, a title block owned by the sheet is placed on it.</summary>
        public static ViewSheet Create(Document document, ElementId titleBlockTypeId)
        {
            var sheet = new ViewSheet { ViewFamily = ViewFamily.Sheet };
            sheet.Name = document.UniqueViewName(typeof(ViewSheet), "Sheet");
            document.Add(sheet, BuiltInCategory.OST_Sheets);
            int n = 1;
            while (document.AllElements().OfType<ViewSheet>().Any(s => s.number == n.ToString())) n++;
            sheet.number = n.ToString();
            sheet.Scale = 1;
            if (titleBlockTypeId != ElementId.InvalidElementId)
            {
                var symbol = document.GetElement(titleBlockTypeId) as FamilySymbol;
                if (symbol == null || symbol.Category?.Id.Value != (long)BuiltInCategory.OST_TitleBlocks)
                    throw new Exceptions.ArgumentsInconsistentException("The type is not a title block.");
                document.Create.NewFamilyInstance(XYZ.Zero, symbol, sheet);
            }
            return sheet;
        }

        /// <summary>From the origin to the size of the title block placed on the sheet.</summary>
        public override BoundingBoxUV Outline
        {
            get
            {
                var tb = Document.AllElements().OfType<FamilyInstance>().FirstOrDefault(f => f.OwnerViewId == Id && f.Category?.Id.Value == (long)BuiltInCategory.OST_TitleBlocks);
                var size = tb?.Symbol?.SheetSize ?? new UV(0, 0);
                return new BoundingBoxUV(0, 0, size.U, size.V);
            }
        }

        public ISet<ElementId> GetAllPlacedViews() => new HashSet<ElementId>(Viewports().Select(v => v.ViewId));

        public IList<ElementId> GetAllViewports() => Viewports().Select(v => v.Id).ToList();

        public void DeleteViewport(Viewport viewport)
        {
            if (viewport.SheetId != Id) throw new Exceptions.ArgumentsInconsistentException("The viewport is not on this sheet.");
            Document.Delete(viewport.Id);
        }

        private IEnumerable<Viewport> Viewports() => Document.AllElements().OfType<Viewport>().Where(v => v.SheetId == Id);
    }

    public class Viewport : Element
    {
        internal Viewport() { }
        private XYZ center;
        public ElementId ViewId { get; internal set; }
        public ElementId SheetId => OwnerViewId;
        public XYZ GetBoxCenter() => center;
        public void SetBoxCenter(XYZ point) => center = point;

        /// <summary>Places the view on the sheet, its box centred on the point; a view goes on one sheet only.</summary>
        public static Viewport Create(Document document, ElementId viewSheetId, ElementId viewId, XYZ point)
        {
            var sheet = document.GetElement(viewSheetId) as ViewSheet ?? throw new Exceptions.ArgumentsInconsistentException("The sheet is not valid.");
            // Any view already in a viewport is refused, legends included, although Revit allows a
            // legend on several sheets. Templates and sheets are not refused as views here, though
            // Revit refuses to place them.
            if (!(document.GetElement(viewId) is View) || document.AllElements().OfType<Viewport>().Any(v => v.ViewId == viewId))
                throw new Exceptions.ArgumentsInconsistentException("The view cannot be placed on the sheet.");
            var vp = new Viewport { ViewId = viewId, center = point };
            return document.AddInView(vp, sheet, BuiltInCategory.OST_Viewports);
        }
    }

    public class ViewFamilyType : ElementType
    {
        internal ViewFamilyType() { }
        public ViewFamily ViewFamily { get; internal set; }
        internal override void CopyTo(ElementType copy) => ((ViewFamilyType)copy).ViewFamily = ViewFamily;
    }
}
