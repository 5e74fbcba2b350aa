' Right half of Home's Enrollment > Approval item, beside enrapp in Eform1; feeon is set by enrapp.
Public Class enrapp1
    Inherits System.Windows.Forms.Form
    Public feeon As Integer
End Class
