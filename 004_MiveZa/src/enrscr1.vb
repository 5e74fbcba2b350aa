' Enrolment form screen that Enrollment > Edit and enrapp's finalise host inside Eform1.
Public Class enrscr1
    Inherits System.Windows.Forms.Form
End Class
