' Provides the typed Crystal Reports class for ICFMR_Rpt_Page16.rpt and a component that creates
' it for the caching layer. Unlike pages 14 and 15, this layout starts with two report headers,
' which pushes the page header to index 2. The later sections keep the seven-slot shape: details
' at 3 and 4, then report footer and page footer. CachedICFMR_Rpt_Page16 returns constant cache
' settings and a new report per CreateReport call.
Imports System.Drawing
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class ICFMR_Rpt_Page16
    Inherits ReportClass

    ''' <summary>
    ''' This is the embedded resource ReportClass loads the layout from. The name is fixed, and
    ''' assignments are ignored.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "ICFMR_Rpt_Page16.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Two report headers come first, at 0 and 1. Code that reaches sections by raw index must
    ''' follow this layout rather than the one on pages 14 and 15, where the page header is index 1.
    ''' </summary>
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(0)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The page header is index 2 here, because both report headers come before it.
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The two detail sections are at 3 and 4, and their name numbers follow position.
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The report footer is index 5 and the page footer is index 6, the same slots as on
            ' pages 14 and 15 despite the extra header.
            Return MyBase.ReportDefinition.Sections(5)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(6)
        End Get
    End Property
End Class

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedICFMR_Rpt_Page16
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' A constant True. Because the setter is empty, cacheability cannot be switched off at run
    ''' time, only by overriding.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always False, and the setter discards any value.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Shares the timeout constant used by the other cached report components.
    ''' </summary>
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
        ' Each call yields a separate report object, so callers of this factory never share one
        ' instance. The Site is copied across, even when it is Nothing.
        Dim report As ICFMR_Rpt_Page16 = New ICFMR_Rpt_Page16
        report.Site = Site
        Return report
    End Function

    ''' <summary>
    ''' The request is not consulted, and the result is always Nothing.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
