// Stand-in for Microsoft Excel's COM automation (Excel is not installed on a web server here): the
// members the item import calls, reading the workbook with the served ExcelDataReader package.
using System;
using System.Collections.Generic;
using System.IO;
using ExcelDataReader;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlPlatform { xlMacintosh = 1, xlWindows = 2, xlMSDOS = 3 }

    public class Application
    {
        public Workbooks Workbooks { get; } = new Workbooks();
        public void Quit() { }
    }

    public class Workbooks
    {
        /// <summary>
        /// Every argument but Filename is ignored: the file is read once into memory, unlike Excel,
        /// which honours ReadOnly, Password and the rest and keeps the workbook open.
        /// </summary>
        public Workbook Open(string Filename, object UpdateLinks, object ReadOnly, object Format, object Password,
            object WriteResPassword, object IgnoreReadOnlyRecommended, object Origin, object Delimiter, object Editable,
            object Notify, object Converter, object AddToMru, object Local, object CorruptLoad)
        {
            var sheets = new List<Worksheet>();
            using (FileStream stream = File.Open(Filename, FileMode.Open, FileAccess.Read))
            using (IExcelDataReader reader = ExcelReaderFactory.CreateReader(stream))
                do
                {
                    var rows = new List<object[]>();
                    while (reader.Read())
                    {
                        var row = new object[reader.FieldCount];
                        for (int c = 0; c < row.Length; c++) row[c] = reader.GetValue(c);
                        rows.Add(row);
                    }
                    sheets.Add(new Worksheet(rows));
                } while (reader.NextResult());
            return new Workbook(sheets);
        }
    }

    public class Workbook
    {
        readonly List<Worksheet> sheets;
        internal Workbook(List<Worksheet> sheets) { this.sheets = sheets; }
        // Sheets are numbered from 1, as in Excel.
        public Sheets Sheets => new Sheets(sheets);
        public void Close() { }
    }

    public class Sheets
    {
        readonly List<Worksheet> sheets;
        internal Sheets(List<Worksheet> sheets) { this.sheets = sheets; }
        public object this[object index] => sheets[Convert.ToInt32(index) - 1];
    }

    public class Worksheet
    {
        readonly List<object[]> rows;
        internal Worksheet(List<object[]> rows) { this.rows = rows; }
        int Width { get { int w = 0; foreach (var r in rows) w = Math.Max(w, r.Length); return w; } }
        /// <summary>
        /// Always counted from the first row and column, while Excel's used range starts at the
        /// first non-empty cell.
        /// </summary>
        public Range UsedRange => new Range(null, rows.Count, Width);
        public Range Cells => new Range(this, rows.Count, Width);
        // Rows and columns are numbered from 1; outside the used range a cell is empty.
        internal object Cell(int row, int column)
        {
            if (row < 1 || row > rows.Count || column < 1 || column > rows[row - 1].Length) return null;
            return rows[row - 1][column - 1];
        }
    }

    public class Range
    {
        readonly Worksheet sheet;
        readonly int rows, columns;
        internal Range(Worksheet sheet, int rows, int columns, object value = null)
        { this.sheet = sheet; this.rows = rows; this.columns = columns; Value = value; }
        public Range Rows => new Range(null, rows, 1);
        public Range Columns => new Range(null, 1, columns);
        public int Count => rows * columns;
        public object Value { get; }
        public object this[object RowIndex, object ColumnIndex]
        {
            get { return new Range(null, 1, 1, sheet.Cell(Convert.ToInt32(RowIndex), Convert.ToInt32(ColumnIndex))); }
        }
    }
}
