' Screen of Home's Registration > Test Attendance Entry item.
Public Class AdmissionTestAttendanceEntry
    Inherits System.Windows.Forms.Form
End Class
