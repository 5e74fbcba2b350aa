' Screen of Home's Enrollment > Status of Link Payments item, also opened by enrapp for an unpaid link.
Public Class StatusOfLinkPayments
    Inherits System.Windows.Forms.Form
End Class
