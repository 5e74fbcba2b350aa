' Screen of Home's General > Commencements > View New Batches item.
Public Class ViewNewBatches
    Inherits System.Windows.Forms.Form
End Class
