' Screen of Home's Enrollment > New item: the enrolment host that Home, LinkPay, MapFgsENo, enrapp
' and the fee forms dock their forms into.
Partial Public Class Eform1
End Class
