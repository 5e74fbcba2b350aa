' Left pane of Enrollment > Approval's review of a registration (enrapp docks it in Eform1); Panel6 by level.
Partial Public Class App_exception
End Class
