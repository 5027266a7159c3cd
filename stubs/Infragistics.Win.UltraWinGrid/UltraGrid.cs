// Stand-in for the vendor assembly Infragistics.Win.UltraWinGrid: the grid control, a DataGridView
// bound to the data source with the vendor's layout, rows, cells, selection and events over it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinGrid
{
    /// <summary>
    /// Wraps a DataGridView that fills the control and shows the list that ListBindingHelper finds
    /// behind DataSource and DataMember. An enumerable source that is not an IBindingList is copied
    /// into a typed List&lt;T&gt;, which the grid then sorts itself. Rebind makes band 0's columns
    /// from the list's item properties, and BuildView remakes the view's columns from those; a row
    /// wrapper is kept for each list item, matched by reference. The view's events are passed on as
    /// the vendor grid's events, and the _building flag holds many of them back while the grid
    /// itself is changing the view. A data set's relations become extra bands, and the child rows
    /// of the active parent row show in a second grid docked below.
    /// </summary>
    public class UltraGridBase : UltraControlBase
    {
        internal readonly DataGridView View = new DataGridView();
        readonly Dictionary<object, UltraGridRow> _rows = new Dictionary<object, UltraGridRow>(new RefEq());
        object _dataSource;
        string _dataMember = "";
        IList _list;
        int _init;
        bool _building;
        UltraGridRow _lastActiveRow;
        UltraGridCell _lastActiveCell;

        sealed class RefEq : IEqualityComparer<object>
        {
            public new bool Equals(object a, object b) => ReferenceEquals(a, b);
            public int GetHashCode(object o) => System.Runtime.CompilerServices.RuntimeHelpers.GetHashCode(o);
        }

        public UltraGridBase()
        {
            DisplayLayout = new UltraGridLayout(this);
            Rows = new RowsCollection(this);
            Selected = new Selected(this);
            View.Dock = DockStyle.Fill;
            View.AutoGenerateColumns = false;
            View.AllowUserToAddRows = false;
            View.AllowUserToDeleteRows = false;
            View.AllowUserToResizeRows = false;
            View.RowHeadersWidth = 24;
            View.VirtualMode = true;
            View.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            View.BackgroundColor = SystemColors.Window;
            View.Resize += (s, e) => AutoFit();
            View.VisibleChanged += (s, e) => { if (View.Visible && _pendingResize.Count > 0 && View.IsHandleCreated) View.BeginInvoke(new Action(ResizePending)); };
            View.HandleCreated += (s, e) => { if (_pendingResize.Count > 0) View.BeginInvoke(new Action(ResizePending)); };
            Controls.Add(View);
            View.CellValueNeeded += (s, e) => { var r = ViewRow(e.RowIndex); var c = ColumnOf(e.ColumnIndex); if (r != null && c != null) e.Value = r.Cells[c].Value; };
            View.CellValuePushed += (s, e) => { var r = ViewRow(e.RowIndex); var c = ColumnOf(e.ColumnIndex); if (r != null && c != null) r.Unbound[c.Key] = e.Value; };
            View.CellFormatting += OnCellFormatting;
            View.CurrentCellChanged += (s, e) => OnCurrentCellChanged();
            View.SelectionChanged += (s, e) => { if (!_building) AfterSelectChange?.Invoke(this, new AfterSelectChangeEventArgs(typeof(UltraGridRow))); };
            View.CellClick += (s, e) => { var c = CellAt(e.RowIndex, e.ColumnIndex); if (c != null) ClickCell?.Invoke(this, new ClickCellEventArgs(c)); ShowChildRows(ViewRow(e.RowIndex)); };
            View.CellContentClick += (s, e) => { var c = CellAt(e.RowIndex, e.ColumnIndex); if (c != null && View.Columns[e.ColumnIndex] is DataGridViewButtonColumn) ClickCellButton?.Invoke(this, new CellEventArgs(c)); };
            View.CellDoubleClick += (s, e) =>
            {
                var c = CellAt(e.RowIndex, e.ColumnIndex);
                if (c != null) DoubleClickCell?.Invoke(this, new DoubleClickCellEventArgs(c));
                var r = ViewRow(e.RowIndex);
                if (r != null) DoubleClickRow?.Invoke(this, new DoubleClickRowEventArgs(r, e.ColumnIndex < 0 ? RowArea.RowSelectorArea : RowArea.Cell));
            };
            View.ColumnHeaderMouseDoubleClick += (s, e) => { var c = ColumnOf(e.ColumnIndex); if (c != null) DoubleClickHeader?.Invoke(this, new DoubleClickHeaderEventArgs(c.Header)); };
            View.ColumnHeaderMouseClick += (s, e) => OnHeaderClick(e.ColumnIndex);
            View.ColumnDisplayIndexChanged += (s, e) =>
            {
                var c = ColumnOf(e.Column.Index);
                if (_building || c == null) return;
                c.Header.Changed = null; c.Header.VisiblePosition = e.Column.DisplayIndex; c.Header.Changed = () => SyncColumn(c);
                AfterColPosChanged?.Invoke(this, new AfterColPosChangedEventArgs(PosChanged.Moved, new[] { c.Header }));
            };
            View.ColumnWidthChanged += (s, e) => { var c = ColumnOf(e.Column.Index); if (!_building && c != null) { _building = true; c.Width = e.Column.Width; _building = false; AfterColRegionSize?.Invoke(this, new ColScrollRegionEventArgs()); } };
            View.CellValueChanged += (s, e) => { var c = CellAt(e.RowIndex, e.ColumnIndex); if (!_building && c != null) { AfterCellUpdate?.Invoke(this, new CellEventArgs(c)); } };
            View.CurrentCellDirtyStateChanged += (s, e) => { var c = ActiveCell; if (c != null && View.IsCurrentCellDirty) CellChange?.Invoke(this, new CellEventArgs(c)); };
            View.RowValidated += (s, e) => { var r = ViewRow(e.RowIndex); if (!_building && r != null) AfterRowUpdate?.Invoke(this, new RowEventArgs(r)); };
            View.CellBeginEdit += (s, e) =>
            {
                _editScroll = View.HorizontalScrollingOffset;
                // A row or cell set to anything but AllowEdit is not edited.
                var c = CellAt(e.RowIndex, e.ColumnIndex);
                if (c != null && (c.Row.Activation != Activation.AllowEdit || (c.Row.Cells.HasCell(c.Column, out var cell) && cell.Activation != Activation.AllowEdit))) e.Cancel = true;
            };
            View.DataError += (s, e) => { e.ThrowException = false; Error?.Invoke(this, new ErrorEventArgs(e.Exception?.Message)); };
            View.Scroll += (s, e) =>
            {
                if (e.ScrollOrientation == ScrollOrientation.VerticalScroll) BeforeRowRegionScroll?.Invoke(this, new BeforeRowRegionScrollEventArgs());
                // Mono's view leaves an open cell editor where it was when the columns scroll: it moves with its cell
                else if (View.EditingControl != null && e.NewValue != _editScroll)
                {
                    Control ed = View.EditingControl.Parent != null && View.EditingControl.Parent != View ? View.EditingControl.Parent : View.EditingControl;
                    ed.Left -= e.NewValue - _editScroll;
                    _editScroll = e.NewValue;
                    // an editor whose cell has scrolled under the row headers is not shown
                    ed.Visible = ed.Left >= (View.RowHeadersVisible ? View.RowHeadersWidth : 0);
                }
            };
            View.Sorted += (s, e) => AfterSortChange?.Invoke(this, new BandEventArgs(DisplayLayout.Bands[0]));
            // The view fills the grid, so its mouse and key events are the grid's own.
            View.MouseDown += (s, e) => OnMouseDown(e);
            View.MouseUp += (s, e) => OnMouseUp(e);
            View.MouseMove += (s, e) => OnMouseMove(e);
            View.MouseClick += (s, e) => OnMouseClick(e);
            View.MouseDoubleClick += (s, e) => OnMouseDoubleClick(e);
            View.Click += (s, e) => OnClick(e);
            View.DoubleClick += (s, e) => OnDoubleClick(e);
            View.KeyDown += (s, e) => OnKeyDown(e);
            View.KeyUp += (s, e) => OnKeyUp(e);
            View.KeyPress += (s, e) => OnKeyPress(e);
            View.GotFocus += (s, e) => OnGotFocus(e);
            View.DragEnter += (s, e) => OnDragEnter(e);
            View.DragOver += (s, e) => OnDragOver(e);
            View.DragDrop += (s, e) => OnDragDrop(e);
        }

        public UltraGridLayout DisplayLayout { get; }
        public RowsCollection Rows { get; }
        public Selected Selected { get; }
        public object DataSource { get => _dataSource; set { _dataSource = value; Rebind(); } }
        public string DataMember { get => _dataMember; set { _dataMember = value ?? ""; Rebind(); } }
        public void SetDataBinding(object dataSource, string dataMember) => SetDataBinding(dataSource, dataMember, false);
        /// <summary>
        /// hideNewColumns is not read, so new columns show or hide by
        /// DisplayLayout.NewColumnLoadStyle alone; in Infragistics a true value hides the columns
        /// that the layout did not already have.
        /// </summary>
        public void SetDataBinding(object dataSource, string dataMember, bool hideNewColumns) { _dataSource = dataSource; _dataMember = dataMember ?? ""; Rebind(); }
        /// <summary>
        /// hideNewBands is dropped here as well, so a relation or list property still becomes a
        /// band.
        /// </summary>
        public void SetDataBinding(object dataSource, string dataMember, bool hideNewColumns, bool hideNewBands) => SetDataBinding(dataSource, dataMember, hideNewColumns);
        public ContextMenuStrip ContextMenuStripGrid { get => View.ContextMenuStrip; set => View.ContextMenuStrip = value; }
        public override ContextMenuStrip ContextMenuStrip { get => View.ContextMenuStrip; set => View.ContextMenuStrip = value; }
        public override ContextMenu ContextMenu { get => View.ContextMenu; set => View.ContextMenu = value; }
        /// <summary>
        /// This is only stored: no UI element is made through it in this stub, unlike Infragistics,
        /// which calls the creation filter while it builds the grid's elements.
        /// </summary>
        public IUIElementCreationFilter CreationFilter { get; set; }
        /// <summary>
        /// Only stored; nothing is painted through it in this stub, unlike Infragistics, which
        /// calls the draw filter while it paints its elements.
        /// </summary>
        public object DrawFilter { get; set; }
        /// <summary>
        /// Only stored: edits reach the list through the view's own binding, and not at the points
        /// that the mode names in Infragistics.
        /// </summary>
        public UpdateMode UpdateMode { get; set; }
        /// <summary>
        /// Not read anywhere in this stub; the view follows its binding's currency manager whatever
        /// this holds.
        /// </summary>
        public bool SyncWithCurrencyManager { get; set; } = true;
        public bool IsInEditMode => View.IsCurrentCellInEditMode;
        public ImageList ImageList { get; set; }
        /// <summary>
        /// Not read in this stub, so leaving the control does not end an edit on its account.
        /// </summary>
        public bool ExitEditModeOnLeave { get; set; } = true;
        internal IList List => _list;
        List<object> _source;
        IList _sourceList;
        internal int SourceIndexOf(object item) => _source != null ? _source.IndexOf(item) : _list?.IndexOf(item) ?? -1;

        public event InitializeLayoutEventHandler InitializeLayout;
        public event InitializeRowEventHandler InitializeRow;
        public event EventHandler AfterRowActivate;
        public event RowEventHandler BeforeRowActivate;
        public event EventHandler AfterCellActivate;
        public event CancelableCellEventHandler BeforeCellActivate;
        public event AfterSelectChangeEventHandler AfterSelectChange;
        public event DoubleClickRowEventHandler DoubleClickRow;
        public event DoubleClickCellEventHandler DoubleClickCell;
        public event DoubleClickHeaderEventHandler DoubleClickHeader;
        public event ClickCellEventHandler ClickCell;
        public event CellEventHandler ClickCellButton;
        public event CellEventHandler CellChange;
        public event CellEventHandler AfterCellUpdate;
        public event RowEventHandler AfterRowUpdate;
        public event CancelableRowEventHandler BeforeRowExpanded;
        public event BeforeRowRegionScrollEventHandler BeforeRowRegionScroll;
        int _editScroll;
        public event ColScrollRegionEventHandler AfterColRegionSize;
        public event AfterColPosChangedEventHandler AfterColPosChanged;
        public event BandEventHandler AfterSortChange;
        public event ErrorEventHandler Error;
        public event BeforeRowsDeletedEventHandler BeforeRowsDeleted;
        public event EventHandler AfterRowsDeleted;

        public override void BeginInit() => _init++;
        public override void EndInit() { if (--_init <= 0) { _init = 0; ApplyLayout(); Rebind(); } }

        /// <summary>Reads the list behind the data source, makes the bands' columns from its properties and shows it.</summary>
        internal void Rebind()
        {
            if (_init > 0) return;
            if (_list is IBindingList old) old.ListChanged -= OnListChanged;
            _rows.Clear();
            _lastActiveRow = null; _lastActiveCell = null; _expandedRow = null;
            if (_childGrid != null) _childGrid.DataSource = null;
            // A data set without a member shows its first table.
            var member = _dataMember == "" && _dataSource is System.Data.DataSet set && set.Tables.Count > 0 ? set.Tables[0].TableName : _dataMember;
            var source = _dataSource == null ? null : ListBindingHelper.GetList(_dataSource, member);
            _list = source as IBindingList;
            _source = null;
            if (_list == null && source is IEnumerable e && !(source is string))
            {
                // A list that cannot sort or tell of changes is shown through a typed copy, which the grid sorts.
                var itemType = source.GetType().GetInterfaces().Concat(new[] { source.GetType() })
                    .FirstOrDefault(i => i.IsGenericType && i.GetGenericTypeDefinition() == typeof(IEnumerable<>))?.GetGenericArguments()[0];
                var items = e.Cast<object>().ToList();
                if (itemType == null || itemType == typeof(object)) itemType = items.FirstOrDefault()?.GetType() ?? typeof(object);
                _list = (IList)Activator.CreateInstance(typeof(List<>).MakeGenericType(itemType));
                foreach (var i in items) _list.Add(i);
                _source = items;
                _sourceList = source as IList;
            }
            var band = DisplayLayout.Bands[0];
            foreach (var c in band.Columns) c.Property = null;
            if (_list != null)
            {
                foreach (PropertyDescriptor pd in ListBindingHelper.GetListItemProperties(_list))
                {
                    if (typeof(IList).IsAssignableFrom(pd.PropertyType) && !pd.PropertyType.IsArray)
                    {
                        if (!DisplayLayout.Bands.Exists(pd.Name)) DisplayLayout.Bands.Add(new UltraGridBand(pd.Name, 0) { ParentBand = band });
                        continue;
                    }
                    var col = band.Columns.Find(pd.Name) ?? band.Columns.Attach(new UltraGridColumn(pd.Name) { Header = { Caption = pd.DisplayName }, Hidden = DisplayLayout.NewColumnLoadStyle == NewColumnLoadStyle.Hide });
                    col.Property = pd;
                }
                if (_list is IBindingList bl) bl.ListChanged += OnListChanged;
                if (_dataSource is System.Data.DataSet ds && ds.Tables[member]?.ChildRelations.Count > 0) { if (band.Auto) band.Key = member; AddRelationBands(ds.Tables[member], band); }
            }
            InitializeLayout?.Invoke(this, new InitializeLayoutEventArgs(DisplayLayout));
            BuildView();
            FireInitializeRows();
        }

        // A data set's relations are bands keyed by the relation's name, whose columns are its child table's.
        void AddRelationBands(System.Data.DataTable table, UltraGridBand parent)
        {
            foreach (System.Data.DataRelation r in table.ChildRelations)
            {
                var b = DisplayLayout.Bands[r.RelationName];
                if (b == null) DisplayLayout.Bands.Add(b = new UltraGridBand(r.RelationName, parent.Index) { ParentBand = parent });
                b.Table = r.ChildTable;
                AddRelationBands(r.ChildTable, b);
            }
        }

        // The rows of an expanded row (the active row of hierarchical data) show in a grid below, in the band of their relation.
        UltraGridBase _childGrid, _parentGrid;
        UltraGridRow _expandedRow;
        UltraGridBase TopGrid => _parentGrid?.TopGrid ?? this;

        void ShowChildRows(UltraGridRow row)
        {
            var view = row?.ListObject as System.Data.DataRowView;
            if (row == _expandedRow || view == null || view.Row.Table.ChildRelations.Count == 0) return;
            _expandedRow = row;
            var e = new CancelableRowEventArgs(row);
            BeforeRowExpanded?.Invoke(this, e);
            var rel = view.Row.Table.ChildRelations.Cast<System.Data.DataRelation>().FirstOrDefault(r => view.Row.GetChildRows(r).Length > 0);
            if (_childGrid == null)
            {
                _childGrid = new UltraGrid { Dock = DockStyle.Bottom, Height = Height / 2, _parentGrid = this };
                _childGrid.DisplayLayout.Override.AllowUpdate = TopGrid.DisplayLayout.Override.AllowUpdate;
                _childGrid.BeforeRowExpanded += (s, a) => BeforeRowExpanded?.Invoke(this, a);
                _childGrid.DoubleClickRow += (s, a) => DoubleClickRow?.Invoke(this, a);
                Controls.Add(_childGrid);
            }
            _childGrid.DataSource = null;
            if (e.Cancel || rel == null) return;
            _childGrid.DisplayLayout.Bands.Clear();
            _childGrid.DisplayLayout.Bands.Add(TopGrid.DisplayLayout.Bands[rel.RelationName]);
            _childGrid.DataSource = view.CreateChildView(rel);
        }

        void FireInitializeRows()
        {
            if (InitializeRow == null || _list == null) return;
            foreach (var r in Rows.ToList()) FireInitializeRow(r, false);
        }

        readonly HashSet<UltraGridRow> _inInitialize = new HashSet<UltraGridRow>();

        // A handler that sets the row's own cells does not raise the event for that row again.
        void FireInitializeRow(UltraGridRow r, bool reInitialize)
        {
            if (InitializeRow == null || !_inInitialize.Add(r)) return;
            try { InitializeRow(this, new InitializeRowEventArgs(r, reInitialize)); }
            finally { _inInitialize.Remove(r); }
        }

        void OnListChanged(object sender, ListChangedEventArgs e)
        {
            if (_building) return;
            switch (e.ListChangedType)
            {
                case ListChangedType.Reset:
                    foreach (var k in _rows.Keys.Where(k => _list.IndexOf(k) < 0).ToList()) _rows.Remove(k);
                    FireInitializeRows();
                    break;
                case ListChangedType.ItemAdded:
                case ListChangedType.ItemChanged:
                    if (e.NewIndex >= 0 && e.NewIndex < _list.Count) FireInitializeRow(RowFor(_list[e.NewIndex]), e.ListChangedType == ListChangedType.ItemChanged);
                    break;
                case ListChangedType.PropertyDescriptorAdded:
                case ListChangedType.PropertyDescriptorDeleted:
                    BeginInvokeSafe(Rebind);
                    break;
            }
        }

        void BeginInvokeSafe(Action a) { if (IsHandleCreated) BeginInvoke(a); else a(); }

        internal UltraGridRow RowFor(object item)
        {
            if (item == null) return null;
            if (!_rows.TryGetValue(item, out var r)) _rows[item] = r = new UltraGridRow(this, DisplayLayout.Bands[0], item);
            return r;
        }

        UltraGridRow ViewRow(int index) => index >= 0 && _list != null && index < _list.Count && index < View.RowCount ? RowFor(_list[index]) : null;
        UltraGridColumn ColumnOf(int viewIndex) => viewIndex >= 0 && viewIndex < View.Columns.Count ? View.Columns[viewIndex].Tag as UltraGridColumn : null;
        internal ValueList ListAt(int row, int col) => CellAt(row, col)?.ValueList ?? ColumnOf(col)?.ValueList;
        UltraGridCell CellAt(int row, int col) { var r = ViewRow(row); var c = ColumnOf(col); return r != null && c != null ? r.Cells[c] : null; }
        DataGridViewColumn ViewColumn(UltraGridColumn c) => View.Columns.Cast<DataGridViewColumn>().FirstOrDefault(v => v.Tag == c);

        /// <summary>Makes the view's columns from band 0 and binds the view to the list.</summary>
        internal void BuildView()
        {
            if (_init > 0) return;
            _building = true;
            try
            {
                var band = DisplayLayout.Bands[0];
                View.DataSource = null;
                // Mono's view reads a binding source's position before its currency manager moves it into
                // a shorter new list (and throws): the position is moved first, by a handler ahead of the view's.
                if (_list is BindingSource && View.BindingContext?[_list] is CurrencyManager manager)
                {
                    manager.ListChanged -= KeepPositionInList;
                    manager.ListChanged += KeepPositionInList;
                }
                View.Columns.Clear();
                foreach (var c in band.Columns.OrderBy(c => c.Header.VisiblePosition))
                {
                    DataGridViewColumn v;
                    if (c.Style == ColumnStyle.Button) v = new DataGridViewButtonColumn();
                    else if (c.Style == ColumnStyle.CheckBox || (c.DataType == typeof(bool) && c.ValueList == null)) v = new DataGridViewCheckBoxColumn();
                    else v = new DataGridViewTextBoxColumn { CellTemplate = new ValueListCell() };
                    v.Tag = c;
                    v.Name = c.Key;
                    if (c.Property != null) v.DataPropertyName = c.Property.Name;
                    View.Columns.Add(v);
                    ApplyColumn(c, v);
                }
                if (_list != null) View.DataSource = _list;
                ApplyLayout();
                foreach (var r in _rows.Values.Where(r => r.Hidden).ToList()) SyncRow(r);
                ApplyFilters();
            }
            finally { _building = false; }
            AutoFit();
        }

        // Position's setter would first end the edit of a row no longer there: the manager's protected field is set.
        static readonly System.Reflection.FieldInfo ListPosition = typeof(CurrencyManager).GetField("listposition", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);

        static void KeepPositionInList(object sender, ListChangedEventArgs e)
        {
            var manager = (CurrencyManager)sender;
            if (manager.Count > 0 && manager.Position >= manager.Count) ListPosition.SetValue(manager, manager.Count - 1);
        }

        void ApplyColumn(UltraGridColumn c, DataGridViewColumn v)
        {
            v.HeaderText = c.Header.Caption ?? c.Key;
            v.Visible = !c.Hidden && !DisplayLayout.Bands[0].Hidden;
            if (c.Width > 0) v.Width = c.Width;
            v.DefaultCellStyle.Format = c.Format;
            if (c.FormatInfo != null) v.DefaultCellStyle.FormatProvider = c.FormatInfo;
            if (c.NullText != null) v.DefaultCellStyle.NullValue = c.NullText;
            v.ReadOnly = c.CellActivation != Activation.AllowEdit || ResolveUpdate() == DefaultableBoolean.False;
            v.ToolTipText = c.Header.ToolTipText;
            SetGlyph(c, v);
            var pos = c.Header.VisiblePosition;
            if (pos >= 0 && pos < View.Columns.Count && v.DisplayIndex != pos) try { v.DisplayIndex = pos; } catch (InvalidOperationException) { }
        }

        // Band 0 when there is one, else the layout's own settings stand.
        UltraGridOverride Band0Override => DisplayLayout.Bands.Count > 0 ? DisplayLayout.Bands[0].Override : new UltraGridOverride();
        DefaultableBoolean ResolveUpdate() { var b = Band0Override.AllowUpdate; return b != DefaultableBoolean.Default ? b : DisplayLayout.Override.AllowUpdate; }

        internal void SyncColumn(UltraGridColumn c)
        {
            if (_building || c.Band == null || c.Band.Index != 0) return;
            var v = ViewColumn(c);
            if (v == null) { if (c.Band.Columns.IndexOf(c) >= 0) BuildView(); return; }
            _building = true;
            try { ApplyColumn(c, v); } finally { _building = false; }
        }

        /// <summary>Puts the layout's colours, selection and editing rules on the view.</summary>
        internal void ApplyLayout()
        {
            var o = DisplayLayout.Override;
            if (_init > 0) return;
            var bo = Band0Override;
            DisplayLayout.Appearance.ApplyTo(View.DefaultCellStyle, Font);
            if (!DisplayLayout.Appearance.BackColor.IsEmpty && DisplayLayout.Appearance.BackColor.A == 255) View.BackgroundColor = DisplayLayout.Appearance.BackColor;
            o.CellAppearance.ApplyTo(View.DefaultCellStyle, Font);
            View.EnableHeadersVisualStyles = o.HeaderAppearance.BackColor.IsEmpty;
            o.HeaderAppearance.ApplyTo(View.ColumnHeadersDefaultCellStyle, Font);
            o.RowAlternateAppearance.ApplyTo(View.AlternatingRowsDefaultCellStyle, Font);
            if (!o.SelectedRowAppearance.BackColor.IsEmpty) View.DefaultCellStyle.SelectionBackColor = o.SelectedRowAppearance.BackColor;
            if (!o.SelectedRowAppearance.ForeColor.IsEmpty) View.DefaultCellStyle.SelectionForeColor = o.SelectedRowAppearance.ForeColor;
            var rowSel = bo.SelectTypeRow != SelectType.Default ? bo.SelectTypeRow : o.SelectTypeRow;
            var click = bo.CellClickAction != CellClickAction.Default ? bo.CellClickAction : o.CellClickAction;
            View.MultiSelect = rowSel != SelectType.Single && rowSel != SelectType.None;
            View.SelectionMode = click == CellClickAction.CellSelect || click == CellClickAction.Edit || click == CellClickAction.EditAndSelectText
                ? DataGridViewSelectionMode.CellSelect : DataGridViewSelectionMode.FullRowSelect;
            View.ReadOnly = ResolveUpdate() == DefaultableBoolean.False;
            View.EditMode = click == CellClickAction.Edit || click == CellClickAction.EditAndSelectText ? DataGridViewEditMode.EditOnEnter : DataGridViewEditMode.EditOnKeystrokeOrF2;
            View.RowHeadersVisible = o.RowSelectors != DefaultableBoolean.False;
            View.ColumnHeadersVisible = DisplayLayout.Bands.Count == 0 || DisplayLayout.Bands[0].ColHeadersVisible;
            View.AllowUserToResizeColumns = o.AllowColSizing != AllowColSizing.None;
            View.AllowUserToOrderColumns = o.AllowColMoving != AllowColMoving.NotAllowed;
            View.DefaultCellStyle.WrapMode = o.CellMultiLine == DefaultableBoolean.True ? DataGridViewTriState.True : DataGridViewTriState.False;
            View.BorderStyle = DisplayLayout.BorderStyle == UIElementBorderStyle.None ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle;
            AutoFit();
        }

        // ResizeAllColumns fills the width with all columns; ExtendLastColumn widens the last one to the edge.
        void AutoFit()
        {
            var fit = DisplayLayout.AutoFitStyle;
            View.AutoSizeColumnsMode = fit == AutoFitStyle.ResizeAllColumns ? DataGridViewAutoSizeColumnsMode.Fill : DataGridViewAutoSizeColumnsMode.None;
            if (fit != AutoFitStyle.ExtendLastColumn || _building) return;
            var last = View.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).LastOrDefault();
            if (last == null) return;
            var others = View.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible && c != last).Sum(c => c.Width);
            var room = View.ClientSize.Width - others - (View.RowHeadersVisible ? View.RowHeadersWidth : 0) - SystemInformation.VerticalScrollBarWidth - 2;
            var want = Math.Max(last.Tag is UltraGridColumn uc && uc.Width > 0 ? uc.Width : 60, room);
            if (want != last.Width) { _building = true; last.Width = want; _building = false; }
        }

        // A sort glyph shows only on a sorted column; the others take no sort mode, so none is drawn.
        static void SetGlyph(UltraGridColumn c, DataGridViewColumn v)
        {
            var order = c.SortIndicator == SortIndicator.Ascending ? SortOrder.Ascending : c.SortIndicator == SortIndicator.Descending ? SortOrder.Descending : SortOrder.None;
            if (order != SortOrder.None) v.SortMode = DataGridViewColumnSortMode.Programmatic;
            v.HeaderCell.SortGlyphDirection = order;
            if (order == SortOrder.None) v.SortMode = DataGridViewColumnSortMode.NotSortable;
        }

        void OnCellFormatting(object sender, DataGridViewCellFormattingEventArgs e)
        {
            var r = ViewRow(e.RowIndex); var c = ColumnOf(e.ColumnIndex);
            if (r == null || c == null) return;
            var o = DisplayLayout.Override;
            if (!o.RowAppearance.BackColor.IsEmpty || !o.RowAppearance.ForeColor.IsEmpty) o.RowAppearance.ApplyTo(e.CellStyle, Font);
            c.CellAppearance.ApplyTo(e.CellStyle, Font);
            r.Appearance.ApplyTo(e.CellStyle, Font);
            r.CellAppearance.ApplyTo(e.CellStyle, Font);
            if (r.Cells.HasCell(c, out var cell))
            {
                cell.Appearance.ApplyTo(e.CellStyle, Font);
                if (cell.ToolTipText != null) View.Rows[e.RowIndex].Cells[e.ColumnIndex].ToolTipText = cell.ToolTipText;
            }
            var vl = (cell != null ? cell.ValueList : null) ?? c.ValueList;
            if (vl != null && e.Value != null && e.Value != DBNull.Value) { var t = vl.GetText(e.Value); if (t != null) { e.Value = t; e.FormattingApplied = true; } }
            var shown = e.Value;
            if (Filtered(c, ref shown)) { e.Value = shown; e.FormattingApplied = true; }
        }

        // The column editor's data filter, when it handles the value, gives the text shown (the owner's value to the editor).
        static bool Filtered(UltraGridColumn c, ref object value)
        {
            var filter = (c.Editor as EmbeddableEditorBase)?.DataFilter;
            if (filter == null) return false;
            var args = new EditorDataFilterConvertArgs(ConversionDirection.OwnerToEditor, value);
            var converted = filter.Convert(args);
            if (args.Handled) value = converted;
            return args.Handled;
        }

        internal string FormatValue(UltraGridColumn c, object value, ValueList cellList)
        {
            if (Filtered(c, ref value)) return value?.ToString() ?? "";
            if (value == null || value == DBNull.Value) return c.NullText ?? "";
            var vl = cellList ?? c.ValueList;
            var t = vl?.GetText(value);
            if (t != null) return t;
            if (!string.IsNullOrEmpty(c.Format) && value is IFormattable f) return f.ToString(c.Format, c.FormatInfo);
            return value.ToString();
        }

        void OnCurrentCellChanged()
        {
            if (_building) return;
            var row = ActiveRow;
            var cell = ActiveCell;
            if (row != _lastActiveRow)
            {
                _lastActiveRow = row;
                if (row != null) { BeforeRowActivate?.Invoke(this, new RowEventArgs(row)); AfterRowActivate?.Invoke(this, EventArgs.Empty); }
                ShowChildRows(row);
            }
            if (cell != _lastActiveCell)
            {
                _lastActiveCell = cell;
                // A BeforeCellActivate handler that sets Cancel does not stop anything here,
                // because the view's current cell has already moved; in Infragistics a cancel
                // keeps the cell from becoming active.
                if (cell != null) { BeforeCellActivate?.Invoke(this, new CancelableCellEventArgs(cell)); AfterCellActivate?.Invoke(this, EventArgs.Empty); }
            }
        }

        void OnHeaderClick(int viewIndex)
        {
            var c = ColumnOf(viewIndex);
            var action = DisplayLayout.Override.HeaderClickAction;
            if (c == null || c.Property == null || action == HeaderClickAction.Select) return;
            if (_list is IBindingList b && !b.SupportsSorting) return;
            var desc = c.SortIndicator == SortIndicator.Ascending;
            c.Band.SortedColumns.SetOnly(c);
            foreach (var other in c.Band.Columns) other.SetSort(SortIndicator.None);
            c.SetSort(desc ? SortIndicator.Descending : SortIndicator.Ascending);
            ApplySort(c.Band);
            AfterSortChange?.Invoke(this, new BandEventArgs(c.Band));
        }

        /// <summary>Sorts the bound list by the band's sorted columns, where the list can sort.</summary>
        internal void ApplySort(UltraGridBand band)
        {
            if (band.Index != 0 || _init > 0) return;
            var active = ActiveRow;
            _building = true;
            try
            {
            if (_list is System.Data.DataView dv)
                dv.Sort = string.Join(", ", band.SortedColumns.Where(c => c.Property != null).Select(c => "[" + c.Key + "]" + (c.SortIndicator == SortIndicator.Descending ? " DESC" : "")));
            else if (_list is IBindingList b && b.SupportsSorting)
            {
                var c = band.SortedColumns.LastOrDefault(x => x.Property != null);
                if (c != null) b.ApplySort(c.Property, c.SortIndicator == SortIndicator.Descending ? ListSortDirection.Descending : ListSortDirection.Ascending);
                else b.RemoveSort();
            }
            else if (_source != null)
            {
                // The grid's own copy: ordered by the sorted columns, then shown again.
                IEnumerable<object> ordered = _source;
                var cols = band.SortedColumns.Where(c => c.Property != null).ToList();
                if (cols.Count > 0)
                {
                    var cmp = Comparer<object>.Create((x, y) => x == null ? (y == null ? 0 : -1) : y == null ? 1 : x is IComparable cx && x.GetType() == y.GetType() ? cx.CompareTo(y) : string.Compare(x.ToString(), y.ToString(), StringComparison.CurrentCulture));
                    IOrderedEnumerable<object> o = null;
                    foreach (var c in cols)
                    {
                        Func<object, object> key = x => { var v = c.Property.GetValue(x); return v == DBNull.Value ? null : v; };
                        var d = c.SortIndicator == SortIndicator.Descending;
                        o = o == null ? (d ? ordered.OrderByDescending(key, cmp) : ordered.OrderBy(key, cmp)) : (d ? o.ThenByDescending(key, cmp) : o.ThenBy(key, cmp));
                    }
                    ordered = o.ToList();
                }
                _list.Clear();
                foreach (var i in ordered) _list.Add(i);
                View.DataSource = null;
                View.DataSource = _list;
            }
            foreach (DataGridViewColumn v in View.Columns) if (v.Tag is UltraGridColumn c) SetGlyph(c, v);
            }
            finally { _building = false; }
            // The active row stays active where the sort moved it.
            if (active != null) ActiveRow = active;
        }

        internal void SyncRow(UltraGridRow r)
        {
            var i = r.Index;
            if (i < 0 || i >= View.RowCount) return;
            var vr = View.Rows[i];
            if (vr.Visible == r.Visible) return;
            if (!r.Visible && View.CurrentCell != null && View.CurrentCell.RowIndex == i) View.CurrentCell = null;
            // The current row cannot be hidden while bound; binding is held while it changes.
            var cm = BindingContext?[_list] as CurrencyManager;
            try { cm?.SuspendBinding(); vr.Visible = r.Visible; }
            catch (InvalidOperationException) { }
            finally { cm?.ResumeBinding(); }
        }

        /// <summary>Marks each row that fails band 0's column filters as filtered out and hides it.</summary>
        internal void ApplyFilters()
        {
            if (_list == null || _init > 0 || DisplayLayout.Bands.Count == 0) return;
            var filters = DisplayLayout.Bands[0].ColumnFilters;
            var wasBuilding = _building;
            _building = true;
            try
            {
                var rows = Rows.ToList();
                foreach (var r in rows) r.IsFilteredOut = !filters.Passes(r);
                var first = rows.FirstOrDefault(r => r.Visible);
                // A bound view keeps its current row shown, so with every row out the view lets go of the list;
                // an empty list stays bound, so that rows added to it show.
                if (first == null && rows.Count > 0) { if (View.DataSource != null) View.DataSource = null; return; }
                if (View.DataSource == null) View.DataSource = _list;
                var cm = BindingContext?[_list] as CurrencyManager;
                if (cm != null && cm.Position >= 0 && cm.Position < rows.Count && !rows[cm.Position].Visible) { View.CurrentCell = null; cm.Position = first.Index; }
                foreach (var r in rows) SyncRow(r);
            }
            finally { _building = wasBuilding; }
        }

        internal void RefreshRow(UltraGridRow r, bool fireInitialize)
        {
            if (fireInitialize) FireInitializeRow(r, true);
            var i = r.Index;
            if (i >= 0 && i < View.RowCount) View.InvalidateRow(i);
        }

        internal void DeleteRow(UltraGridRow r)
        {
            var i = r.ListIndex;
            if (i < 0) return;
            var e = new BeforeRowsDeletedEventArgs(new[] { r }, false);
            BeforeRowsDeleted?.Invoke(this, e);
            if (e.Cancel) return;
            _list.Remove(r.ListObject);
            if (_source != null) { _source.Remove(r.ListObject); if (_sourceList != null && !_sourceList.IsFixedSize && !_sourceList.IsReadOnly) _sourceList.Remove(r.ListObject); View.DataSource = null; View.DataSource = _list; }
            _rows.Remove(r.ListObject);
            AfterRowsDeleted?.Invoke(this, EventArgs.Empty);
        }

        public bool DeleteSelectedRows() => DeleteSelectedRows(true);
        /// <summary>
        /// displayPrompt is not read and no confirmation is shown, so the overload without it
        /// deletes at once; Infragistics asks the user before deleting when displayPrompt is true,
        /// which that overload passes.
        /// </summary>
        public bool DeleteSelectedRows(bool displayPrompt) { foreach (var r in Selected.Rows.ToList()) DeleteRow(r); return true; }

        public UltraGridRow ActiveRow
        {
            get { var c = View.CurrentCell; return c == null ? null : ViewRow(c.RowIndex); }
            set
            {
                if (value == null) { View.CurrentCell = null; return; }
                var i = value.Index;
                if (i < 0 || i >= View.RowCount) return;
                var col = View.CurrentCell?.ColumnIndex ?? -1;
                if (col < 0 || !View.Columns[col].Visible) col = View.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).FirstOrDefault()?.Index ?? -1; // Mono's GetFirstColumn finds no visible column
                if (col >= 0 && View.Rows[i].Visible) View.CurrentCell = View.Rows[i].Cells[col];
            }
        }

        public UltraGridCell ActiveCell
        {
            get { var c = View.CurrentCell; return c == null ? null : CellAt(c.RowIndex, c.ColumnIndex); }
            set
            {
                if (value == null) { View.CurrentCell = null; return; }
                var v = ViewColumn(value.Column); var i = value.Row.Index;
                if (v != null && v.Visible && i >= 0 && i < View.RowCount) View.CurrentCell = View.Rows[i].Cells[v.Index];
            }
        }

        internal bool IsEditing(UltraGridCell c) => View.IsCurrentCellInEditMode && ActiveCell == c;
        internal bool IsSelected(UltraGridRow r) { var i = r.Index; return i >= 0 && i < View.RowCount && View.Rows[i].Selected; }
        internal void Select(UltraGridRow r, bool on) { var i = r?.Index ?? -1; if (i >= 0 && i < View.RowCount) View.Rows[i].Selected = on; }
        internal bool IsSelected(UltraGridCell c) { var v = ViewColumn(c.Column); var i = c.Row.Index; return v != null && i >= 0 && i < View.RowCount && View.Rows[i].Cells[v.Index].Selected; }
        internal void Select(UltraGridCell c, bool on) { var v = ViewColumn(c.Column); var i = c.Row.Index; if (v != null && i >= 0 && i < View.RowCount) View.Rows[i].Cells[v.Index].Selected = on; }
        internal void ClearSelection() => View.ClearSelection();
        internal List<UltraGridRow> SelectedRowList()
        {
            if (View.SelectionMode == DataGridViewSelectionMode.FullRowSelect)
                return View.SelectedRows.Cast<DataGridViewRow>().Select(r => ViewRow(r.Index)).Where(r => r != null).OrderBy(r => r.Index).ToList();
            return new List<UltraGridRow>();
        }
        internal List<UltraGridCell> SelectedCellList() => View.SelectedCells.Cast<DataGridViewCell>().Select(c => CellAt(c.RowIndex, c.ColumnIndex)).Where(c => c != null).ToList();

        readonly List<UltraGridColumn> _pendingResize = new List<UltraGridColumn>();

        /// <summary>Sizes a column to its header and cells; before the view is shown, once it is.</summary>
        internal void AutoResize(UltraGridColumn c)
        {
            var v = ViewColumn(c);
            if (v == null) return;
            if (!View.IsHandleCreated || !View.Visible) { if (!_pendingResize.Contains(c)) _pendingResize.Add(c); return; }
            var w = PreferredWidth(c);
            if (w > 0) { _building = true; v.Width = w; c.Width = w; _building = false; AutoFit(); }
        }

        void ResizePending()
        {
            var cols = _pendingResize.ToList();
            _pendingResize.Clear();
            foreach (var c in cols) AutoResize(c);
        }
        // The widest of the header and the shown texts of the first rows.
        internal int PreferredWidth(UltraGridColumn c)
        {
            var font = View.DefaultCellStyle.Font ?? Font;
            var w = TextRenderer.MeasureText(c.Header.Caption ?? c.Key, View.ColumnHeadersDefaultCellStyle.Font ?? font).Width + 24;
            foreach (var r in Rows.Take(500)) w = Math.Max(w, TextRenderer.MeasureText(r.Cells[c].Text, font).Width + 12);
            return w;
        }

        internal object ContextFromPoint(Point p, Type type)
        {
            var h = View.HitTest(p.X, p.Y);
            var row = ViewRow(h.RowIndex);
            var col = ColumnOf(h.ColumnIndex);
            if (type == typeof(ColumnHeader) || type == typeof(HeaderBase)) return h.Type == DataGridViewHitTestType.ColumnHeader ? col?.Header : null;
            if (type == typeof(UltraGridColumn)) return col;
            if (type == typeof(UltraGridRow)) return row;
            if (type == typeof(UltraGridCell) || type == null) return row != null && col != null ? row.Cells[col] : (object)row;
            return null;
        }

        public void DataBind() => Rebind();
        public void UpdateData() { View.EndEdit(); if (_list != null) foreach (var o in _list) (o as IEditableObject)?.EndEdit(); }
        public bool PerformAction(UltraGridAction action) => PerformAction(action, false, false);
        public bool PerformAction(UltraGridAction action, bool shift, bool control)
        {
            var r = ActiveRow;
            switch (action)
            {
                case UltraGridAction.ExitEditMode: return View.EndEdit();
                case UltraGridAction.EnterEditMode: return View.BeginEdit(true);
                case UltraGridAction.NextRow: case UltraGridAction.BelowRow: if (r != null && r.Index + 1 < Rows.Count) ActiveRow = Rows[r.Index + 1]; return true;
                case UltraGridAction.PrevRow: case UltraGridAction.AboveRow: if (r != null && r.Index > 0) ActiveRow = Rows[r.Index - 1]; return true;
                case UltraGridAction.FirstRowInGrid: if (Rows.Count > 0) ActiveRow = Rows[0]; return true;
                case UltraGridAction.LastRowInGrid: if (Rows.Count > 0) ActiveRow = Rows[Rows.Count - 1]; return true;
                case UltraGridAction.ToggleRowSel: if (r != null) r.Selected = !r.Selected; return true;
                case UltraGridAction.CommitRow: r?.Update(); return true;
                // Both undo actions cancel only the view's pending edit of the current cell. A
                // row's values that were already pushed to the list stay as they are.
                case UltraGridAction.UndoCell: case UltraGridAction.UndoRow: View.CancelEdit(); return true;
                // Any action not listed above does nothing here and gives false, where
                // Infragistics carries it out.
                default: return false;
            }
        }
        /// <summary>
        /// Prints straight away through UltraGridPrintDocument, which gives a single page with a
        /// picture of the view as it is on screen.
        /// </summary>
        public void Print() { using (var d = new UltraGridPrintDocument { Grid = this }) d.Print(); }
        public void PrintPreview() { using (var d = new UltraGridPrintDocument { Grid = this }) using (var f = new PrintPreviewDialog { Document = d }) f.ShowDialog(FindForm()); }
        public override void Refresh() { View.Invalidate(); base.Refresh(); }
        public new void Update() { View.Update(); base.Update(); }
        public new bool Focus() => View.Focus();
        public override bool Focused => View.Focused || base.Focused;
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); if (!View.Focused) View.Focus(); }
        protected override void OnFontChanged(EventArgs e) { base.OnFontChanged(e); View.Font = Font; }
        internal Bitmap Snapshot() { var b = new Bitmap(Math.Max(1, View.Width), Math.Max(1, View.Height)); View.DrawToBitmap(b, new Rectangle(Point.Empty, b.Size)); return b; }
    }

    /// <summary>The vendor's grid: a data grid bound to a list, with bands, rows, cells and events.</summary>
    public class UltraGrid : UltraGridBase
    {
        public UltraGrid() { }
    }

    /// <summary>Prints the grid as it is shown.</summary>
    public class UltraGridPrintDocument : PrintDocument
    {
        public UltraGridPrintDocument() { }
        public UltraGridPrintDocument(IContainer container) { container?.Add(this); }
        public UltraGridBase Grid { get; set; }
        /// <summary>
        /// FitWidthToPages, SettingsKey and FitWidthToPagesCount are only stored, and OnPrintPage
        /// reads none of them.
        /// </summary>
        public bool FitWidthToPages { get; set; }
        public string SettingsKey { get; set; }
        public int FitWidthToPagesCount { get; set; }
        /// <summary>
        /// Prints one page only: a snapshot of the visible view, shrunk to fit the margins but
        /// never enlarged. Rows scrolled out of sight are not printed, whereas Infragistics prints
        /// all the grid's rows over as many pages as they need.
        /// </summary>
        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            if (Grid == null) return;
            using (var b = Grid.Snapshot())
            {
                var scale = Math.Min(1f, Math.Min((float)e.MarginBounds.Width / b.Width, (float)e.MarginBounds.Height / b.Height));
                e.Graphics.DrawImage(b, e.MarginBounds.Left, e.MarginBounds.Top, b.Width * scale, b.Height * scale);
            }
            e.HasMorePages = false;
        }
    }

    /// <summary>A list of the grid's columns whose checks show or hide them.</summary>
    public class UltraGridColumnChooser : UltraControlBase
    {
        readonly CheckedListBox _list = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
        UltraGridBase _grid;
        bool _filling;
        public UltraGridColumnChooser()
        {
            Controls.Add(_list);
            _list.ItemCheck += (s, e) => { if (!_filling && _list.Items[e.Index] is ColumnItem c) c.Column.Hidden = e.NewValue != CheckState.Checked; };
            _list.MouseClick += (s, e) => OnMouseClick(e);
            _list.MouseDown += (s, e) => OnMouseDown(e);
        }
        sealed class ColumnItem { public UltraGridColumn Column; public override string ToString() => Column.Header.Caption ?? Column.Key; }
        public UltraGridBase SourceGrid { get => _grid; set { _grid = value; Fill(); } }
        public UltraGridBand CurrentBand { get; set; }
        public UltraGridLayout DisplayLayout { get; } = new UltraGridLayout();
        /// <summary>
        /// ColumnDisplayOrder, Style, MultipleBandSupport and SyncLookWithSourceGrid are only
        /// stored. Fill always lists one band's columns, in that band's own column order.
        /// </summary>
        public ColumnDisplayOrder ColumnDisplayOrder { get; set; }
        public ColumnChooserStyle Style { get; set; }
        public bool MultipleBandSupport { get; set; }
        public DefaultableBoolean SyncLookWithSourceGrid { get; set; }
        protected override void OnVisibleChanged(EventArgs e) { base.OnVisibleChanged(e); if (Visible) Fill(); }
        void Fill()
        {
            _filling = true;
            _list.Items.Clear();
            if (_grid != null) foreach (var c in (CurrentBand ?? _grid.DisplayLayout.Bands[0]).Columns) _list.Items.Add(new ColumnItem { Column = c }, !c.Hidden);
            _filling = false;
        }
    }
    public enum ColumnDisplayOrder { Alphabetical, SameAsGrid }

    // A cell with a value list (its own or its column's) edits in a drop-down of the list's display texts and stores the item's DataValue.
    class ValueListCell : DataGridViewTextBoxCell
    {
        ValueList List => DataGridView?.Parent is UltraGridBase g && RowIndex >= 0 ? g.ListAt(RowIndex, ColumnIndex) : null;
        public override Type EditType => List != null ? typeof(DataGridViewComboBoxEditingControl) : base.EditType;

        public override void InitializeEditingControl(int rowIndex, object initialFormattedValue, DataGridViewCellStyle style)
        {
            if (!(DataGridView.EditingControl is ComboBox box) || List == null) { base.InitializeEditingControl(rowIndex, initialFormattedValue, style); return; }
            box.Items.Clear();
            box.Items.AddRange(List.ValueListItems.Select(i => (object)i.DisplayText).ToArray());
            box.Text = initialFormattedValue as string;
        }

        public override object ParseFormattedValue(object formattedValue, DataGridViewCellStyle style, TypeConverter formattedConverter, TypeConverter valueConverter)
            => List?.GetValue(formattedValue as string) ?? base.ParseFormattedValue(formattedValue, style, formattedConverter, valueConverter);
    }
}
