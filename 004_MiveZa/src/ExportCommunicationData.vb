' Screen of Home's Corporate > Admissions > Export Communication Data item.
Public Class ExportCommunicationData
    Inherits System.Windows.Forms.Form
End Class
