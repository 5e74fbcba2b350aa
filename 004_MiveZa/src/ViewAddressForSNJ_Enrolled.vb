' Screen of Home's Corporate > Admissions > Communication Address item.
Public Class ViewAddressForSNJ_Enrolled
    Inherits System.Windows.Forms.Form
End Class
