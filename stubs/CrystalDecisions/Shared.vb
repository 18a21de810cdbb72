' Stand-in for the Crystal Reports types of CrystalDecisions.Shared and CrystalDecisions.ReportSource that the
' code names, which can't be had here: the export format, the report object kinds, the table logon details
' and what the typed reports' cache wrappers refer to.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        PortableDocFormat
    End Enum

    Public Enum ReportObjectKind
        TextObject
        SubreportObject
    End Enum

    Public Class TableLogOnInfos
    End Class

    Public Class TableLogOnInfo
        Public Property ConnectionInfo() As New ConnectionInfo
    End Class

    Public Class ConnectionInfo
        Public Property DatabaseName() As String = ""
    End Class

    ''' <summary>
    ''' Only named by the typed reports' toolbox bitmap attribute.
    ''' </summary>
    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(10)
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As ReportDocument
        Function GetCustomizedCacheKey(ByVal request As RequestContext) As String
    End Interface
End Namespace
