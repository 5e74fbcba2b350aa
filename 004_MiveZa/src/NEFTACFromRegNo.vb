' Screen of Home's NEFT/UPI > NEFT A/c From RegNo item.
Public Class NEFTACFromRegNo
    Inherits System.Windows.Forms.Form
End Class
