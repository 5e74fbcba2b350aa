' Screen of Home's Export > SMS Seminar Data item.
Public Class exportSMSSeminarData
    Inherits System.Windows.Forms.Form
End Class
