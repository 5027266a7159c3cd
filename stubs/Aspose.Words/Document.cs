// Stand-in for Aspose.Words: the document, held as an open .docx package in memory (see Nodes.cs).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using Aspose.Words.Saving;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words
{
    public class Document : CompositeNode
    {
        internal readonly WordprocessingDocument Package;
        private readonly MemoryStream _stream;

        /// <summary>
        /// Any file or stream is opened as a .docx package here, whereas Aspose detects the format
        /// and also reads .doc, .rtf and others.
        /// </summary>
        public Document(string fileName) : this(File.ReadAllBytes(fileName)) { OriginalFileName = fileName; }

        public Document(Stream stream) : this(ReadAll(stream)) { }

        private Document(byte[] data) : this(Open(data, out var stream), stream) { }

        private Document(WordprocessingDocument package, MemoryStream stream) : base(package.MainDocumentPart.Document.Body, null)
        {
            Package = package;
            _stream = stream;
        }

        public string OriginalFileName { get; }
        /// <summary>
        /// Always Docx in this stub, whatever was read, where Aspose reports the detected format.
        /// </summary>
        public LoadFormat OriginalLoadFormat => LoadFormat.Docx;
        /// <summary>
        /// Always one section over the whole body, where Aspose gives one section per section
        /// break.
        /// </summary>
        public IEnumerable<Section> Sections => new[] { new Section(E, this) };
        public int PageCount => Layout.Pages(this, false).Count;

        /// <summary>
        /// Empty here, where Aspose rebuilds the page layout.
        /// </summary>
        public void UpdatePageLayout() { }

        public void Save(string fileName, SaveOptions saveOptions) => File.WriteAllBytes(fileName, Bytes(saveOptions));
        public void Save(string fileName, SaveFormat saveFormat) => Save(fileName, SaveOptions.CreateSaveOptions(saveFormat));
        public void Save(Stream stream, SaveFormat saveFormat) { var b = Bytes(SaveOptions.CreateSaveOptions(saveFormat)); stream.Write(b, 0, b.Length); }

        /// <summary>Adds the other document's body as a new section, with its images and links.</summary>
        public void AppendDocument(Document srcDoc, ImportFormatMode importFormatMode)
        {
            // importFormatMode is ignored and the source's styles and numbering are not brought
            // over, unlike Aspose.
            var body = (W.Body)E;
            var last = body.Elements<W.SectionProperties>().LastOrDefault();
            if (last != null && Content(body, false).Any())
                last.InsertBeforeSelf(new W.Paragraph(new W.ParagraphProperties((W.SectionProperties)last.CloneNode(true))));
            var main = Package.MainDocumentPart;
            var srcMain = srcDoc.Package.MainDocumentPart;
            foreach (var child in Content(srcDoc.E, false))
            {
                var copy = child.CloneNode(true);
                foreach (var blip in copy.Descendants<DocumentFormat.OpenXml.Drawing.Blip>().Where(b => b.Embed != null))
                {
                    var image = (ImagePart)srcMain.GetPartById(blip.Embed);
                    var target = main.AddImagePart(image.ContentType);
                    using (var data = image.GetStream()) target.FeedData(data);
                    blip.Embed = main.GetIdOfPart(target);
                }
                foreach (var link in copy.Descendants<W.Hyperlink>().Where(h => h.Id != null))
                    link.Id = main.AddHyperlinkRelationship(srcMain.HyperlinkRelationships.First(r => r.Id == link.Id).Uri, true).Id;
                AppendChild(Wrap(copy, this));
            }
        }

        internal MainDocumentPart Main => Package.MainDocumentPart;

        internal W.SectionProperties SectionProperties
            => E.Elements<W.SectionProperties>().LastOrDefault() ?? (W.SectionProperties)E.AppendChild(new W.SectionProperties());

        private byte[] Bytes(SaveOptions options)
        {
            if (options.SaveFormat == SaveFormat.Pdf) return Layout.ToPdf(this, options as PdfSaveOptions);
            Package.Save();
            return _stream.ToArray();
        }

        private static byte[] ReadAll(Stream stream)
        {
            if (stream is MemoryStream m) return m.ToArray();
            var ms = new MemoryStream();
            stream.CopyTo(ms);
            return ms.ToArray();
        }

        private static WordprocessingDocument Open(byte[] data, out MemoryStream stream)
        {
            stream = new MemoryStream();
            stream.Write(data, 0, data.Length);
            stream.Position = 0;
            return WordprocessingDocument.Open(stream, true);
        }
    }
}
