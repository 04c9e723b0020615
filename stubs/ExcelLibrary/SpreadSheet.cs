// Stand-in for ExcelLibrary.SpreadSheet (Workbook, Worksheet, CellCollection, Row, Cell; ExcelLibrary
// is not served): an in-memory sheet model that the program fills and reads; Save writes a real .xls
// file through NPOI's HSSF writer (or the .xlsx one that the caller hands in).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using QiHe.CodeLib;

namespace ExcelLibrary.SpreadSheet
{
    public class Workbook
    {
        public List<Worksheet> Worksheets = new List<Worksheet>();

        public void Save(string file)
        {
            Save(file, new HSSFWorkbook());
        }

        /// <summary>Writes the sheets into book, an NPOI workbook of the file's kind (HSSF .xls, XSSF .xlsx), and saves it.</summary>
        public void Save(string file, IWorkbook book)
        {
            Dictionary<string, ICellStyle> styles = new Dictionary<string, ICellStyle>();
            foreach (Worksheet ws in Worksheets)
            {
                ISheet sheet = book.CreateSheet(WorkbookUtil.CreateSafeSheetName(ws.Name));
                foreach (Pair<Pair<int, int>, Cell> pair in ws.Cells)
                {
                    object value = pair.Right.Value;
                    if (value == null) continue;
                    IRow row = sheet.GetRow(pair.Left.Left) ?? sheet.CreateRow(pair.Left.Left);
                    ICell cell = row.CreateCell(pair.Left.Right);
                    if (value is string) cell.SetCellValue((string)value);
                    else if (value is bool) cell.SetCellValue((bool)value);
                    else if (value is DateTime) cell.SetCellValue((DateTime)value);
                    else if (value is IConvertible && !(value is char) && !(value is Enum)) cell.SetCellValue(Convert.ToDouble(value, CultureInfo.InvariantCulture));
                    else cell.SetCellValue(value.ToString());
                    string format = pair.Right.FormatString ?? (value is DateTime ? "dd/mm/yyyy" : null);
                    if (format == null) continue;
                    ICellStyle style;
                    if (!styles.TryGetValue(format, out style))
                    {
                        style = book.CreateCellStyle();
                        style.DataFormat = book.CreateDataFormat().GetFormat(format);
                        styles[format] = style;
                    }
                    cell.CellStyle = style;
                }
                foreach (KeyValuePair<int, int> w in ws.Cells.ColumnWidth.Widths) sheet.SetColumnWidth(w.Key, w.Value);
            }
            using (FileStream st = new FileStream(file, FileMode.Create, FileAccess.Write))
            {
                book.Write(st);
            }
        }
    }

    public class Worksheet
    {
        public string Name;
        public CellCollection Cells = new CellCollection();

        public Worksheet(string name)
        {
            Name = name;
        }
    }

    /// <summary>The cells of a sheet by row and column (both from 0), row by row.</summary>
    public class CellCollection : IEnumerable<Pair<Pair<int, int>, Cell>>
    {
        public Dictionary<int, Row> Rows = new Dictionary<int, Row>();
        public ColumnWidthCollection ColumnWidth = new ColumnWidthCollection();

        /// <summary>Reading a cell that was never set gives an empty cell and sets nothing.</summary>
        public Cell this[int row, int col]
        {
            get { return GetRow(row).GetCell(col); }
            set
            {
                Row r;
                if (!Rows.TryGetValue(row, out r)) Rows[row] = r = new Row();
                r.Cells[col] = value;
            }
        }

        public int FirstRowIndex { get { return Rows.Count == 0 ? 0 : Min(Rows.Keys); } }
        public int LastRowIndex { get { return Rows.Count == 0 ? -1 : Max(Rows.Keys); } }
        public int LastColIndex
        {
            get
            {
                int last = -1;
                foreach (Row r in Rows.Values) last = Math.Max(last, r.LastColIndex);
                return last;
            }
        }

        /// <summary>The row with this index; an empty row where it holds no cell.</summary>
        public Row GetRow(int row)
        {
            Row r;
            return Rows.TryGetValue(row, out r) ? r : new Row();
        }

        public IEnumerator<Pair<Pair<int, int>, Cell>> GetEnumerator()
        {
            List<int> rows = new List<int>(Rows.Keys);
            rows.Sort();
            foreach (int r in rows)
            {
                List<int> cols = new List<int>(Rows[r].Cells.Keys);
                cols.Sort();
                foreach (int c in cols) yield return new Pair<Pair<int, int>, Cell>(new Pair<int, int>(r, c), Rows[r].Cells[c]);
            }
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }

        internal static int Min(IEnumerable<int> keys)
        {
            int m = int.MaxValue;
            foreach (int k in keys) m = Math.Min(m, k);
            return m;
        }

        internal static int Max(IEnumerable<int> keys)
        {
            int m = -1;
            foreach (int k in keys) m = Math.Max(m, k);
            return m;
        }
    }

    /// <summary>Column widths in 1/256 of a character, by column index.</summary>
    public class ColumnWidthCollection
    {
        internal readonly Dictionary<int, int> Widths = new Dictionary<int, int>();

        public int this[int col]
        {
            get { int w; return Widths.TryGetValue(col, out w) ? w : 0; }
            set { Widths[col] = value; }
        }
    }

    public class Row
    {
        internal readonly Dictionary<int, Cell> Cells = new Dictionary<int, Cell>();

        public int LastColIndex { get { return Cells.Count == 0 ? -1 : CellCollection.Max(Cells.Keys); } }

        /// <summary>The cell in this column; an empty cell (Value null) where there is none.</summary>
        public Cell GetCell(int col)
        {
            Cell c;
            return Cells.TryGetValue(col, out c) ? c : new Cell(null);
        }
    }

    public class Cell
    {
        public object Value;
        /// <summary>Excel number format of the cell, e.g. "DD\/MM\/YYYY"; null for the general format.</summary>
        public string FormatString;

        public Cell(object value)
        {
            Value = value;
        }

        public Cell(object value, string formatString)
        {
            Value = value;
            FormatString = formatString;
        }

        public string StringValue
        {
            get
            {
                if (Value == null) return "";
                if (Value is double) return ((double)Value).ToString(CultureInfo.InvariantCulture);
                return Value.ToString();
            }
        }

        public DateTime DateTimeValue
        {
            get
            {
                if (Value is DateTime) return (DateTime)Value;
                if (Value is double) return DateTime.FromOADate((double)Value);
                DateTime d;
                DateTime.TryParse(StringValue, out d);
                return d;
            }
        }

        public override string ToString()
        {
            return StringValue;
        }
    }
}
