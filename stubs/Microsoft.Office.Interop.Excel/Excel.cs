// Stand-in for the Excel.Application COM object and the interop types that the code names. There is
// no COM here: CreateObject("Excel.Application") finds Application by its ProgId. Workbooks hold
// their cells in memory; .xlsx files are read and written through DocumentFormat.OpenXml, and
// SaveAs with xlCSV (or a .csv name) writes the first sheet as CSV. The binary .xls form can't be
// read here.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using X = DocumentFormat.OpenXml.Spreadsheet;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlCSV = 6, xlOpenXMLWorkbook = 51 }
    public enum XlPlatform { xlMacintosh = 1, xlWindows = 2, xlMSDOS = 3 }
    public enum XlSaveAsAccessMode { xlNoChange = 1, xlShared = 2, xlExclusive = 3 }

    [ComVisible(true), ProgId("Excel.Application")]
    public class Application
    {
        public bool Visible { get; set; }
        /// <summary>
        /// Always 0 in this stub, unlike Excel, which gives the handle of its main window.
        /// </summary>
        public int Hwnd => 0;
        public Workbooks Workbooks { get; } = new Workbooks();
        public void Quit() => Workbooks.Close();
    }

    public class Workbooks
    {
        private readonly List<Workbook> _open = new List<Workbook>();

        public Workbook Add(object template = null)
        {
            var book = new Workbook();
            book.Worksheets.Add(new Worksheet());
            _open.Add(book);
            return book;
        }

        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null, object Format = null, object Password = null,
            object WriteResPassword = null, object IgnoreReadOnlyRecommended = null, object Origin = null, object Delimiter = null, object Editable = null,
            object Notify = null, object Converter = null, object AddToMru = null, object Local = null, object CorruptLoad = null)
        {
            var book = new Workbook();
            if (Path.GetExtension(Filename).Equals(".csv", StringComparison.OrdinalIgnoreCase))
                book.Worksheets.Add(Worksheet.FromCsv(File.ReadAllLines(Filename)));
            else
                using (var doc = SpreadsheetDocument.Open(Filename, false))
                    foreach (var sheet in doc.WorkbookPart.Workbook.Descendants<X.Sheet>())
                        book.Worksheets.Add(Worksheet.FromPart(doc.WorkbookPart, (WorksheetPart)doc.WorkbookPart.GetPartById(sheet.Id)));
            _open.Add(book);
            return book;
        }

        public void Close() => _open.Clear();
    }

    public class Workbook
    {
        public Sheets Worksheets { get; } = new Sheets();

        public void SaveAs(object Filename, object FileFormat = null, object Password = null, object WriteResPassword = null,
            object ReadOnlyRecommended = null, object CreateBackup = null, XlSaveAsAccessMode AccessMode = XlSaveAsAccessMode.xlNoChange,
            object ConflictResolution = null, object AddToMru = null, object TextCodepage = null, object TextVisualLayout = null, object Local = null)
        {
            var name = (string)Filename;
            if (FileFormat is XlFileFormat f ? f == XlFileFormat.xlCSV : Path.GetExtension(name).Equals(".csv", StringComparison.OrdinalIgnoreCase))
                File.WriteAllText(name, Worksheets[1].ToCsv());
            else
                WriteXlsx(name);
        }

        /// <summary>
        /// The body is empty here, so SaveChanges and Filename are ignored and nothing is saved.
        /// Excel closes the workbook and saves it when SaveChanges is True.
        /// </summary>
        public void Close(object SaveChanges = null, object Filename = null, object RouteWorkbook = null) { }

        private void WriteXlsx(string fileName)
        {
            using (var doc = SpreadsheetDocument.Create(fileName, SpreadsheetDocumentType.Workbook))
            {
                var bookPart = doc.AddWorkbookPart();
                var sheets = new X.Sheets();
                bookPart.Workbook = new X.Workbook(sheets);
                for (int i = 1; i <= Worksheets.Count; i++)
                {
                    var part = bookPart.AddNewPart<WorksheetPart>();
                    part.Worksheet = new X.Worksheet(Worksheets[i].ToSheetData());
                    sheets.Append(new X.Sheet { Id = bookPart.GetIdOfPart(part), SheetId = (uint)i, Name = "Sheet" + i });
                }
            }
        }
    }

    /// <summary>The worksheets of a workbook, indexed from 1.</summary>
    public class Sheets : IEnumerable
    {
        private readonly List<Worksheet> _items = new List<Worksheet>();
        public int Count => _items.Count;
        /// <summary>
        /// Only a 1-based number works here, and a sheet name throws FormatException. Excel also
        /// takes a sheet's name.
        /// </summary>
        public Worksheet this[object index] => _items[Convert.ToInt32(index) - 1];
        internal void Add(Worksheet sheet) => _items.Add(sheet);
        public IEnumerator GetEnumerator() => _items.GetEnumerator();
    }

    public class Worksheet
    {
        internal readonly SortedDictionary<(int Row, int Col), object> Values = new SortedDictionary<(int, int), object>();

        public Range Cells => new Range(this, 1, 1, int.MaxValue, int.MaxValue);

        /// <summary>A range by address, such as "A1" or "A3:F3".</summary>
        public Range Range(object Cell1, object Cell2 = null)
        {
            // Cell2 is ignored here, and an address with $ signs or a sheet name throws. Excel
            // accepts both forms.
            var parts = ((string)Cell1).Split(':');
            var a = Address(parts[0]);
            var b = parts.Length > 1 ? Address(parts[1]) : a;
            return new Range(this, a.Row, a.Col, b.Row, b.Col);
        }

        internal static (int Row, int Col) Address(string address)
        {
            int col = 0, i = 0;
            for (; i < address.Length && char.IsLetter(address[i]); i++) col = col * 26 + char.ToUpperInvariant(address[i]) - 'A' + 1;
            return (int.Parse(address.Substring(i)), col);
        }

        internal static Worksheet FromCsv(IEnumerable<string> lines)
        {
            var sheet = new Worksheet();
            int r = 0;
            foreach (var line in lines)
            {
                r++;
                var fields = new List<string>();
                var field = new StringBuilder();
                bool quoted = false;
                for (int i = 0; i < line.Length; i++)
                {
                    char c = line[i];
                    if (c == '"' && quoted && i + 1 < line.Length && line[i + 1] == '"') { field.Append('"'); i++; }
                    else if (c == '"') quoted = !quoted;
                    else if (c == ',' && !quoted) { fields.Add(field.ToString()); field.Clear(); }
                    else field.Append(c);
                }
                fields.Add(field.ToString());
                // Every field is kept as a string in this stub, and a quoted field that spans
                // lines is split by ReadAllLines. Excel turns numeric text into numbers and keeps
                // a quoted line break inside the field.
                for (int c = 0; c < fields.Count; c++) if (fields[c].Length > 0) sheet.Values[(r, c + 1)] = fields[c];
            }
            return sheet;
        }

        internal static Worksheet FromPart(WorkbookPart book, WorksheetPart part)
        {
            var sheet = new Worksheet();
            var shared = book.SharedStringTablePart?.SharedStringTable.Elements<X.SharedStringItem>().Select(s => s.InnerText).ToList();
            foreach (var cell in part.Worksheet.Descendants<X.Cell>())
            {
                var type = cell.DataType?.Value;
                object value = type == X.CellValues.SharedString ? shared[int.Parse(cell.CellValue.Text)]
                    : type == X.CellValues.InlineString ? cell.InlineString?.InnerText
                    : type == X.CellValues.Boolean ? (object)(cell.CellValue?.Text == "1")
                    : type == X.CellValues.String ? cell.CellValue?.Text
                    : double.TryParse(cell.CellValue?.Text, NumberStyles.Float, CultureInfo.InvariantCulture, out var d) ? (object)d : null;
                if (value != null) sheet.Values[Address(cell.CellReference)] = value;
            }
            return sheet;
        }

        internal string ToCsv()
        {
            var sb = new StringBuilder();
            var width = Values.Count == 0 ? 0 : Values.Keys.Max(k => k.Col); // every row spans the used columns, as Excel writes them
            foreach (var row in Values.GroupBy(v => v.Key.Row))
            {
                var cols = row.ToDictionary(v => v.Key.Col, v => Convert.ToString(v.Value, CultureInfo.InvariantCulture));
                sb.AppendLine(string.Join(",", Enumerable.Range(1, width).Select(c =>
                    cols.TryGetValue(c, out var s) ? (s.IndexOfAny(new[] { ',', '"', '\n' }) >= 0 ? "\"" + s.Replace("\"", "\"\"") + "\"" : s) : "")));
            }
            return sb.ToString();
        }

        internal X.SheetData ToSheetData()
        {
            var data = new X.SheetData();
            foreach (var row in Values.GroupBy(v => v.Key.Row))
                data.Append(new X.Row(row.Select(v => IsNumber(v.Value)
                    ? new X.Cell { CellReference = Name(v.Key.Col) + v.Key.Row, CellValue = new X.CellValue(Convert.ToString(v.Value, CultureInfo.InvariantCulture)) }
                    : new X.Cell(new X.InlineString(new X.Text(Convert.ToString(v.Value)))) { CellReference = Name(v.Key.Col) + v.Key.Row, DataType = X.CellValues.InlineString }))
                { RowIndex = (uint)row.Key });
            return data;
        }

        private static bool IsNumber(object v) => v is double || v is int || v is decimal || v is long || v is float || v is short;

        private static string Name(int col) => col <= 0 ? "" : Name((col - 1) / 26) + (char)('A' + (col - 1) % 26);
    }

    /// <summary>A block of cells; its default member takes a cell by row and column, from 1.</summary>
    public class Range
    {
        private readonly Worksheet _sheet;
        private readonly int _r1, _c1, _r2, _c2;

        internal Range(Worksheet sheet, int r1, int c1, int r2, int c2) { _sheet = sheet; _r1 = r1; _c1 = c1; _r2 = r2; _c2 = c2; }

        public Range Cells => this;

        /// <summary>Gets the cell; setting a value other than a Range sets the cell's value.</summary>
        public object this[object RowIndex, object ColumnIndex]
        {
            get => Cell(RowIndex, ColumnIndex);
            set => Cell(RowIndex, ColumnIndex).Value = value is Range r ? r.Value : value;
        }

        /// <summary>One value for a single cell; a 1-based two-dimensional array for a block.</summary>
        public object Value
        {
            // Value is the same as Value2 here. In Excel, Value gives dates and currency as
            // DateTime and decimal, while Value2 gives them as doubles.
            get => Value2;
            set => Value2 = value;
        }

        public object Value2
        {
            get
            {
                if (_r1 == _r2 && _c1 == _c2) return Get(_r1, _c1);
                var values = Array.CreateInstance(typeof(object), new[] { _r2 - _r1 + 1, _c2 - _c1 + 1 }, new[] { 1, 1 });
                for (int r = _r1; r <= _r2; r++)
                    for (int c = _c1; c <= _c2; c++) values.SetValue(Get(r, c), r - _r1 + 1, c - _c1 + 1);
                return values;
            }
            set
            {
                // An array is stored whole in every cell of the block here, whereas Excel spreads
                // a two-dimensional array over the cells.
                var empty = value == null || value == System.Reflection.Missing.Value || value is DBNull;
                foreach (var key in _sheet.Values.Keys.Where(k => k.Row >= _r1 && k.Row <= _r2 && k.Col >= _c1 && k.Col <= _c2).ToList())
                    _sheet.Values.Remove(key);
                if (!empty)
                    for (int r = _r1; r <= _r2; r++)
                        for (int c = _c1; c <= _c2; c++) _sheet.Values[(r, c)] = value;
            }
        }

        private object Get(int r, int c) => _sheet.Values.TryGetValue((r, c), out var v) ? v : null;

        private Range Cell(object row, object col)
        {
            int r = _r1 + Convert.ToInt32(row) - 1, c = _c1 + Convert.ToInt32(col) - 1;
            return new Range(_sheet, r, c, r, c);
        }
    }
}
