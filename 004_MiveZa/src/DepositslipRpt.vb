''' <summary>
''' Typed report of DepositslipRpt.rpt (the deposit slip), as the report generator writes it.
''' </summary>
Public Class DepositslipRpt
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "DepositslipRpt.rpt"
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
            Return "MiveZa.DepositslipRpt.rpt"
        End Get
        Set
        End Set
    End Property
End Class
