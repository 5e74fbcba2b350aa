' Screen of Home's Corporate > Admissions > SMS > Promotional item.
Public Class PromotionalSMS
    Inherits System.Windows.Forms.Form
End Class
