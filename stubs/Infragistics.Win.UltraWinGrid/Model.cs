// Stand-in for the vendor assembly Infragistics.Win.UltraWinGrid: the layout, bands, columns, rows
// and cells of the grid, kept over the bound list (see UltraGrid.cs for the control).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Xml;

namespace Infragistics.Win.UltraWinGrid
{
    public class UltraGridOverride
    {
        public AppearanceBase ActiveCellAppearance { get; set; } = new Appearance();
        public AppearanceBase ActiveRowAppearance { get; set; } = new Appearance();
        public AppearanceBase ActiveRowCellAppearance { get; set; } = new Appearance();
        public AppearanceBase HotTrackRowCellAppearance { get; set; } = new Appearance();
        public RowEditTemplateUIType RowEditTemplateUIType { get; set; }
        public AppearanceBase CardAreaAppearance { get; set; } = new Appearance();
        public AppearanceBase CardCaptionAppearance { get; set; } = new Appearance();
        public AppearanceBase CellAppearance { get; set; } = new Appearance();
        public AppearanceBase CellButtonAppearance { get; set; } = new Appearance();
        public AppearanceBase GroupByRowAppearance { get; set; } = new Appearance();
        public AppearanceBase HeaderAppearance { get; set; } = new Appearance();
        public AppearanceBase HotTrackCellAppearance { get; set; } = new Appearance();
        public AppearanceBase HotTrackRowAppearance { get; set; } = new Appearance();
        public AppearanceBase RowAlternateAppearance { get; set; } = new Appearance();
        public AppearanceBase RowAppearance { get; set; } = new Appearance();
        public AppearanceBase RowPreviewAppearance { get; set; } = new Appearance();
        public AppearanceBase RowSelectorAppearance { get; set; } = new Appearance();
        public AppearanceBase SelectedCellAppearance { get; set; } = new Appearance();
        public AppearanceBase SelectedRowAppearance { get; set; } = new Appearance();
        public AppearanceBase TemplateAddRowAppearance { get; set; } = new Appearance();
        public AppearanceBase FilterRowAppearance { get; set; } = new Appearance();
        public DefaultableBoolean ActiveAppearancesEnabled { get; set; }
        public AllowAddNew AllowAddNew { get; set; }
        public AllowColMoving AllowColMoving { get; set; }
        public AllowColSizing AllowColSizing { get; set; }
        public DefaultableBoolean AllowDelete { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public AllowMultiCellOperation AllowMultiCellOperations { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public RowLayoutSizing AllowRowLayoutCellSizing { get; set; }
        public RowLayoutSizing AllowRowLayoutLabelSizing { get; set; }
        public AllowRowSummaries AllowRowSummaries { get; set; }
        public DefaultableBoolean AllowUpdate { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public UIElementBorderStyle BorderStyleHeader { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public DefaultableBoolean CellMultiLine { get; set; }
        public int CellPadding { get; set; }
        public int CellSpacing { get; set; }
        public ColumnAutoSizeMode ColumnAutoSizeMode { get; set; }
        public ColumnSizingArea ColumnSizingArea { get; set; }
        public ShowExpansionIndicator ExpansionIndicator { get; set; }
        public FilterUIType FilterUIType { get; set; }
        public HeaderClickAction HeaderClickAction { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public DefaultableBoolean RowSelectors { get; set; }
        public int RowSelectorWidth { get; set; }
        public RowSizing RowSizing { get; set; }
        public int RowSpacingAfter { get; set; }
        public int RowSpacingBefore { get; set; }
        public int DefaultRowHeight { get; set; }
        public int MinRowHeight { get; set; }
        public SelectType SelectTypeCell { get; set; }
        public SelectType SelectTypeCol { get; set; }
        public SelectType SelectTypeGroupByRow { get; set; }
        public SelectType SelectTypeRow { get; set; }
        public SummaryDisplayAreas SummaryDisplayArea { get; set; }
        public TipStyle TipStyleScroll { get; set; }
        public TipStyle TipStyleCell { get; set; }
        public bool WrapHeaderText { get; set; }
    }

    public class GroupByBox
    {
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase BandLabelAppearance { get; set; } = new Appearance();
        public AppearanceBase PromptAppearance { get; set; } = new Appearance();
        public UIElementBorderStyle BorderStyle { get; set; }
        public bool Hidden { get; set; } = true;
        public string Prompt { get; set; }
    }

    public class AddNewBox { public bool Hidden { get; set; } = true; }

    /// <summary>How a grid looks and what its bands are.</summary>
    public class UltraGridLayout
    {
        internal UltraGridBase Grid;
        public UltraGridLayout() { Bands = new BandsCollection(this); }
        internal UltraGridLayout(UltraGridBase grid) : this() { Grid = grid; }
        public UltraGridBase Grid_ => Grid;
        public BandsCollection Bands { get; }
        public BandsCollection BandsSerializer => Bands;
        public UltraGridOverride Override { get; } = new UltraGridOverride();
        public GroupByBox GroupByBox { get; } = new GroupByBox();
        public AddNewBox AddNewBox { get; } = new AddNewBox();
        public ValueListsCollection ValueLists { get; } = new ValueListsCollection();
        public AppearancesCollection Appearances { get; } = new AppearancesCollection();
        AppearanceBase _appearance = new Appearance();
        public AppearanceBase Appearance { get => _appearance; set { _appearance = value ?? new Appearance(); Grid?.ApplyLayout(); } }
        public AppearanceBase CaptionAppearance { get; set; } = new Appearance();
        public AppearanceBase SplitterBarHorizontalAppearance { get; set; } = new Appearance();
        public AutoFitStyle AutoFitStyle { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public DefaultableBoolean ColumnChooserEnabled { get; set; }
        public int InterBandSpacing { get; set; }
        public LoadStyle LoadStyle { get; set; }
        public NewColumnLoadStyle NewColumnLoadStyle { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public Color RowConnectorColor { get; set; }
        public RowConnectorStyle RowConnectorStyle { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public TabNavigation TabNavigation { get; set; }
        public bool UseFixedHeaders { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public EmptyRowSettings EmptyRowSettings { get; } = new EmptyRowSettings();
        public UltraGridRow ActiveRow => Grid?.ActiveRow;
        public RowsCollection Rows => Grid?.Rows;

        /// <summary>What lies under a point of the grid: row, cell or column header.</summary>
        public UIElement UIElement => new UIElement((p, t) => Grid?.ContextFromPoint(p, t));

        /// <summary>Saves the columns' order, widths, captions and hidden state.</summary>
        public void SaveAsXml(System.IO.Stream stream) => SaveAsXml(stream, PropertyCategories.All);
        public void SaveAsXml(string fileName) { using (var f = System.IO.File.Create(fileName)) SaveAsXml(f); }
        /// <summary>
        /// Writes only each band's column key, hidden state, width, position and caption, and
        /// ignores categories, unlike Infragistics, which saves the whole layout.
        /// </summary>
        public void SaveAsXml(System.IO.Stream stream, PropertyCategories categories)
        {
            var doc = new XmlDocument();
            var root = doc.AppendChild(doc.CreateElement("Layout"));
            foreach (var b in Bands)
            {
                var be = (XmlElement)root.AppendChild(doc.CreateElement("Band"));
                be.SetAttribute("Key", b.Key);
                foreach (var c in b.Columns)
                {
                    var ce = (XmlElement)be.AppendChild(doc.CreateElement("Column"));
                    ce.SetAttribute("Key", c.Key);
                    ce.SetAttribute("Hidden", c.Hidden.ToString());
                    ce.SetAttribute("Width", c.Width.ToString());
                    ce.SetAttribute("VisiblePosition", c.Header.VisiblePosition.ToString());
                    ce.SetAttribute("Caption", c.Header.Caption ?? "");
                }
            }
            doc.Save(stream);
        }
        public void LoadFromXml(string fileName) { using (var f = System.IO.File.OpenRead(fileName)) LoadFromXml(f); }
        public void LoadFromXml(System.IO.Stream stream) => LoadFromXml(stream, PropertyCategories.All);
        /// <summary>
        /// Restores only widths and positions, plus hidden state and captions when categories is
        /// All, for bands and columns the grid already has; nothing else of the layout comes back,
        /// unlike Infragistics.
        /// </summary>
        public void LoadFromXml(System.IO.Stream stream, PropertyCategories categories)
        {
            var doc = new XmlDocument();
            doc.Load(stream);
            foreach (XmlElement be in doc.SelectNodes("/Layout/Band"))
            {
                var b = Bands.FirstOrDefault(x => x.Key == be.GetAttribute("Key"));
                if (b == null) continue;
                foreach (XmlElement ce in be.SelectNodes("Column"))
                {
                    if (!b.Columns.Exists(ce.GetAttribute("Key"))) continue;
                    var c = b.Columns[ce.GetAttribute("Key")];
                    c.Width = int.Parse(ce.GetAttribute("Width"));
                    c.Header.VisiblePosition = int.Parse(ce.GetAttribute("VisiblePosition"));
                    if (categories == PropertyCategories.All) { c.Hidden = bool.Parse(ce.GetAttribute("Hidden")); c.Header.Caption = ce.GetAttribute("Caption"); }
                }
            }
            Grid?.BuildView();
        }
        /// <summary>
        /// Empties the bands and rebinds but leaves appearances, overrides and other settings as
        /// they are, unlike Infragistics, which returns every layout property to its default.
        /// </summary>
        public void Reset() { Bands.Clear(); Grid?.Rebind(); }
        /// <summary>
        /// Copies nothing in this stub, unlike Infragistics, which copies the chosen categories of
        /// the other layout into this one.
        /// </summary>
        public void CopyFrom(UltraGridLayout layout, PropertyCategories categories) { }
        /// <summary>
        /// Does nothing here, while Infragistics recalculates the summaries.
        /// </summary>
        public void RefreshSummaries() { }
        /// <summary>
        /// Ignores sizeHiddenColumns, and every column is sized the same way whatever the type,
        /// unlike Infragistics, which honours both.
        /// </summary>
        public void PerformAutoResizeColumns(bool sizeHiddenColumns, PerformAutoSizeType type) { foreach (var b in Bands) foreach (var c in b.Columns) c.PerformAutoResize(type); }
    }

    public enum NewColumnLoadStyle { Show, Hide }
    public class EmptyRowSettings { public bool ShowEmptyRows { get; set; } }

    public class BandsCollection : IEnumerable<UltraGridBand>, IEnumerable
    {
        readonly List<UltraGridBand> _list = new List<UltraGridBand>();
        readonly UltraGridLayout _layout;
        internal BandsCollection(UltraGridLayout layout) { _layout = layout; }
        public int Count => _list.Count;
        /// <summary>The band at that index; band 0 is made empty when the grid has none yet.</summary>
        public UltraGridBand this[int index] { get { if (index == 0 && _list.Count == 0) Add(new UltraGridBand("Band 0", -1) { Auto = true }); return _list[index]; } }
        public UltraGridBand this[string key] => _list.FirstOrDefault(b => b.Key == key);
        public bool Exists(string key) => _list.Any(b => b.Key == key);
        public void Add(UltraGridBand band)
        {
            // A designer band takes the place of an empty band 0 made on first use.
            if (_list.Count == 1 && _list[0].Auto && _list[0].Columns.Count == 0) _list.Clear();
            band.Layout = _layout; band.Index = _list.Count; _list.Add(band);
        }
        internal void Clear() => _list.Clear();
        public BandEnumerator GetEnumerator() => new BandEnumerator(_list);
        IEnumerator<UltraGridBand> IEnumerable<UltraGridBand>.GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    /// <summary>Walks the bands of the layout in order.</summary>
    public sealed class BandEnumerator : IEnumerator<UltraGridBand>
    {
        readonly List<UltraGridBand> _bands; int _index = -1;
        internal BandEnumerator(List<UltraGridBand> bands) { _bands = bands; }
        public UltraGridBand Current => _bands[_index];
        object IEnumerator.Current => Current;
        public bool MoveNext() => ++_index < _bands.Count;
        public void Reset() => _index = -1;
        public void Dispose() { }
    }

    public class UltraGridBand
    {
        public UltraGridBand(string key, int parentIndex) { Key = key; Columns = new ColumnsCollection(this); SortedColumns = new SortedColumnsCollection(this); ColumnFilters = new ColumnFiltersCollection(this); }
        public string Key { get; set; }
        internal bool Auto;
        internal System.Data.DataTable Table;
        public int Index { get; internal set; }
        public UltraGridLayout Layout { get; internal set; }
        public ColumnsCollection Columns { get; }
        public SortedColumnsCollection SortedColumns { get; }
        public UltraGridOverride Override { get; } = new UltraGridOverride();
        public GroupsCollection Groups { get; } = new GroupsCollection();
        public ColumnFiltersCollection ColumnFilters { get; }
        public BandHeader Header { get; } = new BandHeader();
        public UltraGridBand ParentBand { get; internal set; }
        public bool Hidden { get; set; }
        public bool ColHeadersVisible { get; set; } = true;
        public bool CardView { get; set; }
        public string ScrollTipField { get; set; }
        public string AddButtonCaption { get; set; }
        public string SummaryFooterCaption { get; set; }
        public bool UseRowLayout { get; set; }
        public string Caption { get => Header.Caption; set => Header.Caption = value; }
        internal UltraGridBase Grid => Layout?.Grid;
        /// <summary>
        /// sizeHidden is ignored here as well.
        /// </summary>
        public void PerformAutoResizeColumns(bool sizeHidden, PerformAutoSizeType type) { foreach (var c in Columns) c.PerformAutoResize(type); }
        public override string ToString() => Key;
    }

    public class BandHeader { public string Caption { get; set; } public AppearanceBase Appearance { get; set; } = new Appearance(); }

    public class ColumnsCollection : IEnumerable<UltraGridColumn>, IEnumerable
    {
        readonly List<UltraGridColumn> _list = new List<UltraGridColumn>();
        readonly UltraGridBand _band;
        internal ColumnsCollection(UltraGridBand band) { _band = band; }
        public int Count => _list.Count;
        public UltraGridColumn this[int index] => _list[index];
        public UltraGridColumn this[string key] => Find(key) ?? throw new ArgumentException("No column with the key " + key);
        internal UltraGridColumn Find(string key) => _list.FirstOrDefault(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
            ?? (_band.Table?.Columns.Contains(key) == true ? Attach(new UltraGridColumn(key)) : null);
        public bool Exists(string key) => Find(key) != null;
        public int IndexOf(string key) => _list.FindIndex(c => string.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase));
        public int IndexOf(UltraGridColumn c) => _list.IndexOf(c);
        internal UltraGridColumn Attach(UltraGridColumn c)
        {
            c.Band = _band;
            c.Index = _list.Count;
            if (c.Header.VisiblePosition < 0) c.Header.VisiblePosition = c.Index;
            _list.Add(c);
            return c;
        }
        /// <summary>Adds an unbound column, whose cell values the grid holds.</summary>
        public UltraGridColumn Add(string key) => Add(key, key);
        public UltraGridColumn Add(string key, string caption)
        {
            var c = Attach(new UltraGridColumn(key) { Header = { Caption = caption } });
            _band.Grid?.BuildView();
            return c;
        }
        public void AddRange(object[] columns) { foreach (UltraGridColumn c in columns) Attach(c); }
        public void Remove(UltraGridColumn c) { _list.Remove(c); _band.Grid?.BuildView(); }
        public void Remove(string key) { var c = Find(key); if (c != null) Remove(c); }
        public void ClearUnbound() { _list.RemoveAll(c => c.IsUnbound); _band.Grid?.BuildView(); }
        internal void Clear() => _list.Clear();
        public ColumnEnumerator GetEnumerator() => new ColumnEnumerator(_list);
        IEnumerator<UltraGridColumn> IEnumerable<UltraGridColumn>.GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    public class ColumnEnumerator : Infragistics.Shared.TypedEnumerator<UltraGridColumn>
    {
        public ColumnEnumerator(IEnumerable<UltraGridColumn> items) : base(items) { }
    }

    public class SortedColumnsCollection : IEnumerable<UltraGridColumn>, IEnumerable
    {
        readonly List<UltraGridColumn> _list = new List<UltraGridColumn>();
        readonly UltraGridBand _band;
        internal SortedColumnsCollection(UltraGridBand band) { _band = band; }
        public int Count => _list.Count;
        public UltraGridColumn this[int index] => _list[index];
        public UltraGridColumn this[string key] => _list.FirstOrDefault(c => c.Key == key);
        public int Add(UltraGridColumn column, bool descending) => Add(column, descending, false);
        public int Add(string key, bool descending) => Add(_band.Columns[key], descending, false);
        public int Add(string key, bool descending, bool groupBy) => Add(_band.Columns[key], descending, groupBy);
        /// <summary>
        /// groupBy is ignored, so no group-by rows ever appear, unlike Infragistics, which groups
        /// the band's rows by the column when it is true.
        /// </summary>
        public int Add(UltraGridColumn column, bool descending, bool groupBy)
        {
            _list.Remove(column);
            _list.Add(column);
            column.SetSort(descending ? SortIndicator.Descending : SortIndicator.Ascending);
            _band.Grid?.ApplySort(_band);
            return _list.Count - 1;
        }
        public void Remove(UltraGridColumn c) { _list.Remove(c); c.SetSort(SortIndicator.None); _band.Grid?.ApplySort(_band); }
        public void Clear() { foreach (var c in _list) c.SetSort(SortIndicator.None); _list.Clear(); _band.Grid?.ApplySort(_band); }
        /// <summary>
        /// regroup is ignored, and the band is only sorted again.
        /// </summary>
        public void RefreshSort(bool regroup) => _band.Grid?.ApplySort(_band);
        internal void SetOnly(UltraGridColumn c) { _list.Clear(); if (c != null) _list.Add(c); }
        public IEnumerator<UltraGridColumn> GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _list.GetEnumerator();
    }

    public class UltraGridGroup
    {
        public UltraGridGroup() { }
        /// <summary>
        /// The index is ignored in this stub.
        /// </summary>
        public UltraGridGroup(string key, int index) { Key = key; }
        public string Key { get; set; }
        public HeaderBase Header { get; } = new HeaderBase();
        public bool Hidden { get; set; }
        public int Width { get; set; }
    }

    public class GroupsCollection : List<UltraGridGroup>
    {
        public UltraGridGroup this[string key] => Find(g => g.Key == key);
        public UltraGridGroup Add(string key) { var g = new UltraGridGroup(key, Count); Add(g); return g; }
        public UltraGridGroup Add(string key, string caption) { var g = Add(key); g.Header.Caption = caption; return g; }
        public bool Exists(string key) => this[key] != null;
    }

    public enum FilterComparisionOperator { Equals, NotEquals, LessThan, LessThanOrEqualTo, GreaterThan, GreaterThanOrEqualTo, Like, Match, NotLike, DoesNotMatch, StartsWith, DoesNotStartWith, EndsWith, DoesNotEndWith, Contains, DoesNotContain }

    /// <summary>One test of a cell's value against a compare value.</summary>
    public class FilterCondition
    {
        public FilterCondition(FilterComparisionOperator op, object value) { ComparisionOperator = op; CompareValue = value; }
        public FilterComparisionOperator ComparisionOperator { get; }
        public object CompareValue { get; }

        internal bool Passes(object value, string text)
        {
            var cv = CompareValue == DBNull.Value ? null : CompareValue;
            var t = text ?? "";
            var ct = cv?.ToString() ?? "";
            int Compare()
            {
                if (value == null || value == DBNull.Value) return cv == null ? 0 : -1;
                if (cv == null) return 1;
                if (value is string) return string.Compare(t, ct, StringComparison.CurrentCultureIgnoreCase);
                try { return value is IComparable c ? c.CompareTo(Convert.ChangeType(cv, value.GetType())) : string.Compare(t, ct, StringComparison.CurrentCultureIgnoreCase); }
                catch (Exception e) when (e is FormatException || e is InvalidCastException || e is OverflowException) { return string.Compare(t, ct, StringComparison.CurrentCultureIgnoreCase); }
            }
            bool Like() => Microsoft.VisualBasic.CompilerServices.LikeOperator.LikeString(t, ct, Microsoft.VisualBasic.CompareMethod.Text);
            bool Match() => System.Text.RegularExpressions.Regex.IsMatch(t, ct, System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            switch (ComparisionOperator)
            {
                case FilterComparisionOperator.Equals: return Compare() == 0;
                case FilterComparisionOperator.NotEquals: return Compare() != 0;
                case FilterComparisionOperator.LessThan: return Compare() < 0;
                case FilterComparisionOperator.LessThanOrEqualTo: return Compare() <= 0;
                case FilterComparisionOperator.GreaterThan: return Compare() > 0;
                case FilterComparisionOperator.GreaterThanOrEqualTo: return Compare() >= 0;
                case FilterComparisionOperator.Like: return Like();
                case FilterComparisionOperator.NotLike: return !Like();
                case FilterComparisionOperator.Match: return Match();
                case FilterComparisionOperator.DoesNotMatch: return !Match();
                case FilterComparisionOperator.StartsWith: return t.StartsWith(ct, StringComparison.CurrentCultureIgnoreCase);
                case FilterComparisionOperator.DoesNotStartWith: return !t.StartsWith(ct, StringComparison.CurrentCultureIgnoreCase);
                case FilterComparisionOperator.EndsWith: return t.EndsWith(ct, StringComparison.CurrentCultureIgnoreCase);
                case FilterComparisionOperator.DoesNotEndWith: return !t.EndsWith(ct, StringComparison.CurrentCultureIgnoreCase);
                case FilterComparisionOperator.Contains: return t.IndexOf(ct, StringComparison.CurrentCultureIgnoreCase) >= 0;
                default: return t.IndexOf(ct, StringComparison.CurrentCultureIgnoreCase) < 0;
            }
        }
    }

    public class ColumnFilter
    {
        internal Action Changed;
        FilterLogicalOperator _op;
        public ColumnFilter() { FilterConditions = new FilterConditionsCollection(this); }
        public string Key { get; set; }
        public FilterConditionsCollection FilterConditions { get; }
        public FilterLogicalOperator LogicalOperator { get => _op; set { _op = value; Changed?.Invoke(); } }
        public void ClearFilterConditions() { FilterConditions.Clear(); Changed?.Invoke(); }
        internal bool Passes(object value, string text) =>
            FilterConditions.Count == 0 || (LogicalOperator == FilterLogicalOperator.Or ? FilterConditions.Any(c => c.Passes(value, text)) : FilterConditions.All(c => c.Passes(value, text)));
    }

    public class FilterConditionsCollection : List<FilterCondition>
    {
        readonly ColumnFilter _owner;
        internal FilterConditionsCollection(ColumnFilter owner) { _owner = owner; }
        public FilterCondition Add(FilterComparisionOperator op, object value) { var c = new FilterCondition(op, value); Add(c); _owner.Changed?.Invoke(); return c; }
        /// <summary>A comparison given as another enumeration is taken by its name (Equals, Contains, Like and the like).</summary>
        public FilterCondition Add(Enum op, object value)
        {
            var name = op.ToString();
            if (!Enum.TryParse(name, true, out FilterComparisionOperator o))
            {
                if (name.IndexOf("None", StringComparison.OrdinalIgnoreCase) >= 0) return null;
                o = name.IndexOf("Equal", StringComparison.OrdinalIgnoreCase) >= 0 ? FilterComparisionOperator.Equals : FilterComparisionOperator.StartsWith;
            }
            return Add(o, value);
        }
    }
    public enum FilterLogicalOperator { And, Or }

    /// <summary>The filters of a band's columns; a row shows when it passes them.</summary>
    public class ColumnFiltersCollection : IEnumerable<ColumnFilter>
    {
        readonly Dictionary<string, ColumnFilter> _filters = new Dictionary<string, ColumnFilter>(StringComparer.OrdinalIgnoreCase);
        readonly UltraGridBand _band;
        LogicalOperator _op;
        internal ColumnFiltersCollection(UltraGridBand band) { _band = band; }
        public ColumnFilter this[string key] { get { if (!_filters.TryGetValue(key, out var f)) _filters[key] = f = new ColumnFilter { Key = key, Changed = Changed }; return f; } }
        public ColumnFilter this[UltraGridColumn c] => this[c.Key];
        public LogicalOperator LogicalOperator { get => _op; set { _op = value; Changed(); } }
        public void ClearAllFilters() { foreach (var f in _filters.Values) f.FilterConditions.Clear(); Changed(); }
        void Changed() => _band.Grid?.ApplyFilters();
        internal bool Passes(UltraGridRow row)
        {
            var active = _filters.Values.Where(f => f.FilterConditions.Count > 0 && row.Band.Columns.Exists(f.Key)).ToList();
            if (active.Count == 0) return true;
            bool One(ColumnFilter f) { var cell = row.Cells[f.Key]; return f.Passes(cell.Value, cell.Text); }
            return LogicalOperator == LogicalOperator.Or ? active.Any(One) : active.All(One);
        }
        public IEnumerator<ColumnFilter> GetEnumerator() => _filters.Values.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
    public enum LogicalOperator { And, Or }

    public class HeaderBase
    {
        string _caption;
        internal Action Changed;
        public string Caption { get => _caption; set { _caption = value; Changed?.Invoke(); } }
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public string ToolTipText { get; set; }
        public UltraGridGroup Group { get; set; }
        public bool Fixed { get; set; }
        public bool Enabled { get; set; } = true;
    }

    public class ColumnHeader : HeaderBase
    {
        int _position = -1;
        internal ColumnHeader(UltraGridColumn c) { Column = c; }
        public UltraGridColumn Column { get; }
        public UltraGridBand Band => Column.Band;
        public int VisiblePosition { get => _position; set { _position = value; Changed?.Invoke(); } }
        public SortIndicator SortIndicator { get => Column.SortIndicator; set => Column.SortIndicator = value; }
    }

    /// <summary>A column of a band; bound to a property of the list's items, or unbound.</summary>
    public class UltraGridColumn
    {
        bool _hidden;
        int _width;
        string _format;
        Activation _activation = Activation.AllowEdit;
        ValueList _valueList;
        SortIndicator _sort;
        internal PropertyDescriptor Property;

        public UltraGridColumn(string key) { Key = key; Header = new ColumnHeader(this) { Caption = key }; Header.Changed = Sync; }
        /// <summary>
        /// Only the key, sort, hidden state and value list are kept; index and sortedIndex are
        /// ignored.
        /// </summary>
        public UltraGridColumn(string key, int index, object valueList, int sortedIndex, SortIndicator sort, bool hidden) : this(key) { _sort = sort; _hidden = hidden; _valueList = valueList as ValueList; }
        public string Key { get; set; }
        public int Index { get; internal set; }
        public UltraGridBand Band { get; internal set; }
        public ColumnHeader Header { get; }
        public bool IsBound => Property != null;
        public bool IsUnbound => Property == null;
        public Type DataType { get => Property?.PropertyType ?? _dataType ?? typeof(object); set => _dataType = value; }
        Type _dataType;
        public bool Hidden { get => _hidden; set { _hidden = value; Sync(); } }
        public int Width { get => _width; set { _width = value; Sync(); } }
        public int MinWidth { get; set; }
        public int MaxWidth { get; set; }
        public string Format { get => _format; set { _format = value; Sync(); } }
        public IFormatProvider FormatInfo { get; set; }
        public string NullText { get; set; }
        public string MaskInput { get; set; }
        public Activation CellActivation { get => _activation; set { _activation = value; Sync(); } }
        public ValueList ValueList { get => _valueList; set { _valueList = value; Band?.Grid?.Refresh(); } }
        ColumnStyle _style;
        public ColumnStyle Style { get => _style; set { if (_style == value) return; _style = value; Band?.Grid?.BuildView(); } }
        public AppearanceBase CellAppearance { get; set; } = new Appearance();
        public AppearanceBase CellButtonAppearance { get; set; } = new Appearance();
        public CellClickAction CellClickAction { get; set; }
        public DefaultableBoolean CellMultiLine { get; set; }
        public ColumnAutoSizeMode AutoSizeMode { get; set; }
        public bool AutoSizeEdit { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public ColumnChooserHidden ExcludeFromColumnChooser { get; set; }
        public bool LockedWidth { get; set; }
        public int RowLayoutColumnInfo { get; set; }
        public object Tag { get; set; }
        public object DefaultCellValue { get; set; }
        public ButtonDisplayStyle ButtonDisplayStyle { get; set; }
        public object Editor { get; set; } = new EmbeddableEditorBase();
        public object EditorComponent { get; set; }
        public SortComparisonType SortComparisonType { get; set; }
        public bool IsVisibleInLayout => !Hidden;
        public bool IsChaptered => Property != null && typeof(IList).IsAssignableFrom(Property.PropertyType);
        public DefaultableBoolean HiddenWhenGroupBy { get; set; }
        public SortIndicator SortIndicator
        {
            get => _sort;
            set { if (Band == null) { _sort = value; return; } if (value == SortIndicator.None) Band.SortedColumns.Remove(this); else Band.SortedColumns.Add(this, value == SortIndicator.Descending); }
        }
        internal void SetSort(SortIndicator s) => _sort = s;

        /// <summary>Sizes the column to its header and values.</summary>
        public void PerformAutoResize() => PerformAutoResize(PerformAutoSizeType.VisibleRows);
        /// <summary>
        /// The size type is ignored, and the grid sizes the column the same way for every type.
        /// </summary>
        public void PerformAutoResize(PerformAutoSizeType type) => Band?.Grid?.AutoResize(this);
        /// <summary>
        /// includeHeader is ignored, unlike Infragistics, where false leaves the header text out of
        /// the width.
        /// </summary>
        public void PerformAutoResize(PerformAutoSizeType type, bool includeHeader) => PerformAutoResize(type);
        public int CalculateAutoResizeWidth(PerformAutoSizeType type, bool includeHeader) => Band?.Grid?.PreferredWidth(this) ?? Width;

        void Sync() => Band?.Grid?.SyncColumn(this);
        public override string ToString() => Key;
    }

    public enum ColumnChooserHidden { Default, False, True }
    public enum SortComparisonType { Default, CaseSensitive, CaseInsensitive }

    /// <summary>A row of the grid over one item of the bound list.</summary>
    public class UltraGridRow
    {
        internal readonly UltraGridBase Grid;
        internal readonly Dictionary<string, object> Unbound = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        CellsCollection _cells;
        bool _hidden;
        internal UltraGridRow(UltraGridBase grid, UltraGridBand band, object item) { Grid = grid; Band = band; ListObject = item; }
        public UltraGridBand Band { get; }
        public object ListObject { get; }
        public CellsCollection Cells => _cells ?? (_cells = new CellsCollection(this));
        public int Index => Grid.Rows.IndexOf(this);
        public int ListIndex => Grid.SourceIndexOf(ListObject);
        /// <summary>
        /// Counts hidden and filtered-out rows too, unlike Infragistics, where only visible rows
        /// are counted.
        /// </summary>
        public int VisibleIndex => Index;
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase CellAppearance { get; set; } = new Appearance();
        public AppearanceBase RowSelectorAppearance { get; set; } = new Appearance();
        public Activation Activation { get; set; } = Activation.AllowEdit;
        public object Tag { get; set; }
        public string Description { get; set; }
        public int Height { get; set; }
        public bool Expanded { get; set; }
        public bool Fixed { get; set; }
        /// <summary>
        /// Every row is a plain data row and the kind flags below are fixed, unlike Infragistics,
        /// where group-by, add, filter and summary rows report their kind.
        /// </summary>
        public bool IsDataRow => true;
        public bool IsGroupByRow => false;
        public bool IsAddRow => false;
        public bool IsTemplateAddRow => false;
        public bool IsFilteredOut { get; internal set; }
        public bool IsFilterRow => false;
        public bool IsSummaryRow => false;
        public bool IsActiveRow => Grid.ActiveRow == this;
        public bool Activated { get => IsActiveRow; set { if (value) Grid.ActiveRow = this; else if (IsActiveRow) Grid.ActiveRow = null; } }
        /// <summary>
        /// Always false here, while Infragistics reports whether the row has changes not yet
        /// committed.
        /// </summary>
        public bool DataChanged => false;
        /// <summary>
        /// No row has a parent or children in this stub, so bands never nest, unlike Infragistics.
        /// </summary>
        public bool HasParent() => false;
        public bool HasChild() => false;
        public UltraGridRow ParentRow => null;
        public RowsCollection ParentCollection => Grid.Rows;
        public bool Hidden { get => _hidden; set { _hidden = value; Grid.SyncRow(this); } }
        public bool Visible => !_hidden && !IsFilteredOut;
        public bool Selected { get => Grid.IsSelected(this); set => Grid.Select(this, value); }
        public object GetCellValue(UltraGridColumn column) => Cells[column].Value;
        public object GetCellValue(string key) => Cells[key].Value;
        public string GetCellText(UltraGridColumn column) => Cells[column].Text;
        public void SetCellValue(UltraGridColumn column, object value) => Cells[column].Value = value;
        public bool Activate() { Grid.ActiveRow = this; return true; }
        public bool Delete() => Delete(false);
        /// <summary>
        /// displayPrompt is ignored and the result is always true, while Infragistics can ask the
        /// user to confirm and reports whether the row was deleted.
        /// </summary>
        public bool Delete(bool displayPrompt) { Grid.DeleteRow(this); return true; }
        public bool Update() { (ListObject as IEditableObject)?.EndEdit(); return true; }
        public void CancelUpdate() => (ListObject as IEditableObject)?.CancelEdit();
        public void Refresh() => Grid.RefreshRow(this, false);
        public void Refresh(RefreshRow action) => Grid.RefreshRow(this, action == RefreshRow.FireInitializeRow);
        /// <summary>
        /// Expanding and collapsing do nothing in this stub.
        /// </summary>
        public void ExpandAll() { }
        public void CollapseAll() { }
        public UltraGridRow GetSibling(SiblingRow which) => GetSibling(which, false);
        /// <summary>
        /// spanBands is ignored, and siblings come from the grid's single row list.
        /// </summary>
        public UltraGridRow GetSibling(SiblingRow which, bool spanBands)
        {
            var rows = Grid.Rows; int i = Index;
            switch (which)
            {
                case SiblingRow.First: return rows.Count > 0 ? rows[0] : null;
                case SiblingRow.Last: return rows.Count > 0 ? rows[rows.Count - 1] : null;
                case SiblingRow.Next: return i + 1 < rows.Count ? rows[i + 1] : null;
                default: return i > 0 ? rows[i - 1] : null;
            }
        }
        public override string ToString() => string.Join(", ", Band.Columns.Where(c => !c.Hidden).Select(c => Cells[c].Text));
    }

    public enum RefreshRow { FireInitializeRow, RefreshDisplay, ReloadData }

    /// <summary>A group-by row; this grid does not group, so none is made.</summary>
    public class UltraGridGroupByRow : UltraGridRow
    {
        internal UltraGridGroupByRow(UltraGridBase grid, UltraGridBand band) : base(grid, band, null) { }
        public RowsCollection Rows => Grid.Rows;
        public object Value => null;
        public UltraGridColumn Column => null;
    }

    public class CellsCollection : IEnumerable<UltraGridCell>, IEnumerable
    {
        readonly UltraGridRow _row;
        readonly Dictionary<UltraGridColumn, UltraGridCell> _cells = new Dictionary<UltraGridColumn, UltraGridCell>();
        internal CellsCollection(UltraGridRow row) { _row = row; }
        public int Count => _row.Band.Columns.Count;
        public UltraGridCell this[UltraGridColumn column] { get { if (!_cells.TryGetValue(column, out var c)) _cells[column] = c = new UltraGridCell(_row, column); return c; } }
        public UltraGridCell this[string key] => this[_row.Band.Columns[key]];
        public UltraGridCell this[int index] => this[_row.Band.Columns[index]];
        public bool Exists(string key) => _row.Band.Columns.Exists(key);
        internal bool HasCell(UltraGridColumn c, out UltraGridCell cell) => _cells.TryGetValue(c, out cell);
        public IEnumerator<UltraGridCell> GetEnumerator() => _row.Band.Columns.Select(c => this[c]).GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class UltraGridCell
    {
        internal UltraGridCell(UltraGridRow row, UltraGridColumn column) { Row = row; Column = column; }
        public UltraGridRow Row { get; }
        public UltraGridColumn Column { get; }
        public UltraGridBand Band => Row.Band;
        public AppearanceBase Appearance { get; set; } = new Appearance();
        public AppearanceBase ButtonAppearance { get; set; } = new Appearance();
        public Activation Activation { get; set; } = Activation.AllowEdit;
        public object Tag { get; set; }
        public string ToolTipText { get; set; }
        public bool Hidden { get; set; }
        public ValueList ValueList { get; set; }
        public ColumnStyle Style { get; set; }
        public bool IsInEditMode => Row.Grid.IsEditing(this);
        public bool Activated => Row.Grid.ActiveCell == this;
        /// <summary>
        /// DataChanged is always false and OriginalValue is the current value, unlike Infragistics,
        /// which keeps the value from before the edit until the row is updated.
        /// </summary>
        public bool DataChanged => false;
        public object OriginalValue => Value;
        public bool Selected { get => Row.Grid.IsSelected(this); set => Row.Grid.Select(this, value); }

        /// <summary>The item's property value for a bound column, the grid-held value for an unbound one.</summary>
        public object Value
        {
            get
            {
                if (Column.Property != null) return Row.ListObject == null ? null : Column.Property.GetValue(Row.ListObject);
                return Row.Unbound.TryGetValue(Column.Key, out var v) ? v : Column.DefaultCellValue;
            }
            set
            {
                if (Column.Property != null && Row.ListObject != null)
                {
                    var t = System.Nullable.GetUnderlyingType(Column.Property.PropertyType) ?? Column.Property.PropertyType;
                    object v = value;
                    if (v == null || v == DBNull.Value) v = Row.ListObject is System.Data.DataRowView ? DBNull.Value : null;
                    else if (!t.IsInstanceOfType(v) && v is IConvertible && t != typeof(object)) v = Convert.ChangeType(v, t);
                    Column.Property.SetValue(Row.ListObject, v);
                    (Row.ListObject as IEditableObject)?.EndEdit();
                }
                else Row.Unbound[Column.Key] = value;
                Row.Grid.RefreshRow(Row, false);
            }
        }

        /// <summary>The value as the grid shows it.</summary>
        public string Text => Row.Grid.FormatValue(Column, Value, ValueList);
        public bool Activate() { Row.Grid.ActiveCell = this; return true; }
        /// <summary>
        /// storeInUndo is ignored, and no undo history is kept.
        /// </summary>
        public void SetValue(object value, bool storeInUndo) => Value = value;
        public void Refresh() => Row.Grid.RefreshRow(Row, false);
        /// <summary>
        /// Does nothing in this stub, unlike Infragistics, which drops the pending edit of the
        /// cell.
        /// </summary>
        public void CancelUpdate() { }
        /// <summary>
        /// The selection values are only stored and reach no editor, unlike Infragistics, where
        /// they select text of the cell in edit mode.
        /// </summary>
        public int SelStart { get; set; }
        public int SelLength { get; set; }
        public string SelText { get; set; }
    }

    public class RowsCollection : IEnumerable<UltraGridRow>, IEnumerable
    {
        readonly UltraGridBase _grid;
        internal RowsCollection(UltraGridBase grid) { _grid = grid; }
        public int Count => _grid.List?.Count ?? 0;
        public UltraGridRow this[int index] => _grid.RowFor(_grid.List[index]);
        public UltraGridBand Band => _grid.DisplayLayout.Bands[0];
        public int IndexOf(UltraGridRow row) => _grid.List?.IndexOf(row.ListObject) ?? -1;
        public int VisibleRowCount => this.Count(r => r.Visible);
        public int FilteredInRowCount => this.Count(r => !r.IsFilteredOut);
        public int FilteredInNonGroupByRowCount => FilteredInRowCount;
        public UltraGridRow GetRowWithListIndex(int listIndex) => listIndex >= 0 && listIndex < Count ? this[listIndex] : null;
        public UltraGridRow[] GetAllNonGroupByRows() => this.ToArray();
        public UltraGridRow[] GetFilteredInNonGroupByRows() => this.Where(r => !r.IsFilteredOut).ToArray();
        public UltraGridRow[] GetFilteredOutNonGroupByRows() => this.Where(r => r.IsFilteredOut).ToArray();
        /// <summary>
        /// Ignores the row types and bands and gives every row.
        /// </summary>
        public IEnumerable<UltraGridRow> GetRowEnumerator(GridRowType rowTypes, UltraGridBand band, UltraGridBand lowestBand) => this;
        public void Refresh(RefreshRow action) { if (action == RefreshRow.ReloadData) { _grid.Rebind(); return; } foreach (var r in this.ToList()) _grid.RefreshRow(r, action == RefreshRow.FireInitializeRow); }
        /// <summary>
        /// Expanding and collapsing do nothing here.
        /// </summary>
        public void ExpandAll(bool recursive) { }
        public void CollapseAll(bool recursive) { }
        public UltraGridRow[] All => this.ToArray();
        public IEnumerator<UltraGridRow> GetEnumerator() { var l = _grid.List; if (l == null) yield break; for (int i = 0; i < l.Count; i++) yield return _grid.RowFor(l[i]); }
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
    public enum GridRowType { DataRow, GroupByRow }

    public class SelectedRowsCollection : IEnumerable<UltraGridRow>, IEnumerable
    {
        readonly UltraGridBase _grid;
        internal SelectedRowsCollection(UltraGridBase grid) { _grid = grid; }
        List<UltraGridRow> Items() => _grid.SelectedRowList();
        public int Count => Items().Count;
        public UltraGridRow this[int index] => Items()[index];
        public void Add(UltraGridRow row) => _grid.Select(row, true);
        public void AddRange(UltraGridRow[] rows) { foreach (var r in rows) Add(r); }
        public void Remove(UltraGridRow row) => _grid.Select(row, false);
        public void Clear() => _grid.ClearSelection();
        public bool Contains(UltraGridRow row) => row.Selected;
        public UltraGridRow[] All => Items().ToArray();
        public IEnumerator<UltraGridRow> GetEnumerator() => Items().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class SelectedCellsCollection : IEnumerable<UltraGridCell>, IEnumerable
    {
        readonly UltraGridBase _grid;
        internal SelectedCellsCollection(UltraGridBase grid) { _grid = grid; }
        List<UltraGridCell> Items() => _grid.SelectedCellList();
        public int Count => Items().Count;
        public UltraGridCell this[int index] => Items()[index];
        public void Add(UltraGridCell c) => _grid.Select(c, true);
        public void Clear() => _grid.ClearSelection();
        public IEnumerator<UltraGridCell> GetEnumerator() => Items().GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class Selected
    {
        internal Selected(UltraGridBase grid) { Rows = new SelectedRowsCollection(grid); Cells = new SelectedCellsCollection(grid); }
        public SelectedRowsCollection Rows { get; }
        public SelectedCellsCollection Cells { get; }
        /// <summary>
        /// A plain list that is not tied to the grid, so adding headers selects no column, unlike
        /// Infragistics.
        /// </summary>
        public List<ColumnHeader> Columns { get; } = new List<ColumnHeader>();
    }
}
