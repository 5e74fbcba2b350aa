Imports System.Data.SqlClient

' The fee lines LinkPay's fee builder made for current_regno, in the grid that dg, lsc and lfp point
' at while feecalc2A (more scholarship) adds rows to it.
Partial Public Class fcalc1LinkPay

    Private Sub fcalc1LinkPay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim prm(0) As SqlParameter
        prm(0) = New SqlParameter("@regno", SqlDbType.VarChar, 30)
        prm(0).Value = current_regno
        Dim dt As DataTable = enrcheck("sp_OL_get_FeeLines", prm)
        dgschol.AllowUserToAddRows = False
        ShowFeeLines(dt, dgschol, lstat1, lstat2)
    End Sub

    ' Fee lines into a grid, their columns as the procedure gives them, with their count and the total
    ' of column 5 (the fee without tax) in the two labels; enrscr1 shows an enrolment's dues this way.
    Friend Shared Sub ShowFeeLines(dt As DataTable, g As DataGridView, rows As Label, total As Label)
        For Each c As DataColumn In dt.Columns
            g.Columns.Add(c.ColumnName, c.ColumnName)
        Next
        Dim sum As Integer = 0
        For Each r As DataRow In dt.Rows
            g.Rows.Add(r.ItemArray)
            sum = sum + Val(r(5).ToString)
        Next
        rows.Text = "Total rows " & g.Rows.Count
        total.Text = "Total amount (WO tax) " & sum
    End Sub
End Class
