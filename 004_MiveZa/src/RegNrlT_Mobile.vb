' Screen of RegNrlT's Mobile search: the students with the mobile number typed.
Public Class RegNrlT_Mobile
    Inherits System.Windows.Forms.Form
End Class
