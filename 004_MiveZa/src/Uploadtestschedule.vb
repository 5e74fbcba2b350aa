' Screen of Home's Corporate > Admissions > Upload Testschedule item.
Public Class Uploadtestschedule
    Inherits System.Windows.Forms.Form
End Class
