' Screen of Home's Enrollment > Get Eno from Ac No item.
Public Class GetEnoFromAcNo
    Inherits System.Windows.Forms.Form
End Class
