' A screen that the program opens and the first commit lacks, with only the members its callers use.
Public Class ExportConfirmation
    Inherits System.Windows.Forms.Form
End Class
