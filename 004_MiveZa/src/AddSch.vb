' Screen that RegNrlT's Add School button opens to add a school.
Public Class AddSch
    Inherits System.Windows.Forms.Form
End Class
