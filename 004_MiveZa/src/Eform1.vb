' A screen that the program opens and the first commit lacks, with only the members its callers use:
' the enrolment host screen that Home, LinkPay, MapFgsENo, enrapp and the fee forms dock their forms into.
Partial Public Class Eform1
End Class
