' Screen of Home's Enrollment > Study Batch > Strength item.
Public Class BatchStrength
    Inherits System.Windows.Forms.Form
End Class
