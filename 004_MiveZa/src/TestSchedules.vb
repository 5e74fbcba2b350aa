' Screen of Home's General > Test Schedule item.
Public Class TestSchedules
    Inherits System.Windows.Forms.Form
End Class
