' Placeholder so that the program compiles; the reports' work (issue 10) replaces this file.
Public Class ICFMR_ReportViewer
    Inherits System.Windows.Forms.Form
    Public Sub New(ByVal width As Integer, ByVal height As Integer)
    End Sub
End Class
