' Screen of Home's Registration > Check Schedule item.
Public Class ChkRegSchedule
    Inherits System.Windows.Forms.Form
End Class
