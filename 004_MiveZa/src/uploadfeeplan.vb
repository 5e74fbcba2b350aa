' Screen of Home's Corporate > Admissions > Upload Feedetails item.
Public Class uploadfeeplan
    Inherits System.Windows.Forms.Form
End Class
