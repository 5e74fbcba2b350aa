' Screen of Home's Corporate > Finance > Export NEFT Modification Details item.
Public Class ExportNEFTModifyDetails
    Inherits System.Windows.Forms.Form
End Class
