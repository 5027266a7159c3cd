// Stand-in for Aspose.Words: the plain page layout behind PageCount and PDF output. Text is set in a
// monospace 10 pt font, 12 pt a line, wrapped to the page's margins; table rows share the width among
// their cells; inline images keep their size (shrunk to fit); page breaks, section breaks and
// paragraphs marked "page break before" start a page; the primary header's text heads each page.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using Aspose.Words.Saving;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    internal static class Layout
    {
        private const double LineHeight = 12, CharWidth = 6;

        internal class Item
        {
            public double X, Y, Width, Height;
            public string Text, Bookmark;
            public ImagePart Image;
        }

        internal static List<List<Item>> Pages(Document doc, bool forPdf)
        {
            // Only the last section's page size and margins are used for the whole document, where
            // Aspose lays out each section with its own settings.
            var sect = doc.SectionProperties;
            var size = sect.GetFirstChild<W.PageSize>();
            var margin = new PageSetup(sect);
            double pageHeight = (size?.Height?.Value ?? 15840) / 20.0, width = (size?.Width?.Value ?? 12240) / 20.0 - margin.LeftMargin - margin.RightMargin;
            double bottom = pageHeight - margin.BottomMargin, y = 0;
            int columns = Math.Max(10, (int)(width / CharWidth));
            var pages = new List<List<Item>>();
            // Footers are not laid out at all, unlike Aspose's rendering.
            var headerRef = sect.Elements<W.HeaderReference>().FirstOrDefault(r => r.Type == null || r.Type.Value == W.HeaderFooterValues.Default);
            var header = headerRef == null ? new List<string>()
                : ((HeaderPart)doc.Main.GetPartById(headerRef.Id)).Header.Elements<W.Paragraph>().SelectMany(p => Wrap(Node.Text(p), columns)).ToList();

            void NewPage()
            {
                pages.Add(new List<Item>());
                y = margin.TopMargin;
                foreach (var line in header) Add(new Item { Text = line }, LineHeight);
            }
            void Add(Item item, double height)
            {
                if (pages.Count == 0 || (y + height > bottom && y > margin.TopMargin + header.Count * LineHeight)) NewPage();
                item.X += margin.LeftMargin;
                item.Y = y;
                pages[pages.Count - 1].Add(item);
                y += height;
            }
            void Lines(string text, double x, int cols, bool right)
            {
                foreach (var line in Wrap(text, cols)) Add(new Item { Text = line, X = x + (right ? (cols - line.Length) * CharWidth : 0) }, LineHeight);
            }

            NewPage();
            foreach (var block in CompositeNode.Content(doc.E, false))
            {
                if (block is W.Table table)
                {
                    foreach (var row in table.Elements<W.TableRow>())
                    {
                        var cells = row.Elements<W.TableCell>().ToList();
                        int cols = Math.Max(1, columns / Math.Max(1, cells.Count) - 1);
                        var wrapped = cells.Select(c => c.Elements<W.Paragraph>().SelectMany(p => Wrap(Node.Text(p), cols)).ToList()).ToList();
                        for (int i = 0; i < wrapped.Select(w => w.Count).DefaultIfEmpty(0).Max(); i++)
                            Add(new Item { Text = string.Concat(wrapped.Select(w => (i < w.Count ? w[i] : "").PadRight(cols + 1))).TrimEnd() }, LineHeight);
                    }
                    continue;
                }
                if (!(block is W.Paragraph para)) continue;
                var pPr = para.ParagraphProperties;
                if (pPr?.PageBreakBefore != null && pages[pages.Count - 1].Count > header.Count) NewPage();
                bool right = pPr?.Justification?.Val?.Value == W.JustificationValues.Right;
                var text = new StringBuilder();
                bool any = false;
                foreach (var e in para.Descendants())
                {
                    if (e is W.Text t) text.Append(t.Text);
                    else if (e is W.TabChar) text.Append("    ");
                    else if (e is W.BookmarkStart b && forPdf) pages[pages.Count - 1].Add(new Item { Bookmark = b.Name, Y = y });
                    else if (e is W.Break br)
                    {
                        Lines(text.ToString(), 0, columns, right);
                        text.Clear();
                        any = true;
                        if (br.Type?.Value == W.BreakValues.Page) NewPage();
                    }
                    else if (e is W.Drawing d && d.Descendants<DocumentFormat.OpenXml.Drawing.Blip>().FirstOrDefault()?.Embed?.Value is string id)
                    {
                        if (text.Length > 0) { Lines(text.ToString(), 0, columns, right); text.Clear(); }
                        var extent = d.Descendants<DocumentFormat.OpenXml.Drawing.Wordprocessing.Extent>().FirstOrDefault();
                        double w = (extent?.Cx?.Value ?? 0) / 12700.0, h = (extent?.Cy?.Value ?? 0) / 12700.0;
                        double scale = Math.Min(1, Math.Min(width / Math.Max(w, 1), (bottom - margin.TopMargin - header.Count * LineHeight) / Math.Max(h, 1)));
                        Add(new Item { Image = forPdf ? (ImagePart)para.Ancestors<OpenXmlPartRootElement>().First().OpenXmlPart.GetPartById(id) : null, Width = w * scale, Height = h * scale }, h * scale);
                        any = true;
                    }
                }
                if (text.Length > 0 || !any) Lines(text.ToString(), 0, columns, right);
                if (pPr?.SectionProperties != null) NewPage();
            }
            return pages;
        }

        internal static byte[] ToPdf(Document doc, PdfSaveOptions options)
        {
            var font = PlainPages.MonoFont(10);
            using (var pdf = new PdfDocument())
            using (var ms = new MemoryStream())
            {
                foreach (var items in Pages(doc, true))
                {
                    var page = pdf.AddPage();
                    // Every PDF page is Letter size whatever the section's page size is, whereas
                    // Aspose gives each page the size its section sets.
                    page.Width = XUnit.FromPoint(612);
                    page.Height = XUnit.FromPoint(792);
                    using (var g = XGraphics.FromPdfPage(page))
                        foreach (var item in items)
                        {
                            // Text goes out as plain strings, so hyperlinks are not clickable in
                            // the PDF, unlike Aspose's output.
                            if (item.Text != null) g.DrawString(item.Text, font, XBrushes.Black, item.X, item.Y + 10);
                            else if (item.Image != null) g.DrawImage(Image(item.Image), item.X, item.Y, item.Width, item.Height);
                            else if (item.Bookmark != null && !item.Bookmark.StartsWith("_") && options?.OutlineOptions.DefaultBookmarksOutlineLevel > 0)
                                pdf.Outlines.Add(item.Bookmark, page);
                        }
                }
                pdf.Save(ms, false);
                return ms.ToArray();
            }
        }

        /// <summary>Any image the machine's System.Drawing reads (TIFF included) goes to the PDF as PNG.</summary>
        private static XImage Image(ImagePart part)
        {
            var png = new MemoryStream();
            using (var s = part.GetStream())
            using (var img = System.Drawing.Image.FromStream(s)) img.Save(png, System.Drawing.Imaging.ImageFormat.Png);
            png.Position = 0;
            return XImage.FromStream(png);
        }

        private static IEnumerable<string> Wrap(string text, int columns)
        {
            foreach (var para in text.Replace("\r\n", "\n").Split('\r', '\n', '\v'))
            {
                var line = para;
                while (line.Length > columns)
                {
                    int cut = line.LastIndexOf(' ', columns);
                    if (cut <= 0) cut = columns;
                    yield return line.Substring(0, cut);
                    line = line.Substring(cut).TrimStart();
                }
                yield return line;
            }
        }
    }
}
