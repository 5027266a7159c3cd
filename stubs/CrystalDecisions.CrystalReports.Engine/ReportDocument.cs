// Stand-in for CrystalDecisions.CrystalReports.Engine: a report document with a plain renderer.
// The vendor's binary .rpt layout cannot be read here. A report file is kept at its usual path and
// read in a plain text form: each line "Name=Text" declares a formula field and its formula text,
// a line "[Subreport Name.rpt]" starts the declarations of that subreport, and blank lines and lines
// starting with ";" are skipped (an empty file is a report without formula fields). The renderer lays
// out the title, each formula field with its value, the columns and rows of the data source, and
// each subreport the same way; exports and printing use that layout.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net;
using System.Runtime.CompilerServices;
using System.Text;
using CrystalDecisions.Shared;

[assembly: InternalsVisibleTo("CrystalDecisions.Windows.Forms")]

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument : IDisposable
    {
        private DataTable _data;
        private readonly Dictionary<string, ReportDocument> _subreports = new Dictionary<string, ReportDocument>(StringComparer.OrdinalIgnoreCase);

        public string FileName { get; private set; } = "";
        public DataDefinition DataDefinition { get; } = new DataDefinition();
        public PrintOptions PrintOptions { get; } = new PrintOptions();
        public ReportOptions ReportOptions { get; } = new ReportOptions();
        public SubreportsCollection Subreports => new SubreportsCollection(_subreports);

        /// <summary>
        /// Does nothing here, where Crystal Reports turns on the engine's event logging at the
        /// given level.
        /// </summary>
        public static void EnableEventLog(EventLogLevel level) { }

        public virtual void Load(string filename, OpenReportMethod openMethod = OpenReportMethod.OpenReportByDefault)
        {
            if (!File.Exists(filename)) throw new LoadSaveReportException("Load report failed: " + filename + " was not found.");
            Close();
            FileName = filename;
            var target = this;
            foreach (var raw in File.ReadAllLines(filename))
            {
                var line = raw.Trim();
                if (line.Length == 0 || line.StartsWith(";")) continue;
                if (line.StartsWith("[Subreport ", StringComparison.OrdinalIgnoreCase) && line.EndsWith("]"))
                {
                    var name = line.Substring(11, line.Length - 12).Trim();
                    target = _subreports[name] = new ReportDocument { FileName = name };
                    continue;
                }
                int eq = line.IndexOf('=');
                if (eq > 0) target.DataDefinition.FormulaFields.Add(new FormulaFieldDefinition(line.Substring(0, eq).Trim(), line.Substring(eq + 1)));
            }
        }

        /// <summary>
        /// Takes a DataTable, or the first table of a DataSet; any other object leaves the report
        /// with no data, whereas Crystal Reports also binds object collections and data readers.
        /// </summary>
        public virtual void SetDataSource(object dataSet)
        {
            _data = dataSet as DataTable ?? (dataSet as DataSet)?.Tables.Cast<DataTable>().FirstOrDefault();
        }

        public ReportDocument OpenSubreport(string subreportName) => Subreports[subreportName];

        public virtual void Close()
        {
            _data = null;
            _subreports.Clear();
            DataDefinition.FormulaFields.Clear();
        }

        public virtual Stream ExportToStream(ExportFormatType formatType) => new MemoryStream(Export(formatType));

        public virtual void ExportToDisk(ExportFormatType formatType, string fileName) => File.WriteAllBytes(fileName, Export(formatType));

        /// <summary>
        /// collated is ignored here, where Crystal Reports honours it when printing several copies.
        /// </summary>
        public virtual void PrintToPrinter(int nCopies, bool collated, int startPageN, int endPageN)
            => PlainPages.Print(Render(), PrintOptions.PrinterName, nCopies, startPageN, endPageN);

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (disposing) Close();
        }

        private byte[] Export(ExportFormatType format)
        {
            var lines = Render();
            switch (format)
            {
                case ExportFormatType.PortableDocFormat:
                    return PlainPages.ToPdf(lines);
                // Both give RTF of the plain layout here, where Crystal Reports writes a Word
                // document for WordForWindows.
                case ExportFormatType.RichText:
                case ExportFormatType.WordForWindows:
                    var rtf = new StringBuilder(@"{\rtf1\ansi{\fonttbl{\f0\fmodern Courier New;}}\f0\fs18 ");
                    foreach (var line in lines)
                    {
                        foreach (var c in line)
                            rtf.Append(c == '\\' || c == '{' || c == '}' ? "\\" + c : c > 127 ? "\\u" + (int)c + "?" : c.ToString());
                        rtf.Append("\\par\r\n");
                    }
                    return Encoding.ASCII.GetBytes(rtf.Append('}').ToString());
                case ExportFormatType.HTML32:
                case ExportFormatType.HTML40:
                    var html = new StringBuilder("<html><body><pre>\n");
                    foreach (var line in lines) html.AppendLine(WebUtility.HtmlEncode(line));
                    return Encoding.UTF8.GetBytes(html.Append("</pre></body></html>\n").ToString());
                // Both give SpreadsheetML text, not the binary Excel workbook that Crystal Reports
                // writes.
                case ExportFormatType.Excel:
                case ExportFormatType.ExcelRecord:
                    return Encoding.UTF8.GetBytes(SpreadsheetXml());
                // Writes the plain declarations that Load reads, not a Crystal .rpt file.
                case ExportFormatType.CrystalReport:
                    return Encoding.UTF8.GetBytes(string.Join("\r\n", Declarations()));
                // Any other format, such as character-separated values, text or XML, throws here,
                // though Crystal Reports exports them.
                default:
                    throw new ExportException("Export format " + format + " is not supported.", EngineExceptionErrorID.ExportingFailed);
            }
        }

        private IEnumerable<string> Declarations()
        {
            foreach (var f in DataDefinition.FormulaFields) yield return f.Name + "=" + f.Text;
            foreach (var s in _subreports)
            {
                yield return "[Subreport " + s.Key + "]";
                foreach (var line in s.Value.Declarations()) yield return line;
            }
        }

        /// <summary>The plain layout: title, formula values, the data rows, then each subreport.</summary>
        internal List<string> Render()
        {
            var lines = new List<string> { Path.GetFileNameWithoutExtension(FileName) };
            lines.Add(new string('=', Math.Max(lines[0].Length, 1)));
            foreach (var f in DataDefinition.FormulaFields) lines.Add(f.Name + ": " + f.Value);
            lines.Add("");
            var cols = Columns();
            if (cols.Count > 0)
            {
                var rows = _data.Rows.Cast<DataRow>().Select(r => cols.Select(c => Cell(r[c])).ToArray()).ToList();
                var widths = cols.Select((c, i) => Math.Min(30, Math.Max(c.ColumnName.Length, rows.Select(r => r[i].Length).DefaultIfEmpty(0).Max()))).ToArray();
                Func<string[], string> join = values => string.Join("  ", values.Select((v, i) => (v.Length > widths[i] ? v.Substring(0, widths[i]) : v).PadRight(widths[i]))).TrimEnd();
                lines.Add(join(cols.Select(c => c.ColumnName).ToArray()));
                lines.Add(new string('-', widths.Sum() + 2 * (widths.Length - 1)));
                lines.AddRange(rows.Select(join));
            }
            foreach (var s in _subreports.Values)
            {
                lines.Add("");
                lines.AddRange(s.Render());
            }
            return lines;
        }

        private List<DataColumn> Columns()
            => _data == null ? new List<DataColumn>() : _data.Columns.Cast<DataColumn>().Where(c => c.DataType != typeof(byte[])).ToList();

        private static string Cell(object value) => value == null || value == DBNull.Value ? "" : value.ToString().Replace("\r", " ").Replace("\n", " ");

        private string SpreadsheetXml()
        {
            Func<string, string> cell = v => "<Cell><Data ss:Type=\"String\">" + WebUtility.HtmlEncode(v) + "</Data></Cell>";
            var x = new StringBuilder("<?xml version=\"1.0\"?>\n<Workbook xmlns=\"urn:schemas-microsoft-com:office:spreadsheet\" xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\"><Worksheet ss:Name=\"Report\"><Table>\n");
            foreach (var f in DataDefinition.FormulaFields) x.Append("<Row>" + cell(f.Name) + cell(f.Value) + "</Row>\n");
            var cols = Columns();
            if (cols.Count > 0)
            {
                x.Append("<Row>" + string.Concat(cols.Select(c => cell(c.ColumnName))) + "</Row>\n");
                foreach (DataRow r in _data.Rows) x.Append("<Row>" + string.Concat(cols.Select(c => cell(Cell(r[c])))) + "</Row>\n");
            }
            return x.Append("</Table></Worksheet></Workbook>\n").ToString();
        }
    }

    public class DataDefinition
    {
        public FormulaFieldDefinitions FormulaFields { get; } = new FormulaFieldDefinitions();
    }

    public class FormulaFieldDefinitions : IEnumerable<FormulaFieldDefinition>
    {
        private readonly List<FormulaFieldDefinition> _items = new List<FormulaFieldDefinition>();

        public int Count => _items.Count;

        /// <summary>Finds a formula by name; an unknown name throws, as the code expects.</summary>
        public FormulaFieldDefinition this[string name]
            => _items.FirstOrDefault(f => string.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
               ?? throw new IndexOutOfRangeException("Invalid field name: " + name);

        internal void Add(FormulaFieldDefinition f) => _items.Add(f);
        internal void Clear() => _items.Clear();
        public IEnumerator<FormulaFieldDefinition> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class FormulaFieldDefinition
    {
        internal FormulaFieldDefinition(string name, string text) { Name = name; Text = text; }

        public string Name { get; }

        /// <summary>The formula text; the code sets string literals such as "value" with doubled quotes inside.</summary>
        public string Text { get; set; }

        internal string Value
        {
            get
            {
                var t = (Text ?? "").Trim();
                return t.Length >= 2 && t[0] == '"' && t[t.Length - 1] == '"' ? t.Substring(1, t.Length - 2).Replace("\"\"", "\"") : t;
            }
        }
    }

    public class SubreportsCollection
    {
        private readonly Dictionary<string, ReportDocument> _items;
        internal SubreportsCollection(Dictionary<string, ReportDocument> items) { _items = items; }

        public int Count => _items.Count;

        public ReportDocument this[string name]
            => _items.TryGetValue(name, out var r) ? r : throw new IndexOutOfRangeException("Invalid subreport name: " + name);
    }

    public class PrintOptions
    {
        public string PrinterName { get; set; } = "";
        /// <summary>
        /// PaperSize is only stored and nothing here reads it, where Crystal Reports prints on that
        /// size.
        /// </summary>
        public PaperSize PaperSize { get; set; }
    }

    /// <summary>
    /// These flags are only stored and nothing here reads them, where in Crystal Reports they
    /// change how a report is saved and shown.
    /// </summary>
    public class ReportOptions
    {
        public bool EnableSaveDataWithReport { get; set; }
        public bool EnableSavePreviewPicture { get; set; }
        public bool EnableSaveSummariesWithReport { get; set; }
        public bool EnableUseDummyData { get; set; }
    }

    public enum EngineExceptionErrorID { LoadingReportFailed = 1, ExportingFailed = 4, ExportDiskFullException = 23 }

    public class EngineException : Exception
    {
        public EngineException(string message, EngineExceptionErrorID errorID) : base(message) { ErrorID = errorID; }
        public EngineExceptionErrorID ErrorID { get; }
    }

    public class ExportException : EngineException
    {
        public ExportException(string message, EngineExceptionErrorID errorID) : base(message, errorID) { }
    }

    public class LoadSaveReportException : EngineException
    {
        public LoadSaveReportException(string message) : base(message, EngineExceptionErrorID.LoadingReportFailed) { }
    }
}
