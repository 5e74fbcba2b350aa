' A screen that the program opens and the first commit lacks, with only the members its callers use.
Public Class enrapp1
    Inherits System.Windows.Forms.Form
    Public feeon As Integer
End Class
