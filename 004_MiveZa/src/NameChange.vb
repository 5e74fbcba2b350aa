' Screen of Home's General > Name Correction item.
Public Class NameChange
    Inherits System.Windows.Forms.Form
End Class
