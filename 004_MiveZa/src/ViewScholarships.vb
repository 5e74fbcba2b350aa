' Screen of Home's Corporate > Admissions > Scholarships > View Existing item.
Public Class ViewScholarships
    Inherits System.Windows.Forms.Form
End Class
