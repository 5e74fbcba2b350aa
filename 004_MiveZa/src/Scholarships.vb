' Screen of Home's General > Scholarships item.
Public Class Scholarships
    Inherits System.Windows.Forms.Form
End Class
