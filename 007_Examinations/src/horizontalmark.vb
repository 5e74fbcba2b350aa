Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' Typed report that loads horizontalmark.rpt from the assembly's embedded resources.
''' </summary>
Public Class horizontalmark
    Inherits ReportClass
    
    ''' <summary>
    ''' The setters in this class ignore assigned values, so these properties always return the
    ''' fixed values shown.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "horizontalmark.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' This must equal the namespace plus the .rpt file name as embedded in the assembly. Renaming
    ''' either one stops the report from being found.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "Examinations.horizontalmark.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are taken by position: 0 report header, 1 page header, 2 and 3 group
            ' headers, 4 detail, 5 and 6 group footers, 7 report footer, 8 page footer. Adding,
            ' removing or reordering a section in the .rpt shifts these indexes, and each property
            ' would then return a different section.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group footer 2 comes before group footer 1 because footers close the inner group
            ' first.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(8)
        End Get
    End Property
End Class

''' <summary>
''' Component wrapper for report caching. Each CreateReport call builds a new horizontalmark instead
''' of reusing one.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class Cachedhorizontalmark
    Inherits Component
    Implements ICachedReport
    
    <Browsable(false)>  _
    Public Overridable Overloads Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    <Browsable(false)>  _
    Public Overridable Overloads Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' False means cached copies do not share database logon details.
            Return false
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    <Browsable(false)>  _
    Public Overridable Overloads Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Uses the library's default cache lifetime.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    
    Public Overridable Overloads Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As ReportDocument = New horizontalmark
        ' The new report takes this component's Site, so it belongs to the same container.
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    Public Overridable Overloads Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing leaves key generation to the default method.
        Dim key As String = Nothing
        'The default cache key is produced internally by determining all of the variables 
        'that would affect the output of the report.  However, by returning a string 
        'value from this function you can overide that method of key generation.  It is 
        'important to understand all  of the variables that affect report generation 
        'when overriding this method.   If not enough variables are used the wrong report 
        'may be returned.  Another words if the original report's record selection formula 
        'included something like CurrentTime there is probably no way the default cache 
        'key can determine that and you may want to include it here in some way.
        Return key
    End Function
End Class
