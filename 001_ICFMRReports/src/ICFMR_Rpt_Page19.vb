Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed report for page 19. The layout comes from the embedded resource named in ResourceName.
''' </summary>
Public Class ICFMR_Rpt_Page19
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "ICFMR_Rpt_Page19.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Sub New()
    End Sub
End Class
