' Screen of Home's Export > Payments Data item.
Public Class PaymentsData
    Inherits System.Windows.Forms.Form
End Class
