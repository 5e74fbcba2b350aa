' Screen of Home's Corporate > Admissions > Export Reg. Data item.
Public Class ExportRegCor
    Inherits System.Windows.Forms.Form
End Class
