' A screen that the program opens and the first commit lacks, with only the members its callers use.
Public Class RegNrlT_EMail
    Inherits RegNrlT_Mobile
End Class
