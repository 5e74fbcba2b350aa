' Screen of Home's Corporate > Finance > NEFT Approval item.
Public Class NEFTAdmin
    Inherits System.Windows.Forms.Form
End Class
