// Stand-in for the vendor's C1.Win.C1FlexGrid assembly: rows, columns, their collections, nodes and cell ranges.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    /// <summary>What rows and columns share.</summary>
    public abstract class RowCol
    {
        public C1FlexGrid Grid { get; internal set; }
        internal IList Owner;
        internal CellStyle _style;
        internal bool _visible = true;
        internal int _size = -1;

        internal int _index = -1;
        public int Index
        {
            get
            {
                if (Owner == null) return -1;
                if (_index >= 0 && _index < Owner.Count && Owner[_index] == this) return _index;
                return _index = Owner.IndexOf(this);
            }
        }
        public bool Visible { get { return _visible; } set { _visible = value; Changed(); } }
        public bool IsVisible { get { return _visible && Grid != null; } }
        public bool AllowEditing { get; set; } = true;
        public bool AllowDragging { get; set; } = true;
        public bool AllowMerging { get; set; }
        public bool AllowResizing { get; set; } = true;
        public bool AllowSorting { get; set; } = true;
        public object UserData { get; set; }
        public bool Selected
        {
            get { return Grid != null && Grid.IsSelected(this); }
            set { if (Grid != null) Grid.SetSelected(this, value); }
        }

        public CellStyle Style { get { return _style; } set { _style = value; Changed(); } }
        public CellStyle StyleNew
        {
            get
            {
                if (_style == null || _style.BuiltIn)
                {
                    string name = (this is Row ? "Row" : "Col") + "_" + Guid.NewGuid().ToString("N");
                    var s = new CellStyle(name, _style ?? Grid.Styles.Normal, Grid.Styles);
                    _style = s;
                }
                return _style;
            }
        }
        public CellStyle StyleDisplay { get { return _style ?? Grid.Styles.Normal; } }

        T StyleGet<T>(string key, T fallback) { object v; return _style != null && _style.TryOwn(key, out v) ? (T)v : fallback; }
        public Type DataType
        {
            get
            {
                var t = StyleGet<Type>("DataType", null);
                var b = (this as Column)?.Bound;
                return t ?? (b == null ? null : Nullable.GetUnderlyingType(b.PropertyType) ?? b.PropertyType);
            }
            set { StyleNew.DataType = value; }
        }
        public string Format { get { return StyleGet("Format", ""); } set { StyleNew.Format = value; } }
        public string ComboList { get { return StyleGet("ComboList", ""); } set { StyleNew.ComboList = value; } }
        public IDictionary DataMap { get { return StyleGet<IDictionary>("DataMap", null); } set { StyleNew.DataMap = value; } }
        public Control Editor { get { return StyleGet<Control>("Editor", null); } set { StyleNew.Editor = value; } }
        public TextAlignEnum TextAlign { get { return StyleGet("TextAlign", TextAlignEnum.GeneralCenter); } set { StyleNew.TextAlign = value; } }

        /// <summary>
        /// In this stub, only the Style and UserData flags do anything here: the Content flag
        /// leaves the row's or column's cell data in place, unlike the library's RowCol.Clear,
        /// which also clears the cells' contents when that flag is given.
        /// </summary>
        public void Clear(ClearFlags flags)
        {
            if ((flags & ClearFlags.Style) != 0) _style = null;
            if ((flags & ClearFlags.UserData) != 0) UserData = null;
            Changed();
        }

        internal void Changed() { if (Grid != null) Grid.LayoutChanged(); }
        public void Invalidate() { if (Grid != null) Grid.Invalidate(); }
    }

    public class Row : RowCol
    {
        internal readonly Dictionary<Column, object> Data = new Dictionary<Column, object>();
        internal Dictionary<Column, CellExtra> Extra;
        internal Node _node;
        object _dataSource;

        public int Height { get { return _size; } set { _size = value; Changed(); } }
        public int HeightDisplay { get { return Grid == null ? _size : Grid.RowHeight(this); } set { Height = value; } }
        public int Top { get { return Grid == null ? 0 : Grid.RowTop(Index); } }
        public int Bottom { get { return Top + HeightDisplay; } }
        public object DataSource { get { return _dataSource; } set { _dataSource = value; } }
        public bool IsNode { get { return _node != null; } set { if (value && _node == null) _node = new Node(this, 0); if (!value) _node = null; Changed(); } }
        public Node Node { get { return _node; } }

        public void Move(int indexNew) { Grid.Rows.Move(Index, indexNew); }

        public object this[int col]
        {
            get { return Grid.GetData(Index, col); }
            set { Grid.SetData(Index, col, value); }
        }
        public object this[string colName]
        {
            get { return Grid.GetData(Index, colName); }
            set { Grid.SetData(Index, colName, value); }
        }
        public object this[Column col]
        {
            get { return Grid.GetData(Index, col.Index); }
            set { Grid.SetData(Index, col.Index, value); }
        }
    }

    public class Column : RowCol
    {
        internal PropertyDescriptor Bound;
        string _name = "";

        public string Name { get { return _name; } set { _name = value ?? ""; } }
        public string Caption
        {
            get { return Grid == null || Grid.Rows.Fixed == 0 ? _name : Convert.ToString(Grid.GetData(0, Index)); }
            set { if (Grid != null && Grid.Rows.Fixed > 0) Grid.SetData(0, Index, value); }
        }
        public int Width { get { return _size; } set { _size = value; Changed(); } }
        public int WidthDisplay { get { return Grid == null ? _size : Grid.ColWidth(this); } set { Width = value; } }
        public SortFlags Sort { get; set; }
        public AllowFiltering AllowFiltering { get; set; }
        public TextAlignEnum TextAlignFixed { get; set; } = TextAlignEnum.LeftCenter;
        internal ValueFilter Filter;
        /// <summary>The filter that hides rows by this column, or null.</summary>
        public IC1ColumnFilter ActiveFilter { get { return Filter; } }
        public object Tag { get; set; }
        public void Move(int indexNew) { Grid.Cols.Move(Index, indexNew); }

        public object this[int row]
        {
            get { return Grid.GetData(row, Index); }
            set { Grid.SetData(row, Index, value); }
        }
    }

    /// <summary>
    /// This stub declares only Apply; the library's filter interface also has members such as
    /// IsActive and Reset.
    /// </summary>
    public interface IC1ColumnFilter
    {
        bool Apply(object value);
    }

    internal class CellExtra
    {
        public CellStyle Style;
        public Image Image;
        public object UserData;
        public CheckEnum Check;
    }

    /// <summary>Rows or columns in display order, with a count of fixed and frozen ones at the front.</summary>
    public abstract class RowColCollection<T> : IEnumerable where T : RowCol, new()
    {
        internal readonly List<T> List = new List<T>();
        internal C1FlexGrid Grid;
        int _fixed = 1, _frozen;

        internal RowColCollection(C1FlexGrid grid) { Grid = grid; }

        internal T Make()
        {
            return new T { Grid = Grid, Owner = List };
        }
        internal void Put(int at, T item) { List.Insert(at, item); }
        internal void Take(int at) { List.RemoveAt(at); }

        public int Count
        {
            get { return List.Count; }
            set
            {
                if (value < 0) value = 0;
                if (_fixed > value) _fixed = value; // fewer rows than fixed ones: the fixed rows go too
                while (List.Count < value) Put(List.Count, Make());
                while (List.Count > value) Take(List.Count - 1);
                Grid.StructureChanged();
            }
        }
        public int Fixed
        {
            get { return _fixed; }
            set { _fixed = value; if (Count < value) Count = value; Grid.StructureChanged(); }
        }
        public int Frozen { get { return _frozen; } set { _frozen = value; Grid.LayoutChanged(); } }
        public int DefaultSize { get; set; } = -1;
        public int MinSize { get; set; }
        public int MaxSize { get; set; }
        public T this[int index] { get { return List[index]; } }

        public T Add() { return Insert(List.Count); }
        public T Insert(int index)
        {
            var item = Make();
            Put(index, item);
            Grid.StructureChanged();
            return item;
        }
        public void Remove(int index) { Take(index); Grid.StructureChanged(); }
        public void Remove(T item) { int i = List.IndexOf(item); if (i >= 0) Remove(i); }
        public void RemoveRange(int index, int count) { for (int i = 0; i < count; i++) Take(index); Grid.StructureChanged(); }
        public void Move(int indexOld, int indexNew)
        {
            if (indexOld == indexNew) return;
            T item = List[indexOld];
            Take(indexOld);
            Put(Math.Min(indexNew, List.Count), item);
            Grid.StructureChanged();
        }
        public void MoveRange(int index, int count, int indexNew)
        {
            var items = List.GetRange(index, count);
            List.RemoveRange(index, count);
            List.InsertRange(Math.Min(indexNew, List.Count), items);
            Grid.StructureChanged();
        }
        public bool Contains(T item) { return List.Contains(item); }
        public IEnumerator GetEnumerator() { return List.GetEnumerator(); }
    }

    public class RowCollection : RowColCollection<Row>
    {
        internal RowCollection(C1FlexGrid grid) : base(grid) { }
        internal RowCollection(C1FlexGrid grid, IEnumerable<Row> rows) : base(grid) { List.AddRange(rows); }

        public Node InsertNode(int index, int level)
        {
            var r = Insert(index);
            r._node = new Node(r, level);
            Grid.LayoutChanged();
            return r._node;
        }
        /// <summary>The rows that the user has selected (ListBox mode) or that the selection covers, as a list apart from the grid's.</summary>
        public RowCollection Selected
        {
            get
            {
                var rows = new List<Row>();
                foreach (Row r in List) if (Grid.IsSelected(r)) rows.Add(r);
                return new RowCollection(Grid, rows);
            }
        }
    }

    public class ColumnCollection : RowColCollection<Column>
    {
        internal ColumnCollection(C1FlexGrid grid) : base(grid) { }

        public Column this[string name]
        {
            get
            {
                int i = IndexOf(name);
                return i < 0 ? null : List[i];
            }
        }
        public bool Contains(string name) { return IndexOf(name) >= 0; }
        public int IndexOf(string name)
        {
            for (int i = 0; i < List.Count; i++)
                if (string.Equals(List[i].Name, name, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }
    }

    /// <summary>An outline node: a row with a level, shown or hidden with the rows below it.</summary>
    public class Node
    {
        readonly Row _row;
        int _level;
        bool _collapsed;
        internal Node(Row row, int level) { _row = row; _level = level; }

        public Row Row { get { return _row; } }
        public int Level { get { return _level; } set { _level = value; _row.Changed(); } }
        public object Key { get { return _row.UserData; } set { _row.UserData = value; } }

        public bool Collapsed
        {
            get { return _collapsed; }
            set
            {
                _collapsed = value;
                var grid = _row.Grid;
                int i = _row.Index + 1;
                bool hideAll = value;
                int hiddenBelowLevel = int.MaxValue;
                for (; i < grid.Rows.Count; i++)
                {
                    var r = grid.Rows[i];
                    int lvl = r.Node != null ? r.Node.Level : int.MaxValue;
                    if (r.Node != null && lvl <= _level) break;
                    if (hideAll) { r._visible = false; continue; }
                    if (lvl > hiddenBelowLevel) { r._visible = false; continue; }
                    hiddenBelowLevel = int.MaxValue;
                    r._visible = true;
                    if (r.Node != null && r.Node.Collapsed) hiddenBelowLevel = lvl;
                }
                grid.LayoutChanged();
            }
        }
        public bool Expanded { get { return !Collapsed; } set { Collapsed = !value; } }

        /// <summary>The node's row and every row below it that belongs to it.</summary>
        public CellRange GetCellRange()
        {
            int last = _row.Index;
            for (int i = _row.Index + 1; i < _row.Grid.Rows.Count; i++)
            {
                var n = _row.Grid.Rows[i].Node;
                if (n != null && n.Level <= _level) break;
                last = i;
            }
            return _row.Grid.GetCellRange(_row.Index, 0, last, _row.Grid.Cols.Count - 1);
        }
    }

    /// <summary>How the outline tree is shown.</summary>
    public class GridTree
    {
        readonly C1FlexGrid _grid;
        int _column = -1;
        internal GridTree(C1FlexGrid grid) { _grid = grid; }
        public int Column { get { return _column; } set { _column = value; _grid.Invalidate(); } }
        public TreeStyleFlags Style { get; set; }
        internal int Indent = 12;
        public Color LineColor { get; set; } = SystemColors.ControlDark;
    }

    /// <summary>A block of cells: r1,c1 is where the selection started, r2,c2 where it ends.</summary>
    public struct CellRange
    {
        internal C1FlexGrid Grid;
        public int r1, c1, r2, c2;

        internal CellRange(C1FlexGrid grid, int row1, int col1, int row2, int col2)
        { Grid = grid; r1 = row1; c1 = col1; r2 = row2; c2 = col2; }

        public int TopRow { get { return Math.Min(r1, r2); } }
        public int BottomRow { get { return Math.Max(r1, r2); } }
        public int LeftCol { get { return Math.Min(c1, c2); } }
        public int RightCol { get { return Math.Max(c1, c2); } }
        public bool IsSingleCell { get { return r1 == r2 && c1 == c2; } }
        public bool IsValid
        {
            get { return Grid != null && TopRow >= 0 && LeftCol >= 0 && BottomRow < Grid.Rows.Count && RightCol < Grid.Cols.Count; }
        }
        public void Normalize() { int t = TopRow, b = BottomRow, l = LeftCol, r = RightCol; r1 = t; r2 = b; c1 = l; c2 = r; }
        public bool Contains(int row, int col) { return ContainsRow(row) && ContainsCol(col); }
        public bool ContainsRow(int row) { return row >= TopRow && row <= BottomRow; }
        public bool ContainsCol(int col) { return col >= LeftCol && col <= RightCol; }

        void Each(Action<int, int> act)
        {
            for (int r = TopRow; r <= BottomRow; r++) for (int c = LeftCol; c <= RightCol; c++) act(r, c);
        }
        public CellStyle Style
        {
            get { return IsValid ? Grid.GetCellStyle(r1, c1) : null; }
            set { var g = Grid; Each((r, c) => g.SetCellStyle(r, c, value)); }
        }
        public CellStyle StyleNew
        {
            get
            {
                var s = Style;
                if (s == null || s.BuiltIn)
                {
                    s = new CellStyle("Cell_" + Guid.NewGuid().ToString("N"), s ?? Grid.Styles.Normal, Grid.Styles);
                    Style = s;
                }
                return s;
            }
        }
        public CellStyle StyleDisplay { get { return Style ?? Grid.Styles.Normal; } }
        /// <summary>The cells' display text, tab between columns and new line between rows.</summary>
        public string Clip
        {
            get
            {
                var sb = new System.Text.StringBuilder();
                for (int r = TopRow; r <= BottomRow; r++)
                {
                    for (int c = LeftCol; c <= RightCol; c++) { if (c > LeftCol) sb.Append('\t'); sb.Append(Grid.GetDataDisplay(r, c)); }
                    if (r < BottomRow) sb.Append("\r\n");
                }
                return sb.ToString();
            }
            set
            {
                string[] lines = (value ?? "").Replace("\r\n", "\n").Split('\n');
                for (int i = 0; i < lines.Length && TopRow + i <= BottomRow; i++)
                {
                    string[] cells = lines[i].Split('\t');
                    for (int j = 0; j < cells.Length && LeftCol + j <= RightCol; j++) Grid.SetData(TopRow + i, LeftCol + j, cells[j]);
                }
            }
        }
        public void Clear(ClearFlags flags) { var g = Grid; Each((r, c) => g.ClearCell(r, c, flags)); }
    }

    public class CellRangeCollection : CollectionBase
    {
        public int Add(CellRange range) { return List.Add(range); }
    }

    /// <summary>What lies under a point of the grid.</summary>
    public struct HitTestInfo
    {
        internal HitTestInfo(int row, int col, HitTestTypeEnum type, Point pt) { Row = row; Column = col; Type = type; Point = pt; }
        public int Row { get; private set; }
        public int Column { get; private set; }
        public HitTestTypeEnum Type { get; private set; }
        public Point Point { get; private set; }
        public int X { get { return Point.X; } }
        public int Y { get { return Point.Y; } }
    }
}
