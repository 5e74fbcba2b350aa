' Screen showwallet, which feecalc5 docks for a row of Mode of Inst. Wallet: the wallet found for the
' id entered and what the row asks of it. OK puts the wallet on row REPORTNUMBER of dg (amount asked,
' today's date, the wallet id as instrument no., its bank) and closes.
Partial Public Class showwallet
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        dg.Item(5, REPORTNUMBER).Value = treq.Text
        dg.Item(7, REPORTNUMBER).Value = Convert.ToDateTime(Today).ToString("yyyy-MM-dd")
        dg.Item(8, REPORTNUMBER).Value = twc.Text
        dg.Item(9, REPORTNUMBER).Value = tbank.Text
        Close()
    End Sub
End Class
