' Fee lines > Collect instruments: feecalc5 (current_screen "Createfeecalc5") takes the rows of dg as
' the instalments to collect.
Partial Public Class fcalc1LinkPay
    Friend WithEvents btnCollect As Button

    Private Sub fcalc1LinkPay_Collect(sender As Object, e As EventArgs) Handles MyBase.Load
        btnCollect = New Button With {.Text = "Collect instruments", .Dock = DockStyle.Bottom}
        Controls.Add(btnCollect)
    End Sub

    Private Sub btnCollect_Click(sender As Object, e As EventArgs) Handles btnCollect.Click
        dg = Instalments(dgschol)
        feecalc5.ShowDocked("Createfeecalc5")
    End Sub

    ' The instalment grid feecalc5 reads from dg: 1 category, 2 favour, 3 due date, 4 mode, 5 tax
    ' rate, 6 fee, 7 refundable, 8 club id, 9 split id, 10 fee + tax; one instalment for each category,
    ' favour, due date and mode of the fee lines in dgschol (here, or enrscr1's dues), so feecalc2A's
    ' scholarship rows (which copy their fee line's) net off it and an excess fee due is one more.
    Friend Shared Function Instalments(dgschol As DataGridView) As DataGridView
        Dim ins As New DataGridView With {.ColumnCount = 11, .AllowUserToAddRows = False}
        For Each r As DataGridViewRow In dgschol.Rows
            Dim fee = Val(r.Cells(5).Value & ""), rate = Val(r.Cells(6).Value & ""), k = -1
            For i = 0 To ins.RowCount - 1
                If ins(1, i).Value & "|" & ins(2, i).Value & "|" & ins(3, i).Value & "|" & ins(4, i).Value = r.Cells(1).Value & "|" & r.Cells(2).Value & "|" & r.Cells(3).Value & "|" & r.Cells(7).Value Then k = i
            Next
            If k < 0 Then k = ins.Rows.Add(False, r.Cells(1).Value, r.Cells(2).Value, r.Cells(3).Value, r.Cells(7).Value, rate, 0, r.Cells(11).Value, r.Cells(8).Value, "", 0)
            ins(6, k).Value += fee
            ins(10, k).Value += Math.Round(fee * (1 + rate / 100))
        Next
        Return ins
    End Function
End Class
