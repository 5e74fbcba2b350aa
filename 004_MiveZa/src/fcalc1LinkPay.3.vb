' Fee lines > Collect instruments: feecalc5 (current_screen "Createfeecalc5") takes the rows of dg,
' this grid once feecalc2A and the excess fee due have added theirs, as the instruments to collect,
' in Eform1.SplitContainer1.Panel2, whose size its frame takes.
Partial Public Class fcalc1LinkPay
    Friend WithEvents btnCollect As Button

    Private Sub fcalc1LinkPay_Collect(sender As Object, e As EventArgs) Handles MyBase.Load
        btnCollect = New Button With {.Text = "Collect instruments", .Dock = DockStyle.Bottom}
        Controls.Add(btnCollect)
    End Sub

    Private Sub btnCollect_Click(sender As Object, e As EventArgs) Handles btnCollect.Click
        dg = dgschol
        current_screen = "Createfeecalc5"
        clearpanel12()
        Dim f5 As New feecalc5
        f5.TopLevel = False
        Eform1.SplitContainer1.Panel2.Controls.Add(f5)
        f5.FormBorderStyle = FormBorderStyle.None
        f5.Dock = DockStyle.Fill
        f5.Show()
    End Sub
End Class
