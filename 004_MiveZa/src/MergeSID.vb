' Screen of Home's General > Merge SID item.
Public Class MergeSID
    Inherits System.Windows.Forms.Form
End Class
