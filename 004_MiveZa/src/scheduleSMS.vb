' Screen of the Seating Plan's Schedule SMS button (testschedule), hosted in Home's Panel7.
Public Class scheduleSMS
    Inherits System.Windows.Forms.Form
End Class
