' Screen of Home's Corporate > Send Bulk SMS item.
Public Class ImportAndExportAdminSMS
    Inherits System.Windows.Forms.Form
End Class
