' Screen of Home's Enrollment > Count item.
Public Class EnrollmentCount
    Inherits System.Windows.Forms.Form
End Class
