' Screen of Home's General > Commencements > Import New Batches item.
Public Class ImportNewBatches
    Inherits System.Windows.Forms.Form
End Class
