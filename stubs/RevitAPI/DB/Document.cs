// STAND-IN of the CAD host's API: the document (an in-memory list of elements with ids), transactions,
// element collectors and filters, and moving elements. Written from the add-in's calls.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;

namespace Autodesk.Revit.DB
{
    public class Document
    {
        private readonly List<Element> elements = new List<Element>();
        private readonly Dictionary<long, Element> byId = new Dictionary<long, Element>();
        private long nextId = 1000;
        internal Transaction OpenTransaction;

        public Document(ApplicationServices.Application application)
        {
            Application = application;
            Create = new Creation.Document(this);
            ParameterBindings = new BindingMap(this);
            Settings = new Settings();
            ProjectInformation = Add(new ProjectInfo { Name = "Project Information" }, BuiltInCategory.OST_ProjectInformation);
        }

        public ApplicationServices.Application Application { get; }
        public Creation.Document Create { get; }
        public ProjectInfo ProjectInformation { get; }
        public BindingMap ParameterBindings { get; }
        public Settings Settings { get; }
        public View ActiveView { get; set; }

        public Element GetElement(ElementId id) => id != null && byId.TryGetValue(id.Value, out var e) ? e : null;

        /// <summary>Nothing to regenerate: geometry is kept up to date.</summary>
        public void Regenerate() { }

        /// <summary>Deletes the element and what depends on it: a view's own elements and its viewports,
        /// a type's instances.</summary>
        public ICollection<ElementId> Delete(ElementId elementId)
        {
            if (GetElement(elementId) == null) throw new Exceptions.ArgumentsInconsistentException("The element does not exist: " + elementId);
            return Delete(new[] { elementId });
        }

        /// <summary>
        /// Deleting needs no open transaction here, and neither do adding or moving elements. The
        /// host throws ModificationOutsideTransactionException for any change made outside a
        /// transaction.
        /// </summary>
        public ICollection<ElementId> Delete(ICollection<ElementId> elementIds)
        {
            var gone = new HashSet<ElementId>(elementIds.Where(id => GetElement(id) != null));
            for (var wave = gone.ToList(); wave.Count > 0;)
            {
                var ids = new HashSet<ElementId>(wave);
                wave = elements.Where(x => !gone.Contains(x.Id) && (ids.Contains(x.OwnerViewId) || ids.Contains(x.TypeId) || (x is Viewport vp && ids.Contains(vp.ViewId)))).Select(x => x.Id).ToList();
                gone.UnionWith(wave);
            }
            elements.RemoveAll(x => gone.Contains(x.Id));
            foreach (var id in gone) byId.Remove(id.Value);
            return gone.ToList();
        }

        /// <summary>Loads a family: one of the document's own by the file's name, or a new family with one
        /// type of that name (the stand-in does not read family files).</summary>
        public bool LoadFamily(string filename, out Family family)
        {
            var name = System.IO.Path.GetFileNameWithoutExtension(filename.Replace('\\', '/'));
            family = elements.OfType<Family>().FirstOrDefault(f => f.Name == name);
            if (family != null || !System.IO.File.Exists(filename)) return false;
            family = Add(new Family { Name = name });
            Add(new FamilySymbol { Name = name, Family = family }, BuiltInCategory.OST_DetailComponents);
            return true;
        }


        // ---- stand-in helpers ----

        internal IEnumerable<Element> AllElements() => elements.ToList();

        internal T FirstOf<T>(Func<T, bool> test) where T : Element => elements.OfType<T>().FirstOrDefault(test);

        /// <summary>Adds an element under a new id (or its own id, if it has one).</summary>
        internal T Add<T>(T e, BuiltInCategory? category = null) where T : Element
        {
            if (e.Id == ElementId.InvalidElementId)
            {
                while (byId.ContainsKey(nextId)) nextId++;
                e.Id = new ElementId(nextId++);
            }
            else if (byId.ContainsKey(e.Id.Value)) throw new Exceptions.ArgumentsInconsistentException("The id is already in use: " + e.Id);
            if (category != null) e.Category = Settings.Categories.get_Item(category.Value);
            e.Document = this;
            elements.Add(e);
            byId[e.Id.Value] = e;
            ParameterBindings.ApplyTo(e);
            return e;
        }

        internal T AddInView<T>(T e, View view, BuiltInCategory category) where T : Element
        {
            e.OwnerViewId = view.Id;
            return Add(e, category);
        }

        internal string UniqueViewName(Type viewClass, string stem)
        {
            int n = 1;
            while (elements.Any(e => e.GetType() == viewClass && e.Name == stem + " " + n)) n++;
            return stem + " " + n;
        }

        /// <summary>Undoes additions and deletions since the transaction started (parameter values stay).</summary>
        internal void Restore(List<Element> snapshot)
        {
            elements.Clear();
            byId.Clear();
            foreach (var e in snapshot) { elements.Add(e); byId[e.Id.Value] = e; }
        }

        internal List<Element> Snapshot() => elements.ToList();
    }

    public class Transaction : IDisposable
    {
        private readonly Document doc;
        private TransactionStatus status = TransactionStatus.Uninitialized;
        private List<Element> snapshot;

        public Transaction(Document document) { doc = document; }
        public Transaction(Document document, string name) { doc = document; }

        /// <summary>
        /// The name is ignored, and Start() succeeds on a transaction that never got one. The host
        /// refuses to start a transaction that has no name.
        /// </summary>
        public TransactionStatus Start(string name) => Start();

        public TransactionStatus Start()
        {
            if (status == TransactionStatus.Started || doc.OpenTransaction != null)
                throw new Exceptions.InvalidOperationException("A transaction is already open in the document.");
            snapshot = doc.Snapshot();
            doc.OpenTransaction = this;
            return status = TransactionStatus.Started;
        }

        public TransactionStatus Commit()
        {
            if (status != TransactionStatus.Started) throw new Exceptions.InvalidOperationException("The transaction has not been started.");
            doc.OpenTransaction = null;
            return status = TransactionStatus.Committed;
        }

        public TransactionStatus RollBack()
        {
            if (status != TransactionStatus.Started) throw new Exceptions.InvalidOperationException("The transaction has not been started.");
            doc.Restore(snapshot);
            doc.OpenTransaction = null;
            return status = TransactionStatus.RolledBack;
        }

        public TransactionStatus GetStatus() => status;

        /// <summary>A transaction still open when disposed is rolled back.</summary>
        public void Dispose() { if (status == TransactionStatus.Started) RollBack(); }
    }

    public abstract class ElementFilter
    {
        internal abstract bool Passes(Element e);
    }

    public class ElementCategoryFilter : ElementFilter
    {
        private readonly long category;
        public ElementCategoryFilter(BuiltInCategory category) { this.category = (long)category; }
        internal override bool Passes(Element e) => e.Category != null && e.Category.Id.Value == category;
    }

    public class ElementClassFilter : ElementFilter
    {
        private readonly Type type;
        public ElementClassFilter(Type type) { this.type = type; }
        internal override bool Passes(Element e) => type.IsInstanceOfType(e);
    }

    public class LogicalOrFilter : ElementFilter
    {
        private readonly List<ElementFilter> filters;
        public LogicalOrFilter(IList<ElementFilter> filters) { this.filters = filters.ToList(); }
        internal override bool Passes(Element e) => filters.Any(f => f.Passes(e));
    }

    /// <summary>A query over the live document (or over the elements a view owns); it runs each time it is read.</summary>
    public class FilteredElementCollector : IEnumerable<Element>
    {
        private readonly Document doc;
        private readonly List<Func<Element, bool>> tests = new List<Func<Element, bool>>();

        public FilteredElementCollector(Document document) { doc = document; }

        public FilteredElementCollector(Document document, ElementId viewId)
        {
            doc = document;
            if (!(document.GetElement(viewId) is View)) throw new Exceptions.ArgumentsInconsistentException("The view is not valid.");
            // This keeps only the elements that the view owns, such as annotation drawn in it. The
            // host's view collector returns every element visible in the view, model elements
            // included.
            tests.Add(e => e.OwnerViewId == viewId);
        }

        private FilteredElementCollector Where(Func<Element, bool> test) { tests.Add(test); return this; }

        public FilteredElementCollector OfClass(Type type) => Where(type.IsInstanceOfType);
        public FilteredElementCollector OfCategory(BuiltInCategory category) => WherePasses(new ElementCategoryFilter(category));
        public FilteredElementCollector WherePasses(ElementFilter filter) => Where(filter.Passes);
        public FilteredElementCollector WhereElementIsElementType() => Where(e => e is ElementType);
        public FilteredElementCollector WhereElementIsNotElementType() => Where(e => !(e is ElementType));

        public IList<Element> ToElements() => this.ToList();
        public Element FirstElement() => this.FirstOrDefault();
        public ElementId FirstElementId() => FirstElement()?.Id ?? ElementId.InvalidElementId;
        public FilteredElementIterator GetElementIterator() => new FilteredElementIterator(this.ToList());

        /// <summary>
        /// A collector with no filter yields every element here. The host throws when a collector
        /// is iterated before any filter is applied.
        /// </summary>
        public IEnumerator<Element> GetEnumerator() => doc.AllElements().Where(e => tests.All(t => t(e))).GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class FilteredElementIterator : IEnumerator<Element>
    {
        private readonly List<Element> items;
        private int index = -1;
        internal FilteredElementIterator(List<Element> items) { this.items = items; }
        public bool MoveNext() => ++index < items.Count;
        public void Reset() => index = -1;
        public Element Current => items[index];
        object IEnumerator.Current => Current;
        public void Dispose() { }
    }

    public static class ElementTransformUtils
    {
        public static void MoveElement(Document document, ElementId elementId, XYZ translation)
        {
            // Elements of other classes, such as walls, grids and filled regions, are left in
            // place without an error. The host moves them too.
            switch (document.GetElement(elementId))
            {
                case Viewport vp: vp.SetBoxCenter(vp.GetBoxCenter() + translation); break;
                case CurveElement c: c.GeometryCurve = c.GeometryCurve.Moved(translation); break;
                case TextNote t: t.Coord = t.Coord + translation; break;
                case FamilyInstance f: f.Point = f.Point + translation; break;
                case Dimension d: d.Curve = d.Curve.Moved(translation); if (d.TextPosition != null) d.TextPosition = d.TextPosition + translation; break;
                case null: throw new Exceptions.ArgumentsInconsistentException("The element does not exist: " + elementId);
            }
        }
    }
}
