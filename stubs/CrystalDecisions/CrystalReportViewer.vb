' Stand-in for the Crystal Reports viewer control, which can't be had here: a read-only text view of the
' report given as ReportSource, laid out as the stand-in's PDF output is.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox

        Private mObjReportSource As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            WordWrap = False
            TabStop = False
            Font = New System.Drawing.Font(System.Drawing.FontFamily.GenericMonospace, 9)
        End Sub

        Public Property ReportSource() As Object
            Get
                Return mObjReportSource
            End Get
            Set(ByVal value As Object)
                mObjReportSource = value
                If TypeOf value Is ReportDocument Then Text = ReportRenderer.ToText(CType(value, ReportDocument)) Else Text = ""
            End Set
        End Property
    End Class
End Namespace
