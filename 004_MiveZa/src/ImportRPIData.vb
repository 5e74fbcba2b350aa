' Screen of Home's Corporate > Admissions > Import RPI data item.
Public Class ImportRPIData
    Inherits System.Windows.Forms.Form
End Class
