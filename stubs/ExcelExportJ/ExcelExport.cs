// Stand-in for the ExcelExportJ library, which can't be had here. ExportToExcel writes a DataSet to a real
// .xlsx through ClosedXML: one worksheet per table, named after the table, column names in a bold first row.
using System;
using System.Data;
using ClosedXML.Excel;

namespace ExcelExportJ
{
    public class ExcelExport
    {
        public void ExportToExcel(DataSet ds, string path)
        {
            using (var wb = new XLWorkbook())
            {
                foreach (DataTable t in ds.Tables)
                {
                    var ws = wb.Worksheets.Add(t.TableName);
                    for (int c = 0; c < t.Columns.Count; c++)
                        ws.Cell(1, c + 1).SetValue(t.Columns[c].ColumnName);
                    ws.Row(1).Style.Font.Bold = true;
                    for (int r = 0; r < t.Rows.Count; r++)
                        for (int c = 0; c < t.Columns.Count; c++)
                        {
                            object v = t.Rows[r][c];
                            var cell = ws.Cell(r + 2, c + 1);
                            if (v is string) cell.SetValue((string)v).SetDataType(XLDataType.Text);
                            else if (!(v is DBNull)) cell.Value = v;
                        }
                }
                wb.SaveAs(path);
            }
        }
    }
}
