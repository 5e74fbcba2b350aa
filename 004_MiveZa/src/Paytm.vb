' Screen of Home's NEFT/UPI > Paytm item.
Public Class Paytm
    Inherits System.Windows.Forms.Form
End Class
