// Stand-in for the word processor's COM interop (Microsoft.Office.Interop.Word). The word processor itself is a
// host program that is not here: documents are .docx/.dotx packages opened and saved with DocumentFormat.OpenXml.
// Legacy form fields (name, help and status text, result) are read and filled, pictures are placed at a field,
// tables and their rows give their text, rows are added and deleted, cells take text, protection and page setup are kept in the package, and the page count
// is the saved statistic (else page breaks + 1). Binary .doc/.dot files can't be read here: Open throws.
// Making the application visible shows the document's text in a plain window whose Save button raises
// DocumentBeforeSave and saves; PrintOut prints that text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Microsoft.Office.Interop.Word
{
    /// <summary>
    /// Imitates Word's interop object model over an in-memory copy of each package. Application
    /// owns the Documents list, and Open copies the file into memory and builds a Document from it.
    /// Form fields, tables, rows, cells, ranges, pictures and page setup are each handed out as
    /// wrappers that hold live OpenXml elements of that copy. Their edits therefore reach disk only
    /// when Save or SaveAs writes the package, after the application's before-save check.
    /// </summary>
    public enum WdProtectionType { wdNoProtection = -1, wdAllowOnlyFormFields = 2, wdAllowOnlyReading = 3 }
    public enum WdStatistic { wdStatisticPages = 2 }
    public enum WdOrientation { wdOrientPortrait = 0, wdOrientLandscape = 1 }
    public enum WdPaperSize { wdPaperLetter = 2, wdPaperLegal = 4, wdPaperA4 = 7 }
    public enum WdPrintOutRange { wdPrintRangeOfPages = 4 }

    public delegate void ApplicationEvents4_DocumentBeforeSaveEventHandler(Document Doc, ref bool SaveAsUI, ref bool Cancel);

    public interface _Application
    {
        Documents Documents { get; }
        void Quit(object SaveChanges = null, object OriginalFormat = null, object RouteDocument = null);
    }

    public class Template { public bool Saved { get; set; } }

    public class Application : _Application
    {
        private Form _window;
        private string _printer;
        public Application() { Documents = new Documents(this); }

        public Documents Documents { get; }
        /// <summary>
        /// Fixed here; Word reports its own installed version.
        /// </summary>
        public string Version => "16.0";
        public Template NormalTemplate { get; } = new Template();
        public string ActivePrinter { get => _printer ?? (_printer = new PrinterSettings().PrinterName); set => _printer = value; }
        public event ApplicationEvents4_DocumentBeforeSaveEventHandler DocumentBeforeSave;

        private bool _saving;
        /// <summary>Raises DocumentBeforeSave; a save made by its handler raises it no second time.</summary>
        internal bool BeforeSave(Document doc)
        {
            bool ui = false, cancel = false;
            if (_saving) return true;
            _saving = true;
            try { DocumentBeforeSave?.Invoke(doc, ref ui, ref cancel); } finally { _saving = false; }
            return !cancel;
        }

        /// <summary>Shows the last opened document in a window with Save and Close.</summary>
        public bool Visible
        {
            get => _window != null && _window.Visible;
            set
            {
                var doc = Documents.LastOrDefault();
                if (!value || doc == null) { _window?.Hide(); return; }
                _window?.Close();
                _window = new Form { Text = Path.GetFileName(doc.FullName), Size = new Size(700, 800), StartPosition = FormStartPosition.CenterScreen };
                var text = new TextBox { Multiline = true, ReadOnly = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Both, Text = doc.Text.Replace("\r", "\r\n") };
                var bar = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true };
                var save = new Button { Text = "Save", AutoSize = true };
                var close = new Button { Text = "Close", AutoSize = true };
                save.Click += (s, e) => doc.Save();
                close.Click += (s, e) => _window.Close();
                bar.Controls.AddRange(new Control[] { save, close });
                _window.Controls.Add(text); _window.Controls.Add(bar);
                _window.Shown += (s, e) => text.Select(0, 0);
                _window.Show();
            }
        }

        public void Activate() => _window?.Activate();

        public void Quit(object SaveChanges = null, object OriginalFormat = null, object RouteDocument = null)
        {
            foreach (var d in Documents.ToList()) d.Close(SaveChanges);
            _window?.Close();
            _window = null;
        }
    }

    public class Documents : IEnumerable<Document>
    {
        private readonly Application _app;
        internal readonly List<Document> List = new List<Document>();
        internal Documents(Application app) { _app = app; }
        public int Count => List.Count;

        public Document Open(object FileName, object ConfirmConversions = null, object ReadOnly = null, object AddToRecentFiles = null)
        {
            // ConfirmConversions, ReadOnly and AddToRecentFiles are ignored here; Word honours
            // them, for instance opening the file read-only when asked.
            var doc = new Document(_app, Path.GetFullPath(Convert.ToString(FileName)));
            List.Add(doc);
            return doc;
        }

        public IEnumerator<Document> GetEnumerator() => List.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class Document
    {
        private readonly Application _app;
        internal WordprocessingDocument Package;
        internal W.Body Body => Package.MainDocumentPart.Document.Body;

        internal Document(Application app, string fileName)
        {
            _app = app;
            FullName = fileName;
            var data = new MemoryStream();
            using (var file = File.OpenRead(fileName)) file.CopyTo(data);
            try { Package = WordprocessingDocument.Open(data, true); if (Package.MainDocumentPart?.Document?.Body == null) throw new InvalidDataException("The package holds no document body."); }
            catch (Exception ex) when (ex is OpenXmlPackageException || ex is IOException || ex is InvalidDataException || ex is FileFormatException)
            { throw new COMException("Only .docx and .dotx documents can be opened here: " + fileName, ex); }
        }

        public string FullName { get; private set; }
        public FormFields FormFields => new FormFields(Body.Descendants<W.FormFieldData>().Select(d => new FormField(this, d)));
        public Tables Tables => new Tables(Body.Elements<W.Table>().Select(t => new Table(t)));
        public InlineShapes InlineShapes => new InlineShapes(this);
        public PageSetup PageSetup => new PageSetup(Body.Elements<W.SectionProperties>().LastOrDefault() ?? Body.AppendChild(new W.SectionProperties()));
        internal string Text => string.Join("\r", Body.Descendants<W.Paragraph>().Select(Range.TextOf));

        private W.Settings Settings
        {
            get
            {
                var part = Package.MainDocumentPart.DocumentSettingsPart ?? Package.MainDocumentPart.AddNewPart<DocumentSettingsPart>();
                return part.Settings ?? (part.Settings = new W.Settings());
            }
        }

        public WdProtectionType ProtectionType
        {
            get
            {
                var p = Settings.GetFirstChild<W.DocumentProtection>();
                if (p?.Enforcement?.Value != true || p.Edit?.Value == null) return WdProtectionType.wdNoProtection;
                return p.Edit.Value == W.DocumentProtectionValues.Forms ? WdProtectionType.wdAllowOnlyFormFields : WdProtectionType.wdAllowOnlyReading;
            }
        }

        public void Protect(WdProtectionType Type, object NoReset = null, object Password = null, object UseIRM = null, object EnforceStyleLock = null)
        {
            // Password, NoReset, UseIRM and EnforceStyleLock are ignored, so protection is written
            // with no password, whereas Word stores the given password and asks for it on
            // Unprotect.
            Settings.RemoveAllChildren<W.DocumentProtection>();
            if (Type == WdProtectionType.wdNoProtection) return;
            var edit = Type == WdProtectionType.wdAllowOnlyFormFields ? W.DocumentProtectionValues.Forms : W.DocumentProtectionValues.ReadOnly;
            Settings.PrependChild(new W.DocumentProtection { Edit = edit, Enforcement = true });
        }

        /// <summary>
        /// Any password, or none, lifts protection here; Word fails when the document was protected
        /// with a password that is not given.
        /// </summary>
        public void Unprotect(object Password = null) => Protect(WdProtectionType.wdNoProtection);

        /// <summary>
        /// Does nothing here; in Word it brings the document's window to the front.
        /// </summary>
        public void Activate() { }

        /// <summary>Raises the application's DocumentBeforeSave; unless that cancels, writes the package to FullName.</summary>
        public void Save()
        {
            if (_app.BeforeSave(this)) Write(FullName);
        }

        public void SaveAs(object FileName, object FileFormat = null)
        {
            // FileFormat is ignored: the package is written as it is, whatever the format asked,
            // while Word converts to that format.
            string path = Path.GetFullPath(Convert.ToString(FileName));
            if (!_app.BeforeSave(this)) return;
            Write(path);
            FullName = path;
        }

        private void Write(string path)
        {
            Package.MainDocumentPart.Document.Save();
            using (Package.Clone(path)) { }
        }

        public void Close(object SaveChanges = null, object OriginalFormat = null, object RouteDocument = null)
        {
            // Only a bool true saves. Word also takes its WdSaveOptions values and, with no
            // argument, prompts about unsaved changes; here every other value closes without
            // saving.
            if (SaveChanges is bool save && save) Save();
            Package?.Dispose();
            Package = null;
            _app.Documents.List.Remove(this);
        }

        /// <summary>The page count: the one saved in the package, else the page breaks + 1.</summary>
        public int ComputeStatistics(WdStatistic Statistic, object IncludeFootnotesAndEndnotes = null)
        {
            // Statistic is not read, so every call gives pages, where Word returns the statistic
            // asked for and takes the page count from its own layout.
            int saved = Package.ExtendedFilePropertiesPart?.Properties?.Pages?.Text is string s && int.TryParse(s, out int n) ? n : 0;
            return saved > 0 ? saved : 1 + Body.Descendants<W.Break>().Count(b => b.Type?.Value == W.BreakValues.Page);
        }

        /// <summary>Prints the document's text on the application's active printer.</summary>
        public void PrintOut(object Background = null, object Append = null, object Range = null, object OutputFileName = null, object From = null, object To = null, object Item = null, object Copies = null, object Pages = null, object PageType = null, object PrintToFile = null, object Collate = null)
        {
            // Only Copies and Collate are used; Word also honours Range, From, To, Pages,
            // Background and PrintToFile, and prints the formatted document rather than its bare
            // text.
            var lines = new Queue<string>(Text.Split('\r'));
            using (var pd = new PrintDocument())
            using (var font = new Font(FontFamily.GenericSerif, 11f))
            {
                pd.PrinterSettings.PrinterName = _app.ActivePrinter;
                pd.PrinterSettings.Copies = (short)(Copies == null ? 1 : Convert.ToInt32(Copies));
                pd.PrinterSettings.Collate = Collate != null && Convert.ToBoolean(Collate);
                pd.PrintPage += (s, e) =>
                {
                    float y = e.MarginBounds.Top;
                    while (lines.Count > 0 && y + font.GetHeight(e.Graphics) <= e.MarginBounds.Bottom)
                    {
                        var size = e.Graphics.MeasureString(lines.Peek(), font, e.MarginBounds.Width);
                        if (size.Height > e.MarginBounds.Bottom - y && y > e.MarginBounds.Top) break;
                        e.Graphics.DrawString(lines.Dequeue(), font, Brushes.Black, new RectangleF(e.MarginBounds.Left, y, e.MarginBounds.Width, size.Height));
                        y += size.Height;
                    }
                    e.HasMorePages = lines.Count > 0;
                };
                pd.Print();
            }
        }
    }

    public class FormFields : List<FormField> { internal FormFields(IEnumerable<FormField> items) : base(items) { } }

    /// <summary>A legacy form field: the runs from its begin mark to its end mark; the result is the text after the separator.</summary>
    public class FormField
    {
        private readonly Document _doc;
        private readonly W.FormFieldData _data;
        internal FormField(Document doc, W.FormFieldData data) { _doc = doc; _data = data; }

        public string Name => _data.GetFirstChild<W.FormFieldName>()?.Val?.Value ?? "";
        public string HelpText => _data.GetFirstChild<W.HelpText>()?.Val?.Value ?? "";
        public string StatusText => _data.GetFirstChild<W.StatusText>()?.Val?.Value ?? "";
        public Range Range => new Range(Runs().FirstOrDefault());

        /// <summary>The field's runs in order, from the one holding the begin mark to the one holding the end mark.</summary>
        private List<W.Run> Runs()
        {
            var runs = new List<W.Run>();
            var begin = _data.Ancestors<W.Run>().First();
            int depth = 0;
            foreach (var run in new[] { begin }.Concat(begin.ElementsAfter().OfType<W.Run>()).Concat(begin.Parent.ElementsAfter().SelectMany(e => e.Descendants<W.Run>())))
            {
                runs.Add(run);
                foreach (var mark in run.Elements<W.FieldChar>())
                {
                    if (mark.FieldCharType.Value == W.FieldCharValues.Begin) depth++;
                    else if (mark.FieldCharType.Value == W.FieldCharValues.End && --depth == 0) return runs;
                }
            }
            return runs;
        }

        private List<W.Run> ResultRuns()
        {
            var runs = Runs();
            int start = runs.FindIndex(r => r.Elements<W.FieldChar>().Any(c => c.FieldCharType.Value == W.FieldCharValues.Separate));
            return start < 0 ? new List<W.Run>() : runs.Skip(start + 1).TakeWhile(r => !r.Elements<W.FieldChar>().Any()).ToList();
        }

        public string Result
        {
            get => string.Concat(ResultRuns().SelectMany(r => r.Elements<W.Text>()).Select(t => t.Text));
            set
            {
                var runs = ResultRuns();
                foreach (var r in runs.Skip(1)) r.Remove();
                var text = new W.Text(value ?? "") { Space = SpaceProcessingModeValues.Preserve };
                if (runs.Count > 0) { runs[0].RemoveAllChildren<W.Text>(); runs[0].AppendChild(text); return; }
                var all = Runs();
                var separator = all.FirstOrDefault(r => r.Elements<W.FieldChar>().Any(c => c.FieldCharType.Value == W.FieldCharValues.Separate));
                if (separator != null) separator.InsertAfterSelf(new W.Run(text));
                else all.Last().InsertBeforeSelf(new W.Run(new W.FieldChar { FieldCharType = W.FieldCharValues.Separate })).InsertAfterSelf(new W.Run(text));
            }
        }

        /// <summary>Removes the field with its result text; the runs before and after it stay.</summary>
        public void Delete()
        {
            var runs = Runs();
            var last = runs.Last();
            foreach (var r in runs) if (r != last) r.Remove();
            last.RemoveAllChildren();
        }
    }

    /// <summary>A place in the document: the run it starts at, or the text of a table or row.</summary>
    public class Range
    {
        internal readonly OpenXmlElement Element;
        internal Range(OpenXmlElement element) { Element = element; }

        /// <summary>Paragraphs end with a carriage return; table cells also with the cell mark.</summary>
        /// <summary>Set on a table cell, the cell's text becomes the given text, one paragraph per carriage return.</summary>
        public string Text
        {
            get => Element == null ? "" : Element is W.Run ? TextOf(Element)
                : string.Concat(Element.Descendants<W.Paragraph>().Select(p => TextOf(p) + (p.Parent is W.TableCell c && c.Elements<W.Paragraph>().Last() == p ? "\r\a" : "\r")));
            set
            {
                Element.RemoveAllChildren<W.Paragraph>();
                foreach (var line in (value ?? "").TrimEnd('\r', '\a').Split('\r'))
                    Element.AppendChild(new W.Paragraph(new W.Run(new W.Text(line) { Space = SpaceProcessingModeValues.Preserve })));
            }
        }
        internal static string TextOf(OpenXmlElement e) => string.Concat(e.Descendants<W.Text>().Select(t => t.Text));
        public Rows Rows => new Rows(Element as W.Table ?? Element?.Ancestors<W.Table>().FirstOrDefault());
        public FormFields FormFields => new FormFields(Element.Descendants<W.FormFieldData>().Select(d => new FormField(null, d)));
    }

    public class Tables : List<Table>
    {
        internal Tables(IEnumerable<Table> items) : base(items) { }
        /// <summary>1-based, as in the word processor.</summary>
        public new Table this[int index] => base[index - 1];
    }

    public class Table
    {
        private readonly W.Table _table;
        internal Table(W.Table table) { _table = table; }
        public Range Range => new Range(_table);
        public Rows Rows => Range.Rows;
        public Tables Tables => new Tables(_table.Descendants<W.Table>().Where(t => t.Ancestors<W.Table>().First() == _table).Select(t => new Table(t)));
    }

    public class Rows : IEnumerable<Row>
    {
        private readonly W.Table _table;
        private readonly List<Row> _rows;
        internal Rows(W.Table table) { _table = table; _rows = table?.Elements<W.TableRow>().Select(r => new Row(r)).ToList() ?? new List<Row>(); }
        public int Count => _rows.Count;
        /// <summary>1-based, as in the word processor.</summary>
        public Row this[int index] => _rows[index - 1];
        public IEnumerator<Row> GetEnumerator() => _rows.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();

        /// <summary>A row with the cells of BeforeRow (else of the last row), empty, inserted before BeforeRow or at the end.</summary>
        public Row Add(object BeforeRow = null)
        {
            var before = (BeforeRow as Row)?.Element;
            var row = (W.TableRow)(before ?? _table.Elements<W.TableRow>().Last()).CloneNode(true);
            foreach (var cell in row.Elements<W.TableCell>())
            {
                foreach (var e in cell.ChildElements.Where(e => !(e is W.TableCellProperties)).ToList()) e.Remove();
                cell.AppendChild(new W.Paragraph());
            }
            if (before != null) before.InsertBeforeSelf(row); else _table.AppendChild(row);
            return new Row(row);
        }
    }

    public class Row
    {
        internal readonly W.TableRow Element;
        internal Row(W.TableRow row) { Element = row; }
        public Range Range => new Range(Element);
        public Cells Cells => new Cells(Element.Elements<W.TableCell>().Select(c => new Cell(c)));
        public void Delete() => Element.Remove();
    }

    public class Cells : List<Cell>
    {
        internal Cells(IEnumerable<Cell> items) : base(items) { }
        /// <summary>1-based, as in the word processor.</summary>
        public new Cell this[int index] => base[index - 1];
    }

    public class Cell
    {
        private readonly W.TableCell _cell;
        internal Cell(W.TableCell cell) { _cell = cell; }
        public Range Range => new Range(_cell);
    }

    public class InlineShapes
    {
        private readonly Document _doc;
        internal InlineShapes(Document doc) { _doc = doc; }

        /// <summary>Embeds the picture at its own size (96 dpi) just before the given range.</summary>
        public InlineShape AddPicture(string FileName, object LinkToFile = null, object SaveWithDocument = null, object Range = null)
        {
            // LinkToFile and SaveWithDocument are ignored, so the picture is always embedded,
            // whereas Word links to the file when LinkToFile is true.
            var main = _doc.Package.MainDocumentPart;
            long cx, cy;
            using (var img = Image.FromFile(FileName)) { cx = img.Width * 9525L; cy = img.Height * 9525L; }
            var part = main.AddImagePart(Path.GetExtension(FileName).ToLowerInvariant() == ".png" ? ImagePartType.Png : Path.GetExtension(FileName).ToLowerInvariant() == ".jpg" ? ImagePartType.Jpeg : ImagePartType.Bmp);
            using (var s = File.OpenRead(FileName)) part.FeedData(s);
            int id = main.Document.Descendants<DocumentFormat.OpenXml.Drawing.Wordprocessing.DocProperties>().Count() + 1;
            var inline = new DocumentFormat.OpenXml.Drawing.Wordprocessing.Inline(
                "<wp:inline xmlns:wp=\"http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing\" xmlns:a=\"http://schemas.openxmlformats.org/drawingml/2006/main\" " +
                "xmlns:pic=\"http://schemas.openxmlformats.org/drawingml/2006/picture\" xmlns:r=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships\">" +
                $"<wp:extent cx=\"{cx}\" cy=\"{cy}\"/><wp:docPr id=\"{id}\" name=\"Picture {id}\"/><a:graphic><a:graphicData uri=\"http://schemas.openxmlformats.org/drawingml/2006/picture\">" +
                $"<pic:pic><pic:nvPicPr><pic:cNvPr id=\"{id}\" name=\"{Path.GetFileName(FileName)}\"/><pic:cNvPicPr/></pic:nvPicPr><pic:blipFill><a:blip r:embed=\"{main.GetIdOfPart(part)}\"/>" +
                $"<a:stretch><a:fillRect/></a:stretch></pic:blipFill><pic:spPr><a:xfrm><a:off x=\"0\" y=\"0\"/><a:ext cx=\"{cx}\" cy=\"{cy}\"/></a:xfrm><a:prstGeom prst=\"rect\"/></pic:spPr></pic:pic>" +
                "</a:graphicData></a:graphic></wp:inline>");
            var run = new W.Run(new W.Drawing(inline));
            var at = (Range as Range)?.Element;
            if (at is W.Run r) r.InsertBeforeSelf(run);
            else _doc.Body.InsertBefore(new W.Paragraph(run), _doc.Body.Elements<W.SectionProperties>().FirstOrDefault());
            return new InlineShape(inline, cx, cy);
        }
    }

    public class InlineShape
    {
        private readonly DocumentFormat.OpenXml.Drawing.Wordprocessing.Inline _inline;
        private readonly long _cx, _cy;
        internal InlineShape(DocumentFormat.OpenXml.Drawing.Wordprocessing.Inline inline, long cx, long cy) { _inline = inline; _cx = cx; _cy = cy; }

        /// <summary>Percent of the picture's own width.</summary>
        public float ScaleWidth
        {
            get => _inline.Extent.Cx.Value * 100f / _cx;
            set { _inline.Extent.Cx = (long)(_cx * value / 100); foreach (var e in _inline.Descendants<DocumentFormat.OpenXml.Drawing.Extents>()) e.Cx = _inline.Extent.Cx; }
        }

        public float ScaleHeight
        {
            get => _inline.Extent.Cy.Value * 100f / _cy;
            set { _inline.Extent.Cy = (long)(_cy * value / 100); foreach (var e in _inline.Descendants<DocumentFormat.OpenXml.Drawing.Extents>()) e.Cy = _inline.Extent.Cy; }
        }

        public string AlternativeText
        {
            get => _inline.DocProperties.Description?.Value ?? "";
            set => _inline.DocProperties.Description = value;
        }
    }

    /// <summary>Orientation and paper size of the document's last section.</summary>
    public class PageSetup
    {
        private readonly W.SectionProperties _section;
        internal PageSetup(W.SectionProperties section) { _section = section; }
        private W.PageSize Size => _section.GetFirstChild<W.PageSize>() ?? _section.AppendChild(new W.PageSize { Width = 12240, Height = 15840 });

        public WdOrientation Orientation
        {
            get => Size.Orient?.Value == W.PageOrientationValues.Landscape ? WdOrientation.wdOrientLandscape : WdOrientation.wdOrientPortrait;
            set
            {
                if (value == Orientation) return;
                var s = Size;
                (s.Width, s.Height) = (s.Height, s.Width);
                s.Orient = value == WdOrientation.wdOrientLandscape ? W.PageOrientationValues.Landscape : W.PageOrientationValues.Portrait;
            }
        }

        /// <summary>Letter, legal and A4, in twentieths of a point.</summary>
        public WdPaperSize PaperSize
        {
            get
            {
                // Any page size maps to one of these three here, whereas Word reports other sizes
                // by their own value or as custom.
                uint shortSide = Math.Min(Size.Width ?? 12240u, Size.Height ?? 15840u), longSide = Math.Max(Size.Width ?? 12240u, Size.Height ?? 15840u);
                return longSide >= 20000 ? WdPaperSize.wdPaperLegal : shortSide < 12000 && longSide > 16000 ? WdPaperSize.wdPaperA4 : WdPaperSize.wdPaperLetter;
            }
            set
            {
                var (w, h) = value == WdPaperSize.wdPaperLegal ? (12240u, 20160u) : value == WdPaperSize.wdPaperA4 ? (11906u, 16838u) : (12240u, 15840u);
                bool landscape = Orientation == WdOrientation.wdOrientLandscape;
                Size.Width = landscape ? h : w;
                Size.Height = landscape ? w : h;
            }
        }
    }
}
