' Screen of Home's Corporate > Export Master item.
Public Class ExportMaster
    Inherits System.Windows.Forms.Form
End Class
