// Stand-in for Excel automation (Microsoft.Office.Interop.Excel and the "Excel.Application" ProgId):
// keeps the cells the code sets and SaveAs writes them to the file as tab-separated text.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Excel
{
    [ProgId("Excel.Application")]
    public class Application
    {
        public Workbooks Workbooks { get; } = new Workbooks();

        public bool DisplayAlerts { get; set; } = true;

        public void Quit() => Workbooks.Close();
    }

    public class Workbooks
    {
        private readonly List<Workbook> books = new List<Workbook>();

        public Workbook Add(object Template = null)
        {
            var book = new Workbook();
            books.Add(book);
            return book;
        }

        public void Close() => books.Clear();
    }

    public class Workbook
    {
        public Sheets Worksheets { get; } = new Sheets();

        /// <summary>Writes every sheet holding cells, one after the other.</summary>
        public void SaveAs(object Filename)
        {
            using (var w = new StreamWriter(Convert.ToString(Filename)))
                foreach (var sheet in Worksheets.List.Where(s => s.Values.Count > 0)) sheet.Write(w);
        }
    }

    public class Sheets
    {
        internal readonly List<Worksheet> List = new List<Worksheet> { new Worksheet() };

        /// <summary>1-based, as in Excel.</summary>
        public Worksheet this[object Index] => List[Convert.ToInt32(Index) - 1];

        /// <summary>Adds a new sheet in front of the others, as Excel does.</summary>
        public Worksheet Add(object Before = null, object After = null, object Count = null, object Type = null)
        {
            var sheet = new Worksheet();
            List.Insert(0, sheet);
            return sheet;
        }
    }

    public class Worksheet
    {
        internal readonly SortedDictionary<(int Row, int Col), object> Values = new SortedDictionary<(int, int), object>();

        public Range Cells => new Range(this, 1, 1, int.MaxValue, int.MaxValue);

        /// <summary>An A1-style address of one cell, such as "A3".</summary>
        public Range Range(object Cell1)
        {
            string a = Convert.ToString(Cell1).ToUpperInvariant();
            int col = 0, i = 0;
            for (; i < a.Length && char.IsLetter(a[i]); i++) col = col * 26 + a[i] - 'A' + 1;
            return new Range(this, int.Parse(a.Substring(i)), col, 1, 1);
        }

        public void SaveAs(object Filename)
        {
            using (var w = new StreamWriter(Convert.ToString(Filename))) Write(w);
        }

        internal void Write(TextWriter w)
        {
            if (Values.Count == 0) return;
            int rows = Values.Keys.Max(k => k.Row), cols = Values.Keys.Max(k => k.Col);
            for (int r = 1; r <= rows; r++)
                w.WriteLine(string.Join("\t", Enumerable.Range(1, cols).Select(c =>
                    Values.TryGetValue((r, c), out var v) ? Convert.ToString(v) : "")));
        }
    }

    /// <summary>A block of cells: its first row and column and its size.</summary>
    public class Range
    {
        private readonly Worksheet sheet;
        private readonly int row, col, rows, cols;

        internal Range(Worksheet sheet, int row, int col, int rows, int cols)
        {
            this.sheet = sheet; this.row = row; this.col = col; this.rows = rows; this.cols = cols;
        }

        /// <summary>The cell at a 1-based offset in this range; setting it sets that cell's value.</summary>
        [IndexerName("Item")]
        public object this[object RowIndex, object ColumnIndex]
        {
            get => new Range(sheet, row + Convert.ToInt32(RowIndex) - 1, col + Convert.ToInt32(ColumnIndex) - 1, 1, 1);
            set => ((Range)this[RowIndex, ColumnIndex]).Value = value;
        }

        public Range Resize(object RowSize, object ColumnSize) =>
            new Range(sheet, row, col, Convert.ToInt32(RowSize), Convert.ToInt32(ColumnSize));

        /// <summary>One value for one cell, or a 2-D array whose top-left block fills the range.</summary>
        public object Value
        {
            get => sheet.Values.TryGetValue((row, col), out var v) ? v : null;
            set
            {
                if (value is Array a && a.Rank == 2)
                {
                    int r0 = a.GetLowerBound(0), c0 = a.GetLowerBound(1);
                    for (int r = 0; r < Math.Min(rows, a.GetLength(0)); r++)
                        for (int c = 0; c < Math.Min(cols, a.GetLength(1)); c++)
                            Set(row + r, col + c, a.GetValue(r0 + r, c0 + c));
                }
                else
                    for (int r = 0; r < rows; r++)
                        for (int c = 0; c < cols; c++) Set(row + r, col + c, value);
            }
        }

        private void Set(int r, int c, object v)
        {
            if (v == null) sheet.Values.Remove((r, c));
            else sheet.Values[(r, c)] = v;
        }
    }

    /// <summary>Declared by the exporters but never drawn on.</summary>
    public class Chart { }
}
