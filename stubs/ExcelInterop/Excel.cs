// Stand-in for Microsoft.Office.Interop.Excel, which needs Excel itself and can't be had here. It keeps each
// workbook in ClosedXML and writes a real .xlsx on SaveAs. Only the members part 004 calls are here
// (global1.5.vb ToCsV, ExportEnrStatus.vb ExportToExcel, testschedule.6.vb).
using System;
using System.Collections.Generic;
using System.IO;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlOpenXMLWorkbook = 51 }
    public enum XlSheetType { xlWorksheet = -4167 }
    public enum XlSaveAsAccessMode { xlNoChange = 1, xlShared = 2, xlExclusive = 3 }

    public class Application
    {
        public Application() { Workbooks = new Workbooks(this); }

        public Workbooks Workbooks { get; }
        public int SheetsInNewWorkbook { get; set; } = 1;
        // No window here: the flag is only kept.
        public bool Visible { get; set; }
        // No dialogs here either: the flag is only kept.
        public bool DisplayAlerts { get; set; } = true;
        public Workbook ActiveWorkbook { get { return Workbooks.Active; } }
        public object ActiveSheet { get { return ActiveWorkbook.ActiveSheet; } }
        public Sheets Worksheets { get { return ActiveWorkbook.Worksheets; } }
        public Range Cells { get { return ((Worksheet)ActiveSheet).Cells; } }
        public Range Rows { get { return ((Worksheet)ActiveSheet).Rows; } }

        // Closes every workbook without saving, as Excel does when it quits with no one to ask.
        public void Quit()
        {
            foreach (var wb in Workbooks.List.ToArray()) wb.Close(false);
        }
    }

    public class Workbooks
    {
        readonly Application app;
        internal readonly List<Workbook> List = new List<Workbook>();
        internal Workbooks(Application app) { this.app = app; }
        internal Workbook Active { get { return List.Count == 0 ? null : List[List.Count - 1]; } }

        public Workbook Add(object Template = null)
        {
            var x = new XLWorkbook();
            for (int i = 1; i <= app.SheetsInNewWorkbook; i++) x.Worksheets.Add("Sheet" + i);
            return Keep(new Workbook(this, x, null));
        }

        public Workbook Open(string Filename)
        {
            var path = Path.GetFullPath(Filename);
            return Keep(new Workbook(this, new XLWorkbook(path), path));
        }

        Workbook Keep(Workbook wb) { List.Add(wb); return wb; }
    }

    public class Workbook
    {
        readonly Workbooks owner;
        internal readonly XLWorkbook X;
        internal IXLWorksheet Active;
        string path;

        internal Workbook(Workbooks owner, XLWorkbook x, string path)
        {
            this.owner = owner; X = x; this.path = path; Active = x.Worksheet(1);
        }

        public object ActiveSheet { get { return new Worksheet(this, Active); } }
        public Sheets Sheets { get { return new Sheets(this); } }
        public Sheets Worksheets { get { return new Sheets(this); } }

        // Writes the workbook as .xlsx, the one format the code asks for.
        public void SaveAs(object Filename, object FileFormat = null, XlSaveAsAccessMode AccessMode = XlSaveAsAccessMode.xlNoChange)
        {
            path = Path.GetFullPath(Convert.ToString(Filename));
            X.SaveAs(path);
        }

        public void Close(object SaveChanges = null)
        {
            if (SaveChanges is bool && (bool)SaveChanges && path != null) X.SaveAs(path);
            owner.List.Remove(this);
            X.Dispose();
        }
    }

    public class Sheets
    {
        readonly Workbook wb;
        internal Sheets(Workbook wb) { this.wb = wb; }

        // By 1-based position or by name.
        public object this[object Index]
        {
            get
            {
                var name = Index as string;
                return new Worksheet(wb, name != null ? wb.X.Worksheet(name) : wb.X.Worksheet(Convert.ToInt32(Index)));
            }
        }

        // Adds Count worksheets before Before (or after After, or before the active sheet); the last one added
        // becomes the active sheet and is returned.
        public object Add(object Before = null, object After = null, object Count = null, object Type = null)
        {
            int position = Before is Worksheet ? ((Worksheet)Before).X.Position
                : After is Worksheet ? ((Worksheet)After).X.Position + 1
                : wb.Active.Position;
            int n = Count == null ? 1 : Convert.ToInt32(Count);
            for (int i = 0; i < n; i++)
            {
                int k = wb.X.Worksheets.Count + 1;
                while (wb.X.Worksheets.Contains("Sheet" + k)) k++;
                wb.Active = wb.X.Worksheets.Add("Sheet" + k, position);
            }
            return new Worksheet(wb, wb.Active);
        }
    }

    public class Worksheet
    {
        internal const int MaxRow = 1048576, MaxCol = 16384;
        readonly Workbook wb;
        internal readonly IXLWorksheet X;
        internal Worksheet(Workbook wb, IXLWorksheet x) { this.wb = wb; X = x; }

        public string Name { get { return X.Name; } set { X.Name = value; } }
        public Range Cells { get { return new Range(X, 1, 1, MaxRow, MaxCol, RangeKind.Cells); } }
        public Range Rows { get { return new Range(X, 1, 1, MaxRow, MaxCol, RangeKind.Rows); } }
        public Range Columns { get { return new Range(X, 1, 1, MaxRow, MaxCol, RangeKind.Columns); } }

        // An A1-style address such as "A1:AD6".
        public Range Range(object Cell1)
        {
            var a = X.Range(Convert.ToString(Cell1)).RangeAddress;
            return new Range(X, a.FirstAddress.RowNumber, a.FirstAddress.ColumnNumber, a.LastAddress.RowNumber, a.LastAddress.ColumnNumber, RangeKind.Cells);
        }

        public void Activate() { wb.Active = X; }
        public void Select() { wb.Active = X; }
    }

    enum RangeKind { Cells, Rows, Columns }

    public class Range
    {
        readonly IXLWorksheet ws;
        readonly int r1, c1, r2, c2;
        readonly RangeKind kind;

        internal Range(IXLWorksheet ws, int r1, int c1, int r2, int c2, RangeKind kind)
        {
            this.ws = ws; this.r1 = r1; this.c1 = c1; this.r2 = r2; this.c2 = c2; this.kind = kind;
        }

        // Cells(row, column), counted from the range's top-left cell. Setting it sets the cell's value.
        public object this[object RowIndex, object ColumnIndex]
        {
            get
            {
                int r = r1 + Convert.ToInt32(RowIndex) - 1, c = c1 + Convert.ToInt32(ColumnIndex) - 1;
                return new Range(ws, r, c, r, c, RangeKind.Cells);
            }
            set { ((Range)this[RowIndex, ColumnIndex]).Value = value; }
        }

        // Rows(i), Columns(i), or the i-th cell of a range of cells, row by row.
        public object this[object Index]
        {
            get
            {
                int i = Convert.ToInt32(Index) - 1;
                if (kind == RangeKind.Rows) return new Range(ws, r1 + i, c1, r1 + i, c2, RangeKind.Rows);
                if (kind == RangeKind.Columns) return new Range(ws, r1, c1 + i, r2, c1 + i, RangeKind.Columns);
                int w = c2 - c1 + 1, r = r1 + i / w, c = c1 + i % w;
                return new Range(ws, r, c, r, c, RangeKind.Cells);
            }
            set { ((Range)this[Index]).Value = value; }
        }

        public Range EntireRow { get { return new Range(ws, r1, 1, r2, Worksheet.MaxCol, RangeKind.Rows); } }
        public Font Font { get { return new Font(this); } }

        // A two-dimensional array fills the range from its top-left cell; any other value goes into every cell.
        public object Value
        {
            get
            {
                if (r1 == r2 && c1 == c2) return Get(ws.Cell(r1, c1));
                var a = new object[r2 - r1 + 1, c2 - c1 + 1];
                for (int r = r1; r <= r2; r++) for (int c = c1; c <= c2; c++) a[r - r1, c - c1] = Get(ws.Cell(r, c));
                return a;
            }
            set
            {
                var arr = value as Array;
                if (arr != null && arr.Rank == 2)
                {
                    int rows = Math.Min(arr.GetLength(0), r2 - r1 + 1), cols = Math.Min(arr.GetLength(1), c2 - c1 + 1);
                    for (int i = 0; i < rows; i++)
                        for (int j = 0; j < cols; j++)
                            Put(ws.Cell(r1 + i, c1 + j), arr.GetValue(arr.GetLowerBound(0) + i, arr.GetLowerBound(1) + j));
                }
                else
                    for (int r = r1; r <= r2; r++) for (int c = c1; c <= c2; c++) Put(ws.Cell(r, c), value);
            }
        }

        public object Value2 { get { return Value; } set { Value = value; } }

        // Widens the columns (or heightens the rows) of the range to fit their contents.
        public void AutoFit()
        {
            if (kind == RangeKind.Rows) ws.Rows(r1, r2).AdjustToContents();
            else if (r1 == 1 && r2 == Worksheet.MaxRow && c1 == 1 && c2 == Worksheet.MaxCol) ws.ColumnsUsed().AdjustToContents();
            else ws.Columns(c1, c2).AdjustToContents();
        }

        internal IXLStyle Style
        {
            get
            {
                bool allRows = r1 == 1 && r2 == Worksheet.MaxRow, allCols = c1 == 1 && c2 == Worksheet.MaxCol;
                if (allRows && allCols) return ws.Style;
                if (allCols) return ws.Rows(r1, r2).Style;
                if (allRows) return ws.Columns(c1, c2).Style;
                if (r1 == r2 && c1 == c2) return ws.Cell(r1, c1).Style;
                return ws.Range(r1, c1, r2, c2).Style;
            }
        }

        static object Get(IXLCell cell)
        {
            return cell.IsEmpty() ? null : cell.Value;
        }

        // As in Excel, a leading apostrophe stores the rest of the text as text.
        static void Put(IXLCell cell, object v)
        {
            var s = v as string;
            if (v == null || v is DBNull) cell.Clear(XLClearOptions.Contents);
            else if (s != null && s.StartsWith("'")) cell.SetValue(s.Substring(1)).SetDataType(XLDataType.Text);
            else cell.Value = v;
        }
    }

    public class Font
    {
        readonly Range range;
        internal Font(Range range) { this.range = range; }
        public bool Bold { get { return range.Style.Font.Bold; } set { range.Style.Font.Bold = value; } }
    }
}
