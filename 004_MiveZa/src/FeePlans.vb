' Screen of Home's General > Fee Plans item.
Public Class FeePlans
    Inherits System.Windows.Forms.Form
End Class
