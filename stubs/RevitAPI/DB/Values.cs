// STAND-IN of the CAD host's API: plain values (ids, points, colours, data-type ids) and enums.
// Written from the add-in's calls; enum members whose numbers the add-in writes keep those numbers.
using System;

namespace Autodesk.Revit.DB
{
    public class ElementId : IEquatable<ElementId>, IComparable<ElementId>
    {
        public static readonly ElementId InvalidElementId = new ElementId(-1L);
        public ElementId(long id) { Value = id; }
        public long Value { get; }
        public bool Equals(ElementId other) => !(other is null) && other.Value == Value;
        public override bool Equals(object obj) => Equals(obj as ElementId);
        public override int GetHashCode() => Value.GetHashCode();
        public int CompareTo(ElementId other) => Value.CompareTo(other.Value);
        public override string ToString() => Value.ToString();
        public static bool operator ==(ElementId a, ElementId b) => a is null ? b is null : a.Equals(b);
        public static bool operator !=(ElementId a, ElementId b) => !(a == b);
    }

    public class XYZ
    {
        public static readonly XYZ Zero = new XYZ(0, 0, 0);
        public XYZ() { }
        public XYZ(double x, double y, double z) { X = x; Y = y; Z = z; }
        public double X { get; }
        public double Y { get; }
        public double Z { get; }
        public double GetLength() => Math.Sqrt(X * X + Y * Y + Z * Z);
        public double DistanceTo(XYZ p) { var d = this - p; return Math.Sqrt(d.X * d.X + d.Y * d.Y + d.Z * d.Z); }
        public static XYZ operator +(XYZ a, XYZ b) => new XYZ(a.X + b.X, a.Y + b.Y, a.Z + b.Z);
        public static XYZ operator -(XYZ a, XYZ b) => new XYZ(a.X - b.X, a.Y - b.Y, a.Z - b.Z);
        public static XYZ operator *(XYZ a, double d) => new XYZ(a.X * d, a.Y * d, a.Z * d);
        public static XYZ operator /(XYZ a, double d) => new XYZ(a.X / d, a.Y / d, a.Z / d);
        public override string ToString() => "(" + X + ", " + Y + ", " + Z + ")";
    }

    public class UV
    {
        public UV() { }
        public UV(double u, double v) { U = u; V = v; }
        public double U { get; }
        public double V { get; }
    }

    public class BoundingBoxUV
    {
        public BoundingBoxUV() { Min = new UV(); Max = new UV(); }
        public BoundingBoxUV(double minU, double minV, double maxU, double maxV) { Min = new UV(minU, minV); Max = new UV(maxU, maxV); }
        public UV Min { get; set; }
        public UV Max { get; set; }
    }

    public class Color
    {
        public Color(byte red, byte green, byte blue) { Red = red; Green = green; Blue = blue; }
        public byte Red { get; set; }
        public byte Green { get; set; }
        public byte Blue { get; set; }
    }

    /// <summary>Named by an alias only.</summary>
    public class Rectangle
    {
    }

    /// <summary>Named by an alias only.</summary>
    public static class UnitUtils
    {
    }

    public class ForgeTypeId : IEquatable<ForgeTypeId>
    {
        public ForgeTypeId() : this("") { }
        public ForgeTypeId(string typeId) { TypeId = typeId ?? ""; }
        public string TypeId { get; }
        public bool Equals(ForgeTypeId other) => !(other is null) && other.TypeId == TypeId;
        public override bool Equals(object obj) => Equals(obj as ForgeTypeId);
        public override int GetHashCode() => TypeId.GetHashCode();
        public override string ToString() => TypeId;
        public static bool operator ==(ForgeTypeId a, ForgeTypeId b) => a is null ? b is null : a.Equals(b);
        public static bool operator !=(ForgeTypeId a, ForgeTypeId b) => !(a == b);
    }

    /// <summary>Data types of parameters (the ids are the stand-in's own).</summary>
    public static class SpecTypeId
    {
        public static ForgeTypeId Length { get; } = new ForgeTypeId("spec:length");
        public static ForgeTypeId SectionProperty { get; } = new ForgeTypeId("spec:sectionProperty");
        public static ForgeTypeId Number { get; } = new ForgeTypeId("spec:number");

        public static class String
        {
            public static ForgeTypeId Text { get; } = new ForgeTypeId("spec:string.text");
        }
    }

    public enum StorageType { None = 0, Integer = 1, Double = 2, String = 3, ElementId = 4 }

    public enum HorizontalTextAlignment { Left = 0, Center = 1, Right = 2 }

    public enum TransactionStatus { Uninitialized = 0, Started = 1, RolledBack = 2, Committed = 3, Error = 5 }

    /// <summary>
    /// Revit's ViewFamily has many more families, such as legends and schedules. Only these are
    /// modelled here, numbered from zero in order.
    /// </summary>
    public enum ViewFamily { Invalid = 0, FloorPlan, StructuralPlan, Section, Elevation, Drafting, Sheet, ThreeDimensional }

    /// <summary>Built-in categories. -2008035 is the number the add-in compares a category id with
    /// (Sheet.ColumnParams.cs); the other numbers are the stand-in's own. A model file may name any category by number.</summary>
    public enum BuiltInCategory : long
    {
        INVALID = -1,
        OST_Levels = -2000240,
        OST_Grids = -2000220,
        OST_Walls = -2000011,
        OST_Floors = -2000032,
        OST_StructuralColumns = -2001330,
        OST_StructuralFraming = -2001320,
        OST_StructuralFoundation = -2001300,
        OST_TitleBlocks = -2000280,
        OST_Sheets = -2003100,
        OST_Views = -2000279,
        OST_Viewports = -2000510,
        OST_DetailComponents = -2002000,
        OST_TextNotes = -2000300,
        OST_Dimensions = -2000260,
        OST_Lines = -2000051,
        OST_ProjectInformation = -2003101,
        OST_Materials = -2000700,
        OST_FillPatterns = -2000701,
    }

    /// <summary>Built-in parameters. -1002563 is the number the add-in casts (Sheet.ColumnParams.cs); the other
    /// numbers are the stand-in's own. A model file may name any built-in parameter by number.</summary>
    public enum BuiltInParameter : long
    {
        INVALID = -1,
        BUILDING_CURVE_GSTYLE = -1005100,
        ELEM_VALUE = -1005101,
        TEXT_SIZE = -1005102,
        TEXT_FONT = -1005103,
        TEXT_BACKGROUND = -1005104,
        TEXT_BOX_VISIBILITY = -1005105,
        TEXT_WIDTH_SCALE = -1005106,
        TEXT_STYLE_BOLD = -1005107,
        INSTANCE_REFERENCE_LEVEL_PARAM = -1005111,
        INSTANCE_STRUCT_USAGE_PARAM = -1005112,
        ELEM_TYPE_SIZE_PARAM = -1005113,
        FAMILY_BASE_LEVEL_PARAM = -1005114,
        FAMILY_TOP_LEVEL_PARAM = -1005115,
        SPECIALIST_SCHEDULE_COLUMN = -1005118,
        VIEW_SCALE = -1005119,
    }
}
