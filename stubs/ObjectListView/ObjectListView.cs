// Stand-in for the ObjectListView control library: a small working replacement on ListView, written from this program's calls.
// This file: the list controls. Each row is a ListViewItem whose Tag is its model object.
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace BrightIdeasSoftware
{
    public class ObjectListView : ListView, ISupportInitialize
    {
        private object source;
        private IBindingList boundList;
        private List<object> models = new List<object>();
        private readonly Dictionary<object, ListViewItem> itemOf = new Dictionary<object, ListViewItem>();
        private readonly HashSet<object> checkedModels = new HashSet<object>();
        private IModelFilter modelFilter;
        private bool useFiltering;
        private bool building;

        public ObjectListView()
        {
            View = View.Details;
        }

        /// <summary>
        /// Nothing in this stub reads AllColumns, so cells come only from Columns. ObjectListView
        /// itself also keeps hidden columns in this list and rebuilds Columns from it.
        /// </summary>
        public List<OLVColumn> AllColumns { get; } = new List<OLVColumn>();

        // The models to show: an IList/IEnumerable, a BindingList or a BindingSource. Setting it rebuilds the rows.
        [DefaultValue(null)]
        public object DataSource
        {
            get { return source; }
            set
            {
                if (boundList != null) boundList.ListChanged -= OnSourceChanged;
                source = value;
                boundList = value as IBindingList;
                if (boundList != null) boundList.ListChanged += OnSourceChanged;
                BuildList();
            }
        }

        public IEnumerable Objects
        {
            get { return new ArrayList(models); }
            set { SetObjects(value); }
        }

        public void SetObjects(IEnumerable collection)
        {
            // Going through DataSource means that an IBindingList passed here has its ListChanged
            // handled, so the rows follow the collection's changes. ObjectListView's own
            // SetObjects does not listen to the collection, so there the rows change only through
            // calls such as AddObjects or RefreshObject.
            DataSource = collection;
        }

        // Names a bool property of the model that mirrors its tick; without one the tick is kept here.
        public string CheckedAspectName { get; set; }

        public bool UseFiltering
        {
            get { return useFiltering; }
            set { useFiltering = value; BuildList(); }
        }

        public IModelFilter ModelFilter
        {
            get { return modelFilter; }
            set { modelFilter = value; BuildList(); }
        }

        // The designer sets these; the stand-in draws rows as ListView does.
        public new bool VirtualMode { get; set; }
        /// <summary>
        /// Stored only, so rows keep source order and clicking a header sorts nothing.
        /// ListView.Sorting would sort items by their text, and ObjectListView sorts when a column
        /// header is clicked.
        /// </summary>
        public new SortOrder Sorting { get; set; }
        /// <summary>
        /// Stored only, so an empty list shows no message here. ObjectListView draws EmptyListMsg
        /// in EmptyListMsgFont when no rows are shown.
        /// </summary>
        public string EmptyListMsg { get; set; }
        public Font EmptyListMsgFont { get; set; }
        public Color SelectedColumnTint { get; set; }
        public bool TintSortColumn { get; set; }
        public bool ShowImagesOnSubItems { get; set; }
        public bool UseFilterIndicator { get; set; }
        public Color AlternateRowBackColor { get; set; } = Color.Empty;
        public bool UseAlternatingBackColors { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        // Rebuilds the rows from DataSource, keeping only the models that pass the filter.
        public void BuildList()
        {
            models = new List<object>();
            IEnumerable list = source is IListSource ? ((IListSource)source).GetList() : source as IEnumerable;
            if (list != null && !(list is string))
                foreach (object model in list) models.Add(model);

            IList selected = SelectedObjects;
            building = true;
            BeginUpdate();
            Items.Clear();
            itemOf.Clear();
            var items = new List<ListViewItem>();
            foreach (object model in models)
            {
                ListViewItem item = MakeItem(model, items.Count);
                if (item != null) items.Add(item);
            }
            Items.AddRange(items.ToArray());
            foreach (object model in selected) SelectObject(model, false);
            EndUpdate();
            building = false;
        }

        // A new row for a model, or null when the model is filtered out or already shown.
        private ListViewItem MakeItem(object model, int row)
        {
            if (model == null || itemOf.ContainsKey(model) || useFiltering && modelFilter != null && !modelFilter.Filter(model)) return null;
            var item = new ListViewItem(CellText(0, model)) { Tag = model };
            for (int i = 1; i < Columns.Count; i++) item.SubItems.Add(CellText(i, model));
            item.Checked = IsChecked(model);
            if (UseAlternatingBackColors && row % 2 == 1 && !AlternateRowBackColor.IsEmpty) item.BackColor = AlternateRowBackColor;
            itemOf[model] = item;
            return item;
        }

        private string CellText(int column, object model)
        {
            var olvColumn = column < Columns.Count ? Columns[column] as OLVColumn : null;
            return olvColumn == null || olvColumn.Renderer != null ? "" : olvColumn.GetText(model);
        }

        // A model added at the end of a bound list gets a new row, a changed model fresh cells; other changes rebuild.
        private void OnSourceChanged(object sender, ListChangedEventArgs e)
        {
            ListViewItem item;
            if (e.ListChangedType == ListChangedType.ItemAdded && e.NewIndex == models.Count && boundList.Count == models.Count + 1)
            {
                models.Add(boundList[e.NewIndex]);
                item = MakeItem(models[e.NewIndex], Items.Count);
                building = true;
                if (item != null) Items.Add(item);
                building = false;
            }
            else if (e.ListChangedType == ListChangedType.ItemChanged && e.NewIndex < models.Count && boundList.Count == models.Count
                && Equals(boundList[e.NewIndex], models[e.NewIndex]) && models[e.NewIndex] != null && itemOf.TryGetValue(models[e.NewIndex], out item))
            {
                for (int i = 0; i < item.SubItems.Count; i++) item.SubItems[i].Text = CellText(i, item.Tag);
            }
            else BuildList();
        }

        // ---- check boxes ----

        private System.Reflection.PropertyInfo CheckedProperty(object model)
        {
            if (model == null || string.IsNullOrEmpty(CheckedAspectName)) return null;
            var property = model.GetType().GetProperty(CheckedAspectName);
            return property != null && property.PropertyType == typeof(bool) && property.CanWrite ? property : null;
        }

        public bool IsChecked(object model)
        {
            var property = CheckedProperty(model);
            return property != null ? (bool)property.GetValue(model, null) : model != null && checkedModels.Contains(model);
        }

        private void SetChecked(object model, bool value)
        {
            var property = CheckedProperty(model);
            if (property != null) property.SetValue(model, value, null);
            else if (value) checkedModels.Add(model);
            else checkedModels.Remove(model);
            ListViewItem item;
            if (itemOf.TryGetValue(model, out item) && item.Checked != value)
            {
                building = true;
                item.Checked = value;
                building = false;
            }
        }

        public void CheckObject(object model)
        {
            if (model != null) SetChecked(model, true);
        }

        public void UncheckObject(object model)
        {
            if (model != null) SetChecked(model, false);
        }

        // The ticked models among Objects (shown or filtered out), in list order.
        public IList CheckedObjects
        {
            get
            {
                var result = new ArrayList();
                foreach (object model in models)
                    if (model != null && IsChecked(model)) result.Add(model);
                return result;
            }
            set
            {
                var wanted = new HashSet<object>();
                if (value != null) foreach (object model in value) if (model != null) wanted.Add(model);
                foreach (object model in models) if (model != null) SetChecked(model, wanted.Contains(model));
                foreach (object model in wanted) SetChecked(model, true);
            }
        }

        protected override void OnItemChecked(ItemCheckedEventArgs e)
        {
            if (building) return;
            if (e.Item.Tag != null) SetChecked(e.Item.Tag, e.Item.Checked);
            base.OnItemChecked(e);
        }

        // ---- selection ----

        public IList SelectedObjects
        {
            get
            {
                var result = new ArrayList();
                foreach (ListViewItem item in SelectedItems) result.Add(item.Tag);
                return result;
            }
            set
            {
                DeselectAll();
                if (value != null) foreach (object model in value) SelectObject(model, false);
            }
        }

        public object SelectedObject
        {
            get { return SelectedItems.Count > 0 ? SelectedItems[0].Tag : null; }
            set { DeselectAll(); SelectObject(value, true); }
        }

        // Adds the model's row to the selection.
        public void SelectObject(object model, bool setFocus)
        {
            ListViewItem item;
            if (model == null || !itemOf.TryGetValue(model, out item)) return;
            item.Selected = true;
            if (setFocus) item.Focused = true;
        }

        public void DeselectAll()
        {
            foreach (ListViewItem item in new ArrayList(SelectedItems)) item.Selected = false;
        }

        public void EnsureModelVisible(object model)
        {
            ListViewItem item;
            if (model != null && itemOf.TryGetValue(model, out item)) item.EnsureVisible();
        }

        public int GetItemCount()
        {
            return Items.Count;
        }

        // ---- drawing: cells of columns with a Renderer are drawn by it, the rest as ListView does ----

        protected override void OnDrawColumnHeader(DrawListViewColumnHeaderEventArgs e)
        {
            e.DrawDefault = true;
            base.OnDrawColumnHeader(e);
        }

        protected override void OnDrawItem(DrawListViewItemEventArgs e)
        {
            e.DrawDefault = View != View.Details;
            base.OnDrawItem(e);
        }

        protected override void OnDrawSubItem(DrawListViewSubItemEventArgs e)
        {
            var column = Columns[e.ColumnIndex] as OLVColumn;
            if (column == null || column.Renderer == null || e.Item.Tag == null)
            {
                e.DrawDefault = true;
                base.OnDrawSubItem(e);
                return;
            }
            bool selected = e.Item.Selected && (FullRowSelect || e.ColumnIndex == 0);
            using (var brush = new SolidBrush(selected ? SystemColors.Highlight : e.Item.BackColor))
                e.Graphics.FillRectangle(brush, e.Bounds);
            e.Graphics.SetClip(e.Bounds);
            column.Renderer.Render(e.Graphics, e.Bounds, column.GetValue(e.Item.Tag));
            e.Graphics.ResetClip();
            base.OnDrawSubItem(e);
        }
    }

    /// <summary>
    /// Adds nothing in this stub, so rows are built as real ListViewItems, as in ObjectListView.
    /// The library's VirtualObjectListView runs the ListView in virtual mode and makes rows on
    /// demand.
    /// </summary>
    public class VirtualObjectListView : ObjectListView
    {
    }

    public class FastDataListView : VirtualObjectListView
    {
    }
}
