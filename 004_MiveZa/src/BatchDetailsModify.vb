' Screen of Home's Enrollment > Study Batch > Details Modify item.
Public Class BatchDetailsModify
    Inherits System.Windows.Forms.Form
End Class
