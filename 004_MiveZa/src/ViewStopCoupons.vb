' Screen of Home's Corporate > Admissions > View/Stop Coupons item.
Public Class ViewStopCoupons
    Inherits System.Windows.Forms.Form
End Class
