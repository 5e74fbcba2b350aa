' Screen of Home's Corporate > Admissions > Modify Class item.
Public Class ModifyClass
    Inherits System.Windows.Forms.Form
End Class
