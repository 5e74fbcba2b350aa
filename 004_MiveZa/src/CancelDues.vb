' Screen of Home's Admin > Cancel Dues item.
Public Class CancelDues
    Inherits System.Windows.Forms.Form
End Class
