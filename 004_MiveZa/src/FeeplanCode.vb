' Screen of Home's View > Feeplan Code item.
Public Class FeeplanCode
    Inherits System.Windows.Forms.Form
End Class
