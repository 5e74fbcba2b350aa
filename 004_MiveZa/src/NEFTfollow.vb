' Screen of Home's NEFT/UPI > NEFT Followups item.
Public Class NEFTfollow
    Inherits System.Windows.Forms.Form
End Class
