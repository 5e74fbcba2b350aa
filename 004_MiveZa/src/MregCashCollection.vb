' Screen of Home's Registration > Mreg Cash Collection item.
Public Class MregCashCollection
    Inherits System.Windows.Forms.Form
End Class
