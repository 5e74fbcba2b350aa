' Screen of Home's Export > NEFT Data item.
Public Class exportNEFTData
    Inherits System.Windows.Forms.Form
End Class
