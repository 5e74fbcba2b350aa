' Screen of Home's Corporate > Admissions > Export Result Data item.
Public Class exportresult
    Inherits System.Windows.Forms.Form
End Class
