' Screen of Home's Corporate > Finance > Export Caution Deposit item.
Public Class ExportCautionDeposit
    Inherits System.Windows.Forms.Form
End Class
