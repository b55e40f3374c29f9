// STAND-IN of the CAD host's API: curves, curve collections, references and element geometry.
// Written from the add-in's calls; plain in-memory values.
using System;
using System.Collections;
using System.Collections.Generic;

namespace Autodesk.Revit.DB
{
    public class GeometryObject
    {
    }

    /// <summary>A bounded curve from its start to its end point.</summary>
    public abstract class Curve : GeometryObject
    {
        protected XYZ start, end;
        /// <summary>Set when the curve was read from an element's geometry with ComputeReferences.</summary>
        public Reference Reference { get; internal set; }
        /// <summary>
        /// Any index other than 0 gives the end point here. The host throws for indices other than
        /// 0 and 1.
        /// </summary>
        public XYZ GetEndPoint(int index) => index == 0 ? start : end;
        /// <summary>A copy of this curve moved by the vector.</summary>
        public abstract Curve Moved(XYZ delta);
        internal Curve WithReference(Reference reference) { var c = Moved(XYZ.Zero); c.Reference = reference; return c; }
    }

    public class Line : Curve
    {
        private Line(XYZ p0, XYZ p1) { start = p0; end = p1; }
        public static Line CreateBound(XYZ endpoint1, XYZ endpoint2)
        {
            // Only points closer than 1e-9 are refused here. The host refuses any line shorter
            // than its short-curve tolerance, which is much larger.
            if (endpoint1.DistanceTo(endpoint2) < 1e-9) throw new Exceptions.ArgumentsInconsistentException("The points are too close.");
            return new Line(endpoint1, endpoint2);
        }
        public XYZ Origin => start;
        public override Curve Moved(XYZ delta) => new Line(start + delta, end + delta);
    }

    /// <summary>An arc about Center from StartAngle to EndAngle (radians), measured from XDirection towards YDirection.</summary>
    public class Arc : Curve
    {
        private Arc(XYZ center, double radius, double a0, double a1, XYZ xAxis, XYZ yAxis)
        {
            Center = center; Radius = radius; StartAngle = a0; EndAngle = a1; XDirection = xAxis; YDirection = yAxis;
            start = PointAt(a0); end = PointAt(a1);
        }
        public static Arc Create(XYZ center, double radius, double startAngle, double endAngle, XYZ xAxis, XYZ yAxis)
        {
            if (radius <= 0 || endAngle <= startAngle) throw new Exceptions.ArgumentsInconsistentException("The arc is empty.");
            return new Arc(center, radius, startAngle, endAngle, xAxis, yAxis);
        }
        public XYZ Center { get; }
        public double Radius { get; }
        public double StartAngle { get; }
        public double EndAngle { get; }
        public XYZ XDirection { get; }
        public XYZ YDirection { get; }
        private XYZ PointAt(double a) => Center + XDirection * (Radius * Math.Cos(a)) + YDirection * (Radius * Math.Sin(a));
        public override Curve Moved(XYZ delta) => new Arc(Center + delta, Radius, StartAngle, EndAngle, XDirection, YDirection);
    }

    /// <summary>An elliptical arc about Center with the two radii, from parameter start to end (radians).</summary>
    public class Ellipse : Curve
    {
        private Ellipse(XYZ center, double rx, double ry, XYZ xAxis, XYZ yAxis, double p0, double p1)
        {
            Center = center; RadiusX = rx; RadiusY = ry; XDirection = xAxis; YDirection = yAxis; StartParameter = p0; EndParameter = p1;
            start = PointAt(p0); end = PointAt(p1);
        }
        public static Curve CreateCurve(XYZ center, double xRadius, double yRadius, XYZ xAxis, XYZ yAxis, double startParameter, double endParameter)
        {
            if (xRadius <= 0 || yRadius <= 0 || endParameter <= startParameter) throw new Exceptions.ArgumentsInconsistentException("The ellipse is empty.");
            return new Ellipse(center, xRadius, yRadius, xAxis, yAxis, startParameter, endParameter);
        }
        public XYZ Center { get; }
        public double RadiusX { get; }
        public double RadiusY { get; }
        public XYZ XDirection { get; }
        public XYZ YDirection { get; }
        public double StartParameter { get; }
        public double EndParameter { get; }
        private XYZ PointAt(double a) => Center + XDirection * (RadiusX * Math.Cos(a)) + YDirection * (RadiusY * Math.Sin(a));
        public override Curve Moved(XYZ delta) => new Ellipse(Center + delta, RadiusX, RadiusY, XDirection, YDirection, StartParameter, EndParameter);
    }

    /// <summary>Points at an element (or at its geometry).</summary>
    public class Reference
    {
        public Reference(Element element) { ElementId = element.Id; }
        public ElementId ElementId { get; }
    }

    public class Options
    {
        public bool ComputeReferences { get; set; }
        public View View { get; set; }
    }

    public class GeometryElement : GeometryObject, IEnumerable<GeometryObject>
    {
        private readonly List<GeometryObject> items;
        internal GeometryElement(IEnumerable<GeometryObject> objects) { items = new List<GeometryObject>(objects); }
        public IEnumerator<GeometryObject> GetEnumerator() => items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => items.GetEnumerator();
    }

    public class CurveLoop : IEnumerable<Curve>
    {
        private readonly List<Curve> curves = new List<Curve>();
        public static CurveLoop Create(IList<Curve> curves) { var loop = new CurveLoop(); foreach (var c in curves) loop.Append(c); return loop; }
        /// <summary>
        /// Curves are appended without any check here. The host throws when a curve does not join
        /// the end of the loop.
        /// </summary>
        public void Append(Curve curve) => curves.Add(curve);
        public int NumberOfCurves() => curves.Count;
        public IEnumerator<Curve> GetEnumerator() => curves.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => curves.GetEnumerator();
    }

    /// <summary>Plain list of items, as the host's array classes are.</summary>
    public abstract class ItemArray<T> : IEnumerable
    {
        internal readonly List<T> items = new List<T>();
        public int Size => items.Count;
        public void Append(T item) => items.Add(item);
        public void Clear() => items.Clear();
        public T get_Item(int index) => items[index];
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class CurveArray : ItemArray<Curve> { }

    public class DetailCurveArray : ItemArray<DetailCurve> { }

    public class ReferenceArray : ItemArray<Reference> { }
}
