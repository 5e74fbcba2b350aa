' Screen of Home's Export > Registration Data item.
Public Class exportreg
    Inherits System.Windows.Forms.Form
End Class
