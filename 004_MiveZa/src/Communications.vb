' Screen of Home's Admin > Communications item.
Public Class Communications
    Inherits System.Windows.Forms.Form
End Class
