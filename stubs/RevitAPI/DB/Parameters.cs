// STAND-IN of the CAD host's API: parameters, their definitions, shared-parameter files and
// project-parameter bindings. Written from the add-in's calls; values are held in internal units (feet).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;

namespace Autodesk.Revit.DB
{
    public abstract class Definition
    {
        private readonly ForgeTypeId dataType;
        protected Definition(string name, ForgeTypeId dataType) { Name = name; this.dataType = dataType ?? new ForgeTypeId(); }
        public string Name { get; }
        public ForgeTypeId GetDataType() => dataType;
    }

    /// <summary>The definition of a built-in or family parameter.</summary>
    public class InternalDefinition : Definition
    {
        internal InternalDefinition(string name, ForgeTypeId dataType, BuiltInParameter builtIn = BuiltInParameter.INVALID) : base(name, dataType) { BuiltInParameter = builtIn; }
        public BuiltInParameter BuiltInParameter { get; }
    }

    /// <summary>The definition of a shared parameter, as held in a shared-parameter file.</summary>
    public class ExternalDefinition : Definition
    {
        internal ExternalDefinition(string name, ForgeTypeId dataType, Guid guid, bool visible) : base(name, dataType) { GUID = guid; Visible = visible; }
        public Guid GUID { get; }
        public bool Visible { get; }
    }

    public class Parameter
    {
        private double d;
        private int i;
        private string s;
        private ElementId id = ElementId.InvalidElementId;

        internal Parameter(Element element, Definition definition, StorageType storageType) { Element = element; Definition = definition; StorageType = storageType; }
        public Element Element { get; }
        public Definition Definition { get; }
        public StorageType StorageType { get; }

        public double AsDouble() => StorageType == StorageType.Double ? d : 0;
        public int AsInteger() => StorageType == StorageType.Integer ? i : 0;
        public string AsString() => StorageType == StorageType.String ? s : null;
        public ElementId AsElementId() => StorageType == StorageType.ElementId ? id : ElementId.InvalidElementId;

        /// <summary>The display text: lengths in millimetres, a referenced element by its name.</summary>
        public string AsValueString()
        {
            switch (StorageType)
            {
                case StorageType.Double:
                    var t = Definition.GetDataType();
                    // Lengths are always shown as millimetres, rounded to three places, in
                    // invariant culture and with no unit symbol, whatever the document's units;
                    // Revit formats them by the document's unit settings instead. For example, 1.0
                    // ft gives "304.8".
                    return (t == SpecTypeId.Length ? Math.Round(d * 304.8, 3) : d).ToString(CultureInfo.InvariantCulture);
                case StorageType.Integer: return i.ToString(CultureInfo.InvariantCulture);
                case StorageType.String: return s;
                case StorageType.ElementId: return Element?.Document?.GetElement(id)?.Name ?? "";
            }
            return null;
        }

        public bool Set(double value) { if (StorageType != StorageType.Double) return false; d = value; return true; }
        public bool Set(int value) { if (StorageType != StorageType.Integer) return false; i = value; return true; }
        public bool Set(string value) { if (StorageType != StorageType.String) return false; s = value; return true; }
        public bool Set(ElementId value) { if (StorageType != StorageType.ElementId || value is null) return false; id = value; return true; }

        internal Parameter CopyTo(Element owner)
        {
            return new Parameter(owner, Definition, StorageType) { d = d, i = i, s = s, id = id };
        }
    }

    public class ParameterSet : IEnumerable
    {
        private readonly List<Parameter> items;
        internal ParameterSet(IEnumerable<Parameter> parameters) { items = parameters.ToList(); }
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class ExternalDefinitionCreationOptions
    {
        public ExternalDefinitionCreationOptions(string name, ForgeTypeId dataType) { Name = name; Type = dataType; }
        public string Name { get; set; }
        public ForgeTypeId Type { get; set; }
        public bool Visible { get; set; } = true;
    }

    /// <summary>A shared-parameter file: a plain text file of "GROUP name" and "PARAM group guid name datatype visible" lines.</summary>
    public class DefinitionFile
    {
        /// <summary>
        /// Reads only this stub's own tab layout, keyed by group name. A file in Revit's
        /// shared-parameter format, whose rows carry numeric group ids, loads here as groups named
        /// by those ids and with no parameters.
        /// </summary>
        internal DefinitionFile(string filename)
        {
            Filename = filename;
            Groups = new DefinitionGroups(this);
            foreach (var line in File.ReadAllLines(filename))
            {
                var f = line.Split('\t');
                if (f[0] == "GROUP" && f.Length >= 2) Groups.Create(f[1]);
                else if (f[0] == "PARAM" && f.Length >= 6)
                    Groups.get_Item(f[1])?.Definitions.Add(new ExternalDefinition(f[3], new ForgeTypeId(f[4]), Guid.Parse(f[2]), f[5] == "1"));
            }
        }
        public string Filename { get; }
        public DefinitionGroups Groups { get; }

        /// <summary>
        /// Rewrites the whole file from memory each time a group or definition is created, so any
        /// line the constructor did not parse is dropped.
        /// </summary>
        internal void Save()
        {
            var lines = new List<string>();
            foreach (DefinitionGroup g in Groups)
            {
                lines.Add("GROUP\t" + g.Name);
                foreach (ExternalDefinition d in g.Definitions)
                    lines.Add(string.Join("\t", "PARAM", g.Name, d.GUID.ToString(), d.Name, d.GetDataType().TypeId, d.Visible ? "1" : "0"));
            }
            File.WriteAllLines(Filename, lines);
        }
    }

    public class DefinitionGroups : IEnumerable
    {
        private readonly DefinitionFile file;
        private readonly List<DefinitionGroup> groups = new List<DefinitionGroup>();
        internal DefinitionGroups(DefinitionFile file) { this.file = file; }
        public DefinitionGroup get_Item(string name) => groups.FirstOrDefault(g => g.Name == name);
        public DefinitionGroup Create(string name)
        {
            var g = new DefinitionGroup(file, name);
            groups.Add(g);
            file.Save();
            return g;
        }
        public IEnumerator GetEnumerator() => groups.GetEnumerator();
    }

    public class DefinitionGroup
    {
        internal DefinitionGroup(DefinitionFile file, string name) { Name = name; Definitions = new Definitions(file); }
        public string Name { get; }
        public Definitions Definitions { get; }
    }

    public class Definitions : IEnumerable
    {
        private readonly DefinitionFile file;
        private readonly List<Definition> items = new List<Definition>();
        internal Definitions(DefinitionFile file) { this.file = file; }
        internal void Add(Definition d) => items.Add(d);
        public Definition get_Item(string name) => items.FirstOrDefault(d => d.Name == name);
        public Definition Create(ExternalDefinitionCreationOptions options)
        {
            var d = new ExternalDefinition(options.Name, options.Type, Guid.NewGuid(), options.Visible);
            items.Add(d);
            file.Save();
            return d;
        }
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public class CategorySet : IEnumerable
    {
        private readonly List<Category> items = new List<Category>();
        public bool Insert(Category category) { if (category == null || Contains(category)) return false; items.Add(category); return true; }
        public bool Contains(Category category) => items.Any(c => c.Id == category.Id);
        public IEnumerator GetEnumerator() => items.GetEnumerator();
    }

    public abstract class Binding { }

    public abstract class ElementBinding : Binding
    {
        protected ElementBinding(CategorySet categories) { Categories = categories; }
        public CategorySet Categories { get; }
    }

    public class InstanceBinding : ElementBinding { public InstanceBinding(CategorySet categories) : base(categories) { } }

    /// <summary>Project parameters: each bound definition becomes a parameter of the bound categories' elements.</summary>
    public class BindingMap
    {
        private readonly Document doc;
        private readonly Dictionary<Definition, Binding> map = new Dictionary<Definition, Binding>();
        internal BindingMap(Document doc) { this.doc = doc; }
        public bool Contains(Definition definition) => map.Keys.Any(d => d.Name == definition.Name);
        public bool Insert(Definition definition, Binding binding)
        {
            if (definition == null || !(binding is ElementBinding eb) || Contains(definition)) return false;
            map[definition] = binding;
            foreach (var e in doc.AllElements())
                if (e.Category != null && eb.Categories.Contains(e.Category) && !(e is ElementType))
                    e.AddParameter(definition, StorageOf(definition.GetDataType()));
            return true;
        }
        internal void ApplyTo(Element e)
        {
            foreach (var p in map)
                if (e.Category != null && ((ElementBinding)p.Value).Categories.Contains(e.Category) && !(e is ElementType))
                    e.AddParameter(p.Key, StorageOf(p.Key.GetDataType()));
        }
        internal static StorageType StorageOf(ForgeTypeId dataType)
        {
            if (dataType == SpecTypeId.String.Text) return StorageType.String;
            if (dataType == SpecTypeId.Length || dataType == SpecTypeId.SectionProperty || dataType == SpecTypeId.Number) return StorageType.Double;
            // Data types other than the four above, such as area or volume, get integer storage in
            // this stub, whereas Revit stores them as doubles.
            return StorageType.Integer;
        }
    }
}
