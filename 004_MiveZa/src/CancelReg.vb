' Screen of Home's Admin > Cancel Reg item.
Public Class CancelReg
    Inherits System.Windows.Forms.Form
End Class
