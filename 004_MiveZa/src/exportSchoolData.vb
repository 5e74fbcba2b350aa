' Screen of Home's Corporate > Admissions > School Data item.
Public Class exportSchoolData
    Inherits System.Windows.Forms.Form
End Class
