// Stand-in for the vendor assembly Infragistics.Win.UltraWinListView: a list view of keyed items with
// sub-item columns, over a Windows Forms ListView.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinListView
{
    public class UltraListViewColumnBase
    {
        internal Action Changed;
        string _text; int _width = 120;
        public string Key { get; set; }
        public string Text { get => _text; set { _text = value; Changed?.Invoke(); } }
        public int Width { get => _width; set { _width = value; Changed?.Invoke(); } }
        public Type DataType { get; set; } = typeof(string);
        /// <summary>
        /// Sorting and AllowSorting are only stored in this stub, so items stay in the order they
        /// were added, whereas the real control sorts items by a column's values when sorting is
        /// set.
        /// </summary>
        public Sorting Sorting { get; set; }
        public DefaultableBoolean ShowSortIndicators { get; set; }
        public DefaultableBoolean AllowSorting { get; set; }
        public DefaultableBoolean AllowMoving { get; set; }
        public int VisiblePositionInDetailsView { get; set; }
        public string Format { get; set; }
        public AppearanceBase HeaderAppearance { get; set; } = new Appearance();
    }
    public class UltraListViewMainColumn : UltraListViewColumnBase { }
    public class UltraListViewSubItemColumn : UltraListViewColumnBase
    {
        public UltraListViewSubItemColumn() { }
        public UltraListViewSubItemColumn(string key) { Key = key; Text = key; }
    }

    public class UltraListViewSubItem
    {
        readonly UltraListViewItem _item;
        object _value;
        internal UltraListViewSubItem(UltraListViewItem item) { _item = item; }
        public object Value { get => _value; set { _value = value; _item.Owner?.RefreshItem(_item); } }
        public string Text => _value?.ToString() ?? "";
        public AppearanceBase Appearance { get; set; } = new Appearance();
    }

    public class UltraListViewItem
    {
        object _value;
        readonly Dictionary<string, UltraListViewSubItem> _subItems = new Dictionary<string, UltraListViewSubItem>();
        public UltraListViewItem() { }
        public UltraListViewItem(string key) { Key = key; }
        public UltraListViewItem(object value, object[] subItemValues) { _value = value; Pending = subItemValues; }
        internal object[] Pending;
        internal UltraListView Owner { get; set; }
        internal ListViewItem View;
        public string Key { get; set; }
        public object Value { get => _value; set { _value = value; Owner?.RefreshItem(this); } }
        public string Text => _value?.ToString() ?? "";
        public object Tag { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public int Index => Owner?.Items.IndexOf(this) ?? -1;
        public bool IsSelected => View?.Selected ?? false;
        /// <summary>
        /// Visible is only stored in this stub, so an item set to false still shows in the list,
        /// whereas the real control hides it.
        /// </summary>
        public bool Visible { get; set; } = true;
        /// <summary>
        /// CheckState is only stored in this stub, and no check box is drawn or toggled, unlike the
        /// real control.
        /// </summary>
        public CheckState CheckState { get; set; }
        public SubItemsAccessor SubItems => new SubItemsAccessor(this);
        public class SubItemsAccessor
        {
            readonly UltraListViewItem _i;
            internal SubItemsAccessor(UltraListViewItem i) { _i = i; }
            public UltraListViewSubItem this[string key] { get { if (!_i._subItems.TryGetValue(key, out var s)) _i._subItems[key] = s = new UltraListViewSubItem(_i); return s; } }
            public UltraListViewSubItem this[int index] => this[_i.Owner?.SubItemColumns.ElementAtOrDefault(index)?.Key ?? index.ToString()];
            public UltraListViewSubItem this[UltraListViewSubItemColumn column] => this[column.Key];
        }
        public void Activate() { if (Owner != null) Owner.ActiveItem = this; }
        public void Dispose() { }
        public void BringIntoView() => View?.EnsureVisible();
        public override string ToString() => Text;
    }

    public class UltraListViewItemsCollection : IEnumerable<UltraListViewItem>, IEnumerable
    {
        readonly List<UltraListViewItem> _list = new List<UltraListViewItem>();
        readonly UltraListView _owner;
        internal UltraListViewItemsCollection(UltraListView owner) { _owner = owner; }
        public int Count => _list.Count;
        public UltraListViewItem this[int index] => _list[index];
        public UltraListViewItem this[string key] => _list.FirstOrDefault(i => i.Key == key);
        public bool Exists(string key) => this[key] != null;
        public int IndexOf(UltraListViewItem i) => _list.IndexOf(i);
        public UltraListViewItem Add(string key, object value) => Add(new UltraListViewItem { Key = key, Value = value });
        public UltraListViewItem Add(UltraListViewItem item) { item.Owner = _owner; _list.Add(item); _owner.AddView(item); return item; }
        public void AddRange(UltraListViewItem[] items) { foreach (var i in items) Add(i); }
        public void Remove(UltraListViewItem item) { _list.Remove(item); _owner.RemoveView(item); }
        public void Clear() { _list.Clear(); _owner.ClearView(); }
        public UltraListViewItemEnumerator GetEnumerator() => new UltraListViewItemEnumerator(_list);
        IEnumerator<UltraListViewItem> IEnumerable<UltraListViewItem>.GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
        public class UltraListViewItemEnumerator : Infragistics.Shared.TypedEnumerator<UltraListViewItem> { public UltraListViewItemEnumerator(IEnumerable<UltraListViewItem> items) : base(items) { } }
    }

    public class SelectedItemsCollection : IEnumerable<UltraListViewItem>, IEnumerable
    {
        readonly UltraListView _owner;
        internal SelectedItemsCollection(UltraListView owner) { _owner = owner; }
        List<UltraListViewItem> Items() => _owner.Items.Where(i => i.IsSelected).ToList();
        public int Count => Items().Count;
        public UltraListViewItem this[int index] => Items()[index];
        public UltraListViewItem First => Items().FirstOrDefault();
        public void Add(UltraListViewItem item) { if (item.View != null) item.View.Selected = true; }
        public void Clear() { foreach (var i in Items()) i.View.Selected = false; }
        public IEnumerator<UltraListViewItem> GetEnumerator() => Items().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class SubItemColumnsCollection : List<UltraListViewSubItemColumn>
    {
        readonly UltraListView _owner;
        internal SubItemColumnsCollection(UltraListView owner) { _owner = owner; }
        public UltraListViewSubItemColumn this[string key] => Find(c => c.Key == key);
        public new UltraListViewSubItemColumn Add(UltraListViewSubItemColumn c) { base.Add(c); _owner.RebuildColumns(); return c; }
        public UltraListViewSubItemColumn Add(string key) => Add(new UltraListViewSubItemColumn(key));
        public void AddRange(UltraListViewSubItemColumn[] cols) { base.AddRange(cols); _owner.RebuildColumns(); }
        public new void Clear() { base.Clear(); _owner.RebuildColumns(); }
    }

    public class ViewSettingsDetails
    {
        public bool FullRowSelect { get; set; } = true;
        public bool ColumnsShowSortIndicators { get; set; }
        public AppearanceBase ColumnHeaderAppearance { get; set; } = new Appearance();
        public bool AllowColumnMoving { get; set; }
        public Size ImageSize { get; set; }
    }
    public class ViewSettingsList { public bool MultiColumn { get; set; } public Size ImageSize { get; set; } }
    public class ItemSettings
    {
        internal Action Changed;
        SelectionType _sel = SelectionType.Single;
        public SelectionType SelectionType { get => _sel; set { _sel = value; Changed?.Invoke(); } }
        public bool HideSelection { get; set; }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        /// <summary>
        /// AllowEdit is only stored in this stub, so item text can't be edited in place, unlike the
        /// real control when editing is allowed.
        /// </summary>
        public DefaultableBoolean AllowEdit { get; set; }
    }

    public class ItemSelectionChangedEventArgs : EventArgs { public ItemSelectionChangedEventArgs(SelectedItemsCollection items) { SelectedItems = items; } public SelectedItemsCollection SelectedItems { get; } }
    public class ItemDoubleClickEventArgs : EventArgs { public ItemDoubleClickEventArgs(UltraListViewItem item) { Item = item; } public UltraListViewItem Item { get; } }
    public delegate void ItemSelectionChangedEventHandler(object sender, ItemSelectionChangedEventArgs e);
    public delegate void ItemDoubleClickEventHandler(object sender, ItemDoubleClickEventArgs e);

    /// <summary>A list of items with a main value and sub-item columns.</summary>
    public class UltraListView : UltraControlBase
    {
        readonly ListView _view = new ListView { Dock = DockStyle.Fill, View = System.Windows.Forms.View.Details, FullRowSelect = true, HideSelection = false, MultiSelect = false };
        UltraListViewStyle _style = UltraListViewStyle.Details;
        public UltraListView()
        {
            Items = new UltraListViewItemsCollection(this);
            SubItemColumns = new SubItemColumnsCollection(this);
            SelectedItems = new SelectedItemsCollection(this);
            MainColumn.Changed = RebuildColumns;
            ItemSettings.Changed = () => _view.MultiSelect = ItemSettings.SelectionType != SelectionType.Single;
            Controls.Add(_view);
            RebuildColumns();
            _view.SelectedIndexChanged += (s, e) => ItemSelectionChanged?.Invoke(this, new ItemSelectionChangedEventArgs(SelectedItems));
            _view.DoubleClick += (s, e) => { OnDoubleClick(e); var i = ActiveItem; if (i != null) ItemDoubleClick?.Invoke(this, new ItemDoubleClickEventArgs(i)); };
            _view.MouseDown += (s, e) => OnMouseDown(e);
            _view.MouseUp += (s, e) => OnMouseUp(e);
            _view.KeyDown += (s, e) => OnKeyDown(e);
        }
        public UltraListViewItemsCollection Items { get; }
        public SubItemColumnsCollection SubItemColumns { get; }
        public SelectedItemsCollection SelectedItems { get; }
        public UltraListViewMainColumn MainColumn { get; } = new UltraListViewMainColumn { Text = "" };
        public ViewSettingsDetails ViewSettingsDetails { get; } = new ViewSettingsDetails();
        public ViewSettingsList ViewSettingsList { get; } = new ViewSettingsList();
        public ItemSettings ItemSettings { get; } = new ItemSettings();
        /// <summary>
        /// ShowGroups is only stored in this stub, so items are never shown in groups, unlike the
        /// real control.
        /// </summary>
        public bool ShowGroups { get; set; }
        public Color ImageTransparentColor { get; set; }
        public ImageList ImageList { get => _view.SmallImageList; set => _view.SmallImageList = value; }
        public UltraListViewStyle View { get => _style; set { _style = value; _view.View = value == UltraListViewStyle.Details ? System.Windows.Forms.View.Details : System.Windows.Forms.View.List; } }
        public UltraListViewItem ActiveItem
        {
            get => (_view.FocusedItem ?? _view.SelectedItems.Cast<ListViewItem>().FirstOrDefault())?.Tag as UltraListViewItem;
            set { if (value?.View != null) { value.View.Selected = true; value.View.Focused = true; } }
        }
        public event ItemSelectionChangedEventHandler ItemSelectionChanged;
        public event ItemDoubleClickEventHandler ItemDoubleClick;
        public override void BeginUpdate() => _view.BeginUpdate();
        public override void EndUpdate() => _view.EndUpdate();
        public UltraListViewItem ItemFromPoint(Point p) => _view.GetItemAt(p.X, p.Y)?.Tag as UltraListViewItem;

        internal void RebuildColumns()
        {
            _view.Columns.Clear();
            _view.Columns.Add(MainColumn.Text ?? "", MainColumn.Width);
            foreach (var c in SubItemColumns.OrderBy(c => c.VisiblePositionInDetailsView)) _view.Columns.Add(c.Text ?? c.Key, c.Width);
            foreach (var i in Items) RefreshItem(i);
        }
        internal void AddView(UltraListViewItem item)
        {
            item.View = new ListViewItem { Tag = item, Name = item.Key };
            if (item.Pending != null) { for (int k = 0; k < item.Pending.Length && k < SubItemColumns.Count; k++) item.SubItems[k].Value = item.Pending[k]; item.Pending = null; }
            RefreshItem(item);
            _view.Items.Add(item.View);
        }
        internal void RemoveView(UltraListViewItem item) { if (item.View != null) _view.Items.Remove(item.View); }
        internal void ClearView() => _view.Items.Clear();
        internal void RefreshItem(UltraListViewItem item)
        {
            var v = item.View;
            if (v == null) return;
            v.SubItems.Clear();
            v.Text = item.Text;
            foreach (var c in SubItemColumns.OrderBy(c => c.VisiblePositionInDetailsView)) v.SubItems.Add(item.SubItems[c.Key].Text);
        }
    }
}
