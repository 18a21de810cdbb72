''' <summary>
''' Screen preview of clsCommonFunction.ObjReport, opened as a dialog by Sub_ShowReport ("Show"). Its context
''' menu moves to the next and the previous chosen schedule and prints the one shown.
''' The caller supplies the size, applied when the form loads; a width or height of 0 fills the
''' screen's working area.
''' </summary>
Public Class ICFMR_ReportViewer
    Inherits System.Windows.Forms.Form

    Dim objheight As Integer
    Dim objwidth As Integer

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New()
        objheight = height1
        objwidth = width1

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents mnuReport As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuNext As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrevious As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.mnuReport = New System.Windows.Forms.ContextMenu
        Me.mnuNext = New System.Windows.Forms.MenuItem
        Me.mnuPrevious = New System.Windows.Forms.MenuItem
        Me.mnuPrint = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'mnuReport
        '
        Me.mnuReport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNext, Me.mnuPrevious, Me.mnuPrint})
        Me.mnuNext.Index = 0
        Me.mnuNext.Text = "&Next Schedule"
        Me.mnuPrevious.Index = 1
        Me.mnuPrevious.Text = "Pre&vious Schedule"
        Me.mnuPrint.Index = 2
        Me.mnuPrint.Text = "&Print..."
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer1.ContextMenu = Me.mnuReport
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(792, 566)
        Me.CrystalReportViewer1.TabIndex = 0
        '
        'ICFMR_ReportViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.KeyPreview = True
        Me.Name = "ICFMR_ReportViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ICF/MR Report Viewer"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub ICFMR_ReportViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If objwidth = 0 Or objheight = 0 Then
            Me.Bounds = Screen.PrimaryScreen.WorkingArea
        Else
            Me.Width = objwidth
            Me.Height = objheight
        End If
        CrystalReportViewer1.ReportSource = clsCommonFunction.ObjReport
    End Sub

    ''' <summary>
    ''' Escape closes the preview, also where no window manager gives it a title bar.
    ''' </summary>
    Private Sub ICFMR_ReportViewer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The place of the schedule shown (IntLastIndexSelected) among the chosen ones (ArrIndex, which ends in an
    ''' empty entry); -1 where the preview is not of a chosen list.
    ''' </summary>
    Private Function Func_ShownPosition() As Integer
        If clsCommonFunction.ArrIndex Is Nothing Then Return -1
        Return Array.IndexOf(CType(clsCommonFunction.ArrIndex, String()), CStr(clsCommonFunction.IntLastIndexSelected))
    End Function

    Private Sub mnuReport_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReport.Popup
        Dim intPosition As Integer = Func_ShownPosition()
        mnuPrevious.Enabled = intPosition > 0
        mnuNext.Enabled = intPosition >= 0 AndAlso clsCommonFunction.ArrIndex(intPosition + 1) <> ""
    End Sub

    ''' <summary>
    ''' Shows the next or the previous chosen schedule in place of the one shown.
    ''' </summary>
    Private Sub mnuNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNext.Click, mnuPrevious.Click
        clsCommonFunction.IntLastIndexSelected = clsCommonFunction.ArrIndex(Func_ShownPosition() + If(sender Is mnuNext, 1, -1))
        clsCommonFunction.Sub_BindReport(clsCommonFunction.IntLastIndexSelected)
        clsCommonFunction.setdatabaselogon()
        CrystalReportViewer1.ReportSource = clsCommonFunction.ObjReport
    End Sub

    ''' <summary>
    ''' Prints the schedule shown on the printer the user picks.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        clsCommonFunction.Sub_ShowReport(clsCommonFunction.IntLastIndexSelected, "PrintDialog")
    End Sub

End Class
