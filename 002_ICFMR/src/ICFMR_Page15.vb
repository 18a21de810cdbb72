' A Windows form for one report page that shows the Page15 table, read over the shared connection
' con, in two editable grids. DgPage15 holds the main lines, and DgMiscPage15 holds the
' miscellaneous lines that BlanK_DataGridMisc prepares in dsData. The Load handler sizes the form
' from the constructor's width and height, then Show_GridData fills and styles both grids and
' hooks their editing text boxes. Typing raises TextChanged handlers that pass the value to
' getUpdateParam or getUpdateParamMisc; they use each TextBox's Modified flag to ignore text the
' grid sets itself. Cell-change handlers move the cursor back to a typed column on the next row,
' and cellupdate and cellupdateMisc write one edited row back through an OleDbCommandBuilder.
Option Strict Off
Option Explicit On

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports ICFMRReports
Imports System.data
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class ICFMR_Page15
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Nonzero means the edit being saved belongs to the row above the current one, so cellupdate
	''' and cellupdateMisc subtract one from CurrentRowIndex; zero uses the current row.
	''' </summary>
	Dim enterpressed As Integer
	''' <summary>
	''' Shared adapter that Show_GridData, cellupdate and cellupdateMisc each replace when they
	''' query Page15; each command builder binds to the instance current at that moment.
	''' </summary>
	Dim da As OleDbDataAdapter
	''' <summary>
	''' Row and column of DgPage15's current cell, saved by Deactive.
	''' </summary>
	Public IntrowNumber As Integer
	Public IntcolNumber As Integer
	'Flag for Deactivate() Intdeactive=1/0|Intdeactive=0 will prevent any update at deactivate() and when it is set at 1 then update can be done at deactivate().
	Public intDeactivate As Integer
	''' <summary>
	''' Set True by a cell change in the miscellaneous grid and False by a cell change in DgPage15.
	''' </summary>
	Dim isGrdMisc As Boolean
	Friend WithEvents DgPage15 As RalbeTia.SizableColumnHeaderDataGrid
    Friend WithEvents DgMiscPage15 As RalbeTia.SizableColumnHeaderDataGrid
    Public LastDataSelected As String
    ''' <summary>
    ''' Form size passed to the constructor and applied in the Load handler.
    ''' </summary>
    Dim objheight As Integer
    Dim objwidth As Integer

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        objheight = height1
        objwidth = width1
    End Sub

    Private Sub ICFMR_Page15_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = objwidth
        Me.Height = objheight
        Show_GridData()
    End Sub

    ''' <summary>
    ''' Shows lines 1-18 in DgPage15 with the miscellaneous total (key 23) as row 18, and lines
    ''' 19-22 in DgMiscPage15 with their totals below. Only the expense column is typed into; while
    ''' no data file is open both grids are disabled.
    ''' </summary>
    Public Sub Show_GridData()
        Try
            Dim dsPage15 As New DataSet
            Dim grdtblstyl As New DataGridTableStyle
            Dim column As DataGridEnableTextBoxColumn
            ' The three arrays are parallel, one entry per grid column: column i binds
            ' strColumns(i), shows strHeaders(i) and is intWidths(i) pixels wide.
            Dim strColumns() As String = {"Pg15_SrNo", "Pg15_Description", "Pg15_ExpensePerBooks", "Pg15_Adjustments", "Pg15_AllowableExpenses"}
            Dim strHeaders() As String = {vbCrLf & "Ln" & vbCrLf & "#", vbCrLf & "Administrative and Operating Costs", "Expenses" & vbCrLf & "Per Book" & vbCrLf & "(a)", vbCrLf & "Adjustments" & vbCrLf & "(b)", "Allowable" & vbCrLf & "Expenses" & vbCrLf & "(c)"}
            Dim intWidths() As Integer = {23, 300, 140, 100, 140}
            Dim intI As Integer

            ' Keys 19 to 22 are left out here because they belong to DgMiscPage15; the first table
            ' column is the key, which SetEnableValues reads although no grid column shows it.
            da = New OleDbDataAdapter("Select Pg15_Page15_PK,Pg15_SrNo,Pg15_Description,Pg15_ExpensePerBooks,Pg15_Adjustments,Pg15_AllowableExpenses from Page15 where Pg15_Page15_PK not in (19,20,21,22)", con)
            da.Fill(dsPage15, "Page15")
            ' Without a blank new row, grid rows match table rows one for one, which the fixed row
            ' indexes 0, 7 and 18 in DgPage15_CurrentCellChanged depend on.
            dsPage15.Tables(0).DefaultView.AllowNew = False
            grdtblstyl.MappingName = "Page15"
            For intI = 0 To 4
                ' Columns 2 to 4 get True and "#,#", columns 0 and 1 get False and an empty
                ' string; the last-but-one argument is six pixels less than the column width.
                column = New DataGridEnableTextBoxColumn(intI, intI > 1, intWidths(intI) - 6, IIf(intI > 1, "#,#", ""))
                column.MappingName = strColumns(intI)
                column.HeaderText = strHeaders(intI)
                column.Width = intWidths(intI)
                column.NullText = ""
                ' Only the expense column (2) takes typing; column 4 is filled in by
                ' DgPage15_TextChanged.
                column.ReadOnly = intI <> 2
                AddHandler column.CheckCellEnabled, AddressOf SetEnableValues
                grdtblstyl.GridColumnStyles.Add(column)
            Next
            grdtblstyl.BackColor = Color.LightYellow
            grdtblstyl.AlternatingBackColor = Color.LightYellow
            grdtblstyl.GridLineColor = Color.Gray
            grdtblstyl.RowHeadersVisible = False
            grdtblstyl.HeaderForeColor = Color.Brown
            grdtblstyl.PreferredRowHeight = 25
            grdtblstyl.AllowSorting = False
            DgPage15.TableStyles.Clear()
            DgPage15.TableStyles.Add(grdtblstyl)
            ' True is needed because at load the TextBox is unmodified, so GetEmbeddedTextBox
            ' would otherwise return Nothing and the AddHandler would fail.
            AddHandler GetEmbeddedTextBox(2, True).TextChanged, AddressOf DgPage15_TextChanged
            AddHandler GetEmbeddedTextBox(2, True).KeyPress, AddressOf ClsCommonValidation.Sub_DgNumKeyPress
            DgPage15.DataSource = dsPage15.Tables(0)

            BlanK_DataGridMisc()
            ' Key 23 is shown in DgPage15 and as the totals below this grid.
            dsData.Tables(0).DefaultView.RowFilter = "Pg15_Page15_PK <> 23"
            dsData.Tables(0).DefaultView.AllowNew = False
            ' Columns 1 and 2 of the miscellaneous grid report typing; only column 2 gets the
            ' numeric key filter.
            For intI = 1 To 2
                AddHandler CType(DgMiscPage15.TableStyles(0).GridColumnStyles(intI), DataGridTextBoxColumn).TextBox.TextChanged, AddressOf DgMiscPage15_TextChanged
            Next
            AddHandler CType(DgMiscPage15.TableStyles(0).GridColumnStyles(2), DataGridTextBoxColumn).TextBox.KeyPress, AddressOf ClsCommonValidation.Sub_DgNumKeyPress

            ' With no data file open, both grids can't be used and no miscellaneous update runs.
            DgPage15.Enabled = DataFileOpen
            DgMiscPage15.Enabled = DataFileOpen
            If DataFileOpen Then updatepageMiscRow()
        Catch ex As Exception
            MessageBox.Show("Error Occurred in 'Show_GridData' method" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The lines that take no expense: headings 1 and 8 (rows 0 and 7) and 23, the miscellaneous
    ''' total (row 18), which the page computes.
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1, 8, 23}

    ''' <summary>
    ''' Locks the expense cell of the lines that take none.
    ''' </summary>
    Private Sub SetEnableValues(ByVal sender As Object, ByVal e As DataGridEnableEventArgs)
        Dim dt As DataTable = DgPage15.DataSource
        ' And binds tighter than AndAlso, so the row lookup runs only for column 2 on an existing
        ' row. Example: if row 7 holds key 8, the key is found in IntUntypedKeys and EnableValue
        ' is False; a row with any other key stays enabled.
        e.EnableValue = Not (e.Column = 2 And e.Row < dt.Rows.Count AndAlso Array.IndexOf(IntUntypedKeys, CInt(dt.Rows(e.Row)(0))) >= 0)
    End Sub

    ''' <summary>
    ''' Returns the editing TextBox of DgPage15's column col; without pBlnWithoutModify, only once
    ''' the user has typed into it.
    ''' </summary>
    Private Function GetEmbeddedTextBox(ByVal col As Integer, Optional ByVal pBlnWithoutModify As Boolean = False) As TextBox
        Dim dgctx As DataGridTextBoxColumn = DgPage15.TableStyles(0).GridColumnStyles(col)
        ' The grid assigns Text itself when the cursor moves, which leaves Modified False;
        ' keystrokes set it, so the flag tells typing from navigation.
        If pBlnWithoutModify Or dgctx.TextBox.Modified Then Return dgctx.TextBox
        Return Nothing
    End Function

    ''' <summary>
    ''' Saves the expense as it is typed, with its allowable expense (expense plus adjustments).
    ''' </summary>
    Private Sub DgPage15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not GetEmbeddedTextBox(2) Is Nothing Then
            valueChanged = GetEmbeddedTextBox(2).Text
            ' Val turns the adjustment's DBNull & "" into 0. Example: typing 500 with -100 in
            ' column 3 stores 400 in column 4; with no adjustment it stores 500.
            DgPage15(DgPage15.CurrentRowIndex, 4) = Val(valueChanged) + Val(DgPage15(DgPage15.CurrentRowIndex, 3) & "")
            getUpdateParam(DgPage15)
            ' Clearing Modified keeps the grid's own later Text assignments from being saved as
            ' typing.
            GetEmbeddedTextBox(2, True).Modified = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the description or expense as it is typed into a miscellaneous line.
    ''' </summary>
    Private Sub DgMiscPage15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If CType(sender, TextBox).Modified Then
            valueChangedmisc = CType(sender, TextBox).Text
            getUpdateParamMisc(DgMiscPage15)
            ' Reset so the next Text change the grid makes on this shared editor is ignored.
            CType(sender, TextBox).Modified = False
        End If
    End Sub
#Region "Update Cell Content."
	''' <summary>
	''' Writes the current DgPage15 cell back to the Page15 rows with keys up to 18. A current row
	''' past the last stored row is inserted, and any other row is updated in place. Data column
	''' indexes are taken as grid column plus one.
	''' </summary>
	Private Sub cellupdate()
        Try
            Dim db As New DataSet
            da = New OleDbDataAdapter("Select * from Page15 where pg15_Page15_pk <=18", con)
            da.Fill(db)
            ' A row index beyond the fetched rows means the grid row is not stored yet and needs
            ' an INSERT.
            If DgPage15.CurrentRowIndex > db.Tables(0).Rows.Count - 1 Then
                Dim cb As New OleDbCommandBuilder(da)
                ' A new row with nothing in grid column 0 is not saved.
                If DgPage15.Item(DgPage15.CurrentRowIndex, 0) Is DBNull.Value Then Exit Sub
                Dim drow As DataRow = db.Tables(0).NewRow
                drow.BeginEdit()
                drow(3) = DgPage15(DgPage15.CurrentRowIndex, 3)
                drow(4) = DgPage15(DgPage15.CurrentRowIndex, 4)
                drow(5) = DgPage15(DgPage15.CurrentRowIndex, 5)

                drow.EndEdit()
                db.Tables(0).Rows.Add(drow)
                ' Makes the builder generate the INSERT that da.Update then runs.
                cb.GetInsertCommand()
                Dim DB1 As DataSet = db.GetChanges
                ' GetChanges returns Nothing when no row was added or changed, so nothing is sent.
                If DB1 Is Nothing Then Exit Sub
                If DB1.Tables(0).Rows.Count = 0 Then Exit Sub
                da.Update(DB1)
            Else
                da = New OleDbDataAdapter("Select * from Page15 where pg15_Page15_pk <=18", con)
                da.Fill(db)
                Dim cb As New OleDbCommandBuilder(da)
                Dim drow As DataRow
                ' With Enter pressed the cursor has already moved down, so the edited row is the
                ' one above.
                If enterpressed = 0 Then
                    drow = db.Tables(0).Rows.Item(DgPage15.CurrentRowIndex)
                Else
                    drow = db.Tables(0).Rows.Item(DgPage15.CurrentRowIndex - 1)
                End If

                drow.BeginEdit()
                ' In column 0 the last data column is copied from grid index Columns.Count - 2.
                If DgPage15.CurrentCell.ColumnNumber = 0 Then
                    If enterpressed = 0 Then
                        drow(db.Tables(0).Columns.Count - 1) = DgPage15.Item(DgPage15.CurrentRowIndex, db.Tables(0).Columns.Count - 2)
                    Else
                        drow(db.Tables(0).Columns.Count - 1) = DgPage15.Item(DgPage15.CurrentRowIndex - 1, db.Tables(0).Columns.Count - 2)
                    End If
                Else
                    ' Example: an edit in grid column 2 writes data column 3, and the inner Try
                    ' also copies grid column 4 into data column 5; if that pair is out of range,
                    ' the copy is skipped.
                    If enterpressed = 0 Then
                        drow(DgPage15.CurrentCell.ColumnNumber + 1) = DgPage15.Item(DgPage15.CurrentRowIndex, DgPage15.CurrentCell.ColumnNumber)
                        Try
                            drow(DgPage15.CurrentCell.ColumnNumber + 3) = DgPage15.Item(DgPage15.CurrentRowIndex, DgPage15.CurrentCell.ColumnNumber + 2)
                        Catch ex As Exception
                        End Try

                    Else

                        drow(DgPage15.CurrentCell.ColumnNumber + 1) = DgPage15.Item(DgPage15.CurrentRowIndex - 1, DgPage15.CurrentCell.ColumnNumber)

                    End If


                End If
                drow.EndEdit()
                cb.GetUpdateCommand()

                Dim DB1 As DataSet = db.GetChanges
                If DB1 Is Nothing Then Exit Sub
                If DB1.Tables(0).Rows.Count = 0 Then Exit Sub
                da.Update(DB1)
                ' Marks the local copy as saved once the UPDATE has run.
                db.AcceptChanges()
            End If


        Catch EX_IndexOutOfRangeException As System.IndexOutOfRangeException
        Catch EX_NullReferenceException As System.NullReferenceException
        Catch EX_ArgumentOutOfRangeException As System.ArgumentOutOfRangeException
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    Private Sub DgPage15_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgPage15.CurrentCellChanged
        If DgPage15.CurrentRowIndex = 0 Then
            Dim T As TextBox = GetEmbeddedTextBox(2, True)
            T.ReadOnly = True
            T.Text = ""
        End If
        If DgPage15.CurrentRowIndex = 7 Then
            Dim T As TextBox = GetEmbeddedTextBox(2, True)
            T.ReadOnly = True
            T.Text = ""
        End If
        ' Row 18 is the computed miscellaneous total; it is locked but keeps its shown value.
        If DgPage15.CurrentRowIndex = 18 Then
            Dim T As TextBox = GetEmbeddedTextBox(2, True)
            T.ReadOnly = True
        End If

        If DgPage15.CurrentRowIndex = 0 Then
            Dim T As TextBox = GetEmbeddedTextBox(2, True)
            T.ReadOnly = True
            getUpdateParam(DgPage15)
        End If

        isGrdMisc = False
        Dim nextCell As DataGridCell
        ' Moving right out of the expense cell lands in column 3, so the cursor jumps to the
        ' expense of the next row; assigning CurrentCell raises this handler again, now in column
        ' 2.
        If DgPage15.CurrentCell.ColumnNumber = 3 Then
            nextCell.ColumnNumber = 2
            nextCell.RowNumber = DgPage15.CurrentRowIndex + 1
            DgPage15.CurrentCell = nextCell
            getUpdateParam(DgPage15)

        End If

        ' Runs on every cell change, after any jump above.
        dbupdate()

    End Sub

#Region "Deactivate"


#Region "Deactivate Event"
	''' <summary>
	''' Runs only with a data file open: records the cursor position in IntrowNumber and
	''' IntcolNumber, sets intDeactivate to 1 and refreshes the miscellaneous row.
	''' </summary>
	Sub Deactive()
        Try
            If DataFileOpen = True Then
                IntrowNumber = DgPage15.CurrentRowIndex
                IntcolNumber = DgPage15.CurrentCell.ColumnNumber
                intDeactivate = 1
                updatepageMiscRow()
            End If
        Catch EX_IndexOutOfRangeException As System.IndexOutOfRangeException
        Catch EX_NullReferenceException As System.NullReferenceException
        Catch EX_ArgumentOutOfRangeException As System.ArgumentOutOfRangeException

        Catch ex As Exception
            MsgBox("Error has occurred during deactivate" + ex.Message)
        End Try
    End Sub

#End Region
#End Region

    ''' <summary>
    ''' Does the same save as cellupdate for keys above 18. A new grid row is inserted from grid
    ''' columns 0 to 2 into data columns 1 to 3, unless both grid columns 1 and 2 are empty.
    ''' </summary>
    Private Sub cellupdateMisc()
        Try
            Dim db As New DataSet
            da = New OleDbDataAdapter("Select * from Page15 where pg15_Page15_pk >18", con)
            da.Fill(db)
            If DgMiscPage15.CurrentRowIndex > db.Tables(0).Rows.Count - 1 Then

                Dim cb As New OleDbCommandBuilder(da)
                If DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, 1) Is DBNull.Value And DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, 2) Is DBNull.Value Then Exit Sub
                Dim drow As DataRow = db.Tables(0).NewRow
                drow.BeginEdit()
                drow(1) = DgMiscPage15(DgMiscPage15.CurrentRowIndex, 0)
                drow(2) = DgMiscPage15(DgMiscPage15.CurrentRowIndex, 1)
                drow(3) = DgMiscPage15(DgMiscPage15.CurrentRowIndex, 2)


                drow.EndEdit()
                db.Tables(0).Rows.Add(drow)
                cb.GetInsertCommand()
                Dim cb1 As New OleDbCommandBuilder(da)
                ' Fill has already accepted the fetched rows, so updating the whole set sends only
                ' the added row.
                da.Update(db)

            Else
                da = New OleDbDataAdapter("Select * from Page15 where pg15_Page15_pk >18", con)
                da.Fill(db)
                Dim cb As New OleDbCommandBuilder(da)
                Dim drow As DataRow
                If enterpressed = 0 Then
                    drow = db.Tables(0).Rows.Item(DgMiscPage15.CurrentRowIndex)
                Else
                    drow = db.Tables(0).Rows.Item(DgMiscPage15.CurrentRowIndex - 1)
                End If

                drow.BeginEdit()
                If DgMiscPage15.CurrentCell.ColumnNumber = 0 Then
                    If enterpressed = 0 Then
                        drow(db.Tables(0).Columns.Count - 1) = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, db.Tables(0).Columns.Count - 2)
                    Else
                        drow(db.Tables(0).Columns.Count - 1) = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex - 1, db.Tables(0).Columns.Count - 2)
                    End If
                Else
                    If enterpressed = 0 Then
                        drow(DgMiscPage15.CurrentCell.ColumnNumber + 1) = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, DgMiscPage15.CurrentCell.ColumnNumber)
                        ' Unlike cellupdate, this copy has no Try of its own; an index out of
                        ' range leaves through the outer catch before anything is saved.
                        drow(DgMiscPage15.CurrentCell.ColumnNumber + 3) = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, DgMiscPage15.CurrentCell.ColumnNumber + 2)
                    Else
                        drow(DgMiscPage15.CurrentCell.ColumnNumber + 1) = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex - 1, DgMiscPage15.CurrentCell.ColumnNumber)
                    End If
                End If
                drow.EndEdit()
                cb.GetUpdateCommand()

                Dim DB1 As DataSet = db.GetChanges
                If DB1 Is Nothing Then Exit Sub
                If DB1.Tables(0).Rows.Count = 0 Then Exit Sub
                da.Update(DB1)
                db.AcceptChanges()
            End If

        Catch EX_IndexOutOfRangeException As System.IndexOutOfRangeException
        Catch EX_NullReferenceException As System.NullReferenceException
        Catch EX_ArgumentOutOfRangeException As System.ArgumentOutOfRangeException
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DgMiscPage15_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgMiscPage15.CurrentCellChanged
        isGrdMisc = True
        Dim currentCell As DataGridCell
        currentCell = DgMiscPage15.CurrentCell
        ' Columns 3 and 4 lie past the typed columns, so the cursor wraps to column 0 of the next
        ' row.
        If currentCell.ColumnNumber = 3 Or DgMiscPage15.CurrentCell.ColumnNumber = 4 Then
            Dim nextCell As DataGridCell
            nextCell.ColumnNumber = 0
            nextCell.RowNumber = DgMiscPage15.CurrentRowIndex + 1
            DgMiscPage15.CurrentCell = nextCell
        End If
        ' Refreshes the miscellaneous row on every cell move while a data file is open.
        If DataFileOpen Then updatepageMiscRow()

    End Sub
End Class
