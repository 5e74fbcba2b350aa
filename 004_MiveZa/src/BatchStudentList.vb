' Screen of Home's Enrollment > Study Batch > Student List item.
Public Class BatchStudentList
    Inherits System.Windows.Forms.Form
End Class
