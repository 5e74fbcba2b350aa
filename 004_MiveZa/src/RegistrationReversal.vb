' Screen of Home's Registration > Registration Reversal item.
Public Class RegistrationReversal
    Inherits System.Windows.Forms.Form
End Class
