' Screen of Home's Admin > Unrestricted RegNo for Enrollment item.
Public Class EnrollmentUnRestricted
    Inherits System.Windows.Forms.Form
End Class
