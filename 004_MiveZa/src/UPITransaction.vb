' Screen of Home's NEFT/UPI > Map UPI  To Enrollment item.
Public Class UPITransaction
    Inherits System.Windows.Forms.Form
End Class
