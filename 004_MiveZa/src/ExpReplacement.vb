' Screen of Home's Corporate > Finance > Export Replacement item.
Public Class ExpReplacement
    Inherits System.Windows.Forms.Form
End Class
