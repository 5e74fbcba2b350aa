' RegNrlT's EMail search: RegNrlT_Mobile's list of students, by the EMail in EMailJ (SR_P1 option 1).
Partial Public Class RegNrlT_EMail
    Public Sub New()
        SearchBy = "EMail"
        SearchOption = 1
    End Sub

    Protected Overrides ReadOnly Property SearchInput As String
        Get
            Return EMailJ
        End Get
    End Property
End Class
