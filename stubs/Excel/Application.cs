// Stand-in for Excel's automation object ("Excel.Application"), which can't be had here: there is
// no COM and no Excel. Mono's CreateObject makes the class whose ProgId fits from the assemblies in
// the program's folder, so RalnoRex's imports get this one with no change of their calls. It has
// only what they call: Workbooks.Open, a workbook's Worksheets by name or number, a sheet's
// UsedRange.Rows.Count, Range("A1").Value and Cells(row, column).Value, Dispose and Quit.
// The workbook (.xlsx or .xls) is read with ExcelDataReader; its file stays open, as Excel keeps
// it, until the workbook is disposed or the application quits.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using ExcelDataReader;

namespace ExcelStandIn
{
    [ProgId("Excel.Application")]
    public class Application
    {
        public Workbooks Workbooks { get; } = new Workbooks();

        public void Quit() => Workbooks.Close();
    }

    public class Workbooks
    {
        private readonly List<Workbook> open = new List<Workbook>();

        /// <summary>Excel's Open(Filename, UpdateLinks, ReadOnly, ...): the callers pass at most these.</summary>
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null)
        {
            var book = new Workbook(Filename);
            open.Add(book);
            return book;
        }

        internal void Close()
        {
            foreach (var book in open) book.Dispose();
            open.Clear();
        }
    }

    public class Workbook : IDisposable
    {
        private readonly FileStream file;
        private readonly List<Worksheet> sheets = new List<Worksheet>();

        internal Workbook(string path)
        {
            file = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite);
            using (var reader = ExcelReaderFactory.CreateReader(file, new ExcelReaderConfiguration { LeaveOpen = true }))
            {
                do
                {
                    var rows = new List<object[]>();
                    while (reader.Read())
                    {
                        var row = new object[reader.FieldCount];
                        for (int c = 0; c < row.Length; c++) row[c] = reader.GetValue(c);
                        rows.Add(row);
                    }
                    sheets.Add(new Worksheet(reader.Name, rows));
                } while (reader.NextResult());
            }
        }

        /// <summary>Worksheets(1) is the first sheet, Worksheets("Foglio1") the sheet of that name in any case.</summary>
        public Worksheet Worksheets(object Index)
        {
            if (!(Index is string name)) return sheets[Convert.ToInt32(Index) - 1];
            return sheets.Find(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
                ?? throw new ArgumentException("The workbook has no sheet " + name);
        }

        /// <summary>Excel's Close(SaveChanges): the stand-in reads only, so there is nothing to save.</summary>
        public void Close(object SaveChanges = null) => file.Dispose();

        public void Dispose() => file.Dispose();
    }

    public class Worksheet : IDisposable
    {
        private readonly List<object[]> rows;

        internal Worksheet(string name, List<object[]> rows)
        {
            Name = name;
            this.rows = rows;
        }

        internal string Name { get; }

        /// <summary>The rows from the first to the last that hold a value, as Excel's used range.</summary>
        public Range UsedRange
        {
            get
            {
                int first = rows.FindIndex(Used), last = rows.FindLastIndex(Used);
                return first < 0 ? new Range(this, 1, 1, 1) : new Range(this, first + 1, 1, last - first + 1);
            }
        }

        /// <summary>A cell by its address, e.g. "A2" or "aa10".</summary>
        public Range Range(string Cell)
        {
            int column = 0, i = 0;
            for (; i < Cell.Length && char.IsLetter(Cell[i]); i++) column = column * 26 + char.ToUpperInvariant(Cell[i]) - 'A' + 1;
            return Cells(int.Parse(Cell.Substring(i)), column);
        }

        public Range Cells(int Row, int Column) => new Range(this, Row, Column, 1);

        public void Dispose() => rows.Clear();

        internal object Value(int row, int column)
        {
            if (row > rows.Count || column > rows[row - 1].Length) return null;
            object value = rows[row - 1][column - 1];
            return value is DBNull ? null : value;
        }

        private static bool Used(object[] row) => Array.Exists(row, v => v != null && !(v is DBNull) && v.ToString() != "");
    }

    public class Range
    {
        private readonly Worksheet sheet;
        private readonly int row, column, rowCount;

        internal Range(Worksheet sheet, int row, int column, int rowCount)
        {
            this.sheet = sheet;
            this.row = row;
            this.column = column;
            this.rowCount = rowCount;
        }

        /// <summary>The value of the range's first cell: a number, text, date or Nothing.</summary>
        public object Value => sheet.Value(row, column);

        public RangeRows Rows => new RangeRows(rowCount);
    }

    public class RangeRows
    {
        internal RangeRows(int count) => Count = count;

        public int Count { get; }
    }
}
