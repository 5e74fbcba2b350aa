' Screen of Home's General > Online A/c Status item.
Public Class OnlineAcStatus
    Inherits System.Windows.Forms.Form
End Class
