' Screen of Home's Corporate > Admissions > Upload Test Result item.
Public Class UploadResult
    Inherits System.Windows.Forms.Form
End Class
