// Stand-in for the vendor assembly Infragistics.Win.UltraWinChart: a chart control that draws its data
// plainly, as columns or a pie, from the first text and the numeric members of its rows.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Infragistics.UltraChart.Resources.Appearance;
using Infragistics.UltraChart.Shared.Events;
using Infragistics.UltraChart.Shared.Styles;

namespace Infragistics.UltraChart.Shared.Styles
{
    public enum AxisNumber { X_Axis, Y_Axis }
}

namespace Infragistics.UltraChart.Shared.Events
{
    public class ChartDataEventArgs : EventArgs
    {
        public ChartDataEventArgs(object primitive, int row, int column, object value) { Primitive = primitive; DataRow = row; DataColumn = column; DataValue = value; }
        public object Primitive { get; }
        public int DataRow { get; }
        public int DataColumn { get; }
        public object DataValue { get; }
        public string RowLabel { get; set; }
        public string ColumnLabel { get; set; }
    }
    public delegate void ChartDataEventHandler(object sender, ChartDataEventArgs e);
}

namespace Infragistics.UltraChart.Resources.Appearance
{
    public class PaintElement { public PaintElementType ElementType { get; set; } public Color Fill { get; set; } public Color FillStopColor { get; set; } }
    public class GradientEffect { public Infragistics.Win.GradientStyle Style { get; set; } public bool Enabled { get; set; } = true; }
    public class ChartTextAppearance
    {
        public Font ChartTextFont { get; set; }
        public int Column { get; set; }
        public int Row { get; set; }
        public string ItemFormatString { get; set; }
        public bool Visible { get; set; }
        public Color FontColor { get; set; }
    }
    public class GridLines { public bool Visible { get; set; } public LineDrawStyle DrawStyle { get; set; } public Color Color { get; set; } public byte AlphaLevel { get; set; } }
    public class LayoutSettings { public AxisLabelLayoutBehaviors Behavior { get; set; } }
    public class LabelStyle
    {
        public StringAlignment VerticalAlign { get; set; }
        public StringAlignment HorizontalAlign { get; set; }
        public TextOrientation Orientation { get; set; }
        public LayoutSettings Layout { get; } = new LayoutSettings();
        public Font Font { get; set; }
        public Color FontColor { get; set; }
        public bool Visible { get; set; } = true;
        public string FormatString { get; set; }
        public string ItemFormatString { get; set; }
    }
    public class AxisLabels : LabelStyle { public LabelStyle SeriesLabels { get; } = new LabelStyle(); }
    public class MarginValue { public double Value { get; set; } }
    public class AxisMargin { public MarginValue Near { get; } = new MarginValue(); public MarginValue Far { get; } = new MarginValue(); }
    public class AxisItem
    {
        public bool Visible { get; set; } = true;
        public AxisTickStyle TickmarkStyle { get; set; }
        public double TickmarkInterval { get; set; }
        public GridLines MajorGridLines { get; } = new GridLines();
        public GridLines MinorGridLines { get; } = new GridLines();
        public int LineThickness { get; set; }
        public AxisLabels Labels { get; } = new AxisLabels();
        public AxisMargin Margin { get; } = new AxisMargin();
        public int Extent { get; set; }
    }
    public class AxisAppearance
    {
        public AxisItem X { get; } = new AxisItem();
        public AxisItem Y { get; } = new AxisItem();
        public AxisItem Z { get; } = new AxisItem();
        public AxisItem X2 { get; } = new AxisItem { Visible = false };
        public AxisItem Y2 { get; } = new AxisItem { Visible = false };
        public AxisItem Z2 { get; } = new AxisItem { Visible = false };
        public PaintElement PE { get; set; } = new PaintElement();
        public Color BackColor { get; set; }
    }
    public class ChartTextCollection : List<ChartTextAppearance> { }
    public class PieLabels { public Font Font { get; set; } public string FormatString { get; set; } public LineDrawStyle LeaderDrawStyle { get; set; } }
    public class PieChartAppearance { public ChartTextCollection ChartText { get; } = new ChartTextCollection(); public PieLabels Labels { get; } = new PieLabels(); }
    public class ColumnChartAppearance { public ChartTextCollection ChartText { get; } = new ChartTextCollection(); }
    public class DataAppearance
    {
        internal Action Changed;
        object _source;
        public object DataSource { get => _source; set { _source = value; Changed?.Invoke(); } }
        public bool ZeroAligned { get; set; }
        public void DataBind() => Changed?.Invoke();
    }
    public class TooltipsAppearance { public Color HighlightOutlineColor { get; set; } public Color HighlightFillColor { get; set; } public string FormatString { get; set; } }
    public class LegendAppearance { public LegendLocation Location { get; set; } public bool Visible { get; set; } public Font Font { get; set; } public Color BorderColor { get; set; } public Color BackgroundColor { get; set; } }
    public class EffectsCollection { public List<object> Effects { get; } = new List<object>(); }
    public class ColorAppearance { public ColorModels ModelStyle { get; set; } public Color ColorBegin { get; set; } = Color.SteelBlue; public Color ColorEnd { get; set; } = Color.LightSkyBlue; public byte AlphaLevel { get; set; } public ColorScaling Scaling { get; set; } }
    public class BorderAppearance { public Color Color { get; set; } public int Thickness { get; set; } }
    public class TitleAppearance { public bool Visible { get; set; } public string Text { get; set; } public Font Font { get; set; } }
}

namespace Infragistics.Win.UltraWinChart
{
    /// <summary>Draws the rows of its data source as columns, or as a pie when ChartType says so.</summary>
    public class UltraChart : Control, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
        readonly List<(RectangleF Bounds, int Row, int Col, double Value)> _hits = new List<(RectangleF, int, int, double)>();
        object _source;
        public UltraChart()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.ResizeRedraw, true);
            Data.Changed = Invalidate;
        }
        public AxisAppearance Axis { get; } = new AxisAppearance();
        public DataAppearance Data { get; } = new DataAppearance();
        public TooltipsAppearance Tooltips { get; } = new TooltipsAppearance();
        public LegendAppearance Legend { get; } = new LegendAppearance();
        public EffectsCollection Effects { get; } = new EffectsCollection();
        public ColorAppearance ColorModel { get; } = new ColorAppearance();
        public BorderAppearance Border { get; } = new BorderAppearance();
        public TitleAppearance TitleTop { get; } = new TitleAppearance();
        public TitleAppearance TitleBottom { get; } = new TitleAppearance();
        public PieChartAppearance PieChart { get; set; } = new PieChartAppearance();
        public ColumnChartAppearance ColumnChart { get; set; } = new ColumnChartAppearance();
        public ChartType ChartType { get; set; } = ChartType.ColumnChart;
        public string EmptyChartText { get; set; } = "";
        public object DataSource { get => _source; set { _source = value; Invalidate(); } }
        public event ChartDataEventHandler DataItemOver;
        public event ChartDataEventHandler ChartDataClicked;

        // Labels and numeric series of the data: each row gives a label and one value a numeric member.
        (List<string> Labels, List<double[]> Values) Table()
        {
            var src = Data.DataSource ?? _source;
            var labels = new List<string>(); var values = new List<double[]>();
            if (src == null) return (labels, values);
            var list = ListBindingHelper.GetList(src) as IEnumerable;
            if (list == null || src is string) list = new[] { src };
            var items = list.Cast<object>().ToList();
            if (items.Count == 1 && !(items[0] is ICustomTypeDescriptor))
            {
                var inner = TypeDescriptor.GetProperties(items[0]).Cast<PropertyDescriptor>().Select(p => p.GetValue(items[0])).OfType<IEnumerable>().FirstOrDefault(e => !(e is string));
                if (inner != null) items = inner.Cast<object>().ToList();
            }
            foreach (var item in items)
            {
                var props = TypeDescriptor.GetProperties(item).Cast<PropertyDescriptor>().ToList();
                var text = props.FirstOrDefault(p => p.PropertyType == typeof(string));
                labels.Add(text?.GetValue(item)?.ToString() ?? item.ToString());
                values.Add(props.Where(p => IsNumeric(System.Nullable.GetUnderlyingType(p.PropertyType) ?? p.PropertyType))
                    .Select(p => { var v = p.GetValue(item); return v == null || v == DBNull.Value ? 0 : Convert.ToDouble(v); }).ToArray());
            }
            return (labels, values);
        }
        static bool IsNumeric(Type t) => t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(decimal) || t == typeof(double) || t == typeof(float);

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            _hits.Clear();
            var (labels, values) = Table();
            var area = ClientRectangle; area.Inflate(-10, -10);
            if (values.Count == 0 || values.All(v => v.Length == 0))
            {
                TextRenderer.DrawText(g, EmptyChartText, Font, area, ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter);
                return;
            }
            var series = values.Max(v => v.Length);
            if (ChartType == ChartType.PieChart)
            {
                var total = values.Sum(v => Math.Abs(v.FirstOrDefault()));
                var size = Math.Min(area.Width, area.Height);
                var pie = new RectangleF(area.Left, area.Top, size, size);
                float start = 0;
                for (int i = 0; i < values.Count; i++)
                {
                    var v = Math.Abs(values[i].FirstOrDefault());
                    var sweep = total == 0 ? 0 : (float)(360 * v / total);
                    using (var b = new SolidBrush(Shade(i, values.Count))) g.FillPie(b, pie.X, pie.Y, pie.Width, pie.Height, start, sweep);
                    g.DrawString(labels[i] + ": " + v, Font, Brushes.Black, pie.Right + 8, area.Top + i * (Font.Height + 2));
                    _hits.Add((new RectangleF(pie.Right + 8, area.Top + i * (Font.Height + 2), area.Width, Font.Height), i, 0, v));
                    start += sweep;
                }
                return;
            }
            var max = Math.Max(1, values.SelectMany(v => v).DefaultIfEmpty(0).Max());
            var plot = new Rectangle(area.Left + 30, area.Top, area.Width - 30, area.Height - Font.Height - 4);
            g.DrawLine(Pens.Gray, plot.Left, plot.Bottom, plot.Right, plot.Bottom);
            g.DrawLine(Pens.Gray, plot.Left, plot.Top, plot.Left, plot.Bottom);
            g.DrawString(max.ToString(), Font, Brushes.Black, area.Left, plot.Top);
            float slot = (float)plot.Width / values.Count, bar = slot * 0.8f / series;
            for (int i = 0; i < values.Count; i++)
            {
                for (int s = 0; s < values[i].Length; s++)
                {
                    var h = (float)(plot.Height * values[i][s] / max);
                    var r = new RectangleF(plot.Left + i * slot + slot * 0.1f + s * bar, plot.Bottom - h, bar, h);
                    using (var b = new SolidBrush(Shade(s, series))) g.FillRectangle(b, r);
                    _hits.Add((r, i, s, values[i][s]));
                }
                TextRenderer.DrawText(g, labels[i], Font, new Rectangle((int)(plot.Left + i * slot), plot.Bottom + 2, (int)slot, Font.Height), ForeColor, TextFormatFlags.HorizontalCenter | TextFormatFlags.EndEllipsis);
            }
        }

        Color Shade(int i, int n)
        {
            double t = n <= 1 ? 0 : (double)i / (n - 1);
            Color a = ColorModel.ColorBegin, b = ColorModel.ColorEnd;
            return Color.FromArgb((int)(a.R + (b.R - a.R) * t), (int)(a.G + (b.G - a.G) * t), (int)(a.B + (b.B - a.B) * t));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            foreach (var h in _hits) if (h.Bounds.Contains(e.Location)) { DataItemOver?.Invoke(this, new ChartDataEventArgs(null, h.Row, h.Col, h.Value)); break; }
        }
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            foreach (var h in _hits) if (h.Bounds.Contains(e.Location)) { ChartDataClicked?.Invoke(this, new ChartDataEventArgs(null, h.Row, h.Col, h.Value)); break; }
        }
    }
}
