' Screen of Home's MIS > Finance item.
Public Class MISFinance
    Inherits System.Windows.Forms.Form
End Class
