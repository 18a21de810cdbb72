Imports System.Data.OleDb

''' <summary>
''' Utilities > Empty Entries: lists, page by page, the entries of the open cost report that the user
''' can make and has left empty. Refresh lists them again, so an entry made in the meantime drops out.
''' </summary>
Public Class ICFMR_EmptyEntries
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
    Friend WithEvents LvwEmpty As System.Windows.Forms.ListView
    Friend WithEvents ColPage As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColLine As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents LblResult As System.Windows.Forms.Label
    Friend WithEvents BtnRefresh As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.LvwEmpty = New System.Windows.Forms.ListView
        Me.ColPage = New System.Windows.Forms.ColumnHeader
        Me.ColLine = New System.Windows.Forms.ColumnHeader
        Me.ColDescription = New System.Windows.Forms.ColumnHeader
        Me.LblResult = New System.Windows.Forms.Label
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Brown
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(520, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Entries of the open cost report left empty, page by page:"
        '
        'LvwEmpty
        '
        Me.LvwEmpty.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColPage, Me.ColLine, Me.ColDescription})
        Me.LvwEmpty.FullRowSelect = True
        Me.LvwEmpty.Location = New System.Drawing.Point(8, 32)
        Me.LvwEmpty.Name = "LvwEmpty"
        Me.LvwEmpty.Size = New System.Drawing.Size(520, 320)
        Me.LvwEmpty.TabIndex = 1
        Me.LvwEmpty.View = System.Windows.Forms.View.Details
        '
        'ColPage
        '
        Me.ColPage.Text = "Page"
        Me.ColPage.Width = 60
        '
        'ColLine
        '
        Me.ColLine.Text = "Line"
        Me.ColLine.Width = 60
        '
        'ColDescription
        '
        Me.ColDescription.Text = "Description"
        Me.ColDescription.Width = 380
        '
        'LblResult
        '
        Me.LblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblResult.ForeColor = System.Drawing.Color.Brown
        Me.LblResult.Location = New System.Drawing.Point(8, 360)
        Me.LblResult.Name = "LblResult"
        Me.LblResult.Size = New System.Drawing.Size(300, 20)
        Me.LblResult.TabIndex = 2
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRefresh.ForeColor = System.Drawing.Color.Brown
        Me.BtnRefresh.Location = New System.Drawing.Point(344, 360)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(88, 23)
        Me.BtnRefresh.TabIndex = 3
        Me.BtnRefresh.Text = "&Refresh"
        '
        'BtnClose
        '
        Me.BtnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnClose.ForeColor = System.Drawing.Color.Brown
        Me.BtnClose.Location = New System.Drawing.Point(440, 360)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(88, 23)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.Text = "&Close"
        '
        'ICFMR_EmptyEntries
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(536, 393)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnRefresh)
        Me.Controls.Add(Me.LblResult)
        Me.Controls.Add(Me.LvwEmpty)
        Me.Controls.Add(Me.Label1)
        Me.Location = New System.Drawing.Point(220, 220)
        Me.Name = "ICFMR_EmptyEntries"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Empty Entries"
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' The tables of pages 1 to 25 (table PageN, its columns PgN_; page 6's are named Pg5_).
    ''' </summary>
    Public Shared ReadOnly mStrTables() As String = {"Page1", "Page2", "Page3a", "Page3b", "Page3c", "Page4", "Page4a", "Page4b", _
        "Page5", "Page6", "Page7", "Page8", "Page9", "Page10", "Page10Misc", "Page11", "Page12", "Page13", "Page14", "Page15", _
        "Page16", "Page17", "Page18a", "Page18b", "Page19", "Page20", "Page21", "Page22", "Page23", "Page24", "Page25"}

    ''' <summary>
    ''' The pages kept in boxes: one row, each column a box.
    ''' </summary>
    Public Shared ReadOnly mStrBoxTables() As String = {"Page1", "Page2", "Page5", "Page6", "Page25"}

    ''' <summary>
    ''' The rows of table strTable, or Nothing when the report has no such table.
    ''' </summary>
    Public Shared Function Func_GetTable(ByVal conn As OleDbConnection, ByVal strTable As String) As DataTable
        Dim dsLines As New DataSet
        Try
            Dim daLines As New OleDbDataAdapter("Select * from " & strTable, conn)
            daLines.Fill(dsLines)
        Catch ex As OleDbException
            Return Nothing
        End Try
        Return dsLines.Tables(0)
    End Function

    ''' <summary>
    ''' Whether the user types into the line (drLine of table strTable, its key first and its number
    ''' in PgN_SrNo): not if its page names its key among the lines nobody types (headings, and the
    ''' totals the page computes: ICFMR_TablePage.Func_UntypedKeys), nor, on a page that names none,
    ''' if it has no number.
    ''' </summary>
    Public Shared Function Func_IsTypedLine(ByVal drLine As DataRow, ByVal strTable As String) As Boolean
        Dim intKeys() As Integer = ICFMR_TablePage.Func_UntypedKeys(IIf(IsNumeric(Mid(strTable, 5)), Val(Mid(strTable, 5)), 0))
        If intKeys.Length > 0 Then Return Array.IndexOf(intKeys, CInt(drLine(0))) < 0
        Return Trim(drLine("Pg" & Mid(strTable, 5) & "_SrNo").ToString()) <> ""
    End Function

    ''' <summary>
    ''' A column the user fills in on a line: other than its key and line number, one that holds an
    ''' amount, a count, a date or a yes/no (the text columns name the line).
    ''' </summary>
    Public Shared Function Func_IsEntryColumn(ByVal dcColumn As DataColumn) As Boolean
        Dim strColumn As String = UCase(dcColumn.ColumnName)
        Return Not strColumn.EndsWith("_PK") And Not strColumn.EndsWith("_SRNO") And Not dcColumn.DataType Is GetType(String)
    End Function

    ''' <summary>
    ''' A line has no entry when it has entry columns and every one is empty or zero; a yes/no that
    ''' is answered, No as well as Yes, is an entry.
    ''' </summary>
    Public Shared Function Func_IsEmptyLine(ByVal drLine As DataRow) As Boolean
        Dim dcColumn As DataColumn
        Dim intEntries As Integer = 0
        For Each dcColumn In drLine.Table.Columns
            If Func_IsEntryColumn(dcColumn) Then
                If Not IsDBNull(drLine(dcColumn)) AndAlso (dcColumn.DataType Is GetType(Boolean) OrElse Not (IsNumeric(drLine(dcColumn)) AndAlso CDbl(drLine(dcColumn)) = 0)) Then
                    Return False
                End If
                intEntries = intEntries + 1
            End If
        Next
        Return intEntries > 0
    End Function

    ''' <summary>
    ''' Fills the list from the open report, page by page: on the pages kept in boxes, each box left
    ''' empty (named after its column); on the pages of numbered lines, each typed line with no entry
    ''' (with its number and its first text column, the description).
    ''' </summary>
    Public Sub Sub_ListEmptyEntries()
        Dim strTable, strPage As String
        Dim dtLines As DataTable
        Dim drLine As DataRow
        Dim dcColumn, dcDescription As DataColumn
        LvwEmpty.Items.Clear()
        If clsCommonFunction.DataFileOpen = False Then
            LblResult.Text = "No cost report is open."
            Exit Sub
        End If
        For Each strTable In mStrTables
            dtLines = Func_GetTable(clsCommonFunction.con, strTable)
            If dtLines Is Nothing Then Continue For
            strPage = Mid(strTable, 5)
            If Array.IndexOf(mStrBoxTables, strTable) >= 0 Then
                ' A page whose row is not made yet has every box empty.
                If dtLines.Rows.Count = 0 Then dtLines.Rows.Add(dtLines.NewRow())
                For Each dcColumn In dtLines.Columns
                    If dcColumn.Ordinal > 0 And Trim(dtLines.Rows(0)(dcColumn).ToString()) = "" Then
                        LvwEmpty.Items.Add(New ListViewItem(New String() {strPage, "", _
                            System.Text.RegularExpressions.Regex.Replace(Mid(dcColumn.ColumnName, InStr(dcColumn.ColumnName, "_") + 1), "(?<=[a-z])(?=[A-Z0-9])", " ")}))
                    End If
                Next
            ElseIf dtLines.Columns.Contains("Pg" & strPage & "_SrNo") Then
                dcDescription = Nothing
                For Each dcColumn In dtLines.Columns
                    If dcDescription Is Nothing And dcColumn.DataType Is GetType(String) And Not UCase(dcColumn.ColumnName).EndsWith("_SRNO") Then
                        dcDescription = dcColumn
                    End If
                Next
                For Each drLine In dtLines.Rows
                    If Func_IsTypedLine(drLine, strTable) AndAlso Func_IsEmptyLine(drLine) Then
                        LvwEmpty.Items.Add(New ListViewItem(New String() {strPage, drLine("Pg" & strPage & "_SrNo").ToString(), _
                            IIf(dcDescription Is Nothing, "", drLine(dcDescription).ToString())}))
                    End If
                Next
            End If
        Next
        LblResult.Text = LvwEmpty.Items.Count & " empty entries in " & clsCommonFunction.CurrentDataFolderName
    End Sub

    Private Sub ICFMR_EmptyEntries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sub_ListEmptyEntries()
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        Sub_ListEmptyEntries()
    End Sub

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

End Class
