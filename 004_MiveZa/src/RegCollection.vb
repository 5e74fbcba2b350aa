' Screen of Home's Registration > Collection item.
Public Class RegCollection
    Inherits System.Windows.Forms.Form
End Class
