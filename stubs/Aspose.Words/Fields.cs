// Stand-in for Aspose.Words.Fields: fields over w:hyperlink and complex fields (w:fldChar begin,
// instruction, separate, result, end); a complex field whose begin holds w:ffData is a form field.
using System.Collections.Generic;
using System.Linq;
using DocumentFormat.OpenXml;
using W = DocumentFormat.OpenXml.Wordprocessing;

namespace Aspose.Words.Fields
{
    public enum FieldType { FieldNone = 0, FieldFormTextInput = 70, FieldHyperlink = 88 }

    public class Field
    {
        /// <summary>The runs from the begin mark to the end mark, or the one w:hyperlink element.</summary>
        internal readonly List<OpenXmlElement> Parts;
        internal readonly Document Doc;
        internal Field(List<OpenXmlElement> parts, Document doc) { Parts = parts; Doc = doc; }

        public FieldType Type
        {
            get
            {
                if (Parts[0] is W.Hyperlink) return FieldType.FieldHyperlink;
                var code = string.Concat(Parts.SelectMany(p => p.Descendants<W.FieldCode>()).Select(c => c.Text)).Trim();
                // Any field code other than HYPERLINK or FORMTEXT gives FieldNone here, where
                // Aspose reports the field's own type.
                return code.StartsWith("HYPERLINK") ? FieldType.FieldHyperlink : code.StartsWith("FORMTEXT") ? FieldType.FieldFormTextInput : FieldType.FieldNone;
            }
        }

        /// <summary>The text that the field shows.</summary>
        public string Result
        {
            get => Parts[0] is W.Hyperlink h ? Node.Text(h) : string.Concat(ResultRuns().Select(Node.Text));
            set
            {
                foreach (var r in ResultRuns()) { r.Remove(); Parts.Remove(r); }
                int sep = Parts.FindIndex(IsSeparate);
                if (sep < 0)
                {
                    var mark = new W.Run(new W.FieldChar { FieldCharType = W.FieldCharValues.Separate });
                    Parts[Parts.Count - 1].InsertBeforeSelf(mark);
                    Parts.Insert(sep = Parts.Count - 1, mark);
                }
                var run = new W.Run(new W.Text(value) { Space = SpaceProcessingModeValues.Preserve });
                Parts[sep].InsertAfterSelf(run);
                Parts.Insert(sep + 1, run);
            }
        }

        /// <summary>
        /// Returns nothing, where Aspose's Field.Remove returns the node that follows the field.
        /// </summary>
        public void Remove() => Parts.ForEach(p => p.Remove());

        private static bool IsSeparate(OpenXmlElement e) => e.Descendants<W.FieldChar>().Any(c => c.FieldCharType?.Value == W.FieldCharValues.Separate);

        private List<OpenXmlElement> ResultRuns()
        {
            int sep = Parts.FindIndex(IsSeparate);
            return sep < 0 ? new List<OpenXmlElement>() : Parts.Skip(sep + 1).Take(Parts.Count - sep - 2).ToList();
        }

        /// <summary>The fields inside a node, in document order.</summary>
        internal static IEnumerable<Field> Find(Node node, bool formFieldsOnly)
        {
            var fields = new List<Field>();
            // All w:hyperlink fields are listed before any complex field, so the order follows the
            // document only within each kind, where Aspose's field collection keeps document order
            // throughout.
            if (!formFieldsOnly)
                fields.AddRange(node.E.Descendants<W.Hyperlink>().Select(h => new Field(new List<OpenXmlElement> { h }, node.Document)));
            foreach (var begin in node.E.Descendants<W.FieldChar>().Where(c => c.FieldCharType?.Value == W.FieldCharValues.Begin).Select(c => c.Parent).ToList())
            {
                var parts = new List<OpenXmlElement> { begin };
                int depth = 1;
                for (var next = begin.NextSibling(); next != null && depth > 0; next = next.NextSibling())
                {
                    parts.Add(next);
                    foreach (var c in next.Descendants<W.FieldChar>())
                        depth += c.FieldCharType?.Value == W.FieldCharValues.Begin ? 1 : c.FieldCharType?.Value == W.FieldCharValues.End ? -1 : 0;
                }
                var data = begin.Descendants<W.FormFieldData>().FirstOrDefault();
                if (data != null) fields.Add(new FormField(parts, node.Document, data));
                else if (!formFieldsOnly) fields.Add(new Field(parts, node.Document));
            }
            return fields;
        }
    }

    public class FormField : Field
    {
        private readonly W.FormFieldData _data;
        internal FormField(List<OpenXmlElement> parts, Document doc, W.FormFieldData data) : base(parts, doc) { _data = data; }

        public string Name
        {
            get => _data.GetFirstChild<W.FormFieldName>()?.Val?.Value ?? "";
            set
            {
                var name = _data.GetFirstChild<W.FormFieldName>() ?? _data.PrependChild(new W.FormFieldName());
                foreach (var b in Doc.E.Descendants<W.BookmarkStart>().Where(b => b.Name?.Value == name.Val?.Value)) b.Name = value;
                name.Val = value;
            }
        }

        /// <summary>
        /// Read-only here, where Aspose also lets the status text be set.
        /// </summary>
        public string StatusText => _data.GetFirstChild<W.StatusText>()?.Val?.Value ?? "";

        public Paragraph ParentParagraph => new Paragraph(Parts[0].Ancestors<W.Paragraph>().First(), Doc);
    }
}
