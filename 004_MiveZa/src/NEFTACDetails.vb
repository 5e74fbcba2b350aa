' Screen of Home's Registration > NEFT AC Details item.
Public Class NEFTACDetails
    Inherits System.Windows.Forms.Form
End Class
