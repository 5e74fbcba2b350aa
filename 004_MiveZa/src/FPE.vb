' Screen of Home's Admin > FPE item.
Public Class FPE
    Inherits System.Windows.Forms.Form
End Class
