// Stand-in for Aspose.Words: a Word document model over DocumentFormat.OpenXml. Each node wraps an
// element of the open .docx package; only .docx content can be read (the binary .doc form can't be
// read here, so templates must hold .docx content whatever their file name) and every Word format is
// written as .docx. PDF output comes from the plain layout in Layout.cs. The whole body is one section.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using Aspose.Words.Tables;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    public enum NodeType { Any, Document, Section, Body, HeaderFooter, Table, Row, Cell, Paragraph, Run }
    public enum SaveFormat { Unknown = 0, Doc = 10, Dot = 11, Docx = 20, Docm = 21, Dotx = 22, Dotm = 23, Rtf = 30, Pdf = 40 }
    public enum LoadFormat { Unknown = 0, Doc = 10, Dot = 11, Docx = 20 }
    public enum HeaderFooterType { HeaderEven = 0, HeaderPrimary = 1, FooterEven = 2, FooterPrimary = 3, HeaderFirst = 4, FooterFirst = 5 }
    public enum HeightRule { AtLeast = 0, Exactly = 1, Auto = 2 }
    public enum ParagraphAlignment { Left = 0, Center = 1, Right = 2, Justify = 3 }
    public enum Underline { None = 0, Single = 1 }
    public enum ImportFormatMode { UseDestinationStyles = 0, KeepSourceFormatting = 1 }

    /// <summary>The stand-in holds no licence and accepts none: every licence is refused.</summary>
    public class License
    {
        public void SetLicense(string licenseName)
        {
            // Only the path as given is looked for, unlike Aspose.Words, which also searches the
            // folders of its own, the calling and the entry assemblies and the calling assembly's
            // embedded resources before it reports a missing licence.
            if (!File.Exists(licenseName)) throw new FileNotFoundException("Cannot find license '" + licenseName + "'.", licenseName);
            throw new InvalidOperationException("The license is not valid.");
        }
    }

    public static class ConvertUtil
    {
        public static double InchToPoint(double inches) => inches * 72;
    }

    public class Node
    {
        internal readonly OpenXmlElement E;
        private readonly Document _document;
        internal Node(OpenXmlElement element, Document document) { E = element; _document = document; }

        public Document Document => _document ?? (Document)this;

        /// <summary>
        /// A cell or row gets no cell mark here: its text is only its paragraphs' text with \r
        /// after each, unlike Aspose.Words, which ends each cell and each row with \a.
        /// </summary>
        public virtual string GetText() => E is W.Paragraph ? Text(E) + "\r" : Text(E);

        public Node Clone(bool isCloneChildren) => Wrap(E.CloneNode(isCloneChildren), Document);

        public void Remove() => E.Remove();

        public Range Range => new Range(this);

        internal static string Text(OpenXmlElement e)
            => e is W.Text t ? t.Text : e is W.TabChar ? "\t" : string.Concat(e.ChildElements.Select(c => c is W.Paragraph ? Text(c) + "\r" : Text(c)));

        /// <summary>Properties are attributes of a node, not nodes: w:pPr, w:rPr, w:tblPr, w:sectPr and the like.</summary>
        internal static bool IsProperty(OpenXmlElement e) => e.LocalName.EndsWith("Pr") || e.LocalName == "tblGrid" || e.LocalName == "tblPrEx";

        internal static Node Wrap(OpenXmlElement e, Document doc)
        {
            switch (e)
            {
                case W.Table _: return new Table(e, doc);
                case W.TableRow _: return new Row(e, doc);
                case W.TableCell _: return new Cell(e, doc);
                case W.Paragraph _: return new Paragraph(e, doc);
                case W.Run _: return new Run(e, doc);
                case W.Body _: case W.Header _: case W.Footer _: return new Story(e, doc);
                default: return e.HasChildren ? new CompositeNode(e, doc) : new Node(e, doc);
            }
        }

        internal static bool Is(OpenXmlElement e, NodeType type)
        {
            switch (type)
            {
                case NodeType.Table: return e is W.Table;
                case NodeType.Row: return e is W.TableRow;
                case NodeType.Cell: return e is W.TableCell;
                case NodeType.Paragraph: return e is W.Paragraph;
                case NodeType.Run: return e is W.Run;
                // Section, Body, HeaderFooter and Document match no element here, so GetChildNodes
                // for those types is always empty, unlike Aspose.Words, which finds such nodes.
                default: return type == NodeType.Any;
            }
        }
    }

    public class CompositeNode : Node, IEnumerable
    {
        internal CompositeNode(OpenXmlElement element, Document document) : base(element, document) { }

        public NodeCollection<Node> ChildNodes => Children<Node>(NodeType.Any, false);
        public int Count => Content(E, false).Count();
        public Node FirstChild => ChildNodes[0];
        public Node LastChild => ChildNodes[ChildNodes.Count - 1];

        public NodeCollection<Node> GetChildNodes(NodeType nodeType, bool isDeep) => Children<Node>(nodeType, isDeep);

        public Node AppendChild(Node newChild)
        {
            var sectPr = E.Elements<W.SectionProperties>().FirstOrDefault();
            if (sectPr != null && E is W.Body) sectPr.InsertBeforeSelf(newChild.E); else E.AppendChild(newChild.E);
            return newChild;
        }

        public void RemoveAllChildren()
        {
            foreach (var c in Content(E, false).ToList()) c.Remove();
        }

        public IEnumerator GetEnumerator() => ChildNodes.GetEnumerator();

        internal NodeCollection<T> Children<T>(NodeType type, bool deep) where T : Node
            => new NodeCollection<T>(Content(E, deep).Where(e => Node.Is(e, type)).Select(e => (T)Wrap(e, Document)).ToList());

        /// <summary>The child (or descendant) elements that are nodes, leaving out properties.</summary>
        internal static IEnumerable<OpenXmlElement> Content(OpenXmlElement e, bool deep)
            => e.ChildElements.Where(c => !IsProperty(c)).SelectMany(c => deep ? new[] { c }.Concat(Content(c, true)) : new[] { c });
    }

    /// <summary>Nodes by position; an index past the end gives Nothing.</summary>
    public class NodeCollection<T> : IEnumerable<T> where T : Node
    {
        private readonly List<T> _items;
        internal NodeCollection(List<T> items) { _items = items; }

        public int Count => _items.Count;
        /// <summary>
        /// A negative index gives null here, unlike Aspose.Words, where a negative index counts
        /// back from the end, so -1 is the last node.
        /// </summary>
        public T this[int index] => index >= 0 && index < _items.Count ? _items[index] : null;
        public IEnumerator<T> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    /// <summary>A body or a header or footer.</summary>
    public class Story : CompositeNode
    {
        internal Story(OpenXmlElement element, Document document) : base(element, document) { }

        public Paragraph AppendParagraph(string text)
            => (Paragraph)AppendChild(new Paragraph(new W.Paragraph(new W.Run(new W.Text(text) { Space = SpaceProcessingModeValues.Preserve })), Document));
    }

    public class Section : CompositeNode
    {
        internal Section(OpenXmlElement body, Document document) : base(body, document) { }

        /// <summary>Removes the section's content (the body keeps its page settings).</summary>
        public new void Remove() => RemoveAllChildren();
    }

    public class Paragraph : CompositeNode
    {
        internal Paragraph(OpenXmlElement element, Document document) : base(element, document) { }

        public NodeCollection<Run> Runs => Children<Run>(NodeType.Run, false);
        public ParagraphFormat ParagraphFormat => new ParagraphFormat((W.Paragraph)E);
    }

    public class ParagraphFormat
    {
        private readonly W.Paragraph _p;
        internal ParagraphFormat(W.Paragraph p) { _p = p; }

        public ParagraphAlignment Alignment
        {
            get
            {
                var v = _p.ParagraphProperties?.Justification?.Val?.Value;
                return v == W.JustificationValues.Right ? ParagraphAlignment.Right : v == W.JustificationValues.Center ? ParagraphAlignment.Center
                    : v == W.JustificationValues.Both ? ParagraphAlignment.Justify : ParagraphAlignment.Left;
            }
            set
            {
                var pPr = _p.ParagraphProperties ?? _p.PrependChild(new W.ParagraphProperties());
                pPr.Justification = new W.Justification
                {
                    Val = new[] { W.JustificationValues.Left, W.JustificationValues.Center, W.JustificationValues.Right, W.JustificationValues.Both }[(int)value]
                };
            }
        }
    }

    public class Run : Node
    {
        internal Run(OpenXmlElement element, Document document) : base(element, document) { }

        public Run(Document doc, string text) : this(new W.Run(new W.Text(text) { Space = SpaceProcessingModeValues.Preserve }), doc) { }

        public string Text
        {
            get => GetText();
            set
            {
                foreach (var c in E.ChildElements.Where(c => !IsProperty(c)).ToList()) c.Remove();
                E.AppendChild(new W.Text(value) { Space = SpaceProcessingModeValues.Preserve });
            }
        }

        public Font Font => new Font(((W.Run)E).RunProperties ?? E.PrependChild(new W.RunProperties()));
    }

    /// <summary>Character formatting held in a w:rPr element.</summary>
    public class Font
    {
        internal readonly W.RunProperties P;
        internal Font(W.RunProperties properties) { P = properties; }

        public double Size
        {
            // Size, Bold, Color and Underline read only the run's own w:rPr, with 10 points when
            // no size is set, unlike Aspose.Words, which reports the value the run inherits from
            // its styles.
            get => double.TryParse(P.FontSize?.Val?.Value, out var half) ? half / 2 : 10;
            set => P.FontSize = new W.FontSize { Val = ((int)Math.Round(value * 2)).ToString() };
        }

        public bool Bold
        {
            get => P.Bold != null && P.Bold.Val?.Value != false;
            set => P.Bold = value ? new W.Bold() : null;
        }

        public Color Color
        {
            get => P.Color?.Val?.Value is string hex && hex.Length == 6 ? ColorTranslator.FromHtml("#" + hex) : Color.Empty;
            set => P.Color = new W.Color { Val = $"{value.R:X2}{value.G:X2}{value.B:X2}" };
        }

        public Underline Underline
        {
            get => P.Underline != null && P.Underline.Val?.Value != W.UnderlineValues.None ? Underline.Single : Underline.None;
            set => P.Underline = value == Underline.None ? null : new W.Underline { Val = W.UnderlineValues.Single };
        }

        public void ClearFormatting() => P.RemoveAllChildren();
    }

    public class Range
    {
        private readonly Node _node;
        internal Range(Node node) { _node = node; }

        public string Text => _node.GetText();

        public IEnumerable<Fields.FormField> FormFields => Aspose.Words.Fields.Field.Find(_node, true).OfType<Fields.FormField>().ToList();

        public IEnumerable<Fields.Field> Fields => Aspose.Words.Fields.Field.Find(_node, false).ToList();
    }
}
