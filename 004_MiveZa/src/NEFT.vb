' Screen that feecalc5 opens in Eform1's left pane for an instalment paid by NEFT or online.
Public Class NEFT
    Inherits System.Windows.Forms.Form
End Class
