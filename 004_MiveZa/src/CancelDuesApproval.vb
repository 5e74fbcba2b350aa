' Screen of Home's General > Cancel Dues Approval item.
Public Class CancelDuesApproval
    Inherits System.Windows.Forms.Form
End Class
