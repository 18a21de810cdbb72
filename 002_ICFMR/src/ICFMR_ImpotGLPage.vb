Imports System.Data.OleDb

''' <summary>
''' File > Import: reads a general ledger export, a plain CSV file of "schedule page, line number,
''' amount" rows, into the expense-per-books amounts of those lines of the open cost report.
''' </summary>
Public Class ICFMR_ImpotGLPage
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtFileName As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents BtnImport As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents diaopenfile As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtFileName = New System.Windows.Forms.TextBox
        Me.BtnBrowse = New System.Windows.Forms.Button
        Me.BtnImport = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.diaopenfile = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Brown
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "General ledger export to import (CSV file, one line each: schedule page, line number, amount):"
        '
        'TxtFileName
        '
        Me.TxtFileName.Location = New System.Drawing.Point(16, 56)
        Me.TxtFileName.Name = "TxtFileName"
        Me.TxtFileName.Size = New System.Drawing.Size(344, 20)
        Me.TxtFileName.TabIndex = 1
        '
        'BtnBrowse
        '
        Me.BtnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBrowse.ForeColor = System.Drawing.Color.Brown
        Me.BtnBrowse.Location = New System.Drawing.Point(368, 54)
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.Size = New System.Drawing.Size(88, 23)
        Me.BtnBrowse.TabIndex = 2
        Me.BtnBrowse.Text = "&Browse..."
        '
        'BtnImport
        '
        Me.BtnImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnImport.ForeColor = System.Drawing.Color.Brown
        Me.BtnImport.Location = New System.Drawing.Point(136, 96)
        Me.BtnImport.Name = "BtnImport"
        Me.BtnImport.Size = New System.Drawing.Size(88, 23)
        Me.BtnImport.TabIndex = 3
        Me.BtnImport.Text = "&Import"
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Brown
        Me.btnCancel.Location = New System.Drawing.Point(240, 96)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'diaopenfile
        '
        Me.diaopenfile.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        Me.diaopenfile.Title = "Select the General Ledger Export"
        '
        'ICFMR_ImpotGLPage
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(472, 133)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.BtnImport)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.TxtFileName)
        Me.Controls.Add(Me.Label1)
        Me.Location = New System.Drawing.Point(220, 220)
        Me.Name = "ICFMR_ImpotGLPage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Import General Ledger"
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Writes each row's amount into PgN_ExpensePerBooks of line PgN_SrNo on page N of the open
    ''' report, with the line's allowable expenses as the schedule pages compute them (expenses plus
    ''' the adjustments of page 18), and returns what was done: the number of lines written, the rows
    ''' whose amount is not a number, and the rows whose line was not found (or that could not be
    ''' read), which are not written.
    ''' </summary>
    Public Function Func_ImportGL(ByVal strFileName As String) As String
        Dim strRow As String
        Dim strFields() As String
        Dim intPage, intWritten As Integer
        Dim strNotFound As String = ""
        Dim strNotNumber As String = ""
        Dim blnWritten As Boolean
        Dim cmdUpdate As OleDbCommand
        ' The whole file is read first, then each row is written on its own, so rows written
        ' before a later failure stay written.
        For Each strRow In System.IO.File.ReadAllLines(strFileName)
            ' Blank or all-space rows are skipped and appear in neither list of the result.
            If Trim(strRow) <> "" Then
                ' Quotes are stripped before splitting on commas, so a row must give exactly three
                ' fields; a row with more or fewer passes both branches below and is listed as not
                ' found.
                strFields = Split(strRow.Replace("""", ""), ",")
                blnWritten = False
                ' The amount is checked before the page, so a row such as "x,5,abc" is listed only
                ' as not a number, and Continue For keeps it out of the not-found list.
                If UBound(strFields) = 2 AndAlso Not IsNumeric(Trim(strFields(2))) Then
                    strNotNumber = strNotNumber & vbCrLf & "   " & strRow
                    Continue For
                ElseIf UBound(strFields) = 2 AndAlso Integer.TryParse(Trim(strFields(0)), intPage) Then
                    cmdUpdate = New OleDbCommand
                    ' Only the parsed integer enters the table and column names; OleDb matches the
                    ' ? markers by position, so the amount parameter must be added before the line
                    ' number.
                    cmdUpdate.CommandText = "UPDATE Page" & intPage & " SET Pg" & intPage & "_ExpensePerBooks = ? WHERE Pg" & intPage & "_SrNo = ?"
                    cmdUpdate.Connection = clsCommonFunction.con
                    ' CDbl cannot fail here, because a row only reaches this branch with a numeric
                    ' amount.
                    cmdUpdate.Parameters.AddWithValue("?", CDbl(Trim(strFields(2))))
                    cmdUpdate.Parameters.AddWithValue("?", Trim(strFields(1)))
                    Try
                        ' A row counts as written when the update changes at least one line;
                        ' several lines sharing the number still count once.
                        blnWritten = cmdUpdate.ExecuteNonQuery() > 0
                    Catch ex As OleDbException
                        ' The page has no such table or column: nothing is written.
                    End Try
                    ' Adjustments are posted after every written row, so a page named in several
                    ' rows is posted again for each one.
                    If blnWritten Then ICFMR_TablePage.Sub_PostAdjustments(intPage)
                End If
                If blnWritten Then
                    intWritten = intWritten + 1
                Else
                    strNotFound = strNotFound & vbCrLf & "   " & strRow
                End If
            End If
        Next
        ' The result is built in the function's name: the count first, then each list of rows,
        ' each row on its own indented line.
        Func_ImportGL = intWritten & " line(s) imported into " & clsCommonFunction.CurrentDataFolderName & "."
        If strNotNumber <> "" Then
            Func_ImportGL = Func_ImportGL & vbCrLf & vbCrLf & "Not written, the amount is not a number:" & strNotNumber
        End If
        If strNotFound <> "" Then
            Func_ImportGL = Func_ImportGL & vbCrLf & vbCrLf & "Not written, no such schedule line:" & strNotFound
        End If
    End Function

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        If diaopenfile.ShowDialog() = DialogResult.OK Then
            TxtFileName.Text = diaopenfile.FileName
        End If
    End Sub

    Private Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImport.Click
        ' Import needs an open report, since the updates go through its connection.
        If clsCommonFunction.DataFileOpen = False Then
            MsgBox("You must have an active cost report to import into!", MsgBoxStyle.Exclamation, "Warning")
            Exit Sub
        End If
        If Not System.IO.File.Exists(TxtFileName.Text) Then
            MessageBox.Show("Please select the general ledger export file.", "Import General Ledger")
            Exit Sub
        End If
        MessageBox.Show(Func_ImportGL(TxtFileName.Text), "Import General Ledger")
        ' The page on screen shows the imported figures.
        clsCommonFunction.FetchAndLoadData()
        ' The form closes whether or not any line was written; the message box has already
        ' reported what was done.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
