' Screen of Home's Import > SMS Delivery Status item.
Public Class SMSDeliveryStatus
    Inherits System.Windows.Forms.Form
End Class
