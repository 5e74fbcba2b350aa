' Screen of Home's General > Test Centres item.
Public Class TestCentres
    Inherits System.Windows.Forms.Form
End Class
