' Screen that feecalc5's Collect by online opens in Eform1's right pane.
Partial Public Class feecalcOnline
End Class
