' Screen of Home's Admin > NEFT Approval item.
Public Class NEFTModificationAdmin
    Inherits System.Windows.Forms.Form
End Class
