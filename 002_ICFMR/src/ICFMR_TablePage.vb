Option Strict Off
Option Explicit On
Imports System.Data.OleDb

''' <summary>
''' The plain page that pages 2, 4, 5, 7, 9 to 14, 16 to 22, 24 and 25 share. It reads each of the
''' page's queries into a grid (one tab a table when there are several), or, for a one-row page,
''' into one label and box a column; it saves what the user types through an OleDbDataAdapter and
''' OleDbCommandBuilder when a grid row is left, when the focus leaves the page and in Deactive;
''' and it stays read-only while no cost report is open (clsCommonFunction.DataFileOpen False), as
''' pages 3, 6 and 8 do. A page class says only what differs: its queries, captions, read-only
''' columns, widths, whether rows can be added, and the lines it locks and computes.
''' </summary>
Public Class ICFMR_TablePage
    Inherits System.Windows.Forms.Form

    Public LastDataSelected As String
    Dim objheight As Integer
    Dim objwidth As Integer
    ''' <summary>
    ''' Set by the page class. The first column of a query whose name ends in "_PK" is the line's
    ''' key and is not shown. mBlnAddRows(i) lets the user add and delete rows of table i; in a
    ''' table of fixed lines, a column whose name ends in one of mStrReadOnly (the line's number and
    ''' description) is shown and not typed in; in any table, one ending in mStrComputed; one ending
    ''' in mStrHidden is not shown. A grid column is 280 wide for text, 130 for a number, unless
    ''' mIntWidths says otherwise.
    ''' </summary>
    Protected mStrQueries() As String
    Protected mStrTabCaptions() As String
    Protected mBlnAddRows() As Boolean
    Protected mBlnOneRow As Boolean
    Protected mStrReadOnly() As String = {"_SrNo", "_Description"}
    Protected mStrComputed() As String = {}
    Protected mStrHidden() As String = {}
    Protected mStrCaptions As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Protected mIntWidths As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Protected mObjNumKeyPress As KeyPressEventHandler = AddressOf ClsCommonValidation.Sub_DgDecimalKeyPress
    ''' <summary>
    ''' A schedule page (11 to 14, 16 and 17) sets its page number. Its adjustments are the amounts
    ''' that page 18 (Page18b) holds for its lines, its allowable expenses are expenses plus
    ''' adjustments, and its totals show below the grid.
    ''' </summary>
    Protected mIntSchedulePage As Integer
    ''' <summary>
    ''' Set by the page class from its own Public Shared list (see Func_UntypedKeys): the keys of
    ''' the lines of its first table that the user does not type, headings, subtotals and totals.
    ''' Their cells are greyed and take no edit. Whenever a value of the page changes, when it is
    ''' shown and before it saves, Sub_Compute gives the lines it computes their values (Sub_SetLine)
    ''' and the other untyped lines are cleared, so that the page stores what it shows.
    ''' </summary>
    Protected mIntUntypedKeys() As Integer = {}
    Dim mAdapters As New List(Of OleDbDataAdapter)
    Protected mTables As New List(Of DataTable)
    Dim mGrids As New List(Of RalbeTia.SizableColumnHeaderDataGrid)
    Dim mFields As New List(Of Control)
    ''' <summary>
    ''' True while the page loads or saves, so that the grid events this raises save nothing.
    ''' </summary>
    Dim mBlnBusy As Boolean
    ''' <summary>
    ''' True while the untyped lines are computed; mLstSet holds the lines set in that run.
    ''' </summary>
    Dim mBlnComputing As Boolean
    Dim mLstSet As New List(Of Integer)

    Protected Sub New(ByVal width1 As Integer, ByVal height1 As Integer, ByVal ParamArray strQueries() As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        objheight = height1
        objwidth = width1
        mStrQueries = strQueries
    End Sub

    Private Sub ICFMR_TablePage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = objwidth
        Me.Height = objheight
        ' The help file is expected in the application's startup folder.
        HelpProvider1.HelpNamespace = Application.StartupPath & "\ICFMRv12.chm"
        Me.HelpButton = True
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)

        Show_GridData()
    End Sub

    ''' <summary>
    ''' Reads the page's tables again and rebuilds its grids or boxes, editable only while a cost
    ''' report is open. A schedule page first brings its adjustments up to date from Page18b.
    ''' </summary>
    Public Sub Show_GridData()
        Dim i As Integer
        Dim tbMain As TabControl = Nothing
        Try
            mBlnBusy = True
            LastDataSelected = CurrentDataSelected
            If DataFileOpen And mIntSchedulePage > 0 Then Sub_PostAdjustments(mIntSchedulePage)
            Do While pnlPage.Controls.Count > 0
                pnlPage.Controls(0).Dispose()
            Loop
            mAdapters.Clear()
            mTables.Clear()
            mGrids.Clear()
            mFields.Clear()
            If mStrQueries.Length > 1 Then
                tbMain = New TabControl
                tbMain.Dock = DockStyle.Fill
                pnlPage.Controls.Add(tbMain)
            End If
            For i = 0 To mStrQueries.Length - 1
                Dim adap As New OleDbDataAdapter(mStrQueries(i), clsCommonFunction.con)
                Dim ds As New DataSet
                adap.Fill(ds, "Page")
                Dim dt As DataTable = ds.Tables(0)
                mAdapters.Add(adap)
                mTables.Add(dt)
                Sub_AddEmptyRow(i)
                AddHandler dt.ColumnChanged, AddressOf Sub_ColumnChanged
                Dim ctlParent As Control = pnlPage
                If Not tbMain Is Nothing Then
                    tbMain.TabPages.Add(New TabPage(mStrTabCaptions(i)))
                    ctlParent = tbMain.TabPages(i)
                End If
                If mBlnOneRow Then
                    Sub_ShowFields(dt, ctlParent)
                Else
                    Sub_ShowGrid(dt, Func_AddsRows(i), ctlParent)
                End If
            Next
            Sub_ComputeLines()
            pnlTotals.Visible = mIntSchedulePage > 0
            Sub_ShowTotals()
        Catch ex As Exception
            MessageBox.Show("Error Occurred in 'Show_GridData' method" & ex.Message)
        Finally
            mBlnBusy = False
        End Try
    End Sub

    ''' <summary>
    ''' A grid over the table with a column style a shown column: a check box for a Yes/No
    ''' column, a short date for a date, else the project's DataGridEnableTextBoxColumn, which
    ''' greys the read-only ones.
    ''' </summary>
    Private Sub Sub_ShowGrid(ByVal dt As DataTable, ByVal blnAddRows As Boolean, ByVal ctlParent As Control)
        Dim dg As New RalbeTia.SizableColumnHeaderDataGrid
        Dim ts As New DataGridTableStyle
        Dim col As DataColumn
        Dim cs As DataGridColumnStyle
        dg.Dock = DockStyle.Fill
        ctlParent.Controls.Add(dg)
        ts.MappingName = dt.TableName
        For Each col In dt.Columns
            If Func_IsKey(col) Or Func_EndsWith(col.ColumnName, mStrHidden) Then Continue For
            If col.DataType Is GetType(Boolean) Then
                cs = New DataGridBoolColumn
                CType(cs, DataGridBoolColumn).AllowNull = False
                cs.Width = 60
            ElseIf col.DataType Is GetType(Date) Then
                cs = New DataGridTextBoxColumn
                CType(cs, DataGridTextBoxColumn).Format = "d"
                cs.Width = 130
            Else
                Dim blnNumber As Boolean = Not col.DataType Is GetType(String)
                cs = New DataGridEnableTextBoxColumn(ts.GridColumnStyles.Count, blnNumber, 126, IIf(blnNumber, "#,#.##", ""))
                cs.Width = IIf(blnNumber, 130, 280)
                If col.ColumnName.EndsWith("_SrNo", StringComparison.OrdinalIgnoreCase) Then cs.Width = 40
                AddHandler CType(cs, DataGridEnableTextBoxColumn).CheckCellEnabled, AddressOf SetEnableValues
                If blnNumber Then AddHandler CType(cs, DataGridEnableTextBoxColumn).TextBox.KeyPress, mObjNumKeyPress
            End If
            If TypeOf cs Is DataGridTextBoxColumn Then
                CType(cs, DataGridTextBoxColumn).NullText = ""
                AddHandler CType(cs, DataGridTextBoxColumn).TextBox.LostFocus, AddressOf Sub_LostFocus
            End If
            If mIntWidths.ContainsKey(col.ColumnName) Then cs.Width = mIntWidths(col.ColumnName)
            cs.MappingName = col.ColumnName
            cs.HeaderText = Func_Caption(col.ColumnName)
            cs.ReadOnly = Func_IsReadOnly(col.ColumnName, blnAddRows)
            ts.GridColumnStyles.Add(cs)
        Next
        ' Sorting stays off and the grid follows the query's order of lines.
        ts.AllowSorting = False
        dg.AllowSorting = False
        ts.RowHeadersVisible = blnAddRows
        ts.BackColor = Color.LightYellow
        ts.AlternatingBackColor = Color.LightYellow
        ts.GridLineColor = Color.Gray
        ts.HeaderForeColor = Color.Brown
        ts.PreferredRowHeight = 22
        ts.ReadOnly = Not DataFileOpen
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowDelete = blnAddRows
        dg.CaptionVisible = False
        dg.BackColor = Color.LightYellow
        dg.ColumnHeaderHeight = 22
        dg.TableStyles.Add(ts)
        dg.DataSource = dt.DefaultView
        ' Mono's DataGridBoolColumn starts as if it were editing row 0 and paints that row's box
        ' empty; ending that edit paints it from its value.
        For Each cs In ts.GridColumnStyles
            If TypeOf cs Is DataGridBoolColumn And dt.Rows.Count > 0 Then dg.EndEdit(cs, 0, True)
        Next
        dg.Enabled = DataFileOpen
        AddHandler dg.CurrentCellChanged, AddressOf Sub_CellChanged
        AddHandler dt.DefaultView.ListChanged, AddressOf Sub_ListChanged
        AddHandler dg.LostFocus, AddressOf Sub_LostFocus
        mGrids.Add(dg)
    End Sub

    ''' <summary>
    ''' One label and one box (a check box for a Yes/No column) a shown column of the table's first
    ''' row, for a one-row page.
    ''' </summary>
    Private Sub Sub_ShowFields(ByVal dt As DataTable, ByVal ctlParent As Control)
        Dim pnlFields As New Panel
        Dim col As DataColumn
        Dim intTop As Integer = 10
        pnlFields.AutoScroll = True
        pnlFields.Dock = DockStyle.Fill
        ctlParent.Controls.Add(pnlFields)
        For Each col In dt.Columns
            If Func_IsKey(col) Then Continue For
            Dim lbl As New Label
            Dim ctl As Control
            lbl.Text = Func_Caption(col.ColumnName)
            lbl.SetBounds(10, intTop + 3, 400, 20)
            If col.DataType Is GetType(Boolean) Then
                ctl = New CheckBox
                CType(ctl, CheckBox).Checked = dt.Rows.Count > 0 AndAlso dt.Rows(0)(col).ToString = "True"
            Else
                ctl = New TextBox
                If dt.Rows.Count > 0 Then ctl.Text = dt.Rows(0)(col).ToString
                If col.DataType Is GetType(Date) And ctl.Text <> "" Then ctl.Text = CDate(dt.Rows(0)(col)).ToShortDateString
                If Not col.DataType Is GetType(String) And Not col.DataType Is GetType(Date) Then
                    CType(ctl, TextBox).TextAlign = HorizontalAlignment.Right
                    AddHandler ctl.KeyPress, mObjNumKeyPress
                End If
                CType(ctl, TextBox).ReadOnly = Func_IsReadOnly(col.ColumnName, True)
            End If
            ctl.SetBounds(420, intTop, 150, 20)
            ctl.Tag = col.ColumnName
            ctl.Enabled = DataFileOpen
            If DataFileOpen Then ctl.BackColor = Color.LightYellow
            AddHandler ctl.LostFocus, AddressOf Sub_LostFocus
            pnlFields.Controls.Add(lbl)
            pnlFields.Controls.Add(ctl)
            mFields.Add(ctl)
            intTop += 26
        Next
    End Sub

    Private Function Func_IsKey(ByVal col As DataColumn) As Boolean
        Return col.Ordinal = 0 And col.ColumnName.EndsWith("_PK", StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function Func_IsReadOnly(ByVal strColumn As String, ByVal blnAddRows As Boolean) As Boolean
        If mIntSchedulePage > 0 And Func_EndsWith(strColumn, New String() {"_Adjustments", "_AllowableExpenses"}) Then Return True
        Return Func_EndsWith(strColumn, mStrComputed) Or (Not blnAddRows And Func_EndsWith(strColumn, mStrReadOnly))
    End Function

    Private Shared Function Func_EndsWith(ByVal strColumn As String, ByVal strEnds() As String) As Boolean
        Dim strEnd As String
        For Each strEnd In strEnds
            If strColumn.EndsWith(strEnd, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The page's caption for the column, else a schedule heading, else the column's name without
    ''' its "PgN_" prefix and with a space before each capital: "Pg7_NoOfStaff" gives "No Of Staff".
    ''' </summary>
    Private Function Func_Caption(ByVal strColumn As String) As String
        Dim strName As String = Mid(strColumn, InStr(strColumn, "_") + 1)
        If mStrCaptions.ContainsKey(strColumn) Then Return mStrCaptions(strColumn)
        Select Case strName.ToLower
            Case "srno" : Return "Ln #"
            Case "expenseperbooks" : Return "Expenses Per Books (a)"
            Case "adjustments" : Return "Adjustments (b)"
            Case "allowableexpenses" : Return "Allowable Expenses (c)"
        End Select
        Return System.Text.RegularExpressions.Regex.Replace(strName, "(?<=[a-z])(?=[A-Z0-9])", " ")
    End Function

    ''' <summary>
    ''' Cells of read-only columns and of untyped lines are greyed and take no edit.
    ''' </summary>
    Public Sub SetEnableValues(ByVal sender As Object, ByVal e As DataGridEnableEventArgs)
        Dim cs As DataGridColumnStyle = sender
        e.EnableValue = Not cs.ReadOnly And Not Func_IsUntyped(cs.DataGridTableStyle.DataGrid, e.Row)
    End Sub

    Private Function Func_IsUntyped(ByVal dg As DataGrid, ByVal intRow As Integer) As Boolean
        If mGrids.Count = 0 OrElse Not mGrids(0) Is dg Then Return False
        Dim dv As DataView = dg.DataSource
        Return intRow < dv.Count AndAlso Array.IndexOf(mIntUntypedKeys, CInt(Val(dv(intRow)(0) & ""))) >= 0
    End Function

    ''' <summary>
    ''' The keys of the lines of page intPage (table PageN; on page 10 table Page10, not its
    ''' miscellaneous tab) that the user does not type: its headings, and the subtotals, totals and
    ''' figures that the page computes. Each page class keeps its list (IntUntypedKeys); a page not
    ''' named here has none.
    ''' </summary>
    Public Shared Function Func_UntypedKeys(ByVal intPage As Integer) As Integer()
        Select Case intPage
            ' Page 8 locks grid rows 0, 6, 11, 12, 25, 26, 32 and 33 (ICFMR_Page8.SetEnableValues).
            Case 8 : Return New Integer() {1, 7, 12, 13, 26, 27, 33, 34}
            Case 9 : Return ICFMR_Page9.IntUntypedKeys
            Case 10 : Return ICFMR_Page10.IntUntypedKeys
            Case 11 : Return ICFMR_Page11.IntUntypedKeys
            Case 13 : Return ICFMR_Page13.IntUntypedKeys
            Case 14 : Return ICFMR_Page14.IntUntypedKeys
            Case 15 : Return ICFMR_Page15.IntUntypedKeys
            Case 17 : Return ICFMR_Page17.IntUntypedKeys
            Case 19 : Return ICFMR_Page19.IntUntypedKeys
            Case 24 : Return ICFMR_Page24.IntUntypedKeys
        End Select
        Return New Integer() {}
    End Function

    ''' <summary>
    ''' Computes and stores the lines of objPage, a page that is not shown, as showing it does, so
    ''' that its report prints the lines it takes from other pages (page 10's total expenses, page
    ''' 24's Schedule A costs) as they are now, not as they were when the page was last shown.
    ''' </summary>
    Public Shared Sub Sub_StoreLines(ByVal objPage As ICFMR_TablePage)
        Using objPage
            objPage.Show_GridData()
            objPage.Deactive()
        End Using
    End Sub

    ''' <summary>
    ''' The page's computing routine: it gives each line it computes its value through Sub_SetLine.
    ''' The untyped lines it does not set, headings, are cleared.
    ''' </summary>
    Protected Overridable Sub Sub_Compute()
    End Sub

    Private Sub Sub_ComputeLines()
        Dim intKey As Integer
        If mBlnComputing Or mTables.Count = 0 Or Not DataFileOpen Then Exit Sub
        Try
            mBlnComputing = True
            mLstSet.Clear()
            Sub_Compute()
            For Each intKey In mIntUntypedKeys
                If Not mLstSet.Contains(intKey) Then Sub_SetLine(intKey, DBNull.Value)
            Next
        Finally
            mBlnComputing = False
        End Try
    End Sub

    ''' <summary>
    ''' The line of the first table with key intKey; Nothing if there is none.
    ''' </summary>
    Private Function Func_Row(ByVal intKey As Integer) As DataRow
        Dim dr As DataRow
        For Each dr In mTables(0).Select()
            If Val(dr(0) & "") = intKey Then Return dr
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes objValue into the line's column strColumn, or, with none given, into each of its
    ''' amount columns (those that hold no text), where it differs.
    ''' </summary>
    Protected Sub Sub_SetLine(ByVal intKey As Integer, ByVal objValue As Object, Optional ByVal strColumn As String = Nothing)
        Dim dr As DataRow = Func_Row(intKey)
        Dim col As DataColumn
        mLstSet.Add(intKey)
        If dr Is Nothing Then Exit Sub
        For Each col In dr.Table.Columns
            If col.Ordinal > 0 And Not col.DataType Is GetType(String) And (strColumn Is Nothing OrElse col.ColumnName = strColumn) Then
                If objValue.ToString <> dr(col).ToString Then dr(col) = objValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' The amount of the line with key intKey (its first column that holds no text), 0 if empty.
    ''' </summary>
    Protected Function Func_Line(ByVal intKey As Integer) As Double
        Dim dr As DataRow = Func_Row(intKey)
        Dim col As DataColumn
        If Not dr Is Nothing Then
            For Each col In dr.Table.Columns
                If col.Ordinal > 0 And Not col.DataType Is GetType(String) Then Return Val(dr(col) & "")
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The sum of the amounts of the lines with keys intFrom to intTo.
    ''' </summary>
    Protected Function Func_Sum(ByVal intFrom As Integer, ByVal intTo As Integer) As Double
        Dim intKey As Integer
        For intKey = intFrom To intTo
            Func_Sum += Func_Line(intKey)
        Next
    End Function

    ''' <summary>
    ''' Saves the page's pending edits: the cell being typed in or the boxes, rows added, changed
    ''' and deleted.
    ''' </summary>
    Public Sub Deactive()
        Sub_SaveData()
    End Sub

    ''' <summary>
    ''' The page saves when the focus leaves it, as when the main window takes it on a click of a
    ''' schedule label (calldeactivate); under Mono a page raises no Deactivate nor Leave then.
    ''' </summary>
    Private Sub Sub_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        If Not Me.ContainsFocus Then Sub_SaveData()
    End Sub

    ''' <summary>
    ''' A greyed cell takes no edit, so the cursor goes on to the next cell that does, as Tab would.
    ''' A grid saves when the user leaves a row, so that a new row is saved once it is filled in;
    ''' the grid's Tag keeps the row last saved from.
    ''' </summary>
    Private Sub Sub_CellChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim dg As DataGrid = sender
        Dim gcs As GridColumnStylesCollection = dg.TableStyles(0).GridColumnStyles
        Dim intRow As Integer = dg.CurrentCell.RowNumber
        Dim intCol As Integer = dg.CurrentCell.ColumnNumber
        Do While intCol < gcs.Count AndAlso gcs(intCol).ReadOnly
            intCol += 1
            If intCol = gcs.Count And intRow + 1 < CType(dg.DataSource, DataView).Count Then
                intCol = 0
                intRow += 1
            End If
        Loop
        If intCol < gcs.Count And intCol <> dg.CurrentCell.ColumnNumber Then
            Sub_MoveTo(dg, New DataGridCell(intRow, intCol))
            Exit Sub
        End If
        If Not dg.CurrentRowIndex.Equals(dg.Tag) Then Sub_SaveData()
        dg.Tag = dg.CurrentRowIndex
    End Sub

    ''' <summary>
    ''' Rows the user deleted (Delete on rows selected by their headers) are saved once the grid is
    ''' done with the key. That also puts back at once the empty row if it was deleted: Mono's grid
    ''' keeps its cursor on the row it deleted and fails on the next click unless the rows are as
    ''' many again.
    ''' </summary>
    Private Sub Sub_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemDeleted And Not mBlnBusy And Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf Sub_SaveData))
    End Sub

    ''' <summary>
    ''' The grid takes no new current cell while it raises its own events, so the move waits for them.
    ''' </summary>
    Private Sub Sub_MoveTo(ByVal dg As DataGrid, ByVal cell As DataGridCell)
        If dg.IsHandleCreated Then dg.BeginInvoke(New MethodInvoker(Sub() dg.CurrentCell = cell))
    End Sub

    Private Sub Sub_SaveData()
        Dim i As Integer
        Dim dr As DataRow
        Dim blnSaved As Boolean
        ' Nothing is saved while no report is open, nor into a report other than the one the page
        ' shows, nor once the main window has let go of con.
        If mBlnBusy Or Not DataFileOpen Or LastDataSelected <> CurrentDataSelected Or clsCommonFunction.con Is Nothing Then Exit Sub
        Try
            mBlnBusy = True
            For i = 0 To mTables.Count - 1
                If mBlnOneRow Then
                    Sub_FieldsToRow(mTables(i))
                Else
                    ' The text being typed in the current cell (or the box just ticked) is written into
                    ' its row.
                    Dim dg As DataGrid = mGrids(i)
                    If dg.CurrentRowIndex >= 0 And dg.TableStyles(0).GridColumnStyles.Count > dg.CurrentCell.ColumnNumber Then
                        Dim cs As DataGridColumnStyle = dg.TableStyles(0).GridColumnStyles(dg.CurrentCell.ColumnNumber)
                        If Not TypeOf cs Is DataGridTextBoxColumn OrElse CType(cs, DataGridTextBoxColumn).TextBox.Visible Then dg.EndEdit(cs, dg.CurrentRowIndex, False)
                        dg.BindingContext(dg.DataSource).EndCurrentEdit()
                    End If
                End If
            Next
            ' The computed lines follow every table's edits (rows deleted too) before any is saved.
            Sub_ComputeLines()
            For i = 0 To mTables.Count - 1
                ' The empty row at the end of a table that takes new rows is not saved.
                Dim dtChanges As DataTable = mTables(i).GetChanges()
                If Not dtChanges Is Nothing AndAlso Not (dtChanges.Rows.Count = 1 AndAlso dtChanges.Rows(0).RowState = DataRowState.Added AndAlso Func_IsEmpty(dtChanges.Rows(0))) Then
                    For Each dr In mTables(i).Select("", "", DataViewRowState.Added)
                        If Func_IsEmpty(dr) Then dr.Delete()
                    Next
                    Sub_BeforeSave(mTables(i))
                    Dim cb As New OleDbCommandBuilder(mAdapters(i))
                    mAdapters(i).Update(mTables(i).DataSet, "Page")
                    blnSaved = True
                    ' Added rows are read again so that they carry the keys the database gave them; the
                    ' cursor stays where it was.
                    If dtChanges.Select("", "", DataViewRowState.Added).Length > 0 Then
                        Dim objCell As Object = Nothing
                        If Not mBlnOneRow Then objCell = mGrids(i).CurrentCell
                        mTables(i).Clear()
                        mAdapters(i).Fill(mTables(i).DataSet, "Page")
                        If Not mBlnOneRow Then Sub_MoveTo(mGrids(i), objCell)
                    End If
                End If
                Sub_AddEmptyRow(i)
            Next
            If blnSaved Then
                Sub_AfterSave()
                Sub_ShowTotals()
            End If
        Catch ex As Exception
            MessageBox.Show("Error occurred while saving the page " & ex.Message)
        Finally
            mBlnBusy = False
        End Try
    End Sub

    ''' <summary>
    ''' A table that takes new rows keeps an empty row at its end for the next one, which the user
    ''' types into as into any other row. (Mono's DataGrid loses the first cell typed in its own
    ''' new row.)
    ''' </summary>
    Private Sub Sub_AddEmptyRow(ByVal i As Integer)
        Dim dv As DataView = mTables(i).DefaultView
        If Func_AddsRows(i) And DataFileOpen AndAlso (dv.Count = 0 OrElse Not Func_IsEmpty(dv(dv.Count - 1).Row)) Then
            mTables(i).Rows.Add(mTables(i).NewRow())
        End If
    End Sub

    Private Function Func_AddsRows(ByVal i As Integer) As Boolean
        Return Not mBlnAddRows Is Nothing AndAlso mBlnAddRows(i)
    End Function

    Private Function Func_IsEmpty(ByVal dr As DataRow) As Boolean
        Dim col As DataColumn
        For Each col In dr.Table.Columns
            If Not IsDBNull(dr(col)) AndAlso dr(col).ToString <> "" AndAlso dr(col).ToString <> "False" Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Writes the boxes of a one-row page into the table's row, adding the row if there is none:
    ''' an empty box as null, a number without its commas.
    ''' </summary>
    Private Sub Sub_FieldsToRow(ByVal dt As DataTable)
        Dim ctl As Control
        Dim objValue As Object
        If dt.Rows.Count = 0 Then dt.Rows.Add(dt.NewRow())
        For Each ctl In mFields
            Dim col As DataColumn = dt.Columns(ctl.Tag)
            If TypeOf ctl Is CheckBox Then
                objValue = CType(ctl, CheckBox).Checked
            ElseIf ctl.Text = "" Then
                objValue = DBNull.Value
            ElseIf col.DataType Is GetType(String) Or col.DataType Is GetType(Date) Then
                objValue = ctl.Text
            Else
                objValue = Val(Replace(ctl.Text, ",", ""))
            End If
            If col.DataType Is GetType(Date) And Not IsDBNull(objValue) Then objValue = CDate(objValue)
            If objValue.ToString <> dt.Rows(0)(col).ToString Then dt.Rows(0)(col) = objValue
        Next
    End Sub

    ''' <summary>
    ''' Runs before each table of the page is saved; a page fills here the columns it computes.
    ''' </summary>
    Protected Overridable Sub Sub_BeforeSave(ByVal dt As DataTable)
    End Sub

    ''' <summary>
    ''' Runs after the page saved something.
    ''' </summary>
    Protected Overridable Sub Sub_AfterSave()
    End Sub

    ''' <summary>
    ''' A schedule line's allowable expenses, and the lines the page computes, follow the values as
    ''' they are typed. Once a value goes into the empty row at the end of a table, a new empty row
    ''' follows it, for the Down key to reach (added once the grid is done with its cell).
    ''' </summary>
    Private Sub Sub_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
        If mIntSchedulePage > 0 And e.Column.ColumnName.EndsWith("_ExpensePerBooks", StringComparison.OrdinalIgnoreCase) Then Sub_SetAllowable(e.Row, mIntSchedulePage)
        Sub_ComputeLines()
        If Not mBlnBusy And Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(Sub() If mTables.Contains(sender) Then Sub_AddEmptyRow(mTables.IndexOf(sender))))
    End Sub

    ''' <summary>
    ''' Allowable expenses (c) = expenses per books (a) + adjustments (b); null while both are null.
    ''' </summary>
    Private Shared Sub Sub_SetAllowable(ByVal dr As DataRow, ByVal intPage As Integer)
        Dim strPg As String = "Pg" & intPage & "_"
        Dim objValue As Object = DBNull.Value
        If Not IsDBNull(dr(strPg & "ExpensePerBooks")) Or Not IsDBNull(dr(strPg & "Adjustments")) Then
            objValue = Val(dr(strPg & "ExpensePerBooks") & "") + Val(dr(strPg & "Adjustments") & "")
        End If
        If objValue.ToString <> dr(strPg & "AllowableExpenses").ToString Then dr(strPg & "AllowableExpenses") = objValue
    End Sub

    ''' <summary>
    ''' Writes into each line of schedule page intPage the sum of the Page18b amounts entered for
    ''' it (through the LEFT JOIN that GetTotalsofAdjustments uses) as its adjustments, and its
    ''' allowable expenses again, so that the page, its report and the totals read them.
    ''' </summary>
    Public Shared Sub Sub_PostAdjustments(ByVal intPage As Integer)
        Dim strKey As String = "Pg" & intPage & "_Page" & intPage & "_PK"
        Dim strAdjustments As String = "Pg" & intPage & "_Adjustments"
        Dim adap As New OleDbDataAdapter("Select * from Page" & intPage & " order by " & strKey, clsCommonFunction.con)
        Dim ds As New DataSet
        Dim dsAdjustments As New DataSet
        Dim adapAdjustments As New OleDbDataAdapter
        Dim cmd As New OleDbCommand
        Dim i As Integer
        cmd.CommandText = "SELECT b." & strKey & ", Sum(a.Pg18b_Amount) AS " & strAdjustments & " FROM Page" & intPage & " AS b LEFT JOIN page18b AS a ON (b." & strKey & " = a.Pg18b_ScheduleID and a.Pg18b_PageNo=?) GROUP BY b." & strKey & " Order By b." & strKey
        cmd.Connection = clsCommonFunction.con
        cmd.Parameters.AddWithValue("?", intPage)
        adapAdjustments.SelectCommand = cmd
        adap.Fill(ds)
        adapAdjustments.Fill(dsAdjustments)
        Dim dt As DataTable = ds.Tables(0)
        Dim dtAdjustments As DataTable = dsAdjustments.Tables(0)
        ' Both queries hold each line once, in key order.
        For i = 0 To dt.Rows.Count - 1
            ' Page 15's line 23 holds the totals of its miscellaneous lines, which its form keeps.
            If intPage = 15 And dt.Rows(i)(strKey) = 23 Then Continue For
            If dtAdjustments.Rows(i)(1).ToString <> dt.Rows(i)(strAdjustments).ToString Then dt.Rows(i)(strAdjustments) = dtAdjustments.Rows(i)(1)
            Sub_SetAllowable(dt.Rows(i), intPage)
        Next
        If Not dt.GetChanges() Is Nothing Then
            Dim cb As New OleDbCommandBuilder(adap)
            adap.Update(ds)
        End If
    End Sub

    ''' <summary>
    ''' The totals of expenses, adjustments and allowable expenses that a schedule page shows.
    ''' </summary>
    Protected Overridable Function Func_GetTotals() As Double()
        Dim strPg As String = "Pg" & mIntSchedulePage & "_"
        Return New Double() {Val(mTables(0).Compute("Sum(" & strPg & "ExpensePerBooks)", "") & ""), _
                             Val(mTables(0).Compute("Sum(" & strPg & "Adjustments)", "") & ""), _
                             Val(mTables(0).Compute("Sum(" & strPg & "AllowableExpenses)", "") & "")}
    End Function

    Private Sub Sub_ShowTotals()
        If mIntSchedulePage = 0 Or Not DataFileOpen Then Exit Sub
        Dim dblTotals() As Double = Func_GetTotals()
        txtTotExpPerBk.Text = dblTotals(0).ToString("#,0")
        txtTotAdjustments.Text = dblTotals(1).ToString("#,0")
        txtTotAllowableExpenses.Text = dblTotals(2).ToString("#,0")
    End Sub

#Region " Windows Form Designer generated code "
    Friend WithEvents pnlPage As System.Windows.Forms.Panel
    Friend WithEvents pnlTotals As System.Windows.Forms.Panel
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotExpPerBk As System.Windows.Forms.TextBox
    Friend WithEvents txtTotAdjustments As System.Windows.Forms.TextBox
    Friend WithEvents txtTotAllowableExpenses As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlPage = New System.Windows.Forms.Panel
        Me.pnlTotals = New System.Windows.Forms.Panel
        Me.lblTotal = New System.Windows.Forms.Label
        Me.txtTotExpPerBk = New System.Windows.Forms.TextBox
        Me.txtTotAdjustments = New System.Windows.Forms.TextBox
        Me.txtTotAllowableExpenses = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.pnlTotals.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPage
        '
        Me.pnlPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPage.Name = "pnlPage"
        Me.pnlPage.TabIndex = 0
        '
        'pnlTotals: the three totals sit under the expense, adjustment and allowable columns.
        '
        Me.pnlTotals.Controls.Add(Me.lblTotal)
        Me.pnlTotals.Controls.Add(Me.txtTotExpPerBk)
        Me.pnlTotals.Controls.Add(Me.txtTotAdjustments)
        Me.pnlTotals.Controls.Add(Me.txtTotAllowableExpenses)
        Me.pnlTotals.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTotals.Name = "pnlTotals"
        Me.pnlTotals.Size = New System.Drawing.Size(790, 28)
        Me.pnlTotals.TabIndex = 1
        Me.pnlTotals.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.Location = New System.Drawing.Point(40, 7)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(280, 16)
        Me.lblTotal.Text = "TOTAL"
        '
        'txtTotExpPerBk
        '
        Me.txtTotExpPerBk.BackColor = System.Drawing.Color.Silver
        Me.txtTotExpPerBk.Location = New System.Drawing.Point(320, 4)
        Me.txtTotExpPerBk.Name = "txtTotExpPerBk"
        Me.txtTotExpPerBk.ReadOnly = True
        Me.txtTotExpPerBk.Size = New System.Drawing.Size(130, 20)
        Me.txtTotExpPerBk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotAdjustments
        '
        Me.txtTotAdjustments.BackColor = System.Drawing.Color.Silver
        Me.txtTotAdjustments.Location = New System.Drawing.Point(450, 4)
        Me.txtTotAdjustments.Name = "txtTotAdjustments"
        Me.txtTotAdjustments.ReadOnly = True
        Me.txtTotAdjustments.Size = New System.Drawing.Size(130, 20)
        Me.txtTotAdjustments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotAllowableExpenses
        '
        Me.txtTotAllowableExpenses.BackColor = System.Drawing.Color.Silver
        Me.txtTotAllowableExpenses.Location = New System.Drawing.Point(580, 4)
        Me.txtTotAllowableExpenses.Name = "txtTotAllowableExpenses"
        Me.txtTotAllowableExpenses.ReadOnly = True
        Me.txtTotAllowableExpenses.Size = New System.Drawing.Size(130, 20)
        Me.txtTotAllowableExpenses.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ICFMR_TablePage
        '
        Me.ClientSize = New System.Drawing.Size(790, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlPage)
        Me.Controls.Add(Me.pnlTotals)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ICFMR_TablePage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.pnlTotals.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
