' Screen of Home's Corporate > Admissions > Change Fee Plan Validity item.
Public Class ChangeFeeplanValidity
    Inherits System.Windows.Forms.Form
End Class
