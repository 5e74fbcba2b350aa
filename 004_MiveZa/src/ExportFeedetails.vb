' Screen of Home's Corporate > Finance > Export Feedetails item.
Public Class ExportFeedetails
    Inherits System.Windows.Forms.Form
End Class
