' Screen of Home's Corporate > Finance > Bank Reconcilation item.
Public Class BankCollection
    Inherits System.Windows.Forms.Form
End Class
