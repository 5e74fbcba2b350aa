' Screen of Home's Corporate > Finance > Export Transfer details item.
Public Class ExportTransferDetails
    Inherits System.Windows.Forms.Form
End Class
