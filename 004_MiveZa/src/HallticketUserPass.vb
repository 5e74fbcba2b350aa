' Screen of Home's Admin > Hallticket User Pass item.
Public Class HallticketUserPass
    Inherits System.Windows.Forms.Form
End Class
