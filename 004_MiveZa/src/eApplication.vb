' Screen of Home's Registration > eApplication item.
Public Class eApplication
    Inherits System.Windows.Forms.Form
End Class
