' Screen of Home's NEFT/UPI > NEFT Status / Modify item.
Public Class NEFTModification
    Inherits System.Windows.Forms.Form
End Class
