// STAND-IN of the CAD host's API: the creation objects (doc.Create, application.Create).
// Written from the add-in's calls; every element created in a view records that view as its owner.
using System.Collections.Generic;
using Autodesk.Revit.DB;

namespace Autodesk.Revit.Creation
{
    public abstract class ItemFactoryBase
    {
        internal readonly DB.Document doc;
        internal ItemFactoryBase(DB.Document document) { doc = document; }

        /// <summary>A detail curve in the view, drawn in the document's first line style.</summary>
        public DetailCurve NewDetailCurve(View view, Curve geometryCurve)
        {
            if (view == null || geometryCurve == null) throw new Exceptions.ArgumentsInconsistentException("The view or the curve is null.");
            var c = new DetailCurve { GeometryCurve = geometryCurve };
            doc.AddInView(c, view, BuiltInCategory.OST_Lines);
            var style = doc.FirstOf<GraphicsStyle>(g => g.Category?.Id.Value == (long)BuiltInCategory.OST_Lines);
            var p = c.AddBuiltIn(BuiltInParameter.BUILDING_CURVE_GSTYLE, StorageType.ElementId);
            if (style != null) p.Set(style.Id);
            return c;
        }

        public DetailCurveArray NewDetailCurveArray(View view, CurveArray curves)
        {
            var a = new DetailCurveArray();
            foreach (Curve c in curves) a.Append(NewDetailCurve(view, c));
            return a;
        }

        public Dimension NewDimension(View view, Line line, ReferenceArray references) => NewDimension(view, line, references, null);

        /// <summary>A dimension along the line between the referenced elements (at least two).</summary>
        public Dimension NewDimension(View view, Line line, ReferenceArray references, DimensionType dimensionType)
        {
            if (view == null || line == null || references == null || references.Size < 2)
                throw new Exceptions.ArgumentsInconsistentException("A dimension needs a view, a line and two references.");
            var typeId = dimensionType?.Id ?? new FilteredElementCollector(doc).OfClass(typeof(DimensionType)).FirstElementId();
            var d = new Dimension { Curve = line, TypeId = typeId, TextPosition = (line.GetEndPoint(0) + line.GetEndPoint(1)) / 2 };
            return doc.AddInView(d, view, BuiltInCategory.OST_Dimensions);
        }

        /// <summary>An instance of the symbol placed in the view (a title block, a detail or annotation item).</summary>
        public FamilyInstance NewFamilyInstance(XYZ origin, FamilySymbol symbol, View specView)
        {
            if (symbol == null || specView == null) throw new Exceptions.ArgumentsInconsistentException("The symbol or the view is null.");
            var f = new FamilyInstance { TypeId = symbol.Id, Point = origin };
            f.CopyParametersFrom(symbol.InstanceTemplate);
            doc.AddInView(f, specView, symbol.Category.BuiltInCategory);
            return f;
        }
    }

    /// <summary>The document's creation object (doc.Create).</summary>
    public class Document : ItemFactoryBase
    {
        internal Document(DB.Document document) : base(document) { }
    }

    /// <summary>The application's creation object (application.Create).</summary>
    public class Application
    {
        internal Application() { }
        public CategorySet NewCategorySet() => new CategorySet();
        public InstanceBinding NewInstanceBinding(CategorySet categorySet) => new InstanceBinding(categorySet);
    }
}
