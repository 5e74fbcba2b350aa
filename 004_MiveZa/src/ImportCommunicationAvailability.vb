' Screen of Home's Corporate > Admissions > Export Communication Availability item.
Public Class ImportCommunicationAvailability
    Inherits System.Windows.Forms.Form
End Class
