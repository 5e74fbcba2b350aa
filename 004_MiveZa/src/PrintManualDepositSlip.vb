' Screen of Home's Finance > Print Manual Deposit Slip item.
Public Class PrintManualDepositSlip
    Inherits System.Windows.Forms.Form
End Class
