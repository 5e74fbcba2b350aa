' Screen of Home's Corporate > Admissions > Test Reschedule item.
Public Class TestReschedule
    Inherits System.Windows.Forms.Form
End Class
