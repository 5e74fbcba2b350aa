' Screen of Home's Corporate > Admissions > Export Exam Repeaters item.
Public Class ExamRepeaters
    Inherits System.Windows.Forms.Form
End Class
