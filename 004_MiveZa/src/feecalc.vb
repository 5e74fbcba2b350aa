' Screen of Home's Enrollment > Fee calculator item.
Public Class feecalc
    Inherits System.Windows.Forms.Form
End Class
