' Screen of Home's NEFT/UPI > UPI Confirmation Entry item.
Public Class UPIConfirmationEntry
    Inherits System.Windows.Forms.Form
End Class
