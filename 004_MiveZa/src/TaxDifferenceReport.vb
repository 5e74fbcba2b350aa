' Screen of Home's Corporate > Finance > Tax Difference Report (excel) item.
Public Class TaxDifferenceReport
    Inherits System.Windows.Forms.Form
End Class
