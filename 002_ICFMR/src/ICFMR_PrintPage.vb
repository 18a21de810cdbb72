' Gives a form for choosing schedules from ListBox1 and then printing them, showing the first in a
' viewer, or exporting and merging them into one PDF. Radio buttons r1 and r2 select or clear the
' list, r3, r4 and r5 pick the action, and Button2 dispatches to it. Each report is produced by
' clsCommonFunction.Sub_ShowReport with a mode string, and the steps share state through
' clsCommonFunction fields: the connection con, BlnAccessBlankDB, StrIndex, ArrIndex,
' IntLastIndexSelected and mStrReportPath. When c2 is checked the shared connection is pointed at
' the blank-report database, and Button2 puts the original connection string back and reopens it
' on every exit.
Imports System
Imports System.IO
Imports System.Data.OleDb
Imports System.Data
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Reflection.Assembly
Imports System.Windows.Forms
Imports ICFMRReports
Public Class ICFMR_PrintPage

    ''' <summary>
    ''' Set only by the sized constructor and applied in Load; after the parameterless constructor
    ''' both stay 0 and Load assigns 0 to Width and Height.
    ''' </summary>
    Dim objheight, objwidth As Integer
    Private myDocumentToPrint As New Printing.PrintDocument
    Dim Crp_Page1 As ICFMR_Rpt_Page1 = New ICFMR_Rpt_Page1
    Dim Crp_Page2 As ICFMR_Rpt_Page2 = New ICFMR_Rpt_Page2
    Dim Crp_Page3 As ICFMR_Rpt_Page3 = New ICFMR_Rpt_Page3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub
    ''' <summary>
    ''' The Object arguments are converted to Integer when assigned, so a value that cannot convert
    ''' throws here rather than in Load.
    ''' </summary>
    Public Sub New(ByVal width1 As Object, ByVal height1 As Object)
        Me.New()
        objheight = height1
        objwidth = width1
    End Sub

    Private Sub ICFMR_PrintPage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = objwidth
        Me.Height = objheight
        ' The help file is looked up in the application's startup folder, not the current
        ' directory.
        HelpProvider1.HelpNamespace = Application.StartupPath & "\ICFMRv12.chm"
        Me.HelpButton = True
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
        ProgressBar.Visible = False
    End Sub

    ''' <summary>
    ''' The path list is read from mStrReportPath only after the loop, so it must be filled by the
    ''' "Merge" calls to Sub_ShowReport; clearing it first keeps paths from an earlier merge out of
    ''' this one.
    ''' </summary>
    Private Sub Sub_MergeReports()
        Dim dResult As DialogResult
        Dim objSavefile As New SaveFileDialog
        Dim intIndex As Integer
        objSavefile.Filter = "PDF files (*.pdf)|*.pdf"
        dResult = objSavefile.ShowDialog
        Dim pdfe As New PdfMerge
        Dim sFilename As String
        Dim arrReportFiles As Object
        Dim intSelectOption As Integer
        If dResult = DialogResult.OK Then
            sFilename = objSavefile.FileName
            intSelectOption = 0
            ProgressBar.Visible = True
            clsCommonFunction.mStrReportPath = ""
            ' One step more than the selection count leaves room for the merge itself, e.g. with 3
            ' schedules the bar reaches 3 after the exports and 4 after MergeFiles.
            ProgressBar.Maximum = ListBox1.SelectedIndices.Count + 1
            ProgressBar.Update()
            For Each intIndex In Me.ListBox1.SelectedIndices
                clsCommonFunction.Sub_ShowReport(intIndex, "Merge")
                intSelectOption = intSelectOption + 1
                ProgressBar.Value = intSelectOption
                ProgressBar.Update()
            Next
            ' An existing file is removed once the pages are exported, so that a failed export keeps it. If it
            ' cannot be deleted, nothing is merged.
            If IO.File.Exists(sFilename) Then
                Try
                    IO.File.Delete(sFilename)
                Catch objException As Exception
                    MsgBox("ERROR ICFMR_PrintPage::Sub_MergeReports could not delete " & sFilename)
                    ProgressBar.Visible = False
                    Exit Sub
                End Try
            End If
            arrReportFiles = clsCommonFunction.mStrReportPath.Split(",")
            pdfe.MergeFiles(sFilename, arrReportFiles)
            ProgressBar.Value = ListBox1.SelectedIndices.Count + 1
            ProgressBar.Update()
            ProgressBar.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Only the print action lets c1 be used; r3 and r5 disable it, and Button2 reads c1 only on
    ''' the print branch.
    ''' </summary>
    Private Sub r4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r4.CheckedChanged
        c1.Enabled = True
    End Sub

    ''' <summary>
    ''' Selects every item and then deselects item 0, so an empty list throws at SetSelected(0); the
    ''' final SelectedIndex assignment acts according to the list's SelectionMode.
    ''' </summary>
    Private Sub r1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r1.CheckedChanged
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(i, True)
        Next
        ListBox1.SetSelected(0, False)
        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub r3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r3.CheckedChanged
        c1.Enabled = False
    End Sub

    Private Sub r5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r5.CheckedChanged
        c1.Enabled = False
    End Sub

    Private Sub r2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r2.CheckedChanged
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(i, False)
        Next
    End Sub

    ''' <summary>
    ''' Any exception from the printer setup is swallowed, and the Finally restores the cursor
    ''' either way.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Show printer property for PDF files
        Dim objPDF As New clsCommonFunction
        Try
            Me.Cursor = Cursors.WaitCursor
            objPDF.Sub_PrinterSetup()
        Catch ex As Exception
            objPDF = Nothing
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Cursor = Cursors.WaitCursor
        Dim intIndex As Integer
        Dim intSelectOption As Integer = 0
        ' Captured before the connection can be switched, so the Finally can restore it.
        Dim stroriginal As String = clsCommonFunction.con.ConnectionString

        Try

            If clsCommonFunction.DataFileOpen = True Then

                ' With nothing selected the sub exits, but the Finally still closes and reopens
                ' the connection.
                If Me.ListBox1.SelectedItem <> Nothing Then
                    If Me.c2.Checked Then
                        clsCommonFunction.BlnAccessBlankDB = True
                        ' The connection is closed first because an OleDbConnection's
                        ' ConnectionString cannot be changed while it is open.
                        If clsCommonFunction.con.State = ConnectionState.Open Then
                            clsCommonFunction.con.Close()
                        End If
                        clsCommonFunction.con.ConnectionString = clsCommonFunction.Func_ConnStringBlankReport()
                        clsCommonFunction.con.Open()
                    Else
                        clsCommonFunction.BlnAccessBlankDB = False
                    End If
                    If Me.r4.Checked And Me.ListBox1.SelectedItem <> Nothing Then
                        ' With c1 checked, each report goes through the print dialog and the sub
                        ' returns without showing the progress bar.
                        If c1.Checked Then
                            For Each intIndex In Me.ListBox1.SelectedIndices
                                clsCommonFunction.Sub_ShowReport(intIndex, "PrintDialog")
                            Next
                            Exit Sub
                        End If
                        ' The bar counts one step per printed report, e.g. 2 selected gives values
                        ' 1 then 2.
                        ProgressBar.Maximum = Me.ListBox1.SelectedIndices.Count
                        ProgressBar.Visible = True
                        ProgressBar.Update()
                        For Each intIndex In Me.ListBox1.SelectedIndices
                            clsCommonFunction.Sub_ShowReport(intIndex, "Print")
                            intSelectOption = intSelectOption + 1
                            ProgressBar.Value = intSelectOption
                            ProgressBar.Update()
                        Next
                        ProgressBar.Visible = False
                    ElseIf Me.r5.Checked Then
                        Sub_MergeReports()
                    ElseIf r3.Checked And Me.ListBox1.SelectedItem <> Nothing Then
                        Try
                            ' Builds a comma-terminated list of selected indices, e.g. indices 1
                            ' and 4 give "1,4,", which splits into "1", "4" and a trailing empty
                            ' entry.
                            clsCommonFunction.StrIndex = ""
                            For Each intIndex In Me.ListBox1.SelectedIndices

                                If Not clsCommonFunction.StrIndex = "" Then
                                    clsCommonFunction.StrIndex = clsCommonFunction.StrIndex & intIndex.ToString & ","
                                Else
                                    clsCommonFunction.StrIndex = intIndex.ToString & ","
                                End If


                            Next
                            clsCommonFunction.ArrIndex = clsCommonFunction.StrIndex.Split(",")
                            ' The first selected schedule is shown here; the viewer's context menu
                            ' moves through the list ArrIndex keeps, which is let go when it closes.
                            clsCommonFunction.IntLastIndexSelected = clsCommonFunction.ArrIndex(0)

                            clsCommonFunction.Sub_ShowReport(clsCommonFunction.ArrIndex(0), "Show")
                            clsCommonFunction.ArrIndex = Nothing

                        Catch ex As Exception
                            ' Rethrowing as a plain Exception keeps the original only as text
                            ' inside the message, not as its type or InnerException.
                            Throw New Exception(ex.ToString)
                        End Try

                    End If
                Else
                    Exit Sub
                End If
            Else
                MsgBox("You must have an active cost report to print report!", MsgBoxStyle.Exclamation, "Warning")
                Exit Sub
            End If


        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            ' Runs on every path, including when no cost report is open, so the original
            ' connection is reopened even if it was never switched.
            If clsCommonFunction.con.State = ConnectionState.Open Then
                clsCommonFunction.con.Close()
            End If
            clsCommonFunction.con.ConnectionString = stroriginal
            clsCommonFunction.con.Open()
            Me.Cursor = Cursors.Default
        End Try

    End Sub


End Class
