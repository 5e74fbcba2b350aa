' Report screen of the Seating Plan's view buttons (testschedule): the test date, centre, test name and mode it is given.
Partial Public Class viewrepl
    Public current_testdate As String
    Public current_testcentre As String
    Public TestName As String
    Public Mode As String
End Class
