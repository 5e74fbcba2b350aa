' Screen of Home's Registration > Count item.
Public Class RegCount
    Inherits System.Windows.Forms.Form
End Class
