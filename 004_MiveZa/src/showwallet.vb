' Screen that feecalc5 opens in Eform1's left pane for an instalment paid from a wallet.
Partial Public Class showwallet
End Class
