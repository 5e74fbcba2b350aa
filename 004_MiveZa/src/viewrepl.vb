' A screen that the program opens and the first commit lacks, with only the members its callers use.
Partial Public Class viewrepl
    Public current_testdate As String
    Public current_testcentre As String
    Public TestName As String
    Public Mode As String
End Class
