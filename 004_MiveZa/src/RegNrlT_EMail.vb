' Screen of RegNrlT's EMail search: RegNrlT_Mobile's list, by the e-mail typed.
Public Class RegNrlT_EMail
    Inherits RegNrlT_Mobile
End Class
