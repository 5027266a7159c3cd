// Stand-in for Aspose.Words: the builder keeps a cursor in a paragraph of the body or of a header or
// footer and inserts runs, links, bookmarks and inline images there (see Nodes.cs).
using System;
using System.IO;
using System.Linq;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    public class DocumentBuilder
    {
        private readonly Document _doc;
        private OpenXmlPartRootElement _root;
        private OpenXmlElement _paragraph, _before;
        private int _bookmarkId = 1000;

        public DocumentBuilder(Document doc)
        {
            _doc = doc;
            MoveToDocumentStart();
        }

        public Font Font { get; } = new Font(new W.RunProperties());
        public PageSetup PageSetup => new PageSetup(_doc.SectionProperties);
        public Story CurrentStory => new Story(_root is W.Document d ? (OpenXmlElement)d.Body : _root, _doc);

        public void MoveToDocumentStart() => MoveInto(_doc.Main.Document, true);

        public void MoveToDocumentEnd() => MoveInto(_doc.Main.Document, false);

        /// <summary>Moves into the header or footer of that type, making it when the section has none.</summary>
        public void MoveToHeaderFooter(HeaderFooterType type)
        {
            bool header = type == HeaderFooterType.HeaderPrimary || type == HeaderFooterType.HeaderFirst || type == HeaderFooterType.HeaderEven;
            var kind = type == HeaderFooterType.HeaderFirst || type == HeaderFooterType.FooterFirst ? W.HeaderFooterValues.First
                : type == HeaderFooterType.HeaderEven || type == HeaderFooterType.FooterEven ? W.HeaderFooterValues.Even : W.HeaderFooterValues.Default;
            var sect = _doc.SectionProperties;
            var reference = sect.Elements<W.HeaderFooterReferenceType>().FirstOrDefault(r => (r is W.HeaderReference) == header && r.Type?.Value == kind);
            OpenXmlPartRootElement root;
            if (reference != null) root = ((OpenXmlPart)_doc.Main.GetPartById(reference.Id)).RootElement;
            else if (header)
            {
                var part = _doc.Main.AddNewPart<HeaderPart>();
                part.Header = new W.Header(new W.Paragraph());
                sect.PrependChild(new W.HeaderReference { Type = kind, Id = _doc.Main.GetIdOfPart(part) });
                root = part.Header;
            }
            else
            {
                var part = _doc.Main.AddNewPart<FooterPart>();
                part.Footer = new W.Footer(new W.Paragraph());
                sect.PrependChild(new W.FooterReference { Type = kind, Id = _doc.Main.GetIdOfPart(part) });
                root = part.Footer;
            }
            MoveInto(root, true);
        }

        /// <summary>Moves to the start of a paragraph, or to just before a run.</summary>
        public void MoveTo(Node node)
        {
            _root = node.E.Ancestors<OpenXmlPartRootElement>().First();
            _paragraph = node.E is W.Paragraph ? node.E : node.E.Ancestors<W.Paragraph>().First();
            _before = node.E is W.Paragraph ? FirstContent(_paragraph) : node.E;
        }

        /// <summary>
        /// Inserts a w:hyperlink element and returns nothing, where Aspose inserts a HYPERLINK
        /// field and returns that Field.
        /// </summary>
        public void InsertHyperlink(string displayText, string urlOrBookmark, bool isBookmark)
        {
            var link = new W.Hyperlink(NewRun(displayText));
            if (isBookmark) link.Anchor = urlOrBookmark;
            else link.Id = Part.AddHyperlinkRelationship(new Uri(urlOrBookmark, UriKind.RelativeOrAbsolute), true).Id;
            Insert(link);
        }

        /// <summary>
        /// Returns nothing, where Aspose returns the BookmarkStart node.
        /// </summary>
        public void StartBookmark(string bookmarkName) => Insert(new W.BookmarkStart { Name = bookmarkName, Id = (++_bookmarkId).ToString() });

        public void EndBookmark(string bookmarkName)
        {
            var start = _doc.Main.RootElement.Descendants<W.BookmarkStart>().LastOrDefault(b => b.Name?.Value == bookmarkName);
            Insert(new W.BookmarkEnd { Id = start?.Id ?? (++_bookmarkId).ToString() });
        }

        /// <summary>Inserts the image file at the cursor, sized in points; the position arguments apply to floating images, which are not made here.</summary>
        public void InsertImage(string fileName, Drawing.RelativeHorizontalPosition horzPos, double left, Drawing.RelativeVerticalPosition vertPos, double top,
            double width, double height, Drawing.WrapType wrapType)
        {
            // The image type is taken from the file extension, with JPEG for any other extension,
            // and nothing is returned, where Aspose reads the format from the image data and
            // returns the inserted Shape.
            var ext = Path.GetExtension(fileName).ToLowerInvariant();
            var type = ext == ".png" ? ImagePartType.Png : ext == ".gif" ? ImagePartType.Gif : ext == ".bmp" ? ImagePartType.Bmp
                : ext == ".tif" || ext == ".tiff" ? ImagePartType.Tiff : ImagePartType.Jpeg;
            var part = Part is MainDocumentPart m ? m.AddImagePart(type) : Part is HeaderPart h ? h.AddImagePart(type) : ((FooterPart)Part).AddImagePart(type);
            using (var data = File.OpenRead(fileName)) part.FeedData(data);
            long cx = (long)(width * 12700), cy = (long)(height * 12700);
            int id = ++_bookmarkId;
            Insert(new W.Run(new W.Drawing(
                "<w:drawing xmlns:w=\"http://schemas.openxmlformats.org/wordprocessingml/2006/main\"><wp:inline xmlns:wp=\"http://schemas.openxmlformats.org/drawingml/2006/wordprocessingDrawing\">" +
                $"<wp:extent cx=\"{cx}\" cy=\"{cy}\"/><wp:docPr id=\"{id}\" name=\"Picture {id}\"/>" +
                "<a:graphic xmlns:a=\"http://schemas.openxmlformats.org/drawingml/2006/main\"><a:graphicData uri=\"http://schemas.openxmlformats.org/drawingml/2006/picture\">" +
                $"<pic:pic xmlns:pic=\"http://schemas.openxmlformats.org/drawingml/2006/picture\"><pic:nvPicPr><pic:cNvPr id=\"{id}\" name=\"{Path.GetFileName(fileName)}\"/><pic:cNvPicPr/></pic:nvPicPr>" +
                $"<pic:blipFill><a:blip r:embed=\"{((OpenXmlPart)Part).GetIdOfPart(part)}\" xmlns:r=\"http://schemas.openxmlformats.org/officeDocument/2006/relationships\"/><a:stretch><a:fillRect/></a:stretch></pic:blipFill>" +
                $"<pic:spPr><a:xfrm><a:off x=\"0\" y=\"0\"/><a:ext cx=\"{cx}\" cy=\"{cy}\"/></a:xfrm><a:prstGeom prst=\"rect\"/></pic:spPr></pic:pic></a:graphicData></a:graphic></wp:inline></w:drawing>")));
        }

        private OpenXmlPart Part => _root.OpenXmlPart;

        private W.Run NewRun(string text)
            => new W.Run((W.RunProperties)Font.P.CloneNode(true), new W.Text(text) { Space = SpaceProcessingModeValues.Preserve });

        private void Insert(OpenXmlElement element)
        {
            if (_before != null) _before.InsertBeforeSelf(element); else _paragraph.AppendChild(element);
        }

        private void MoveInto(OpenXmlPartRootElement root, bool start)
        {
            _root = root;
            var container = root is W.Document d ? (OpenXmlElement)d.Body : root;
            var paragraphs = container.Descendants<W.Paragraph>();
            _paragraph = (start ? paragraphs.FirstOrDefault() : paragraphs.LastOrDefault()) ?? new CompositeNode(container, _doc).AppendChild(new Paragraph(new W.Paragraph(), _doc)).E;
            _before = start ? FirstContent(_paragraph) : null;
        }

        private static OpenXmlElement FirstContent(OpenXmlElement paragraph) => paragraph.ChildElements.FirstOrDefault(c => !Node.IsProperty(c));
    }

    /// <summary>Page margins in points, kept as twips in the section's w:pgMar.</summary>
    public class PageSetup
    {
        private readonly W.SectionProperties _sect;
        internal PageSetup(W.SectionProperties sect) { _sect = sect; }

        private W.PageMargin M => _sect.GetFirstChild<W.PageMargin>()
            ?? _sect.AppendChild(new W.PageMargin { Top = 1440, Bottom = 1440, Left = 1440U, Right = 1440U });

        public double LeftMargin { get => (M.Left?.Value ?? 1440) / 20.0; set => M.Left = (uint)(value * 20); }
        public double RightMargin { get => (M.Right?.Value ?? 1440) / 20.0; set => M.Right = (uint)(value * 20); }
        public double TopMargin { get => (M.Top?.Value ?? 1440) / 20.0; set => M.Top = (int)(value * 20); }
        public double BottomMargin { get => (M.Bottom?.Value ?? 1440) / 20.0; set => M.Bottom = (int)(value * 20); }
    }
}
