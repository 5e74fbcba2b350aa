' Screen of Home's Enrollment > Cash Deposit Challan item.
Public Class CashDepositChallan
    Inherits System.Windows.Forms.Form
End Class
