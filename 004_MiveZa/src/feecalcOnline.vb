' A screen that the program opens and the first commit lacks, with only the members its callers use.
Partial Public Class feecalcOnline
End Class
