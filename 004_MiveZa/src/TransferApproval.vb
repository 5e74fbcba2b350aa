' Screen of Home's Enrollment > Transfers > Approval item.
Public Class TransferApproval
    Inherits System.Windows.Forms.Form
End Class
