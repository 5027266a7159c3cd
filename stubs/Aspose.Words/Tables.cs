// Stand-in for Aspose.Words.Tables: tables, rows and cells over w:tbl, w:tr and w:tc (see Nodes.cs).
using System.Drawing;
using System.Linq;
using DocumentFormat.OpenXml;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words.Tables
{
    public enum CellMerge { None = 0, First = 1, Previous = 2 }
    public enum TextWrapping { None = 0, Around = 1 }

    public class Table : CompositeNode
    {
        internal Table(OpenXmlElement element, Document document) : base(element, document) { }

        public NodeCollection<Row> Rows => Children<Row>(NodeType.Row, false);
        public Row LastRow => Rows[Rows.Count - 1];

        /// <summary>The table width in points, as the table sets it in twips.</summary>
        public PreferredWidth PreferredWidth
            => new PreferredWidth(double.TryParse(E.GetFirstChild<W.TableProperties>()?.TableWidth?.Width?.Value, out var w) ? w / 20 : 0);

        /// <summary>None takes the table out of floating position.</summary>
        public TextWrapping TextWrapping
        {
            get => E.GetFirstChild<W.TableProperties>()?.TablePositionProperties != null ? TextWrapping.Around : TextWrapping.None;
            // Setting Around does nothing here, unlike Aspose.Words, where it makes the table
            // float.
            set { if (value == TextWrapping.None) E.GetFirstChild<W.TableProperties>()?.TablePositionProperties?.Remove(); }
        }
    }

    public class PreferredWidth
    {
        internal PreferredWidth(double value) { Value = value; }
        public double Value { get; }
    }

    public class Row : CompositeNode
    {
        internal Row(OpenXmlElement element, Document document) : base(element, document) { }

        public NodeCollection<Cell> Cells => Children<Cell>(NodeType.Cell, false);
        public RowFormat RowFormat => new RowFormat((W.TableRow)E);

        /// <summary>A row holds at least one cell with a paragraph.</summary>
        public void EnsureMinimum()
        {
            if (!E.Elements<W.TableCell>().Any()) E.AppendChild(new W.TableCell(new W.Paragraph()));
        }
    }

    public class RowFormat
    {
        private readonly W.TableRow _row;
        internal RowFormat(W.TableRow row) { _row = row; }

        /// <summary>
        /// Reading Height or HeightRule adds w:trPr and w:trHeight to the row when they are
        /// missing, unlike Aspose.Words, whose getters leave the document unchanged.
        /// </summary>
        private W.TableRowHeight Height_ => (_row.TableRowProperties ?? _row.PrependChild(new W.TableRowProperties())).GetFirstChild<W.TableRowHeight>()
            ?? _row.TableRowProperties.AppendChild(new W.TableRowHeight());

        public HeightRule HeightRule
        {
            get => Height_.HeightType?.Value == W.HeightRuleValues.Exact ? HeightRule.Exactly : Height_.HeightType?.Value == W.HeightRuleValues.Auto ? HeightRule.Auto : HeightRule.AtLeast;
            set => Height_.HeightType = value == HeightRule.Exactly ? W.HeightRuleValues.Exact : value == HeightRule.Auto ? W.HeightRuleValues.Auto : W.HeightRuleValues.AtLeast;
        }

        /// <summary>In points.</summary>
        public double Height
        {
            get => (Height_.Val?.Value ?? 0) / 20.0;
            set => Height_.Val = (uint)(value * 20);
        }
    }

    public class Cell : CompositeNode
    {
        internal Cell(OpenXmlElement element, Document document) : base(element, document) { }

        public NodeCollection<Paragraph> Paragraphs => Children<Paragraph>(NodeType.Paragraph, false);
        public CellFormat CellFormat => new CellFormat((W.TableCell)E);

        /// <summary>A cell holds at least one paragraph.</summary>
        public void EnsureMinimum()
        {
            if (!E.Elements<W.Paragraph>().Any()) E.AppendChild(new W.Paragraph());
        }
    }

    public class CellFormat
    {
        private readonly W.TableCell _cell;
        internal CellFormat(W.TableCell cell) { _cell = cell; }

        /// <summary>
        /// Any read of the cell format, even WrapText, adds a w:tcPr to the cell when it has none,
        /// and reading a shading colour adds a w:shd, unlike Aspose.Words.
        /// </summary>
        private W.TableCellProperties P => _cell.TableCellProperties ?? _cell.PrependChild(new W.TableCellProperties());

        public Shading Shading => new Shading(P);

        public bool WrapText
        {
            get => P.NoWrap == null;
            set => P.NoWrap = value ? null : new W.NoWrap();
        }

        public CellMerge HorizontalMerge
        {
            get => P.HorizontalMerge == null ? CellMerge.None : P.HorizontalMerge.Val?.Value == W.MergedCellValues.Restart ? CellMerge.First : CellMerge.Previous;
            set => P.HorizontalMerge = value == CellMerge.None ? null : new W.HorizontalMerge { Val = value == CellMerge.First ? W.MergedCellValues.Restart : W.MergedCellValues.Continue };
        }

        /// <summary>In points.</summary>
        public double Width
        {
            get => double.TryParse(P.TableCellWidth?.Width?.Value, out var w) ? w / 20 : 0;
            set => P.TableCellWidth = new W.TableCellWidth { Width = ((int)(value * 20)).ToString(), Type = W.TableWidthUnitValues.Dxa };
        }
    }

    public class Shading
    {
        private readonly W.TableCellProperties _p;
        internal Shading(W.TableCellProperties p) { _p = p; }

        private W.Shading S => _p.Shading ?? (_p.Shading = new W.Shading { Val = W.ShadingPatternValues.Clear });

        public Color BackgroundPatternColor
        {
            get => Parse(S.Fill?.Value);
            set => S.Fill = Hex(value);
        }

        public Color ForegroundPatternColor
        {
            get => Parse(S.Color?.Value);
            set => S.Color = Hex(value);
        }

        private static string Hex(Color c) => $"{c.R:X2}{c.G:X2}{c.B:X2}";
        private static Color Parse(string hex) => hex != null && hex.Length == 6 ? ColorTranslator.FromHtml("#" + hex) : Color.Empty;
    }
}
