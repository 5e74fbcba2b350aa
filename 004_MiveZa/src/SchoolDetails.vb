' Screen of Home's Export > SchoolDetails item.
Public Class SchoolDetails
    Inherits System.Windows.Forms.Form
End Class
