' Screen of Home's Corporate > Finance > Report on Exit item.
Public Class ReportOnExit
    Inherits System.Windows.Forms.Form
End Class
