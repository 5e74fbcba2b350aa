' Screen of Home's Corporate > Finance > Export Validation Data item.
Public Class ExportValidation
    Inherits System.Windows.Forms.Form
End Class
