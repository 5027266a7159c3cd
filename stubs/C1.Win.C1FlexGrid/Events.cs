// Stand-in for the vendor's C1.Win.C1FlexGrid assembly: event arguments, delegates, the editor interface and the data map.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public delegate void RowColEventHandler(object sender, RowColEventArgs e);
    public delegate void RangeEventHandler(object sender, RangeEventArgs e);
    public delegate void KeyEditEventHandler(object sender, KeyEditEventArgs e);
    public delegate void SortColEventHandler(object sender, SortColEventArgs e);
    public delegate void DragRowColEventHandler(object sender, DragRowColEventArgs e);
    public delegate void OwnerDrawCellEventHandler(object sender, OwnerDrawCellEventArgs e);
    public delegate void ValidateEditEventHandler(object sender, ValidateEditEventArgs e);
    public delegate void BeforeMouseDownEventHandler(object sender, BeforeMouseDownEventArgs e);
    public delegate void GridChangedEventHandler(object sender, GridChangedEventArgs e);

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
        public bool Cancel { get; set; }
    }

    public class RangeEventArgs : EventArgs
    {
        public RangeEventArgs(CellRange oldRange, CellRange newRange) { OldRange = oldRange; NewRange = newRange; }
        public CellRange OldRange { get; }
        public CellRange NewRange { get; }
        public bool Cancel { get; set; }
    }

    public class KeyEditEventArgs : KeyEventArgs
    {
        public KeyEditEventArgs(int row, int col, KeyEventArgs e) : base(e.KeyData) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
    }

    public class SortColEventArgs : EventArgs
    {
        public SortColEventArgs(int col, SortFlags order) { Col = col; Order = order; }
        public int Col { get; }
        public SortFlags Order { get; set; }
        public bool Cancel { get; set; }
        public bool Handled { get; set; }
    }

    public class DragRowColEventArgs : EventArgs
    {
        public DragRowColEventArgs(int index, int position) { Col = index; Row = index; Position = position; }
        public int Col { get; }
        public int Row { get; }
        public int Position { get; set; }
        public bool Cancel { get; set; }
    }

    [Flags] internal enum DrawCellFlags { Background = 1, Border = 2, Content = 4, All = 7 }

    public class OwnerDrawCellEventArgs : EventArgs
    {
        readonly C1FlexGrid _grid;
        internal OwnerDrawCellEventArgs(C1FlexGrid grid, Graphics g, int row, int col, Rectangle bounds, CellStyle style, string text, Image image)
        { _grid = grid; Graphics = g; Row = row; Col = col; Bounds = bounds; Style = style; Text = text; Image = image; }
        public Graphics Graphics { get; }
        public int Row { get; }
        public int Col { get; }
        public Rectangle Bounds { get; }
        public CellStyle Style { get; set; }
        public string Text { get; set; }
        public Image Image { get; set; }
        public bool Handled { get; set; }
        internal DrawCellFlags Drawn;
        public void DrawCell() { DrawCell(DrawCellFlags.All); }
        void DrawCell(DrawCellFlags flags)
        {
            _grid.PaintCell(Graphics, Row, Col, Bounds, Style, Text, Image, flags & ~Drawn);
            Drawn |= flags;
            if (Drawn == DrawCellFlags.All) Handled = true;
        }
    }

    public class ValidateEditEventArgs : RowColEventArgs
    {
        public ValidateEditEventArgs(int row, int col, CheckEnum checkbox) : base(row, col) { Checkbox = checkbox; }
        public CheckEnum Checkbox { get; }
    }

    public class BeforeMouseDownEventArgs : EventArgs
    {
        public BeforeMouseDownEventArgs(MouseButtons button, int clicks, int x, int y, int delta)
        { Button = button; Clicks = clicks; X = x; Y = y; Delta = delta; }
        public MouseButtons Button { get; }
        public int Clicks { get; }
        public int X { get; }
        public int Y { get; }
        public int Delta { get; }
        public bool Cancel { get; set; }
    }

    public class GridChangedEventArgs : EventArgs
    {
        internal GridChangedEventArgs() { }
    }

    /// <summary>What a control must offer to serve as a cell editor of the grid.</summary>
    public interface IC1EmbeddedEditor
    {
        void C1EditorInitialize(object value, IDictionary editorAttributes);
        object C1EditorGetValue();
        bool C1EditorValueIsValid();
        System.Drawing.Design.UITypeEditorEditStyle C1EditorGetStyle();
        void C1EditorUpdateBounds(Rectangle rc);
        string C1EditorFormat(object value, string mask);
        bool C1EditorKeyDownFinishEdit(KeyEventArgs e);
    }

    /// <summary>
    /// A data map whose items have several columns: the key column is stored in the cell, the display
    /// column is shown, and the drop-down list shows all the display columns.
    /// </summary>
    public class MultiColumnDictionary : IDictionary
    {
        readonly List<object> _keys = new List<object>();
        readonly List<string[]> _columns = new List<string[]>();
        readonly int _display;

        public MultiColumnDictionary(DataTable table, string keyColumn, string[] columnNames, int displayColumn)
            : this(table == null ? null : table.DefaultView, keyColumn, columnNames, displayColumn) { }

        public MultiColumnDictionary(IList list, string keyColumn, string[] columnNames, int displayColumn)
        {
            _display = displayColumn;
            if (list == null) return;
            foreach (object item in list)
            {
                _keys.Add(Field(item, keyColumn));
                var cols = new string[columnNames.Length];
                for (int i = 0; i < cols.Length; i++) cols[i] = Convert.ToString(Field(item, columnNames[i]));
                _columns.Add(cols);
            }
        }

        static object Field(object item, string name)
        {
            if (item is DataRowView) return ((DataRowView)item)[name];
            if (item is DataRow) return ((DataRow)item)[name];
            var p = System.ComponentModel.TypeDescriptor.GetProperties(item)[name];
            return p == null ? null : p.GetValue(item);
        }

        int Find(object key)
        {
            for (int i = 0; i < _keys.Count; i++)
                if (Equals(_keys[i], key) || (key != null && _keys[i] != null && Convert.ToString(_keys[i]) == Convert.ToString(key))) return i;
            return -1;
        }

        internal string ListText(int i) { return string.Join(" - ", _columns[i]); }
        internal object KeyAt(int i) { return _keys[i]; }

        public object this[object key]
        {
            get { int i = Find(key); return i < 0 ? null : _columns[i][Math.Min(_display, _columns[i].Length - 1)]; }
            set { throw new NotSupportedException(); }
        }
        public ICollection Keys { get { return _keys.ToArray(); } }
        public ICollection Values { get { var v = new List<object>(); for (int i = 0; i < _keys.Count; i++) v.Add(this[_keys[i]]); return v; } }
        public bool Contains(object key) { return Find(key) >= 0; }
        public void Add(object key, object value) { _keys.Add(key); _columns.Add(new[] { Convert.ToString(value) }); }
        public void Clear() { _keys.Clear(); _columns.Clear(); }
        public void Remove(object key) { int i = Find(key); if (i >= 0) { _keys.RemoveAt(i); _columns.RemoveAt(i); } }
        public bool IsReadOnly { get { return false; } }
        public bool IsFixedSize { get { return false; } }
        public int Count { get { return _keys.Count; } }
        public object SyncRoot { get { return this; } }
        public bool IsSynchronized { get { return false; } }
        public void CopyTo(Array array, int index) { foreach (DictionaryEntry e in this) array.SetValue(e, index++); }
        public IDictionaryEnumerator GetEnumerator()
        {
            var h = new System.Collections.Specialized.ListDictionary();
            for (int i = 0; i < _keys.Count; i++) if (_keys[i] != null && !h.Contains(_keys[i])) h.Add(_keys[i], this[_keys[i]]);
            return h.GetEnumerator();
        }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    /// <summary>The small pictures the grid draws, by kind.</summary>
    public class GridGlyphs
    {
        readonly Dictionary<GlyphEnum, Image> _images = new Dictionary<GlyphEnum, Image>();
        public Image this[GlyphEnum glyph]
        {
            get
            {
                if (!_images.TryGetValue(glyph, out Image img))
                {
                    var bmp = new Bitmap(9, 9);
                    using (var g = Graphics.FromImage(bmp))
                    {
                        if (glyph == GlyphEnum.DBAdd) { g.DrawLine(Pens.Black, 4, 0, 4, 8); g.DrawLine(Pens.Black, 0, 4, 8, 4); }
                        else if (glyph == GlyphEnum.Ascending) g.FillPolygon(Brushes.Gray, new[] { new Point(0, 7), new Point(8, 7), new Point(4, 1) });
                        else if (glyph == GlyphEnum.Descending) g.FillPolygon(Brushes.Gray, new[] { new Point(0, 1), new Point(8, 1), new Point(4, 7) });
                        else g.FillPolygon(Brushes.Black, new[] { new Point(2, 0), new Point(7, 4), new Point(2, 8) });
                    }
                    _images[glyph] = img = bmp;
                }
                return img;
            }
            set { _images[glyph] = value; }
        }
    }
}
