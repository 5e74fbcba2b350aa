' Screen of Home's Finance > Verify Bank Stmt. item.
Public Class VerifyBank
    Inherits System.Windows.Forms.Form
End Class
