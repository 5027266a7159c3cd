// Stand-in for the vendor's C1.Win.C1FlexGrid assembly: the grid control's data, binding, selection and sorting.
// The drawing, mouse, keyboard and in-place editing are in C1FlexGrid.View.cs.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Text;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    [DefaultEvent("AfterEdit"), DefaultProperty("Rows")]
    public partial class C1FlexGrid : Control, ISupportInitialize
    {
        readonly RowCollection _rows;
        readonly ColumnCollection _cols;
        CellStyleCollection _styles;
        readonly GridTree _tree;
        readonly GridGlyphs _glyphs = new GridGlyphs();
        readonly HashSet<Row> _listSel = new HashSet<Row>();
        int _row = -1, _col = -1, _rowSel = -1, _colSel = -1;
        Column _sortCol;
        SortFlags _sortOrder;
        object _dataSource;
        IList _list;
        bool _initializing, _redraw = true, _inSetData;

        public C1FlexGrid()
        {
            _styles = new CellStyleCollection(this);
            _tree = new GridTree(this);
            _rows = new RowCollection(this);
            _cols = new ColumnCollection(this);
            _rows.Count = 50;
            _cols.Count = 10;
            Rows.DefaultSize = 17;
            Cols.DefaultSize = 75;
            InitView();
        }

        #region Properties that only hold a setting
        public AllowDraggingEnum AllowDragging { get; set; } = AllowDraggingEnum.Columns;
        public AllowSortingEnum AllowSorting { get; set; } = AllowSortingEnum.SingleColumn;
        public AllowMergingEnum AllowMerging { get; set; }
        public AllowResizingEnum AllowResizing { get; set; } = AllowResizingEnum.Columns;
        public AllowFreezingEnum AllowFreezing { get; set; }
        public bool AllowEditing { get; set; } = true;
        /// <summary>Shows the new row template: a blank last row, counted in Rows, that becomes a new row once the user edits it.</summary>
        public bool AllowAddNew { get { return _allowAddNew; } set { _allowAddNew = value; StructureChanged(); } }
        bool _allowAddNew;
        Row _newRow;
        internal bool IsNewRow(int row) { return _newRow != null && row >= 0 && row < Rows.Count && Rows[row] == _newRow; }
        /// <summary>The end of the data rows: the new row template, if shown, or else Rows.Count.</summary>
        int DataEnd { get { return Rows.Count > 0 && Rows[Rows.Count - 1] == _newRow ? Rows.Count - 1 : Rows.Count; } }

        /// <summary>Keeps the new row template last while AllowAddNew is on.</summary>
        void PlaceNewRow()
        {
            if (_rows == null) return;
            int at = _newRow == null ? -1 : Rows.List.IndexOf(_newRow);
            if (!_allowAddNew) { if (at >= 0) Rows.List.RemoveAt(at); _newRow = null; return; }
            if (_newRow == null) _newRow = Rows.Make();
            if (at >= 0 && at == Rows.List.Count - 1) return;
            if (at >= 0) Rows.List.RemoveAt(at);
            if (Rows.List.Count >= Rows.Fixed) Rows.List.Add(_newRow);
        }
        public bool AllowDelete { get; set; }
        public bool AllowFiltering { get { return _allowFiltering; } set { _allowFiltering = value; Invalidate(); } }
        bool _allowFiltering;
        public bool AutoGenerateColumns { get; set; } = true;
        public bool AutoResize { get; set; }
        public bool AutoClipboard { get; set; }
        public AutoSearchEnum AutoSearch { get; set; }
        public bool DoubleBuffer { get; set; } = true;
        public DrawModeEnum DrawMode { get; set; }
        public DragModeEnum DragMode { get; set; }
        public DropModeEnum DropMode { get; set; }
        public EditFlags EditOptions { get; set; } = EditFlags.All;
        public bool ExtendLastCol { get { return _extendLastCol; } set { _extendLastCol = value; LayoutChanged(); } }
        bool _extendLastCol;
        public FocusRectEnum FocusRect { get; set; } = FocusRectEnum.Light;
        public HighLightEnum HighLight { get; set; } = HighLightEnum.Always;
        public KeyActionEnum KeyActionEnter { get; set; } = KeyActionEnum.MoveDown;
        public KeyActionEnum KeyActionTab { get; set; } = KeyActionEnum.None;
        public ScrollBars ScrollBars { get { return _scrollBars; } set { _scrollBars = value; LayoutChanged(); } }
        ScrollBars _scrollBars = ScrollBars.Both;
        public ScrollFlags ScrollOptions { get; set; }
        public SelectionModeEnum SelectionMode { get { return _selMode; } set { _selMode = value; _listSel.Clear(); Invalidate(); } }
        SelectionModeEnum _selMode;
        public ShowButtonsEnum ShowButtons { get; set; }
        public bool ShowCellLabels { get; set; }
        public bool ShowCursor { get; set; }
        public ShowSortPositionEnum ShowSortPosition { get; set; } = ShowSortPositionEnum.Top;
        public SubtotalPositionEnum SubtotalPosition { get; set; } = SubtotalPositionEnum.BelowData;
        public VisualStyle VisualStyle { get; set; }
        public Image CellButtonImage { get; set; }
        public CellRangeCollection MergedRanges { get; } = new CellRangeCollection();
        public Util.BaseControls.BorderStyleEnum BorderStyle { get { return _border; } set { _border = value; Invalidate(); } }
        Util.BaseControls.BorderStyleEnum _border = Util.BaseControls.BorderStyleEnum.Fixed3D;
        #endregion

        public RowCollection Rows { get { return _rows; } }
        public ColumnCollection Cols { get { return _cols; } }
        public GridTree Tree { get { return _tree; } }
        public GridGlyphs Glyphs { get { return _glyphs; } }
        public CellStyleCollection Styles
        {
            get { return _styles; }
            set { if (value != null) { _styles = value; value.Grid = this; Invalidate(); } }
        }

        /// <summary>The style settings as "Name{Key:Value;}" entries.</summary>
        public string StyleInfo
        {
            get { return _styles.Build(); }
            set { _styles.Parse(value); Invalidate(); }
        }

        /// <summary>
        /// The column layout: "count,fixed,...,Columns:" then an "index{Key:Value;...}" entry for each
        /// column that sets something, entries separated by tabs.
        /// </summary>
        public string ColumnInfo
        {
            get
            {
                var sb = new StringBuilder();
                sb.AppendFormat(CultureInfo.InvariantCulture, "{0},{1},0,0,0,{2},Columns:", Cols.Count, Cols.Fixed, Rows.DefaultSize * 5);
                for (int i = 0; i < Cols.Count; i++)
                {
                    var c = Cols[i];
                    sb.Append(i).Append('{');
                    if (c.Width >= 0) sb.Append("Width:").Append(c.Width).Append(';');
                    if (c.Name.Length > 0) sb.Append("Name:\"").Append(c.Name).Append("\";");
                    if (Rows.Fixed > 0) sb.Append("Caption:\"").Append(c.Caption).Append("\";");
                    if (!c.Visible) sb.Append("Visible:False;");
                    if (!c.AllowEditing) sb.Append("AllowEditing:False;");
                    if (!c.AllowSorting) sb.Append("AllowSorting:False;");
                    if (!c.AllowDragging) sb.Append("AllowDragging:False;");
                    if (!c.AllowResizing) sb.Append("AllowResizing:False;");
                    if (c.Style != null) sb.Append("Style:\"").Append(c.Style.BuildString()).Append("\";");
                    sb.Append("}\t");
                }
                return sb.ToString();
            }
            set
            {
                if (string.IsNullOrEmpty(value)) return;
                int colon = value.IndexOf("Columns:", StringComparison.Ordinal);
                string head = colon < 0 ? value : value.Substring(0, colon);
                string[] nums = head.Split(',');
                int count, fixedCols;
                if (nums.Length > 0 && int.TryParse(nums[0], out count)) Cols.Count = count;
                if (nums.Length > 1 && int.TryParse(nums[1], out fixedCols)) Cols.Fixed = fixedCols;
                if (colon < 0) return;
                string body = value.Substring(colon + 8);
                int pos = 0;
                while (pos < body.Length)
                {
                    int open = body.IndexOf('{', pos);
                    if (open < 0) break;
                    int close = open + 1;
                    bool quoted = false;
                    for (; close < body.Length; close++)
                    {
                        if (body[close] == '"') quoted = !quoted;
                        else if (body[close] == '}' && !quoted) break;
                    }
                    int index;
                    if (int.TryParse(body.Substring(pos, open - pos).Trim(), out index) && index < Cols.Count)
                        ApplyColumnInfo(Cols[index], body.Substring(open + 1, Math.Min(close, body.Length) - open - 1));
                    pos = close + 1;
                }
            }
        }

        void ApplyColumnInfo(Column c, string info)
        {
            int i = 0;
            while (i < info.Length)
            {
                int colon = info.IndexOf(':', i);
                if (colon < 0) break;
                string key = info.Substring(i, colon - i).Trim();
                string val;
                int end;
                if (colon + 1 < info.Length && info[colon + 1] == '"')
                {
                    end = info.IndexOf('"', colon + 2);
                    if (end < 0) end = info.Length;
                    val = info.Substring(colon + 2, end - colon - 2);
                    end = info.IndexOf(';', end);
                }
                else
                {
                    end = info.IndexOf(';', colon);
                    val = info.Substring(colon + 1, (end < 0 ? info.Length : end) - colon - 1);
                }
                i = end < 0 ? info.Length : end + 1;
                bool flag = !string.Equals(val, "False", StringComparison.OrdinalIgnoreCase);
                int n;
                switch (key)
                {
                    case "Width": if (int.TryParse(val, out n)) c.Width = n; break;
                    case "Name": c.Name = val; break;
                    case "Caption": if (Rows.Fixed > 0) SetData(0, c.Index, val); break;
                    case "Visible": c.Visible = flag; break;
                    case "AllowEditing": c.AllowEditing = flag; break;
                    case "AllowSorting": c.AllowSorting = flag; break;
                    case "AllowDragging": c.AllowDragging = flag; break;
                    case "AllowResizing": c.AllowResizing = flag; break;
                    case "AllowMerging": c.AllowMerging = flag; break;
                    case "DataType": c.StyleNew.ParseString("DataType:" + val); break;
                    case "Style": c.StyleNew.ParseString(val); break;
                    case "TextAlignFixed": TextAlignEnum t; if (Enum.TryParse(val, out t)) c.TextAlignFixed = t; break;
                    default: c.StyleNew.ParseString(key + ":" + val); break;
                }
            }
        }

        #region Cell data
        public object this[int row, int col] { get { return GetData(row, col); } set { SetData(row, col, value); } }
        public object this[int row, string colName] { get { return GetData(row, colName); } set { SetData(row, colName, value); } }

        int ColIndex(string colName)
        {
            int c = Cols.IndexOf(colName);
            if (c < 0) throw new ArgumentException("Column '" + colName + "' not found.");
            return c;
        }

        public object GetData(int row, string colName) { return GetData(row, ColIndex(colName)); }
        public object GetData(int row, int col)
        {
            Row r = Rows[row];
            Column c = Cols[col];
            if (c.Bound != null && r.DataSource != null && row >= Rows.Fixed) return c.Bound.GetValue(r.DataSource);
            object v;
            return r.Data.TryGetValue(c, out v) ? v : null;
        }

        public bool SetData(int row, string colName, object value) { return SetData(row, ColIndex(colName), value, true); }
        public bool SetData(int row, int col, object value) { return SetData(row, col, value, true); }
        public bool SetData(int row, int col, object value, bool coerce)
        {
            Row r = Rows[row];
            Column c = Cols[col];
            // Fixed cells hold captions, such as a question grid's question in a row typed for its answer: they are not coerced.
            if (coerce && row >= Rows.Fixed && col >= Cols.Fixed) value = Coerce(value, DataTypeOf(row, col));
            if (c.Bound != null && r.DataSource != null && row >= Rows.Fixed)
            {
                _inSetData = true;
                try { c.Bound.SetValue(r.DataSource, value ?? DBNull.Value); }
                finally { _inSetData = false; }
            }
            else if (value == null) r.Data.Remove(c);
            else r.Data[c] = value;
            Invalidate();
            OnCellChanged(new RowColEventArgs(row, col));
            return true;
        }

        internal Type DataTypeOf(int row, int col) { return CellSetting(row, col, "DataType", Cols[col].DataType); }

        static object Coerce(object value, Type type)
        {
            if (type == null || value == null || value is DBNull || type.IsInstanceOfType(value) || type == typeof(object)) return value;
            if (value is string && ((string)value).Trim().Length == 0) return type == typeof(string) ? value : null;
            if (type.IsEnum) return Enum.Parse(type, Convert.ToString(value));
            return Convert.ChangeType(value, type, CultureInfo.CurrentCulture);
        }

        /// <summary>The cell's value as the grid shows it: mapped, formatted, never null.</summary>
        public string GetDataDisplay(int row, int col)
        {
            object v = GetData(row, col);
            if (v == null || v is DBNull) return "";
            if (row >= Rows.Fixed)
            {
                IDictionary map = MapOf(row, col);
                if (map != null) { object m = map.Contains(v) ? map[v] : null; if (m != null) return Convert.ToString(m); }
                string fmt = FormatOf(row, col);
                if (fmt.Length > 0 && v is IFormattable)
                {
                    try { return ((IFormattable)v).ToString(fmt, CultureInfo.CurrentCulture); } catch (FormatException) { }
                }
            }
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        /// <summary>A setting of the cell's own style, else of its row's style, else the column's.</summary>
        T CellSetting<T>(int row, int col, string key, T fromColumn)
        {
            object v;
            var s = GetCellStyle(row, col);
            if (s != null && s.TryOwn(key, out v)) return (T)v;
            var rs = Rows[row].Style;
            if (rs != null && rs.TryOwn(key, out v)) return (T)v;
            return fromColumn;
        }

        internal IDictionary MapOf(int row, int col) { return CellSetting(row, col, "DataMap", Cols[col].DataMap); }
        string FormatOf(int row, int col) { return CellSetting(row, col, "Format", Cols[col].Format); }
        internal string ComboListOf(int row, int col) { return CellSetting(row, col, "ComboList", Cols[col].ComboList); }
        internal Control EditorOf(int row, int col) { return CellSetting(row, col, "Editor", Cols[col].Editor); }

        CellExtra Extra(int row, int col, bool create)
        {
            Row r = Rows[row];
            Column c = Cols[col];
            CellExtra x = null;
            if (r.Extra != null) r.Extra.TryGetValue(c, out x);
            if (x == null && create)
            {
                if (r.Extra == null) r.Extra = new Dictionary<Column, CellExtra>();
                r.Extra[c] = x = new CellExtra();
            }
            return x;
        }

        public CellStyle GetCellStyle(int row, int col) { var x = Extra(row, col, false); return x == null ? null : x.Style; }
        public void SetCellStyle(int row, int col, CellStyle style) { Extra(row, col, true).Style = style; Invalidate(); }
        public void SetCellStyle(int row, int col, string styleName) { SetCellStyle(row, col, Styles[styleName]); }
        public Image GetCellImage(int row, int col) { var x = Extra(row, col, false); return x == null ? null : x.Image; }
        public void SetCellImage(int row, int col, Image image) { Extra(row, col, true).Image = image; Invalidate(); }
        public CheckEnum GetCellCheck(int row, int col)
        {
            var x = Extra(row, col, false);
            if (x != null && x.Check != CheckEnum.None) return x.Check;
            object v = GetData(row, col);
            if (v is bool) return (bool)v ? CheckEnum.Checked : CheckEnum.Unchecked;
            // a text value ("True") under a Boolean style shows as the vendor's grid converts it
            bool b;
            if (v is string && DataTypeOf(row, col) == typeof(bool) && bool.TryParse((string)v, out b)) return b ? CheckEnum.Checked : CheckEnum.Unchecked;
            return CheckEnum.None;
        }
        public void SetCellCheck(int row, int col, CheckEnum check)
        {
            if (GetData(row, col) is bool || DataTypeOf(row, col) == typeof(bool))
                SetData(row, col, check == CheckEnum.Checked || check == CheckEnum.TSChecked);
            else Extra(row, col, true).Check = check;
            Invalidate();
        }

        internal void ClearCell(int row, int col, ClearFlags flags)
        {
            if ((flags & ClearFlags.Content) != 0 && !(Cols[col].Bound != null && Rows[row].DataSource != null)) Rows[row].Data.Remove(Cols[col]);
            var x = Extra(row, col, false);
            if (x != null)
            {
                if ((flags & ClearFlags.Style) != 0) x.Style = null;
                if ((flags & ClearFlags.UserData) != 0) x.UserData = null;
            }
            Invalidate();
        }

        public void Clear() { Clear(ClearFlags.All); }
        public void Clear(ClearFlags flags) { Clear(flags, 0, 0, Rows.Count - 1, Cols.Count - 1); }
        public void Clear(ClearFlags flags, int r1, int c1, int r2, int c2)
        {
            for (int r = r1; r <= r2; r++) for (int c = c1; c <= c2; c++) ClearCell(r, c, flags);
        }

        public bool ShowSort { get; set; } = true;
        public void Invalidate(int row, int col) { Invalidate(GetCellRect(row, col)); }
        /// <summary>
        /// The range is ignored here and the whole control is repainted, whereas the real grid
        /// repaints only the given cells.
        /// </summary>
        public void Invalidate(int r1, int c1, int r2, int c2) { Invalidate(); }

        public CellRange GetCellRange(int row, int col) { return new CellRange(this, row, col, row, col); }
        public CellRange GetCellRange(int r1, int c1, int r2, int c2) { return new CellRange(this, r1, c1, r2, c2); }
        /// <summary>
        /// This stub always returns the single cell, whatever AllowMerging and MergedRanges hold,
        /// and ignores the clip argument, whereas the real grid returns the whole merged range that
        /// contains the cell when merging is on.
        /// </summary>
        public CellRange GetMergedRange(int row, int col) { return GetCellRange(row, col); }
        public virtual CellRange GetMergedRange(int row, int col, bool clip) { return GetMergedRange(row, col); }

        /// <summary>Adds a row holding the tab-separated values.</summary>
        public Row AddItem(string item) { return AddItem(item, DataEnd); }
        public Row AddItem(string item, int index)
        {
            return AddItem((item ?? "").Split('\t'), index, 0);
        }
        public Row AddItem(object[] items, int rowIndex, int colIndex)
        {
            var r = Rows.Insert(rowIndex);
            for (int i = 0; i < items.Length && colIndex + i < Cols.Count; i++) SetData(r.Index, colIndex + i, items[i]);
            return r;
        }
        public void RemoveItem(int index) { Rows.Remove(index); }

        /// <summary>Looks for a row whose cell holds the text; -1 when there is none.</summary>
        public int FindRow(string strFind, int rowStart, int col, bool caseSensitive, bool fullMatch, bool wrap)
        {
            var cmp = caseSensitive ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            int n = Rows.Count - Rows.Fixed;
            if (rowStart < Rows.Fixed) rowStart = Rows.Fixed;
            for (int k = 0; k < n; k++)
            {
                int r = rowStart + k;
                if (r >= Rows.Count) { if (!wrap) break; r = Rows.Fixed + (r - Rows.Count); }
                string text = Convert.ToString(GetData(r, col));
                if (fullMatch ? string.Equals(text, strFind, cmp) : text.StartsWith(strFind ?? "", cmp)) return r;
            }
            return -1;
        }
        #endregion

        #region Data binding
        public object DataSource
        {
            get { return _dataSource; }
            set
            {
                if (_list is IBindingList) ((IBindingList)_list).ListChanged -= OnListChanged;
                UnhookCurrency();
                bool wasBound = _list != null;
                _dataSource = value;
                _list = ResolveList(value);
                if (_list is IBindingList) ((IBindingList)_list).ListChanged += OnListChanged;
                BindColumns();
                HookCurrency();
                if (_list != null || wasBound) RefreshRows();
                if (AutoResize && _list != null) AutoSizeCols();
            }
        }

        IList ResolveList(object source)
        {
            if (source == null) return null;
            if (source is DataTable) return ((DataTable)source).DefaultView;
            if (source is IListSource) return ((IListSource)source).GetList();
            if (source is IList) return (IList)source;
            if (source is IEnumerable) { var a = new ArrayList(); foreach (object o in (IEnumerable)source) a.Add(o); return a; }
            return new ArrayList { source };
        }

        PropertyDescriptorCollection ItemProperties()
        {
            if (_list is ITypedList) return ((ITypedList)_list).GetItemProperties(null);
            foreach (Type t in (_dataSource ?? _list).GetType().GetInterfaces())
                if (t.IsGenericType && t.GetGenericTypeDefinition() == typeof(IEnumerable<>) && t.GetGenericArguments()[0] != typeof(object))
                    return TypeDescriptor.GetProperties(t.GetGenericArguments()[0]);
            return _list.Count > 0 ? TypeDescriptor.GetProperties(_list[0]) : new PropertyDescriptorCollection(null);
        }

        void BindColumns()
        {
            foreach (Column c in Cols) c.Bound = null;
            if (_list == null) return;
            PropertyDescriptorCollection props = ItemProperties();
            if (AutoGenerateColumns)
            {
                Cols.Count = Cols.Fixed;
                foreach (PropertyDescriptor pd in props)
                {
                    if (!pd.IsBrowsable || typeof(IList).IsAssignableFrom(pd.PropertyType) && pd.PropertyType != typeof(byte[])) continue;
                    var c = Cols.Make();
                    Cols.Put(Cols.Count, c);
                    c.Name = pd.Name;
                    c.Bound = pd;
                    if (Rows.Fixed > 0) Rows[0].Data[c] = pd.Name;
                }
            }
            else
            {
                foreach (Column c in Cols)
                {
                    if (c.Index < Cols.Fixed || c.Name.Length == 0) continue;
                    c.Bound = props.Find(c.Name, true);
                    if (c.Bound != null && Rows.Fixed > 0 && !Rows[0].Data.ContainsKey(c)) Rows[0].Data[c] = c.Name;
                }
            }
        }

        /// <summary>Lays the rows out again from the bound list. On a change of the list, cell and row styles stay where they were (less a deleted row's).</summary>
        void RefreshRows() { RefreshRows(null); }
        void RefreshRows(ListChangedEventArgs change)
        {
            int oldRow = _row, oldCol = _col;
            var oldRange = Selection;
            Row current = _row >= Rows.Fixed && _row < Rows.Count ? Rows[_row] : null;
            object currentItem = current == null ? null : current.DataSource;
            var kept = change == null ? new List<Row>() : Rows.List.GetRange(Rows.Fixed, Math.Max(0, DataEnd - Rows.Fixed));
            if (change != null && change.ListChangedType == ListChangedType.ItemDeleted && change.NewIndex >= 0 && change.NewIndex < kept.Count) kept.RemoveAt(change.NewIndex);
            Rows.List.RemoveRange(Rows.Fixed, Math.Max(0, Rows.Count - Rows.Fixed));
            if (_list != null)
                foreach (object item in _list)
                {
                    var r = Rows.Make();
                    r.DataSource = item;
                    int k = Rows.List.Count - Rows.Fixed;
                    if (k < kept.Count) { r.Extra = kept[k].Extra; r._style = kept[k]._style; }
                    Rows.List.Add(r);
                }
            _listSel.Clear();
            foreach (Column c in Cols) if (c.Filter != null) { ApplyFilters(); break; }
            StructureChanged();
            bool found = false;
            if (currentItem != null && _list != null)
            {
                int i = DataIndexOf(currentItem);
                if (i >= 0) { _row = _rowSel = i + Rows.Fixed; Invalidate(); found = true; }
            }
            // a list reloaded without the current item (a table read again) starts on its first row, and the binding follows
            if (!found && currentItem != null && (change == null || change.ListChangedType != ListChangedType.ItemDeleted) && Rows.Count > Rows.Fixed) _row = _rowSel = Rows.Fixed;
            if (currentItem == null && _cm != null && _cm.Position >= 0 && _cm.Position + Rows.Fixed < Rows.Count) _row = _rowSel = _cm.Position + Rows.Fixed;
            // a cursor past the rows that are left moves to the last of them (none: -1)
            if (_row >= Rows.Count) _row = _rowSel = Rows.Count > Rows.Fixed ? Rows.Count - 1 : -1;
            SyncCurrency();
            // the cursor follows the data, and the grid tells so as when the user moves it (not while the designer sets the grid up)
            if (!_initializing && (_row != oldRow || _col != oldCol))
            {
                AfterRowColChange?.Invoke(this, new RangeEventArgs(oldRange, Selection));
                RowColChange?.Invoke(this, EventArgs.Empty);
                AfterSelChange?.Invoke(this, new RangeEventArgs(oldRange, Selection));
                SelChange?.Invoke(this, EventArgs.Empty);
            }
        }

        // the grid's row and the binding's current item follow each other
        CurrencyManager _cm;
        bool _syncing;

        void HookCurrency()
        {
            if (_dataSource == null || _cm != null) return;
            if (_dataSource is ICurrencyManagerProvider) _cm = ((ICurrencyManagerProvider)_dataSource).CurrencyManager;
            else if (BindingContext != null && (_dataSource is IList || _dataSource is IListSource))
                try { _cm = BindingContext[_dataSource] as CurrencyManager; } catch (ArgumentException) { }
            if (_cm != null) _cm.PositionChanged += OnPositionChanged;
        }

        void UnhookCurrency()
        {
            if (_cm != null) _cm.PositionChanged -= OnPositionChanged;
            _cm = null;
        }

        void OnPositionChanged(object sender, EventArgs e)
        {
            if (_syncing || _cm == null || _cm.Position < 0) return;
            int row = _cm.Position + Rows.Fixed;
            if (row < Rows.Count && row != _row) Select(row, Math.Max(_col, Cols.Fixed));
        }

        void SyncCurrency()
        {
            // Mono's currency manager keeps its old position until it has seen a shorter list itself; it then moves on its own.
            if (_cm == null || _row < Rows.Fixed || _row - Rows.Fixed >= _cm.Count || _cm.Position == _row - Rows.Fixed || _cm.Position >= _cm.Count) return;
            _syncing = true;
            try { _cm.Position = _row - Rows.Fixed; } finally { _syncing = false; }
        }

        protected override void OnBindingContextChanged(EventArgs e)
        {
            base.OnBindingContextChanged(e);
            if (_cm == null && _dataSource != null) { HookCurrency(); SyncCurrency(); }
        }

        int DataIndexOf(object item)
        {
            if (item is DataRowView)
                for (int i = 0; i < _list.Count; i++) if (_list[i] is DataRowView && ((DataRowView)_list[i]).Row == ((DataRowView)item).Row) return i;
            return _list.IndexOf(item);
        }


        void OnListChanged(object sender, ListChangedEventArgs e)
        {
            if (e.ListChangedType == ListChangedType.ItemChanged) { Invalidate(); return; }
            if (_inSetData) { Invalidate(); return; }
            if (e.ListChangedType == ListChangedType.PropertyDescriptorAdded || e.ListChangedType == ListChangedType.PropertyDescriptorDeleted
                || e.ListChangedType == ListChangedType.PropertyDescriptorChanged) BindColumns();
            RefreshRows(e);
        }

        /// <summary>The user asked for a new row: it is added (to the bound list too), announced, and edited.</summary>
        void AddNewRow(int col)
        {
            if (!FinishEditing() || !AllowEditing) return;
            int index = DataEnd;
            var bl = _list as IBindingList;
            if (bl != null && bl.AllowNew)
            {
                object item = bl.AddNew();
                var editable = item as IEditableObject;
                if (editable != null)
                    try { editable.EndEdit(); }
                    catch (Exception ex) when (ex is DataException || ex is ArgumentException || ex is InvalidOperationException)
                    {
                        // the list refuses an empty item (a required field, say): no row is added
                        editable.CancelEdit();
                        System.Media.SystemSounds.Beep.Play();
                        return;
                    }
                if (DataEnd == index) RefreshRows(new ListChangedEventArgs(ListChangedType.Reset, -1));
            }
            else if (_list == null) Rows.Add();
            else return;
            if (DataEnd <= index) return;
            var be = new RowColEventArgs(index, col);
            BeforeAddRow?.Invoke(this, be);
            if (be.Cancel)
            {
                if (Rows[index].DataSource is DataRowView) ((DataRowView)Rows[index].DataSource).Delete();
                else if (Rows[index].DataSource != null) _list.Remove(Rows[index].DataSource);
                else Rows.Remove(index);
                return;
            }
            Select(index, col);
            AfterAddRow?.Invoke(this, new RowColEventArgs(index, col));
            if (index < Rows.Count && CanEdit(index, col) && !IsCheckCell(index, col)) StartEditing(index, col);
        }
        #endregion

        #region Selection
        public int Row { get { return _row; } set { Select(value, _col); } }
        public int Col { get { return _col; } set { Select(_row, value); } }
        // where the selection is one row (Row, ByRow), setting RowSel selects that row
        public int RowSel { get { return _rowSel; } set { if (_selMode == SelectionModeEnum.Row || _selMode == SelectionModeEnum.ByRow) Select(value, _col); else Select(_row, _col, value, _colSel); } }
        public int ColSel { get { return _colSel; } set { Select(_row, _col, _rowSel, value); } }
        /// <summary>The selected cells' text, tab between columns and new line between rows.</summary>
        public string Clip { get { return Selection.Clip; } set { var rg = Selection; rg.Clip = value; } }
        public CellRange CursorCell { get { return new CellRange(this, _row, _col, _row, _col); } }
        public CellRange Selection
        {
            get
            {
                var rg = new CellRange(this, _row, _col, _rowSel, _colSel);
                if (RowModes) { rg.c1 = Cols.Fixed; rg.c2 = Cols.Count - 1; }
                rg.Normalize();
                return rg;
            }
        }
        bool _cursorCleared;
        bool RowModes { get { return _selMode == SelectionModeEnum.Row || _selMode == SelectionModeEnum.ByRow || _selMode == SelectionModeEnum.RowRange || _selMode == SelectionModeEnum.ListBox; } }

        public void Select(int row, int col) { Select(row, col, row, col, true); }
        public void Select(int row, int col, bool show) { Select(row, col, row, col, show); }
        public void Select(CellRange rg) { Select(rg.r1, rg.c1, rg.r2, rg.c2, true); }
        public void Select(int r1, int c1, int r2, int c2) { Select(r1, c1, r2, c2, true); }
        void Select(int r1, int c1, int r2, int c2, bool show)
        {
            r1 = Clamp(r1, Rows.Count); r2 = Clamp(r2, Rows.Count); c1 = Clamp(c1, Cols.Count); c2 = Clamp(c2, Cols.Count);
            if (_selMode == SelectionModeEnum.Cell || _selMode == SelectionModeEnum.Row || _selMode == SelectionModeEnum.ByRow || _selMode == SelectionModeEnum.Column) { r2 = r1; c2 = c1; }
            if (r1 == _row && c1 == _col && r2 == _rowSel && c2 == _colSel) { if (show) ShowCell(r1, c1); return; }
            if (!FinishEditing()) return;
            var oldRange = Selection;
            var newRange = new CellRange(this, r1, c1, r2, c2);
            bool cursorMoves = r1 != _row || c1 != _col;
            if (cursorMoves)
            {
                var e = new RangeEventArgs(oldRange, newRange);
                BeforeRowColChange?.Invoke(this, e);
                if (e.Cancel) return;
            }
            var se = new RangeEventArgs(oldRange, newRange);
            BeforeSelChange?.Invoke(this, se);
            if (se.Cancel) return;
            _row = r1; _col = c1; _rowSel = r2; _colSel = c2;
            _cursorCleared = r1 < 0;
            if (_selMode == SelectionModeEnum.ListBox && (ModifierKeys & Keys.Control) == 0)
            {
                _listSel.Clear();
                for (int r = Math.Max(Math.Min(r1, r2), Rows.Fixed); r <= Math.Max(r1, r2); r++) _listSel.Add(Rows[r]);
            }
            if (show && r1 >= 0 && c1 >= 0) ShowCell(r1, c1);
            Invalidate();
            if (cursorMoves)
            {
                SyncCurrency();
                var e = new RangeEventArgs(oldRange, newRange);
                AfterRowColChange?.Invoke(this, e);
                RowColChange?.Invoke(this, EventArgs.Empty);
                if (_row >= 0 && _col >= 0) EnterCell?.Invoke(this, EventArgs.Empty);
            }
            AfterSelChange?.Invoke(this, new RangeEventArgs(oldRange, Selection));
            SelChange?.Invoke(this, EventArgs.Empty);
        }

        static int Clamp(int v, int count) { return v < 0 || count == 0 ? -1 : Math.Min(v, count - 1); }

        internal bool IsSelected(RowCol rc)
        {
            if (rc is Row)
            {
                if (_selMode == SelectionModeEnum.ListBox) return _listSel.Contains((Row)rc);
                int i = rc.Index;
                return _row >= 0 && i >= Math.Min(_row, _rowSel) && i <= Math.Max(_row, _rowSel);
            }
            int c = rc.Index;
            return _col >= 0 && c >= Math.Min(_col, _colSel) && c <= Math.Max(_col, _colSel);
        }

        internal void SetSelected(RowCol rc, bool value)
        {
            if (rc is Row && _selMode == SelectionModeEnum.ListBox)
            {
                if (value) _listSel.Add((Row)rc); else _listSel.Remove((Row)rc);
                Invalidate();
                SelChange?.Invoke(this, EventArgs.Empty);
            }
            else if (value) { if (rc is Row) Select(rc.Index, _col); else Select(_row, rc.Index); }
        }
        #endregion

        #region Sorting
        public void Sort(SortFlags order, int col) { Sort(order, col, col); }
        public void Sort(SortFlags order, int col1, int col2)
        {
            if (!FinishEditing()) return;
            Row current = _row >= 0 && _row < Rows.Count ? Rows[_row] : null;
            var bl = _list as IBindingList;
            Column c = Cols[col1];
            bool desc = (order & SortFlags.Descending) != 0;
            if (bl != null && bl.SupportsSorting && c.Bound != null && col1 == col2)
            {
                bl.ApplySort(c.Bound, desc ? ListSortDirection.Descending : ListSortDirection.Ascending);
                RefreshRows(new ListChangedEventArgs(ListChangedType.Reset, -1));
            }
            else
            {
                int first = Rows.Fixed + Rows.Frozen;
                var rows = Rows.List.GetRange(first, Math.Max(0, DataEnd - first));
                var keys = new Dictionary<Row, object[]>();
                foreach (Row r in rows)
                {
                    var k = new object[col2 - col1 + 1];
                    for (int i = col1; i <= col2; i++) k[i - col1] = (order & SortFlags.AsDisplayed) != 0 ? GetDataDisplay(r.Index, i) : GetData(r.Index, i);
                    keys[r] = k;
                }
                bool ignoreCase = (order & SortFlags.IgnoreCase) != 0;
                var sorted = new List<Row>(rows);
                var pos = new Dictionary<Row, int>();
                for (int i = 0; i < rows.Count; i++) pos[rows[i]] = i;
                sorted.Sort((a, b) =>
                {
                    object[] ka = keys[a], kb = keys[b];
                    for (int i = 0; i < ka.Length; i++)
                    {
                        int d = CompareValues(ka[i], kb[i], ignoreCase);
                        if (d != 0) return desc ? -d : d;
                    }
                    return pos[a] - pos[b];
                });
                Rows.List.RemoveRange(first, rows.Count);
                Rows.List.AddRange(sorted);
                StructureChanged();
            }
            _sortCol = c;
            _sortOrder = order;
            c.Sort = order;
            if (current != null && Rows.List.Contains(current)) { _row = _rowSel = Rows.List.IndexOf(current); ShowCell(_row, Math.Max(_col, 0)); }
            Invalidate();
        }
        static int CompareValues(object a, object b, bool ignoreCase)
        {
            bool na = a == null || a is DBNull, nb = b == null || b is DBNull;
            if (na || nb) return na == nb ? 0 : na ? -1 : 1;
            if (a.GetType() == b.GetType() && a is IComparable && !(a is string)) return ((IComparable)a).CompareTo(b);
            return string.Compare(Convert.ToString(a), Convert.ToString(b), ignoreCase ? StringComparison.CurrentCultureIgnoreCase : StringComparison.CurrentCulture);
        }

        /// <summary>Shows the sort glyph on a column without sorting.</summary>
        public void ShowSortAt(SortFlags order, int col) { _sortOrder = order; _sortCol = col >= 0 && col < Cols.Count ? Cols[col] : null; Invalidate(); }
        #endregion

        #region Subtotals
        /// <summary>Clear removes the total rows. Otherwise a total row goes after each group of rows alike in the group columns.</summary>
        public void Subtotal(AggregateEnum function) { if (function == AggregateEnum.Clear) ClearSubtotals(); }
        public void Subtotal(AggregateEnum function, int level, int groupFrom, int groupTo, int totalOn, string caption)
        {
            if (function == AggregateEnum.Clear) { ClearSubtotals(); return; }
            var style = Styles["Subtotal" + Math.Max(level, 0)] ?? Styles.Add("Subtotal" + Math.Max(level, 0));
            int start = Rows.Fixed;
            while (start < Rows.Count)
            {
                int end = start;
                string key = GroupKey(start, groupFrom, groupTo);
                while (end + 1 < Rows.Count && !IsSubtotal(Rows[end + 1]) && GroupKey(end + 1, groupFrom, groupTo) == key) end++;
                var values = new List<double>();
                for (int r = start; r <= end; r++)
                {
                    object v = GetData(r, totalOn);
                    if (v != null && !(v is DBNull)) { double d; if (double.TryParse(Convert.ToString(v), out d)) values.Add(d); }
                }
                int at = SubtotalPosition == SubtotalPositionEnum.BelowData ? end + 1 : start;
                var node = Rows.InsertNode(at, level);
                node.Row.UserData = SubtotalMark;
                node.Row.Style = style;
                node.Row.AllowEditing = false;
                // the caption goes in the tree column, or else the first shown column that is neither grouped nor totalled
                int captionCol = Tree.Column;
                for (int c = Cols.Fixed; captionCol < 0 && c < Cols.Count; c++)
                    if (Cols[c].Visible && (c < groupFrom || c > groupTo) && c != totalOn) captionCol = c;
                if (captionCol >= 0)
                    SetData(at, captionCol, string.Format(caption ?? "{0}", GetData(SubtotalPosition == SubtotalPositionEnum.BelowData ? start : start + 1, groupFrom)), false);
                SetData(at, totalOn, Aggregate(function, values), false);
                start = end + 2;
            }
        }
        static readonly object SubtotalMark = new object();
        bool IsSubtotal(Row r) { return r.UserData == SubtotalMark; }
        string GroupKey(int row, int c1, int c2)
        {
            var sb = new StringBuilder();
            for (int c = c1; c <= c2; c++) sb.Append(Convert.ToString(GetData(row, c))).Append('\u0001');
            return sb.ToString();
        }
        static object Aggregate(AggregateEnum f, List<double> v)
        {
            double sum = 0, max = double.MinValue, min = double.MaxValue;
            foreach (double d in v) { sum += d; max = Math.Max(max, d); min = Math.Min(min, d); }
            switch (f)
            {
                case AggregateEnum.Count: return v.Count;
                case AggregateEnum.Average: return v.Count == 0 ? 0 : sum / v.Count;
                case AggregateEnum.Max: return v.Count == 0 ? 0 : max;
                case AggregateEnum.Min: return v.Count == 0 ? 0 : min;
                // In this stub, any function other than Count, Average, Max and Min gives the sum,
                // so Std, Var, StdPop, VarPop and Percent all come out as the sum, whereas the
                // real grid computes each of them.
                default: return sum;
            }
        }
        void ClearSubtotals()
        {
            for (int i = Rows.Count - 1; i >= Rows.Fixed; i--) if (IsSubtotal(Rows[i])) Rows.List.RemoveAt(i);
            StructureChanged();
        }
        #endregion

        #region Initialization and redraw
        public void BeginInit() { _initializing = true; }
        public void EndInit() { _initializing = false; StructureChanged(); }
        public bool Redraw { get { return _redraw; } set { _redraw = value; if (value) { LayoutChanged(); Refresh(); } } }
        public void BeginUpdate() { Redraw = false; }
        public void EndUpdate() { Redraw = true; }
        #endregion

        #region Events
        public event RowColEventHandler BeforeEdit, StartEdit, AfterEdit, LeaveEdit, SetupEditor, CellButtonClick, CellChanged, CellChecked;
        public event RowColEventHandler BeforeResizeColumn, AfterResizeColumn, BeforeAutosizeColumn, BeforeAddRow, AfterAddRow;
        public event RowColEventHandler MouseEnterCell, MouseLeaveCell;
        public event BeforeMouseDownEventHandler BeforeDoubleClick;
        public event DragEventHandler StartDrag;
        public event ValidateEditEventHandler ValidateEdit;
        public event RangeEventHandler BeforeRowColChange, AfterRowColChange, BeforeSelChange, AfterSelChange, AfterScroll;
        public event EventHandler RowColChange, SelChange, EnterCell, ChangeEdit, AfterFilter;
        public event CancelEventHandler BeforeFilter;
        public event KeyEditEventHandler KeyDownEdit;
        public event SortColEventHandler BeforeSort, AfterSort;
        public event DragRowColEventHandler BeforeDragColumn, AfterDragColumn, AfterDragRow;
        public event OwnerDrawCellEventHandler OwnerDrawCell;
        public event BeforeMouseDownEventHandler BeforeMouseDown;
        public event GridChangedEventHandler GridChanged;

        void OnCellChanged(RowColEventArgs e)
        {
            if (_initializing) return;
            CellChanged?.Invoke(this, e);
            GridChanged?.Invoke(this, new GridChangedEventArgs());
        }
        #endregion
    }
}
