' Screen of Home's Corporate > Finance > Export Confirmation Data item.
Public Class ExportConfirmation
    Inherits System.Windows.Forms.Form
End Class
