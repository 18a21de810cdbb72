' Pairs a typed Crystal Reports class for the ICFMR_Rpt_Page14.rpt layout with a component that
' hands fresh instances of it to the caching layer. ICFMR_Rpt_Page14 binds to the embedded layout
' through ResourceName and exposes seven sections by position. CachedICFMR_Rpt_Page14 answers the
' ICachedReport questions with constants and builds a new report on each CreateReport call. The
' section properties stay correct only while the section order in the .rpt matches their
' hard-coded indexes.
Imports System.Drawing
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class ICFMR_Rpt_Page14
    Inherits ReportClass

    ''' <summary>
    ''' ReportClass uses this name to find the embedded .rpt layout, so it must match that
    ''' resource's name. Assigning the property does nothing, because the setter is empty.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "ICFMR_Rpt_Page14.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Sub New()
    End Sub

    ''' <summary>
    ''' These attributes hide the section accessors from the property grid and from designer code
    ''' generation, so they are reached only from hand-written code.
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
    ''' Sections are taken by index, not by name. DetailSection3 returns index 3 and DetailSection2
    ''' returns index 4, so the fourth section of the layout is DetailSection3.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property DetailSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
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
    ''' <summary>
    ''' The report footer is index 5 and the page footer is index 6. Inserting or removing a section
    ''' in the .rpt shifts these and makes the property return a different section with no error.
    ''' </summary>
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
Public Class CachedICFMR_Rpt_Page14
    Inherits Component
    Implements ICachedReport

    ''' <summary>
    ''' All three setters in this class ignore their value, so the answers are fixed at True, False
    ''' and the shared default timeout unless a subclass overrides them.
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
        ' A fresh instance is made on each call and given this component's Site, which is Nothing
        ' when the component is not in a container.
        Dim report As ICFMR_Rpt_Page14 = New ICFMR_Rpt_Page14
        report.Site = Site
        Return report
    End Function

    ''' <summary>
    ''' Returns Nothing for every request, and the request argument is never read.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function
End Class
