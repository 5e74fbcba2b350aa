' Screen of Home's Corporate > Finance > Export Dues Vs Payment item.
Public Class ExportDuesVsPayment
    Inherits System.Windows.Forms.Form
End Class
