' Screen of Home's Registration > Print Test Result item.
Public Class PrintTestResult
    Inherits System.Windows.Forms.Form
End Class
