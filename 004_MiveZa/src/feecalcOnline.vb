' Screen feecalcOnline, which feecalc5's Collect by Online docks: the online payments of current_regno.
' OK hands the chosen one to feecalc5's current row the way returnOnline reads it, and re-enables Save.
Partial Public Class feecalcOnline
    Private Sub feecalcOnline_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dgschol.DataSource = feecalc5.Online_findpayment(current_regno)
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim f5 As feecalc5 = Eform1.SplitContainer1.Panel2.Controls.OfType(Of feecalc5)().Last()
        Dim r As DataGridViewRow = dgschol.CurrentRow
        If r IsNot Nothing AndAlso InStr(r.Cells(0).Value & "", "Error") = 0 Then
            dg = f5.dgschol1
            feecalc5.rowval = If(dg.CurrentCell Is Nothing, 0, dg.CurrentCell.RowIndex)
            feecalc5.Online_take(r)
            Online_payment_found = 1
            f5.returnOnline()
        End If
        f5.Button2.Enabled = True
        Close()
    End Sub
End Class
