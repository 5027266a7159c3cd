// Stand-in for the vendor's C1.Win.C1FlexGrid assembly: filtering rows by a value of a column, chosen
// from a list under the column header.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;

namespace C1.Win.C1FlexGrid
{
    /// <summary>Keeps the rows whose cell shows one value.</summary>
    internal class ValueFilter : IC1ColumnFilter
    {
        public string Text;
        public bool Apply(object value)
        {
            string s = value == null || value is DBNull ? "" : Convert.ToString(value);
            return s == Text;
        }
    }

    public partial class C1FlexGrid
    {
        const int FilterGlyph = 12;

        bool CanFilter(int col) { return _allowFiltering && col >= Cols.Fixed && Cols[col].AllowFiltering != C1.Win.C1FlexGrid.AllowFiltering.None; }

        Rectangle FilterGlyphRect(Rectangle header) { return new Rectangle(header.Right - FilterGlyph - 2, header.Top + (header.Height - FilterGlyph) / 2, FilterGlyph, FilterGlyph); }

        void PaintFilterGlyph(Graphics g, int col, Rectangle rc)
        {
            var r = FilterGlyphRect(rc);
            var pts = new[] { new Point(r.Left + 2, r.Top + 3), new Point(r.Right - 2, r.Top + 3), new Point(r.Left + r.Width / 2, r.Bottom - 3) };
            g.FillPolygon(Cols[col].Filter != null ? Brushes.RoyalBlue : SystemBrushes.ControlDark, pts);
        }

        /// <summary>Opens the list of the column's values under its header; a pick filters the rows.</summary>
        void ShowFilterList(int col, Rectangle header)
        {
            // shown as the cells show them, kept as the values are
            var values = new SortedDictionary<string, string>(StringComparer.CurrentCulture);
            for (int r = Rows.Fixed; r < Rows.Count && values.Count < 500; r++) values[GetDataDisplay(r, col)] = DisplayForFilter(r, col);
            var menu = new ContextMenuStrip();
            var all = (ToolStripMenuItem)menu.Items.Add("(Show all)");
            all.Checked = Cols[col].Filter == null;
            all.Click += (s, e) => SetFilter(col, null);
            foreach (var kv in values)
            {
                var item = (ToolStripMenuItem)menu.Items.Add(kv.Key.Length == 0 ? "(Blank)" : kv.Key);
                item.Checked = Cols[col].Filter != null && Cols[col].Filter.Text == kv.Value;
                string value = kv.Value;
                item.Click += (s, e) => SetFilter(col, value);
            }
            menu.Closed += (s, e) => { if (IsHandleCreated) BeginInvoke((MethodInvoker)menu.Dispose); else menu.Dispose(); };
            menu.Show(this, new Point(header.Left, header.Bottom));
        }

        string DisplayForFilter(int row, int col)
        {
            object v = GetData(row, col);
            return v == null || v is DBNull ? "" : Convert.ToString(v);
        }

        void SetFilter(int col, string value)
        {
            var e = new CancelEventArgs();
            BeforeFilter?.Invoke(this, e);
            if (e.Cancel) return;
            Cols[col].Filter = value == null ? null : new ValueFilter { Text = value };
            ApplyFilters();
            AfterFilter?.Invoke(this, EventArgs.Empty);
        }

        void ApplyFilters()
        {
            for (int r = Rows.Fixed; r < Rows.Count; r++)
            {
                bool show = true;
                for (int c = Cols.Fixed; c < Cols.Count && show; c++)
                    if (Cols[c].Filter != null && !Cols[c].Filter.Apply(GetData(r, c))) show = false;
                Rows[r]._visible = show;
            }
            LayoutChanged();
        }

        /// <summary>The column filters as XML, to be saved and given back later.</summary>
        public string FilterDefinition
        {
            get
            {
                var root = new XElement("ColumnFilters");
                foreach (Column c in Cols)
                    if (c.Filter != null) root.Add(new XElement("ColumnFilter", new XAttribute("Name", c.Name), new XAttribute("Index", c.Index), new XAttribute("Value", c.Filter.Text)));
                return root.ToString(SaveOptions.DisableFormatting);
            }
            set
            {
                foreach (Column c in Cols) c.Filter = null;
                if (!string.IsNullOrEmpty(value))
                {
                    foreach (var f in XElement.Parse(value).Elements("ColumnFilter"))
                    {
                        string name = (string)f.Attribute("Name") ?? "";
                        int index = Cols.IndexOf(name);
                        if (index < 0 || name.Length == 0) index = (int?)f.Attribute("Index") ?? -1;
                        if (index >= Cols.Fixed && index < Cols.Count) Cols[index].Filter = new ValueFilter { Text = (string)f.Attribute("Value") ?? "" };
                    }
                }
                ApplyFilters();
            }
        }
    }
}
