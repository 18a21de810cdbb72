' Exposes ICFMR_Rpt_Page13 to the report-caching layer as a designer component. Each ICachedReport
' member returns a fixed answer, and CreateReport is the only place a report object is made.
Imports System.Drawing
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedICFMR_Rpt_Page13
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' The setter discards its value, so this stays True. Only an override in a subclass can change
    ''' it, and the same holds for the next two properties.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    ' Return a new report instance.
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        ' A new report is built on each call and carries this component's Site, which is Nothing
        ' when the component is unsited.
        Dim report As ICFMR_Rpt_Page13 = New ICFMR_Rpt_Page13
        report.Site = Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
