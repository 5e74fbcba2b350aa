' Screen of Home's Corporate > Admissions > Regn. Analysis item.
Public Class RegnAnalysis
    Inherits System.Windows.Forms.Form
End Class
