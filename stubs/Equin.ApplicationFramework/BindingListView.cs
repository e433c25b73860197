// Stands in for the Equin.ApplicationFramework BindingListView library, which no package source here serves.
// Written from its callers in the desktop program (001): a sorted, filtered view over a list that grids and
// list boxes bind to. Each row is an ObjectView<T> whose Object is the item; the row shows the item's
// properties as its own. Callers use: New BindingListView(Of T)(IList), Sort ("Name ASC, Other DESC"),
// Filter (an IItemFilter(Of T)), Refresh(), DataSource (the wrapped list, added to and removed from directly,
// which the view follows), and a DataGridView sorts it by column header through IBindingList.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Linq;
using System.Runtime.CompilerServices;

namespace Equin.ApplicationFramework
{
    /// <summary>Decides which items a BindingListView shows.</summary>
    public interface IItemFilter<T>
    {
        bool Include(T item);
    }

    /// <summary>One row of a BindingListView: the item, whose properties the row shows as its own.</summary>
    public class ObjectView<T> : CustomTypeDescriptor
    {
        private readonly PropertyDescriptorCollection properties;

        internal ObjectView(T item, PropertyDescriptorCollection properties)
        {
            Object = item;
            this.properties = properties;
        }

        public T Object { get; }

        public override PropertyDescriptorCollection GetProperties() => properties;

        public override PropertyDescriptorCollection GetProperties(Attribute[] attributes) => properties;

        public override object GetPropertyOwner(PropertyDescriptor pd) => this;

        public override string ToString() => Object?.ToString() ?? string.Empty;
    }

    /// <summary>A property of T read and written through the row (ObjectView) that holds the item.</summary>
    internal sealed class ItemPropertyDescriptor<T> : PropertyDescriptor
    {
        private readonly PropertyDescriptor inner;

        public ItemPropertyDescriptor(PropertyDescriptor inner) : base(inner)
        {
            this.inner = inner;
        }

        private static object Item(object component) => component is ObjectView<T> view ? view.Object : component;

        public override Type ComponentType => typeof(ObjectView<T>);
        public override bool IsReadOnly => inner.IsReadOnly;
        public override Type PropertyType => inner.PropertyType;
        public override bool CanResetValue(object component) => inner.CanResetValue(Item(component));
        public override object GetValue(object component) => inner.GetValue(Item(component));
        public override void ResetValue(object component) => inner.ResetValue(Item(component));
        public override bool ShouldSerializeValue(object component) => inner.ShouldSerializeValue(Item(component));

        public override void SetValue(object component, object value)
        {
            inner.SetValue(Item(component), value);
            OnValueChanged(component, EventArgs.Empty);
        }
    }

    /// <summary>A view of the items of a list that pass Filter, in the order Sort gives (else the list's order).</summary>
    public class BindingListView<T> : IBindingListView, ITypedList
    {
        private readonly PropertyDescriptorCollection properties;
        private List<ObjectView<T>> views = new List<ObjectView<T>>();
        private ListSortDescriptionCollection sortDescriptions;
        private string sort;
        private IItemFilter<T> filter;

        public BindingListView(IList list)
        {
            DataSource = list ?? throw new ArgumentNullException(nameof(list));
            properties = new PropertyDescriptorCollection(TypeDescriptor.GetProperties(typeof(T)).Cast<PropertyDescriptor>()
                .Select(p => (PropertyDescriptor)new ItemPropertyDescriptor<T>(p)).ToArray(), true);
            if (list is IBindingList bindingList)
                bindingList.ListChanged += Source_ListChanged;
            else if (list is INotifyCollectionChanged observable)
                observable.CollectionChanged += (sender, e) => Refresh();
            Build();
        }

        /// <summary>The wrapped list; items added to or removed from it show in the view.</summary>
        public IList DataSource { get; }

        /// <summary>Property names, each optionally followed by ASC or DESC, separated by commas; empty for none.</summary>
        public string Sort
        {
            get => sort;
            set
            {
                sortDescriptions = string.IsNullOrWhiteSpace(value) ? null : new ListSortDescriptionCollection(value.Split(',').Select(ParseSort).ToArray());
                sort = value;
                Refresh();
            }
        }

        /// <summary>Shows only the items it includes; Nothing shows all.</summary>
        public IItemFilter<T> Filter
        {
            get => filter;
            set
            {
                filter = value;
                Refresh();
            }
        }

        /// <summary>Reads the list again, filters and sorts it, and tells the bound controls.</summary>
        public void Refresh()
        {
            Build();
            ListChanged?.Invoke(this, new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        private ListSortDescription ParseSort(string part)
        {
            var words = part.Split((char[])null, StringSplitOptions.RemoveEmptyEntries);
            if (words.Length == 0 || words.Length > 2)
                throw new ArgumentException("Invalid sort: " + part);
            var direction = ListSortDirection.Ascending;
            if (words.Length == 2)
            {
                if (words[1].Equals("DESC", StringComparison.OrdinalIgnoreCase)) direction = ListSortDirection.Descending;
                else if (!words[1].Equals("ASC", StringComparison.OrdinalIgnoreCase)) throw new ArgumentException("Invalid sort direction: " + part);
            }
            return new ListSortDescription(Property(words[0]), direction);
        }

        private PropertyDescriptor Property(string name) =>
            properties.Find(name, true) ?? throw new ArgumentException("No property " + name + " on " + typeof(T).Name);

        private void Build()
        {
            // Rows of items still shown are kept, so a row stays the same object across refreshes.
            var old = new Dictionary<object, ObjectView<T>>(SameObject.Instance);
            foreach (var view in views)
                if (view.Object != null) old[view.Object] = view;

            var rows = new List<ObjectView<T>>();
            foreach (object item in DataSource)
            {
                if (!(item is T value) || (filter != null && !filter.Include(value)))
                    continue;
                rows.Add(old.TryGetValue(item, out var view) ? view : new ObjectView<T>(value, properties));
            }
            if (sortDescriptions != null)
                rows = rows.OrderBy(row => row, Comparer<ObjectView<T>>.Create(Compare)).ToList();
            views = rows;
        }

        private int Compare(ObjectView<T> x, ObjectView<T> y)
        {
            foreach (ListSortDescription description in sortDescriptions)
            {
                object a = description.PropertyDescriptor.GetValue(x), b = description.PropertyDescriptor.GetValue(y);
                int result = a is IComparable || b is IComparable || a == null || b == null
                    ? Comparer.Default.Compare(a, b)
                    : string.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture);
                if (result != 0)
                    return description.SortDirection == ListSortDirection.Ascending ? result : -result;
            }
            return 0;
        }

        private void Source_ListChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.ItemChanged)
            {
                // An edited item keeps its place until the next Refresh, so a row does not jump while edited.
                int index = e.NewIndex >= 0 && e.NewIndex < DataSource.Count ? IndexOf(DataSource[e.NewIndex]) : -1;
                if (index >= 0)
                    ListChanged?.Invoke(this, new ListChangedEventArgs(ListChangedType.ItemChanged, index));
            }
            else if (e.ListChangedType == ListChangedType.ItemAdded || e.ListChangedType == ListChangedType.ItemDeleted
                || e.ListChangedType == ListChangedType.ItemMoved || e.ListChangedType == ListChangedType.Reset)
            {
                Refresh();
            }
        }

        // IBindingList: sorting by column header; rows are added and removed through DataSource.
        public event ListChangedEventHandler ListChanged;
        public bool AllowEdit => true;
        public bool AllowNew => false;
        public bool AllowRemove => false;
        public bool IsSorted => sortDescriptions != null;
        public ListSortDirection SortDirection => IsSorted ? sortDescriptions[0].SortDirection : ListSortDirection.Ascending;
        public PropertyDescriptor SortProperty => IsSorted ? sortDescriptions[0].PropertyDescriptor : null;
        public bool SupportsChangeNotification => true;
        public bool SupportsSearching => false;
        public bool SupportsSorting => true;

        public void ApplySort(PropertyDescriptor property, ListSortDirection direction) =>
            ApplySort(new ListSortDescriptionCollection(new[] { new ListSortDescription(property, direction) }));

        public void RemoveSort() => Sort = null;

        public object AddNew() => throw new NotSupportedException();
        public int Find(PropertyDescriptor property, object key) => throw new NotSupportedException();
        public void AddIndex(PropertyDescriptor property) { }
        public void RemoveIndex(PropertyDescriptor property) { }

        // IBindingListView: sorting by several properties; filtering is by Filter, not by a filter string.
        public ListSortDescriptionCollection SortDescriptions => sortDescriptions;
        public bool SupportsAdvancedSorting => true;
        public bool SupportsFiltering => false;

        string IBindingListView.Filter
        {
            get => null;
            set => throw new NotSupportedException();
        }

        public void ApplySort(ListSortDescriptionCollection sorts)
        {
            // Descriptors from elsewhere (e.g. of T itself) are swapped for the row's own of the same name.
            sortDescriptions = new ListSortDescriptionCollection(sorts.Cast<ListSortDescription>()
                .Select(s => new ListSortDescription(Property(s.PropertyDescriptor.Name), s.SortDirection)).ToArray());
            sort = string.Join(", ", sortDescriptions.Cast<ListSortDescription>()
                .Select(s => s.PropertyDescriptor.Name + (s.SortDirection == ListSortDirection.Ascending ? " ASC" : " DESC")));
            Refresh();
        }

        public void RemoveFilter() => Filter = null;

        // ITypedList: the rows show the properties of T.
        public PropertyDescriptorCollection GetItemProperties(PropertyDescriptor[] listAccessors) => properties;
        public string GetListName(PropertyDescriptor[] listAccessors) => typeof(T).Name;

        // IList: the rows, read-only in shape.
        public object this[int index]
        {
            get => views[index];
            set => throw new NotSupportedException();
        }

        public int Count => views.Count;
        public bool IsFixedSize => true;
        public bool IsReadOnly => false;
        public bool IsSynchronized => false;
        public object SyncRoot => this;

        /// <summary>Finds a row, or the row of an item.</summary>
        public int IndexOf(object value)
        {
            object item = value is ObjectView<T> view ? view.Object : value;
            return views.FindIndex(row => ReferenceEquals(row.Object, item));
        }

        public bool Contains(object value) => IndexOf(value) >= 0;
        public void CopyTo(Array array, int index) => ((ICollection)views).CopyTo(array, index);
        public IEnumerator GetEnumerator() => views.GetEnumerator();
        public int Add(object value) => throw new NotSupportedException();
        public void Clear() => throw new NotSupportedException();
        public void Insert(int index, object value) => throw new NotSupportedException();
        public void Remove(object value) => throw new NotSupportedException();
        public void RemoveAt(int index) => throw new NotSupportedException();

        private sealed class SameObject : IEqualityComparer<object>
        {
            public static readonly SameObject Instance = new SameObject();
            public new bool Equals(object x, object y) => ReferenceEquals(x, y);
            public int GetHashCode(object obj) => RuntimeHelpers.GetHashCode(obj);
        }
    }
}
