' Screen of Home's Export > STR Followup item.
Public Class STRFollowup
    Inherits System.Windows.Forms.Form
End Class
