' Screen of Home's General > Study Centres item.
Public Class StudyCentres
    Inherits System.Windows.Forms.Form
End Class
