' Screen of Home's Export > Feedues Data item.
Public Class expdues
    Inherits System.Windows.Forms.Form
End Class
