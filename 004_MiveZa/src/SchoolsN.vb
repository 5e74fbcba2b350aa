' Screen that RegNrlT's Fetch School opens when several schools match.
Public Class SchoolsN
    Inherits System.Windows.Forms.Form
End Class
