''' <summary>
''' Typed report of FeeRefund.rpt (the fee refund form), as the report generator writes it.
''' </summary>
Public Class FeeRefund
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "FeeRefund.rpt"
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
            Return "MiveZa.FeeRefund.rpt"
        End Get
        Set
        End Set
    End Property
End Class
