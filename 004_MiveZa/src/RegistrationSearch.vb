' Screen of Home's Registration > Search item.
Public Class RegistrationSearch
    Inherits System.Windows.Forms.Form
End Class
