' Screen of Home's Admin > Create wallet item.
Public Class CreateWallet
    Inherits System.Windows.Forms.Form
End Class
