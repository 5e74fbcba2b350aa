' Screen of Home's Finance > Manual Deposit Slip item.
Public Class ManualDepositSlip
    Inherits System.Windows.Forms.Form
End Class
