' Screen of Home's General > Mobile Update item.
Public Class UpdateMobileNo
    Inherits System.Windows.Forms.Form
End Class
