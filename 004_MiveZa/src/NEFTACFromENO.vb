' Screen of Home's NEFT/UPI > Enrollment No from NEFT A/c item.
Public Class NEFTACFromENO
    Inherits System.Windows.Forms.Form
End Class
