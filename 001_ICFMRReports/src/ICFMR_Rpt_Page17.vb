' Declares the typed Crystal Reports class for ICFMR_Rpt_Page17.rpt, the largest layout here at
' ten sections, plus its caching component. The section accessors are positional wrappers over
' ReportDefinition.Sections. The detail and report-footer names do not line up with their
' positions, so a maintainer must go by the index each getter uses. CachedICFMR_Rpt_Page17 follows
' the same fixed-answer pattern as the other cached components and builds a new ICFMR_Rpt_Page17
' each time CreateReport runs.
Imports System.Drawing
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class ICFMR_Rpt_Page17
    Inherits ReportClass

    ''' <summary>
    ''' Identifies the embedded layout for ReportClass. The name is hard-coded, and the setter drops
    ''' assignments.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "ICFMR_Rpt_Page17.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The full order is report headers 0 and 1, page header 2, details 3 to 6, report footers 7
    ''' and 8, and page footer 9. Every accessor depends on this exact order in the .rpt.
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
            Return MyBase.ReportDefinition.Sections(2)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' DetailSection1 is the first detail band, at index 3, and it is the only detail whose
            ' name number matches its rank.
            Return MyBase.ReportDefinition.Sections(3)
        End Get
    End Property
    ''' <summary>
    ''' The detail names run backwards after the first. DetailSection4 is index 4, DetailSection3 is
    ''' index 5 and DetailSection2 is index 6. For example, to reach the last detail band (index 6),
    ''' use DetailSection2, not DetailSection4.
    ''' </summary>
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(4)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(5)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return MyBase.ReportDefinition.Sections(6)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The first report footer is at 7, directly after the four details.
            Return MyBase.ReportDefinition.Sections(7)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' A second report footer at 8 pushes the page footer up to index 9.
            Return MyBase.ReportDefinition.Sections(8)
        End Get
    End Property
    <Browsable(False)> _
     <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Page footer at index 9, the highest index this class uses. A layout with fewer
            ' sections would break this getter first.
            Return MyBase.ReportDefinition.Sections(9)
        End Get
    End Property
End Class

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedICFMR_Rpt_Page17
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' Always True. The setter ignores its value, so only a subclass override can change it.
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
    ''' Fixed at False, and assignments are discarded.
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
    ''' Uses the same timeout constant as the other cached report components.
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
        ' A new report is built per call, with this component's Site, possibly Nothing, handed to
        ' it.
        Dim report As ICFMR_Rpt_Page17 = New ICFMR_Rpt_Page17
        report.Site = Site
        Return report
    End Function

    ''' <summary>
    ''' Returns Nothing whatever request is passed in.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
