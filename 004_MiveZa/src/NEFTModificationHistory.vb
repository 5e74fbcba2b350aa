' Screen of Home's NEFT/UPI > NEFT Modification History item.
Public Class NEFTModificationHistory
    Inherits System.Windows.Forms.Form
End Class
