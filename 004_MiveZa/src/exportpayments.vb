' Screen of Home's Corporate > Finance > Export Payments Data item.
Public Class exportpayments
    Inherits System.Windows.Forms.Form
End Class
