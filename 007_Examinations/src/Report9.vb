''' <summary>
''' Typed report of Report9.rpt (the performance report), as the report generator writes it.
''' </summary>
Public Class Report9
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "Report9.rpt"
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
            Return "Examinations.Report9.rpt"
        End Get
        Set
        End Set
    End Property
End Class
