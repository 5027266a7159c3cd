// Stand-in for TXTextControl: the word-processing control over a RichTextBox. Its own binary format
// (InternalUnicodeFormat) is here the control's RTF in UTF-8; WordprocessingML (.docx) is read and
// written as paragraphs of text through DocumentFormat.OpenXml; AdobePDF is written through PDFsharp
// and read through PdfPig, each PDF page becoming a text frame; MSWord is read when it holds RTF
// (the binary .doc form can't be read here). Pages are counted as PlainPages.LinesPerPage lines.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using DocumentFormat.OpenXml.Packaging;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace TXTextControl
{
    public enum BinaryStreamType { InternalUnicodeFormat, MSWord, WordprocessingML, AdobePDF }
    public enum StreamType { InternalUnicodeFormat, MSWord, WordprocessingML, AdobePDF }
    public enum EditMode { Edit, ReadAndSelect, ReadOnly }

    [Flags]
    public enum FindOptions { None = 0, MatchCase = 1, Reverse = 2, NoMessageBox = 4 }

    public class DisplayColors
    {
        public Color DesktopColor { get; set; }
        public Color LightShadowColor { get; set; }
    }

    /// <summary>The page size in twips (letter).</summary>
    public class PageSize
    {
        public int Width => 12240;
        public int Height => 15840;
    }

    public class TextControl : RichTextBox
    {
        private readonly List<TextFrame> _frames = new List<TextFrame>();
        private byte[] _docx;
        private EditMode _editMode = EditMode.Edit;
        private StatusBar _statusBar;
        private int _lastPage = 1;

        public event EventHandler Changed;
        public event EventHandler PageChanged;

        public TextControl()
        {
            HideSelection = false;
            BackColor = Color.White;
            TextChanged += (s, e) => { Changed?.Invoke(this, e); UpdatePosition(); };
            SelectionChanged += (s, e) => UpdatePosition();
        }

        public DisplayColors DisplayColors { get; } = new DisplayColors();
        public bool DocumentTargetMarkers { get; set; }
        public Control Ribbon { get; set; }
        public PageSize PageSize { get; } = new PageSize();

        public StatusBar StatusBar
        {
            get => _statusBar;
            set { _statusBar = value; UpdatePosition(); }
        }

        public EditMode EditMode
        {
            get => _editMode;
            set { _editMode = value; ReadOnly = value != EditMode.Edit; }
        }

        public int Pages => LineToPage(Math.Max(GetLineFromCharIndex(TextLength), 0));

        public InputPosition InputPosition
        {
            get
            {
                int line = GetLineFromCharIndex(SelectionStart);
                return new InputPosition(LineToPage(line), line % PlainPages.LinesPerPage + 1, SelectionStart - GetFirstCharIndexFromLine(line) + 1) { Owner = this };
            }
            set
            {
                int line = Math.Min((value.Page - 1) * PlainPages.LinesPerPage + value.Line - 1, Math.Max(base.Lines.Length - 1, 0));
                Select(Math.Min(Math.Max(GetFirstCharIndexFromLine(line), 0) + value.Column - 1, TextLength), 0);
            }
        }

        public new LineCollection Lines => new LineCollection(this);
        public TextCharCollection TextChars => new TextCharCollection(this, 0, TextLength);
        public Selection Selection => new Selection(this, 0);
        public IList<TextFrame> TextFrames => _frames.AsReadOnly();

        /// <summary>The scrolled offset of the document, in pixels.</summary>
        public Point ScrollLocation
        {
            get { var p = GetPositionFromCharIndex(0); return new Point(-p.X, -p.Y); }
            set
            {
                var p = GetPositionFromCharIndex(0);
                int keepStart = SelectionStart, keepLength = SelectionLength;
                Select(GetCharIndexFromPosition(new Point(0, value.Y + p.Y)), 0);
                ScrollToCaret();
                Select(keepStart, keepLength);
            }
        }

        public void ResetContents()
        {
            _frames.Clear();
            _docx = null;
            Clear();
        }

        public void Load(string path, StreamType streamType) => Load(File.ReadAllBytes(path), (BinaryStreamType)streamType);

        public void Load(byte[] binaryData, BinaryStreamType binaryStreamType)
        {
            ResetContents();
            var head = Encoding.ASCII.GetString(binaryData, 0, Math.Min(5, binaryData.Length));
            // Only AdobePDF and WordprocessingML are read by their own readers. Any other type is
            // read as RTF when the data starts with "{\rtf".
            switch (binaryStreamType)
            {
                case BinaryStreamType.AdobePDF:
                    using (var pdf = UglyToad.PdfPig.PdfDocument.Open(binaryData))
                        foreach (var page in pdf.GetPages())
                        {
                            var lines = page.GetWords().GroupBy(w => Math.Round(w.BoundingBox.Bottom)).OrderByDescending(g => g.Key)
                                .Select(g => string.Join(" ", g.OrderBy(w => w.BoundingBox.Left).Select(w => w.Text))).ToList();
                            while (lines.Count == 0 || lines.Count % PlainPages.LinesPerPage != 0) lines.Add("");
                            if (TextLength > 0) AppendText("\n");
                            int start = TextLength;
                            AppendText(string.Join("\n", lines));
                            _frames.Add(new TextFrame(this, start, TextLength - start));
                        }
                    break;
                case BinaryStreamType.WordprocessingML:
                    using (var doc = WordprocessingDocument.Open(new MemoryStream(binaryData), false))
                        Text = string.Join("\n", doc.MainDocumentPart.Document.Body.Descendants<W.Paragraph>().Select(ParagraphText));
                    _docx = binaryData;
                    break;
                default:
                    if (head == "{\\rtf") Rtf = Encoding.UTF8.GetString(binaryData);
                    else if (binaryStreamType == BinaryStreamType.InternalUnicodeFormat) Text = Encoding.UTF8.GetString(binaryData);
                    else throw new NotSupportedException("The binary Word format can't be read here.");
                    break;
            }
        }

        public void Save(string path, StreamType streamType)
        {
            Save(out var data, (BinaryStreamType)streamType);
            File.WriteAllBytes(path, data);
        }

        public void Save(out byte[] binaryData, BinaryStreamType binaryStreamType)
        {
            switch (binaryStreamType)
            {
                case BinaryStreamType.AdobePDF:
                    binaryData = PlainPages.ToPdf(base.Lines);
                    break;
                case BinaryStreamType.WordprocessingML:
                    binaryData = SaveDocx();
                    break;
                // MSWord, like InternalUnicodeFormat, is written here as RTF text, not as a binary
                // .doc file as the library writes it.
                default:
                    binaryData = Encoding.UTF8.GetBytes(Rtf);
                    break;
            }
        }

        /// <summary>
        /// A loaded .docx keeps its package: when the text still has one line a paragraph, only the
        /// paragraphs whose text changed are rewritten, so tables, fields and formatting elsewhere stay.
        /// Otherwise the text is written as plain paragraphs.
        /// </summary>
        private byte[] SaveDocx()
        {
            var ms = new MemoryStream();
            var lines = base.Lines;
            if (_docx != null)
            {
                ms.Write(_docx, 0, _docx.Length);
                bool kept;
                using (var doc = WordprocessingDocument.Open(ms, true))
                {
                    var paragraphs = doc.MainDocumentPart.Document.Body.Descendants<W.Paragraph>().ToList();
                    if (kept = paragraphs.Count == lines.Length)
                        for (int i = 0; i < lines.Length; i++)
                        {
                            if (ParagraphText(paragraphs[i]) == lines[i]) continue;
                            var format = paragraphs[i].Descendants<W.RunProperties>().FirstOrDefault()?.CloneNode(true);
                            foreach (var c in paragraphs[i].ChildElements.Where(c => !(c is W.ParagraphProperties)).ToList()) c.Remove();
                            paragraphs[i].AppendChild(NewRun(lines[i])).RunProperties = (W.RunProperties)format;
                        }
                }
                if (kept) return ms.ToArray();
                ms = new MemoryStream();
            }
            using (var doc = WordprocessingDocument.Create(ms, DocumentFormat.OpenXml.WordprocessingDocumentType.Document))
                doc.AddMainDocumentPart().Document = new W.Document(new W.Body(lines.Select(l => new W.Paragraph(NewRun(l)))));
            return ms.ToArray();
        }

        private static W.Run NewRun(string text) => new W.Run(new W.Text(text) { Space = DocumentFormat.OpenXml.SpaceProcessingModeValues.Preserve });

        private static string ParagraphText(W.Paragraph p) => string.Concat(p.Descendants<W.Text>().Select(t => t.Text));

        /// <summary>
        /// The document name is ignored here, and the text is sent to PlainPages.Print as plain
        /// lines.
        /// </summary>
        public void Print(string docName) => PlainPages.Print(base.Lines, null, 1, 0, 0);

        public int Find(string text, int start, FindOptions options) => Find(text, start, options, 0, TextLength);

        /// <summary>
        /// FindOptions.NoMessageBox has no effect here, because no message box is ever shown when
        /// the text isn't found; the library shows one unless that flag is set.
        /// </summary>
        internal int Find(string text, int start, FindOptions options, int rangeStart, int rangeLength)
        {
            var range = Text.Substring(rangeStart, rangeLength);
            var comparison = options.HasFlag(FindOptions.MatchCase) ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            start = Math.Max(0, Math.Min(start, range.Length));
            int at = options.HasFlag(FindOptions.Reverse)
                ? (range.Length == 0 ? -1 : range.LastIndexOf(text, Math.Min(start, range.Length - 1), comparison))
                : range.IndexOf(text, start, comparison);
            if (at >= 0) Select(rangeStart + at, text.Length);
            return at;
        }

        internal int LineToPage(int line) => line / PlainPages.LinesPerPage + 1;

        private void UpdatePosition()
        {
            var pos = InputPosition;
            if (_statusBar != null) _statusBar.Text = $"Page {pos.Page} of {Pages}   Line {pos.Line}   Column {pos.Column}";
            if (pos.Page != _lastPage) { _lastPage = pos.Page; PageChanged?.Invoke(this, EventArgs.Empty); }
        }
    }

    public class InputPosition
    {
        public InputPosition(int page, int line, int column) { Page = page; Line = line; Column = column; }
        internal TextControl Owner;
        public int Page { get; }
        public int Line { get; }
        public int Column { get; }
        public void ScrollTo() => Owner?.ScrollToCaret();
    }

    public class Line
    {
        internal Line(int page) { Page = page; }
        public int Page { get; }
    }

    public class LineCollection
    {
        private readonly TextControl _owner;
        internal LineCollection(TextControl owner) { _owner = owner; }

        /// <summary>The line at a point of the control's client area.</summary>
        public Line GetItem(Point location) => new Line(_owner.LineToPage(_owner.GetLineFromCharIndex(_owner.GetCharIndexFromPosition(location))));
    }

    public class TextChar
    {
        internal TextChar(Rectangle bounds) { Bounds = bounds; }
        public Rectangle Bounds { get; }
    }

    /// <summary>The characters of a text range; their bounds are client pixels of the control.</summary>
    public class TextCharCollection
    {
        private readonly TextControl _owner;
        private readonly int _start;
        internal TextCharCollection(TextControl owner, int start, int count) { _owner = owner; _start = start; Count = count; }

        public int Count { get; }

        public TextChar this[int index]
        {
            get
            {
                var p = _owner.GetPositionFromCharIndex(_start + index);
                // Every character is given the same box, half the font height wide and one font
                // height tall, rather than the width of its own glyph.
                return new TextChar(new Rectangle(p, new Size(_owner.Font.Height / 2, _owner.Font.Height)));
            }
        }
    }

    /// <summary>The selection of the control or of a text frame; positions are relative to it.</summary>
    public class Selection
    {
        private readonly TextControl _owner;
        private readonly int _offset;
        internal Selection(TextControl owner, int offset) { _owner = owner; _offset = offset; }

        public int Start
        {
            get => _owner.SelectionStart - _offset;
            set => _owner.SelectionStart = value + _offset;
        }

        public int Length
        {
            get => _owner.SelectionLength;
            set => _owner.SelectionLength = value;
        }

        public Color TextBackColor
        {
            get => _owner.SelectionBackColor;
            set => _owner.SelectionBackColor = value;
        }
    }

    /// <summary>A frame of text; a loaded PDF page is one frame.</summary>
    public class TextFrame
    {
        private readonly TextControl _owner;
        private readonly int _start, _length;
        internal TextFrame(TextControl owner, int start, int length) { _owner = owner; _start = start; _length = length; }

        public Point Location { get { var p = _owner.GetPositionFromCharIndex(_start); return new Point(p.X, p.Y - _owner.GetPositionFromCharIndex(0).Y); } }
        public TextCharCollection TextChars => new TextCharCollection(_owner, _start, _length);
        public Selection Selection => new Selection(_owner, _start);
        public int Find(string text, int start, FindOptions options) => _owner.Find(text, start, options, _start, _length);
    }

    /// <summary>Shows the input position of the control that names it.</summary>
    public class StatusBar : Label
    {
        public StatusBar() { BorderStyle = BorderStyle.FixedSingle; TextAlign = ContentAlignment.MiddleLeft; }
    }

    /// <summary>Asks for a page number and moves the input position there.</summary>
    public class GotoDialog : Form
    {
        public GotoDialog(TextControl textControl)
        {
            Text = "Go To Page";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            ClientSize = new Size(220, 40);
            var page = new NumericUpDown { Minimum = 1, Maximum = textControl.Pages, Value = textControl.InputPosition.Page, Location = new Point(8, 8), Width = 100 };
            var go = new Button { Text = "Go To", Location = new Point(120, 7) };
            go.Click += (s, e) =>
            {
                textControl.InputPosition = new InputPosition((int)page.Value, 1, 1);
                textControl.ScrollToCaret();
                Close();
            };
            Controls.Add(page);
            Controls.Add(go);
            AcceptButton = go;
        }
    }
}
