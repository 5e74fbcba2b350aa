''' <summary>
'''Caches reports of type concepts.
'''</summary>
<Global.System.Drawing.ToolboxBitmapAttribute(GetType(Global.CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class Cachedconcepts
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport
    
    ''' <summary>
    ''' Adds no setup of its own, so each instance starts with default component state and no Site
    ''' until a container assigns one.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Always reports true, so the report may be cached; the setter discards whatever is assigned.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Fixed at false; assignments are ignored, so callers cannot switch logon sharing on.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Returns the library's default timeout constant, and assigned values are dropped, so the
    ''' timeout cannot be changed at run time.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As Global.System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Builds a new concepts report on each call and gives it this component's Site, so the report
    ''' joins the same container as its cache wrapper.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As concepts = New concepts()
        report.Site = Me.Site
        Return report
    End Function
    
    ''' <summary>
    ''' Supplies no custom key for any request; the result is Nothing whatever the request holds.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
End Class
