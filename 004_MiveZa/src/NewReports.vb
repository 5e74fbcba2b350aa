' Screen of Home's Corporate > Finance > New Reports item.
Public Class NewReports
    Inherits System.Windows.Forms.Form
End Class
