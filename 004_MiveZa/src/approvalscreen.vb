' Right pane of Enrollment > Approval's review of a registration (enrapp docks it in Eform1); Button1, Button2 by level.
Partial Public Class approvalscreen
End Class
