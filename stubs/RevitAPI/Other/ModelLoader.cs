// STAND-IN (part of the CAD host's API stand-in, not of the host's API): builds a document from a plain
// model file that a person can write by hand, and describes what a document holds.
//
// Format (UTF-8 text). '#' starts a comment line; blank lines are skipped.
//   A line at the start of the row begins an element:   <kind> <name>
//   Indented lines below it are its properties:          <key> = <value>
// Kinds: level, grid, plan, material, linestyle, fillpattern, textnotetype, dimensiontype, filledregiontype,
//        symbol <Category> <Family> : <Type>, instance <Family> : <Type>, walltype, wall, floortype, floor, project,
//        projectparameter <Name> (a text parameter bound to the instances of "category").
//   Type names may be written "<Family> : <Type>"; wall/floor name their type that way or by its type name.
// Keys: id (explicit element id), elevation (level), from / to (grid ends x,y), category (a name without
//   "OST_", or a number), level (the element's level), size (title block W,H), layers (wall/floor type layer
//   widths), pattern (filled-region type's fill pattern), at (instance point x,y[,z]), scale (view scale),
//   template (plan view: 1). Any other key is a parameter: "Name = v", "Name [BUILTIN] = v" or "[BUILTIN] = v",
//   BUILTIN being a built-in parameter's name or number. In a symbol, "instance <parameter> = v" gives each
//   instance of the symbol that parameter with that default.
// Values: 300mm = a length (stored in feet), 3 = an integer, 1.5 = a number, @Name = the id of the element of
//   that name, "text" or any other text = a string.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Autodesk.Revit.DB;

namespace HostStandIn
{
    public static class ModelLoader
    {
        private const double MmPerFoot = 304.8;

        public static Document Load(string path, Autodesk.Revit.ApplicationServices.Application application = null)
        {
            return Parse(File.ReadAllText(path, Encoding.UTF8), application);
        }

        public static Document Parse(string text, Autodesk.Revit.ApplicationServices.Application application = null)
        {
            var doc = new Document(application ?? new Autodesk.Revit.ApplicationServices.Application());
            var blocks = new List<(string head, int line, List<(string key, string value, int line)> props)>();
            int n = 0;
            foreach (var raw in text.Replace("\r", "").Split('\n'))
            {
                n++;
                if (raw.Trim().Length == 0 || raw.TrimStart().StartsWith("#")) continue;
                if (!char.IsWhiteSpace(raw[0])) { blocks.Add((raw.Trim(), n, new List<(string, string, int)>())); continue; }
                if (blocks.Count == 0) throw Error(n, "a property before any element");
                int eq = raw.IndexOf('=');
                if (eq < 0) throw Error(n, "expected <key> = <value>");
                blocks[blocks.Count - 1].props.Add((raw.Substring(0, eq).Trim(), raw.Substring(eq + 1).Trim(), n));
            }
            // Levels and styles first, then types, then instances, so that each may name the ones before it
            // wherever they stand in the file.
            foreach (var rank in blocks.GroupBy(b => Rank(b.head)).OrderBy(g => g.Key))
            {
                var refs = new List<(Parameter p, string name, int line)>();
                foreach (var b in rank)
                {
                    var e = Create(doc, b.head, b.line, b.props);
                    if (e == null) continue;
                    foreach (var (key, value, line) in b.props)
                        if (key.StartsWith("instance "))
                            SetProperty(doc, (e as FamilySymbol)?.InstanceTemplate ?? throw Error(line, "instance parameters belong to a symbol"), key.Substring(9).Trim(), value, line, refs);
                        else SetProperty(doc, e, key, value, line, refs);
                }
                foreach (var (p, name, line) in refs)
                {
                    var target = doc.AllElements().Where(x => x.Name == name && !(x is View)).OrderBy(x => x is ElementType).FirstOrDefault();
                    if (target == null) throw Error(line, "no element named " + name);
                    p.Set(target.Id);
                }
            }
            if (!doc.AllElements().OfType<ViewFamilyType>().Any(v => v.ViewFamily == ViewFamily.Drafting))
                doc.Add(new ViewFamilyType { Name = "Drafting View", ViewFamily = ViewFamily.Drafting }, BuiltInCategory.OST_Views);
            if (!doc.AllElements().OfType<ViewPlan>().Any())
                foreach (var level in doc.AllElements().OfType<Level>().ToList()) doc.Add(NewPlan(level.Name), BuiltInCategory.OST_Views).LevelId = level.Id;
            // In Revit, Document.ActiveView is read-only and follows the user interface. Here the
            // loader sets it to the first plan that is not a template, and it stays null when
            // there is no such plan.
            doc.ActiveView = doc.AllElements().OfType<ViewPlan>().FirstOrDefault(v => !v.IsTemplate);
            return doc;
        }

        private static int Rank(string head)
        {
            var kind = head.Split(' ')[0];
            return kind == "instance" || kind == "wall" || kind == "floor" ? 2
                : kind == "level" || kind == "material" || kind == "linestyle" || kind == "fillpattern" || kind == "projectparameter" ? 0 : 1;
        }

        private static Element Create(Document doc, string head, int line, List<(string key, string value, int line)> props)
        {
            int sp = head.IndexOf(' ');
            string kind = sp < 0 ? head : head.Substring(0, sp), name = sp < 0 ? "" : head.Substring(sp + 1).Trim();
            string Prop(string key) => props.Where(p => p.key == key).Select(p => p.value).LastOrDefault();
            var idText = Prop("id");
            Element e;
            BuiltInCategory category;
            switch (kind)
            {
                case "level": e = new Level { Name = name, Elevation = Length(Prop("elevation") ?? "0mm", line) }; category = BuiltInCategory.OST_Levels; break;
                case "grid":
                    var p0 = Point(Prop("from") ?? "0,0", line); var p1 = Point(Prop("to") ?? "0,1000", line);
                    e = new Grid { Name = name, Curve = Line.CreateBound(p0, p1) }; category = BuiltInCategory.OST_Grids; break;
                case "plan": e = NewPlan(name); category = BuiltInCategory.OST_Views; break;
                case "material": e = new Material { Name = name }; category = BuiltInCategory.OST_Materials; break;
                case "linestyle": e = new GraphicsStyle { Name = name }; category = BuiltInCategory.OST_Lines; break;
                case "fillpattern": e = new FillPatternElement { Name = name }; category = BuiltInCategory.OST_FillPatterns; break;
                case "textnotetype":
                    e = TypeOf(new TextNoteType(), name); category = BuiltInCategory.OST_TextNotes;
                    e.AddBuiltIn(BuiltInParameter.TEXT_FONT, StorageType.String).Set("MS Gothic");
                    e.AddBuiltIn(BuiltInParameter.TEXT_SIZE, StorageType.Double, SpecTypeId.Length).Set(2.5 / MmPerFoot);
                    e.AddBuiltIn(BuiltInParameter.TEXT_BACKGROUND, StorageType.Integer).Set(1);
                    e.AddBuiltIn(BuiltInParameter.TEXT_BOX_VISIBILITY, StorageType.Integer).Set(0);
                    e.AddBuiltIn(BuiltInParameter.TEXT_WIDTH_SCALE, StorageType.Double).Set(1.0);
                    e.AddBuiltIn(BuiltInParameter.TEXT_STYLE_BOLD, StorageType.Integer).Set(0);
                    break;
                case "dimensiontype": e = TypeOf(new DimensionType(), name); category = BuiltInCategory.OST_Dimensions; break;
                case "filledregiontype": e = TypeOf(new FilledRegionType(), name); category = BuiltInCategory.OST_DetailComponents; break;
                case "walltype": e = TypeOf(new WallType(), name); category = BuiltInCategory.OST_Walls; break;
                case "floortype": e = TypeOf(new FloorType(), name); category = BuiltInCategory.OST_Floors; break;
                case "symbol":
                {
                    int sp2 = name.IndexOf(' ');
                    if (sp2 < 0 || !name.Contains(" : ")) throw Error(line, "expected symbol <Category> <Family> : <Type>");
                    category = Category(name.Substring(0, sp2), line);
                    var (fam, type) = Split(name.Substring(sp2 + 1));
                    var family = doc.AllElements().OfType<Family>().FirstOrDefault(f => f.Name == fam) ?? doc.Add(new Family { Name = fam });
                    e = new FamilySymbol { Name = type, Family = family };
                    var size = Prop("size");
                    if (size != null) { var s = Point(size, line); ((FamilySymbol)e).SheetSize = new UV(s.X, s.Y); }
                    break;
                }
                case "instance":
                {
                    var (fam, type) = Split(name);
                    var symbol = doc.AllElements().OfType<FamilySymbol>().FirstOrDefault(s => s.FamilyName == fam && s.Name == type) ?? throw Error(line, "no symbol " + name);
                    // Revit places family instances through the document's creation methods rather
                    // than by construction. Here an instance is built directly at a bare point,
                    // with no host and no level.
                    e = new FamilyInstance { TypeId = symbol.Id, Point = Prop("at") is string at ? Point(at, line) : XYZ.Zero };
                    e.CopyParametersFrom(symbol.InstanceTemplate);
                    category = symbol.Category.BuiltInCategory;
                    break;
                }
                // Revit creates walls and floors from curves or boundary loops through their
                // static Create methods. These are built with only a type, so they have no
                // geometry.
                case "wall": e = new Wall { TypeId = FindType<WallType>(doc, name, line) }; category = BuiltInCategory.OST_Walls; break;
                case "floor": e = new Floor { TypeId = FindType<FloorType>(doc, name, line) }; category = BuiltInCategory.OST_Floors; break;
                case "project": return doc.ProjectInformation;
                case "projectparameter":
                    var set = new CategorySet();
                    set.Insert(doc.Settings.Categories.get_Item(Category(Prop("category") ?? "ProjectInformation", line)));
                    // In Revit an InternalDefinition cannot be constructed, and a project
                    // parameter is bound from a definition such as one read from a
                    // shared-parameter file. Here a text definition is made from the name alone
                    // and bound to one category.
                    doc.ParameterBindings.Insert(new InternalDefinition(name, SpecTypeId.String.Text), new InstanceBinding(set));
                    return null;
                default: throw Error(line, "unknown kind " + kind);
            }
            if (idText != null) e.Id = new ElementId(long.Parse(idText, CultureInfo.InvariantCulture));
            var cat = Prop("category");
            return doc.Add(e, cat != null ? Category(cat, line) : category);
        }

        private static void SetProperty(Document doc, Element e, string key, string value, int line, List<(Parameter, string, int)> refs)
        {
            switch (key)
            {
                case "id": case "elevation": case "from": case "to": case "category": case "size": case "at":
                    return;
                case "level":
                    e.LevelId = doc.AllElements().OfType<Level>().FirstOrDefault(l => l.Name == value)?.Id ?? throw Error(line, "no level " + value);
                    return;
                case "layers":
                    ((HostObjAttributes)e).LayerWidths = value.Split(',').Select(v => Length(v.Trim(), line)).ToList();
                    return;
                case "pattern":
                    ((FilledRegionType)e).ForegroundPatternId = doc.AllElements().OfType<FillPatternElement>().FirstOrDefault(f => f.Name == value)?.Id ?? throw Error(line, "no fill pattern " + value);
                    return;
                case "scale": ((View)e).Scale = int.Parse(value, CultureInfo.InvariantCulture); return;
                case "template": ((View)e).IsTemplate = value == "1"; return;
            }
            // A parameter: its storage and data type follow the value's form.
            string name = key;
            var builtIn = BuiltInParameter.INVALID;
            int open = key.IndexOf('[');
            if (open >= 0)
            {
                var id = key.Substring(open + 1).TrimEnd(']').Trim();
                builtIn = long.TryParse(id, NumberStyles.Integer, CultureInfo.InvariantCulture, out var num) ? (BuiltInParameter)num
                    : Enum.TryParse<BuiltInParameter>(id, out var b) ? b : throw Error(line, "unknown built-in parameter " + id);
                name = key.Substring(0, open).Trim();
                if (name.Length == 0) name = id;
            }
            StorageType st; ForgeTypeId spec;
            if (value.StartsWith("@")) { st = StorageType.ElementId; spec = new ForgeTypeId(); }
            else if (value.EndsWith("mm") && double.TryParse(value.Substring(0, value.Length - 2), NumberStyles.Float, CultureInfo.InvariantCulture, out _)) { st = StorageType.Double; spec = SpecTypeId.Length; }
            else if (int.TryParse(value, NumberStyles.Integer, CultureInfo.InvariantCulture, out _)) { st = StorageType.Integer; spec = new ForgeTypeId(); }
            else if (double.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, out _)) { st = StorageType.Double; spec = SpecTypeId.Number; }
            else { st = StorageType.String; spec = SpecTypeId.String.Text; }
            var existing = builtIn != BuiltInParameter.INVALID ? e.get_Parameter(builtIn) : e.LookupParameter(name);
            var p = existing != null && existing.StorageType == st ? existing
                : e.AddParameter(new InternalDefinition(name, spec, builtIn), st);
            if (existing != null && p != existing) e.parameters.Remove(existing);
            switch (st)
            {
                case StorageType.ElementId: refs.Add((p, value.Substring(1), line)); break;
                case StorageType.Double: p.Set(spec == SpecTypeId.Length ? Length(value, line) : double.Parse(value, CultureInfo.InvariantCulture)); break;
                case StorageType.Integer: p.Set(int.Parse(value, CultureInfo.InvariantCulture)); break;
                default: p.Set(value.Length >= 2 && value.StartsWith("\"") && value.EndsWith("\"") ? value.Substring(1, value.Length - 2) : value); break;
            }
        }

        private static ViewPlan NewPlan(string name)
        {
            // ViewPlan has no public constructor in Revit, where ViewPlan.Create makes a plan from
            // a view family type and a level. This one is built bare, with scale 100 and no level
            // until a caller sets LevelId.
            var v = new ViewPlan { Name = name, ViewFamily = ViewFamily.StructuralPlan };
            v.Scale = 100;
            return v;
        }

        private static T TypeOf<T>(T type, string name) where T : ElementType
        {
            var (fam, t) = Split(name);
            type.Name = t;
            type.FamilyName = fam;
            return type;
        }

        private static (string family, string type) Split(string name)
        {
            int i = name.IndexOf(" : ", StringComparison.Ordinal);
            return i < 0 ? ("", name.Trim()) : (name.Substring(0, i).Trim(), name.Substring(i + 3).Trim());
        }

        private static ElementId FindType<T>(Document doc, string name, int line) where T : ElementType
        {
            var (fam, type) = Split(name);
            return doc.AllElements().OfType<T>().FirstOrDefault(t => t.Name == type && (fam == "" || t.FamilyName == fam))?.Id ?? throw Error(line, "no type " + name);
        }

        private static BuiltInCategory Category(string text, int line)
        {
            if (long.TryParse(text, NumberStyles.Integer, CultureInfo.InvariantCulture, out var num)) return (BuiltInCategory)num;
            if (Enum.TryParse<BuiltInCategory>("OST_" + text, out var c)) return c;
            throw Error(line, "unknown category " + text);
        }

        private static double Length(string text, int line)
        {
            var t = text.EndsWith("mm") ? text.Substring(0, text.Length - 2) : text;
            if (!double.TryParse(t, NumberStyles.Float, CultureInfo.InvariantCulture, out var mm)) throw Error(line, "expected a length in mm: " + text);
            return mm / MmPerFoot;
        }

        /// <summary>"x,y[,z]" in millimetres, as a point in feet.</summary>
        private static XYZ Point(string text, int line)
        {
            var v = text.Split(',').Select(s => Length(s.Trim(), line)).ToList();
            if (v.Count < 2) throw Error(line, "expected x,y[,z]: " + text);
            return new XYZ(v[0], v[1], v.Count > 2 ? v[2] : 0);
        }

        private static FormatException Error(int line, string message) => new FormatException("model line " + line + ": " + message);

        /// <summary>Each view and sheet by name, with its text notes' texts and its counts of detail curves,
        /// filled regions, dimensions and viewports.</summary>
        public static string Describe(Document doc)
        {
            var sb = new StringBuilder();
            var all = doc.AllElements().ToList();
            foreach (var v in all.OfType<View>())
            {
                var owned = all.Where(e => e.OwnerViewId == v.Id).ToList();
                sb.Append(v is ViewSheet s ? "sheet " + s.SheetNumber + " \"" + s.Name + "\"" : (v is ViewDrafting ? "drafting" : "view") + " \"" + v.Name + "\"");
                sb.AppendLine(": text notes " + owned.OfType<TextNote>().Count() + ", detail curves " + owned.OfType<DetailCurve>().Count()
                    + ", filled regions " + owned.OfType<FilledRegion>().Count() + ", dimensions " + owned.OfType<Dimension>().Count()
                    + ", viewports " + owned.OfType<Viewport>().Count());
                foreach (var vp in owned.OfType<Viewport>())
                    sb.AppendLine("  viewport: \"" + doc.GetElement(vp.ViewId)?.Name + "\"");
                foreach (var t in owned.OfType<TextNote>())
                    sb.AppendLine("  text: " + t.Text?.Replace("\r", "").Replace("\n", " / "));
            }
            return sb.ToString();
        }
    }
}
