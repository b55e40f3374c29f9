// STAND-IN of the CAD host's API: elements, types, families, levels, grids, walls, floors, styles,
// materials, project information and categories. Written from the add-in's calls; plain in-memory objects.
using System;
using System.Collections.Generic;
using System.Linq;

namespace Autodesk.Revit.DB
{
    public class Element
    {
        private string name;
        internal readonly List<Parameter> parameters = new List<Parameter>();
        internal Element() { }

        public Document Document { get; internal set; }
        public ElementId Id { get; internal set; } = ElementId.InvalidElementId;
        /// <summary>An element's own name; an instance without one is named after its type.</summary>
        public virtual string Name
        {
            get => name ?? (this is ElementType ? null : Document?.GetElement(TypeId)?.Name) ?? "";
            set => name = value;
        }
        public Category Category { get; internal set; }
        public ElementId OwnerViewId { get; internal set; } = ElementId.InvalidElementId;
        public ElementId LevelId { get; internal set; } = ElementId.InvalidElementId;
        internal ElementId TypeId { get; set; } = ElementId.InvalidElementId;

        public ElementId GetTypeId() => TypeId;

        public ElementId ChangeTypeId(ElementId typeId)
        {
            if (!GetValidTypes().Contains(typeId)) throw new Exceptions.ArgumentsInconsistentException("The type is not valid for this element.");
            TypeId = typeId;
            return Id;
        }

        /// <summary>Types of the same class and category (for family symbols: of the same family).</summary>
        public ISet<ElementId> GetValidTypes()
        {
            var own = Document?.GetElement(TypeId) as ElementType;
            var set = new HashSet<ElementId>();
            if (own == null) return set;
            foreach (var e in Document.AllElements().OfType<ElementType>())
                if (e.GetType() == own.GetType() && e.Category?.Id == own.Category?.Id
                    && (!(own is FamilySymbol fs) || ((FamilySymbol)e).Family == fs.Family))
                    set.Add(e.Id);
            return set;
        }

        /// <summary>The materials that the element's parameters refer to.</summary>
        public ICollection<ElementId> GetMaterialIds(bool returnPaintMaterials)
        {
            // Paint materials always come back empty here. The other materials are taken from
            // element-id parameters that point at a Material, not from the element's geometry as
            // the host does.
            if (returnPaintMaterials) return new List<ElementId>();
            return parameters.Where(p => p.StorageType == StorageType.ElementId && Document?.GetElement(p.AsElementId()) is Material)
                .Select(p => p.AsElementId()).Distinct().ToList();
        }

        public ParameterSet Parameters => new ParameterSet(parameters);

        /// <summary>The parameter with this name, or null.</summary>
        public Parameter LookupParameter(string name) => parameters.FirstOrDefault(p => p.Definition.Name == name);

        /// <summary>The built-in parameter, or null when the element does not have it.</summary>
        public Parameter get_Parameter(BuiltInParameter parameterId) =>
            parameters.FirstOrDefault(p => p.Definition is InternalDefinition d && d.BuiltInParameter == parameterId);

        public virtual GeometryElement get_Geometry(Options options) => null;

        /// <summary>Stand-in helper: adds (or returns the existing) parameter of this definition.</summary>
        internal Parameter AddParameter(Definition definition, StorageType storageType)
        {
            var p = parameters.FirstOrDefault(x => x.Definition.Name == definition.Name);
            if (p == null) { p = new Parameter(this, definition, storageType); parameters.Add(p); }
            return p;
        }

        /// <summary>Stand-in helper: adds a built-in parameter named after its enum member.</summary>
        internal Parameter AddBuiltIn(BuiltInParameter bip, StorageType storageType, ForgeTypeId dataType = null) =>
            get_Parameter(bip) ?? AddParameter(new InternalDefinition(bip.ToString(), dataType ?? DefaultSpec(storageType), bip), storageType);

        internal static ForgeTypeId DefaultSpec(StorageType st) =>
            st == StorageType.String ? SpecTypeId.String.Text : st == StorageType.Double ? SpecTypeId.Number : new ForgeTypeId();

        internal void CopyParametersFrom(Element source)
        {
            foreach (var p in source.parameters) parameters.Add(p.CopyTo(this));
        }

        public override string ToString() => GetType().Name + " " + Id + " " + Name;
    }

    public class ElementType : Element
    {
        public virtual string FamilyName { get; internal set; } = "";

        /// <summary>A copy of this type under a new name, with its parameters and family.</summary>
        public ElementType Duplicate(string name)
        {
            if (Document.AllElements().OfType<ElementType>().Any(e => e.GetType() == GetType() && e.Category?.Id == Category?.Id && e.Name == name && FamilyName == e.FamilyName))
                throw new Exceptions.ArgumentsInconsistentException("The name is already in use: " + name);
            var copy = (ElementType)Activator.CreateInstance(GetType(), true);
            copy.Name = name;
            copy.Category = Category;
            copy.FamilyName = FamilyName;
            copy.CopyParametersFrom(this);
            CopyTo(copy);
            Document.Add(copy);
            return copy;
        }

        /// <summary>Copies what a subclass holds beside its parameters.</summary>
        internal virtual void CopyTo(ElementType copy) { }
    }

    public class Family : Element
    {
        internal Family() { }
    }

    public class FamilySymbol : ElementType
    {
        internal FamilySymbol() { }
        public Family Family { get; internal set; }
        public override string FamilyName { get => Family?.Name ?? ""; internal set { } }
        /// <summary>For title blocks: the sheet size in feet (the model file's "size").</summary>
        internal UV SheetSize { get; set; }
        /// <summary>The instance parameters (with their defaults) that each new instance of the symbol gets.</summary>
        internal Element InstanceTemplate { get; private set; } = new Element();
        internal override void CopyTo(ElementType copy)
        {
            var s = (FamilySymbol)copy;
            s.Family = Family; s.SheetSize = SheetSize;
            s.InstanceTemplate = new Element();
            s.InstanceTemplate.CopyParametersFrom(InstanceTemplate);
        }
    }

    public class FamilyInstance : Element
    {
        internal FamilyInstance() { }
        public FamilySymbol Symbol => Document?.GetElement(TypeId) as FamilySymbol;
        public XYZ Point { get; internal set; } = XYZ.Zero;
    }

    public class Level : Element
    {
        internal Level() { }
        /// <summary>Elevation in feet.</summary>
        public double Elevation { get; internal set; }
    }

    public class Grid : Element
    {
        internal Grid() { }
        public Curve Curve { get; internal set; }
    }

    public class Material : Element
    {
        internal Material() { }
    }

    public class CompoundStructure
    {
        private readonly List<double> widths;
        internal CompoundStructure(IEnumerable<double> widths) { this.widths = widths.ToList(); }
        public int LayerCount => widths.Count;
        /// <summary>Layer width in feet.</summary>
        public double GetLayerWidth(int layerIdx) => widths[layerIdx];
    }

    public class HostObjAttributes : ElementType
    {
        internal List<double> LayerWidths = new List<double>();
        public CompoundStructure GetCompoundStructure() => new CompoundStructure(LayerWidths);
        internal override void CopyTo(ElementType copy) => ((HostObjAttributes)copy).LayerWidths = new List<double>(LayerWidths);
    }

    public class WallType : HostObjAttributes { internal WallType() { } }

    public class FloorType : HostObjAttributes { internal FloorType() { } }

    public class Wall : Element
    {
        internal Wall() { }
        /// <summary>
        /// WallType (and FloorType below) is read-only here, while the host lets it be set to
        /// change the element's type.
        /// </summary>
        public WallType WallType => Document?.GetElement(TypeId) as WallType;
    }

    public class Floor : Element
    {
        internal Floor() { }
        public FloorType FloorType => Document?.GetElement(TypeId) as FloorType;
    }

    /// <summary>A line style.</summary>
    public class GraphicsStyle : Element
    {
        internal GraphicsStyle() { }
    }

    public class FillPatternElement : Element
    {
        internal FillPatternElement() { }
    }

    public class ProjectInfo : Element
    {
        internal ProjectInfo() { }
    }

    public class Category
    {
        internal Category(BuiltInCategory builtIn) { Id = new ElementId((long)builtIn); }
        public ElementId Id { get; }
        public BuiltInCategory BuiltInCategory => (BuiltInCategory)Id.Value;
    }

    public class Categories
    {
        private readonly Dictionary<long, Category> items = new Dictionary<long, Category>();
        public Category get_Item(BuiltInCategory categoryId)
        {
            if (!items.TryGetValue((long)categoryId, out var c))
                items[(long)categoryId] = c = new Category(categoryId);
            return c;
        }
    }

    public class Settings
    {
        internal Settings() { }
        public Categories Categories { get; } = new Categories();
    }
}
