' Screen of Home's Export > Enrollment Data item.
Public Class expenr
    Inherits System.Windows.Forms.Form
End Class
