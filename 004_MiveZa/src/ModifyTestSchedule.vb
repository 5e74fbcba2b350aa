' Screen of Home's Corporate > Admissions > Modify Test Schedule item.
Public Class ModifyTestSchedule
    Inherits System.Windows.Forms.Form
End Class
