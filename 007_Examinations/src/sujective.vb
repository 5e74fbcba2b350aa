''' <summary>
''' Typed report of sujective.rpt (the subjective marks report), as the report generator writes it.
''' </summary>
Public Class sujective
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "sujective.rpt"
        End Get
        Set
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Examinations.sujective.rpt"
        End Get
        Set
        End Set
    End Property
End Class
