' Defines the typed Crystal Reports class for ICFMR_Rpt_Page15.rpt and the caching component that
' produces it. The report class takes its layout from the embedded resource named by ResourceName
' and offers seven section accessors that simply index ReportDefinition.Sections. The cached class
' reports fixed caching settings and returns a new ICFMR_Rpt_Page15 from each CreateReport call,
' passing along its own Site.
Imports System.Drawing
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class ICFMR_Rpt_Page15
    Inherits ReportClass

    ''' <summary>
    ''' Returning a constant ties this class to one embedded layout, and any value assigned to the
    ''' property is dropped.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "ICFMR_Rpt_Page15.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' There is no setup of its own here. All state comes from the ReportClass base and the layout
    ''' named by ResourceName.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The section order is report header 0, page header 1, details 2 to 4, report footer 5 and
    ''' page footer 6. Each accessor returns whatever section sits at its index, so the .rpt and
    ''' these indexes must change together.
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
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(1)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property
    ''' <summary>
    ''' Unlike page 14, DetailSection2 and DetailSection3 here follow index order, at 3 and 4.
    ''' </summary>
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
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
Public Class CachedICFMR_Rpt_Page15
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' Fixed at True. Assigning False has no effect, because the setter is empty.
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
    ''' The answer is always False, and the setter ignores input, so this component can only ever
    ''' report that logon info is not shared.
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
    ''' The value comes from CachedReportConstants.DEFAULT_TIMEOUT, so every cached component in
    ''' these files uses the same timeout.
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
        ' A fresh instance is made on each call, and report.Site mirrors this component's Site,
        ' which may be Nothing.
        Dim report As ICFMR_Rpt_Page15 = New ICFMR_Rpt_Page15
        report.Site = Site
        Return report
    End Function

    ''' <summary>
    ''' Ignores the request and always returns Nothing.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
