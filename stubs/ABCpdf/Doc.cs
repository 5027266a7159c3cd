// Stand-in for WebSupergoo.ABCpdf11: a PDF document that hands the work on to PDFsharp. Page IDs
// here are the page numbers, so Doc.Page and ObjectSoup work on pages only. A Word (.docx) file
// is read as the plain pages of its paragraphs' text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace WebSupergoo.ABCpdf11
{
    public static class XSettings
    {
        /// <summary>
        /// The stand-in holds no licence and accepts no key: every key is refused, and the library
        /// stays in its trial mode, as the imaging components stay in their evaluation mode.
        /// </summary>
        public static void InstallRedistributionLicense(string license) { }
    }

    public class Doc : IDisposable
    {
        private PdfDocument _pdf = new PdfDocument();
        private int _pageNumber;

        public int PageCount => _pdf.PageCount;

        /// <summary>The current page, 1-based.</summary>
        public int PageNumber
        {
            get => _pageNumber;
            set => _pageNumber = value >= 1 && value <= PageCount ? value : throw new ArgumentOutOfRangeException(nameof(value));
        }

        /// <summary>The ID of the current page.</summary>
        public int Page
        {
            get => _pageNumber;
            set => PageNumber = value;
        }

        public ObjectSoup ObjectSoup => new ObjectSoup(_pdf);

        public BookmarkList Bookmark => new BookmarkList(this, _pdf);

        public void Read(string path) => Read(File.ReadAllBytes(path));

        public void Read(Stream stream)
        {
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            Read(ms.ToArray());
        }

        public void Read(byte[] data)
        {
            if (data.Length > 1 && data[0] == 'P' && data[1] == 'K')
                using (var word = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(new MemoryStream(data), false))
                    data = PlainPages.ToPdf(word.MainDocumentPart.Document.Body.Elements<DocumentFormat.OpenXml.Wordprocessing.Paragraph>().Select(p => p.InnerText).ToList());
            _pdf.Dispose();
            _pdf = PdfReader.Open(new MemoryStream(data), PdfDocumentOpenMode.Modify);
            _pageNumber = PageCount > 0 ? 1 : 0;
        }

        /// <summary>Adds the pages of the other document at the end; the last of them becomes current.</summary>
        public void Append(Doc doc)
        {
            using (var source = PdfReader.Open(new MemoryStream(doc.GetData()), PdfDocumentOpenMode.Import))
                foreach (var page in source.Pages.Cast<PdfPage>()) _pdf.AddPage(page);
            _pageNumber = PageCount;
        }

        /// <summary>Sets a value of an object; the pages' "/Rotate:Num" is what is handled.</summary>
        public void SetInfo(int id, string type, string info)
        {
            if (type != "/Rotate:Num") throw new NotSupportedException("SetInfo " + type);
            _pdf.Pages[id - 1].Rotate = int.Parse(info);
        }

        public byte[] GetData()
        {
            using (var ms = new MemoryStream())
            {
                _pdf.Save(ms, false);
                var data = ms.ToArray();
                var page = _pageNumber;
                Read(data);
                _pageNumber = page;
                return data;
            }
        }

        public void Save(string path) => File.WriteAllBytes(path, GetData());

        public void Dispose() => _pdf.Dispose();
    }

    public class ObjectSoup
    {
        private readonly PdfDocument _pdf;
        internal ObjectSoup(PdfDocument pdf) { _pdf = pdf; }

        public Objects.Page this[int id] => new Objects.Page(_pdf.Pages[id - 1]);
    }

    public class BookmarkList : IEnumerable<Objects.Bookmark>
    {
        private readonly Doc _doc;
        private readonly PdfDocument _pdf;
        private PdfOutlineCollection _outlines => _pdf.Outlines;
        internal BookmarkList(Doc doc, PdfDocument pdf) { _doc = doc; _pdf = pdf; }

        public int Count => _outlines.Count;

        public Objects.Bookmark this[int index] => new Objects.Bookmark(_outlines[index]);

        /// <summary>Inserts an outline entry at the index that points at the current page.</summary>
        public void Insert(int index, string title)
        {
            var outline = new PdfOutline(title, _pdf.Pages[_doc.PageNumber - 1]);
            if (index == Count) _outlines.Add(outline); else _outlines.Insert(index, outline);
        }

        public IEnumerator<Objects.Bookmark> GetEnumerator() => _outlines.Select(o => new Objects.Bookmark(o)).GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }
}

namespace WebSupergoo.ABCpdf11.Objects
{
    public class Page
    {
        private readonly PdfPage _page;
        internal Page(PdfPage page) { _page = page; }

        public int Rotation => _page.Rotate;
    }

    public class Bookmark
    {
        private readonly PdfOutline _outline;
        internal Bookmark(PdfOutline outline) { _outline = outline; }

        public string Title
        {
            get => _outline.Title;
            set => _outline.Title = value;
        }
    }
}
