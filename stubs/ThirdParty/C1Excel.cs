// Stands in for C1.C1Excel (ComponentOne Excel library): C1XLBook, XLSheet, XLCell, XLStyle and
// their collections, with the members modExcel and modDBSUtils call. The book is kept in memory
// and written and read through NPOI (.xls as BIFF8, any other extension as .xlsx).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using NPOI.SS.UserModel;

namespace C1.C1Excel
{
    public class C1XLBook : IDisposable
    {
        public C1XLBook()
        {
            Sheets = new XLSheetCollection(this);
            Sheets.Add();
        }

        public XLSheetCollection Sheets { get; }

        // Empties the book back to one blank sheet.
        public void Clear()
        {
            Sheets.Clear();
            Sheets.Add();
        }

        /// <summary>
        /// Only sheet names, cell values and column widths are read here, and cell styles are
        /// dropped, whereas C1Excel's Load also brings each cell's formatting into the book.
        /// </summary>
        public void Load(string fileName)
        {
            IWorkbook wb;
            using (var fs = new FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                wb = WorkbookFactory.Create(fs);
            Sheets.Clear();
            var fmt = new DataFormatter();
            for (int s = 0; s < wb.NumberOfSheets; s++)
            {
                var xs = wb.GetSheetAt(s);
                var sheet = Sheets.Add();
                sheet.Name = xs.SheetName;
                for (int r = xs.FirstRowNum; r <= xs.LastRowNum; r++)
                {
                    var row = xs.GetRow(r);
                    if (row == null) continue;
                    foreach (var cell in row.Cells)
                    {
                        var v = ReadValue(cell, fmt);
                        if (v != null) sheet[r, cell.ColumnIndex].Value = v;
                    }
                }
                int maxCol = sheet.MaxCol;
                for (int c = 0; c <= maxCol; c++)
                    sheet.Columns[c].Width = (int)(xs.GetColumnWidth(c) * 15L * 7 / 256);
            }
            if (Sheets.Count == 0) Sheets.Add();
        }

        private static object ReadValue(ICell cell, DataFormatter fmt)
        {
            // A formula cell yields only its cached result, so the formula text is lost on load,
            // unlike C1Excel, which keeps a cell's formula as well as its value.
            var type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
            switch (type)
            {
                case CellType.String: return cell.StringCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.Numeric:
                    if (DateUtil.IsCellDateFormatted(cell)) return cell.DateCellValue;
                    return cell.NumericCellValue;
                case CellType.Blank: return null;
                default: return fmt.FormatCellValue(cell);
            }
        }

        public void Save(string fileName)
        {
            bool xls = string.Equals(Path.GetExtension(fileName), ".xls", StringComparison.OrdinalIgnoreCase);
            IWorkbook wb = xls ? (IWorkbook)new NPOI.HSSF.UserModel.HSSFWorkbook() : new NPOI.XSSF.UserModel.XSSFWorkbook();
            var styles = new Dictionary<XLStyle, ICellStyle>();
            ICellStyle dateStyle = null;
            var used = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            foreach (var sheet in Sheets)
            {
                string name = string.IsNullOrEmpty(sheet.Name) ? "Sheet" : sheet.Name;
                name = new string(name.Select(ch => "[]:*?/\\".IndexOf(ch) >= 0 ? '_' : ch).ToArray());
                if (name.Length > 31) name = name.Substring(0, 31);
                string unique = name;
                for (int i = 2; used.Contains(unique); i++) unique = name.Length > 27 ? name.Substring(0, 27) + "(" + i + ")" : name + "(" + i + ")";
                used.Add(unique);
                var xs = wb.CreateSheet(unique);
                foreach (var kv in sheet.Cells.OrderBy(k => k.Key.Item1).ThenBy(k => k.Key.Item2))
                {
                    var cell = kv.Value;
                    var v = cell.Value;
                    if ((v == null || v == DBNull.Value) && cell.Style == null) continue;
                    var xr = xs.GetRow(kv.Key.Item1) ?? xs.CreateRow(kv.Key.Item1);
                    var xc = xr.CreateCell(kv.Key.Item2);
                    if (v is string s) xc.SetCellValue(s);
                    else if (v is bool b) xc.SetCellValue(b);
                    else if (v is DateTime d)
                    {
                        xc.SetCellValue(d);
                        if (cell.Style == null)
                        {
                            if (dateStyle == null) { dateStyle = wb.CreateCellStyle(); dateStyle.DataFormat = wb.CreateDataFormat().GetFormat("m/d/yyyy h:mm:ss"); }
                            xc.CellStyle = dateStyle;
                        }
                    }
                    else if (v is sbyte || v is byte || v is short || v is ushort || v is int || v is uint || v is long || v is ulong || v is float || v is double || v is decimal)
                        xc.SetCellValue(Convert.ToDouble(v));
                    else if (v != null && v != DBNull.Value) xc.SetCellValue(Convert.ToString(v));
                    // Only the font of a style reaches the file here, since this XLStyle holds
                    // nothing else; C1Excel also writes a style's colors, alignment and number
                    // format.
                    if (cell.Style != null)
                    {
                        if (!styles.TryGetValue(cell.Style, out var cs))
                        {
                            cs = wb.CreateCellStyle();
                            if (cell.Style.Font != null)
                            {
                                var f = wb.CreateFont();
                                f.FontName = cell.Style.Font.Name;
                                f.FontHeightInPoints = cell.Style.Font.SizeInPoints;
                                f.IsBold = cell.Style.Font.Bold;
                                f.IsItalic = cell.Style.Font.Italic;
                                f.Underline = cell.Style.Font.Underline ? FontUnderlineType.Single : FontUnderlineType.None;
                                cs.SetFont(f);
                            }
                            styles[cell.Style] = cs;
                        }
                        xc.CellStyle = cs;
                    }
                }
                foreach (var col in sheet.Columns.Set)
                    if (col.Value.Width > 0)
                        xs.SetColumnWidth(col.Key, (int)Math.Min(255 * 256, col.Value.Width / 15L * 256 / 7));
            }
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write)) wb.Write(fs);
        }

        public void Dispose() { Sheets.Clear(); }
    }

    public class XLSheetCollection : IEnumerable<XLSheet>
    {
        private readonly C1XLBook _book;
        private readonly List<XLSheet> _list = new List<XLSheet>();
        internal XLSheetCollection(C1XLBook book) { _book = book; }

        public int Count => _list.Count;
        public XLSheet this[int index] => _list[index];
        public XLSheet this[string name] => _list.FirstOrDefault(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase));

        public XLSheet Add() => Insert(_list.Count);

        public XLSheet Insert(int index)
        {
            var sheet = new XLSheet(_book) { Name = NewName() };
            _list.Insert(index, sheet);
            return sheet;
        }

        public void Clear() => _list.Clear();

        private string NewName()
        {
            for (int i = _list.Count + 1; ; i++)
                if (this["Sheet" + i] == null) return "Sheet" + i;
        }

        public IEnumerator<XLSheet> GetEnumerator() => _list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
    }

    public class XLSheet
    {
        internal readonly Dictionary<Tuple<int, int>, XLCell> Cells = new Dictionary<Tuple<int, int>, XLCell>();

        internal XLSheet(C1XLBook book)
        {
            Book = book;
            Columns = new XLColumnCollection();
            Rows = new XLRowCollection(this);
        }

        public C1XLBook Book { get; }
        public string Name { get; set; } = "";
        public XLColumnCollection Columns { get; }
        public XLRowCollection Rows { get; }

        // The cell at (row, col), made when first asked for.
        public XLCell this[int row, int col]
        {
            get
            {
                if (row < 0 || col < 0) throw new ArgumentOutOfRangeException(row < 0 ? "row" : "col");
                var key = Tuple.Create(row, col);
                if (!Cells.TryGetValue(key, out var cell)) Cells[key] = cell = new XLCell();
                return cell;
            }
        }


        internal int MaxRow => Cells.Where(k => k.Value.Value != null || k.Value.Style != null).Select(k => k.Key.Item1).DefaultIfEmpty(-1).Max();
        internal int MaxCol => Cells.Where(k => k.Value.Value != null || k.Value.Style != null).Select(k => k.Key.Item2).DefaultIfEmpty(-1).Max();
    }

    public class XLRowCollection
    {
        private readonly XLSheet _sheet;
        internal XLRowCollection(XLSheet sheet) { _sheet = sheet; }
        // Rows from the first to the last that holds a value or a style.
        public int Count => _sheet.MaxRow + 1;
    }

    public class XLColumn
    {
        // Width in twips (1/1440 inch); 0 or less leaves the default width.
        public int Width { get; set; } = -1;
    }

    public class XLColumnCollection
    {
        internal readonly SortedDictionary<int, XLColumn> Set = new SortedDictionary<int, XLColumn>();

        public XLColumn this[int index]
        {
            get
            {
                if (!Set.TryGetValue(index, out var c)) Set[index] = c = new XLColumn();
                return c;
            }
        }
    }

    public class XLCell
    {
        public object Value { get; set; }
        public XLStyle Style { get; set; }

        // The value as text; "" for an empty cell.
        public string Text
        {
            get
            {
                var v = Value;
                if (v == null || v == DBNull.Value) return "";
                return Convert.ToString(v);
            }
        }
    }

    /// <summary>
    /// Only Font is kept here, and the book passed in is ignored; C1Excel's XLStyle also carries
    /// colors, alignment, borders and a number format.
    /// </summary>
    public class XLStyle
    {
        public XLStyle(C1XLBook book) { }
        public Font Font { get; set; }
    }
}
