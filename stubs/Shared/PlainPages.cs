// Part of the stand-ins for the report and document vendors (linked into several stubs/ projects):
// lays plain text lines out on letter pages, writes them as PDF through PDFsharp and prints them.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

internal static class PlainPages
{
    public const int LinesPerPage = 60, Columns = 100;

    /// <summary>Wraps long lines and splits them into pages; a form feed in a line starts a new page.</summary>
    public static List<List<string>> Paginate(IEnumerable<string> lines)
    {
        var pages = new List<List<string>> { new List<string>() };
        foreach (var raw in lines.SelectMany(l => (l ?? "").Replace("\r", "").Split('\n')))
        {
            var line = raw;
            if (line.StartsWith("\f")) { if (pages[pages.Count - 1].Count > 0) pages.Add(new List<string>()); line = line.Substring(1); }
            do
            {
                if (pages[pages.Count - 1].Count >= LinesPerPage) pages.Add(new List<string>());
                pages[pages.Count - 1].Add(line.Length > Columns ? line.Substring(0, Columns) : line);
                line = line.Length > Columns ? line.Substring(Columns) : "";
            } while (line.Length > 0);
        }
        return pages;
    }

    public static byte[] ToPdf(IEnumerable<string> lines)
    {
        using (var doc = new PdfDocument())
        using (var ms = new MemoryStream())
        {
            var font = MonoFont(9);
            foreach (var page in Paginate(lines))
            {
                var p = doc.AddPage();
                p.Width = XUnit.FromPoint(612); p.Height = XUnit.FromPoint(792);
                using (var g = XGraphics.FromPdfPage(p))
                    for (int i = 0; i < page.Count; i++) g.DrawString(page[i], font, XBrushes.Black, 36, 48 + i * 12);
            }
            doc.Save(ms, false);
            return ms.ToArray();
        }
    }

    /// <summary>A monospace font for PDF pages; the first call sets the font resolver.</summary>
    public static XFont MonoFont(double size)
    {
        if (GlobalFontSettings.FontResolver == null)
            try { GlobalFontSettings.FontResolver = new FileFontResolver(); } catch (InvalidOperationException) { }
        return new XFont("Mono", size);
    }

    /// <summary>Prints the pages from..to (1-based, 0 for all) on the named printer, or the default one.</summary>
    public static void Print(IEnumerable<string> lines, string printerName, int copies, int from, int to)
    {
        var pages = Paginate(lines);
        int first = Math.Max(from, 1) - 1, last = to > 0 ? Math.Min(to, pages.Count) : pages.Count, current = first;
        using (var pd = new PrintDocument())
        using (var font = new Font(FontFamily.GenericMonospace, 9))
        {
            if (!string.IsNullOrEmpty(printerName)) pd.PrinterSettings.PrinterName = printerName;
            pd.PrinterSettings.Copies = (short)Math.Max(copies, 1);
            pd.PrintPage += (s, e) =>
            {
                var page = pages[current++];
                for (int i = 0; i < page.Count; i++) e.Graphics.DrawString(page[i], font, Brushes.Black, 50, 50 + i * 16);
                e.HasMorePages = current < last;
            };
            if (first < last) pd.Print();
        }
    }

    /// <summary>Takes the first monospace TrueType font this machine has.</summary>
    private sealed class FileFontResolver : IFontResolver
    {
        private static readonly string[] Candidates =
        {
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "cour.ttf"),
            "/usr/share/fonts/truetype/dejavu/DejaVuSansMono.ttf",
            "/usr/share/fonts/truetype/liberation/LiberationMono-Regular.ttf",
        };

        public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic) => new FontResolverInfo("Mono");

        public byte[] GetFont(string faceName)
        {
            var file = Candidates.FirstOrDefault(File.Exists)
                ?? Directory.EnumerateFiles("/usr/share/fonts", "*.ttf", SearchOption.AllDirectories).First();
            return File.ReadAllBytes(file);
        }
    }
}
