''' <summary>
''' Typed report of Report10.rpt (the preview of the performance report), as the report generator writes it.
''' </summary>
Public Class Report10
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "Report10.rpt"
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
            Return "Examinations.Report10.rpt"
        End Get
        Set
        End Set
    End Property
End Class
