' Screen of Home's Enrollment > Scholarships item.
Public Class EnrollmentScholarships
    Inherits System.Windows.Forms.Form
End Class
