' Screen of Home's Corporate > Finance > Export eSchool Payments item.
Public Class eSchoolPaymentCollection
    Inherits System.Windows.Forms.Form
End Class
