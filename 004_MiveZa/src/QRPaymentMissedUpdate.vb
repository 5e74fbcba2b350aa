' Screen of Home's Registration > Missed RegNo for QR Payment item.
Public Class QRPaymentMissedUpdate
    Inherits System.Windows.Forms.Form
End Class
