' Screen of Home's Enrollment > Transfers > Forward item.
Public Class TransferForward
    Inherits System.Windows.Forms.Form
End Class
