' Screen of Home's Registration > Pending Online Reg item.
Public Class regfollow
    Inherits System.Windows.Forms.Form
End Class
