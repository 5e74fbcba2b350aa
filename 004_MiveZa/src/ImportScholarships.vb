' Screen of Home's Corporate > Admissions > Scholarships > Import New item.
Public Class ImportScholarships
    Inherits System.Windows.Forms.Form
End Class
