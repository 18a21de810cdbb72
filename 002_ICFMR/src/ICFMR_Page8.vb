' Shows the Page8 table as a grid of line number, account and balance-sheet amount, and keeps its
' three subtotals and grand total in step with the database. Load builds an editable grid when
' DataFileOpen is set and a read-only one otherwise; the editable grid colours its text columns
' through FormatGridRow and locks heading and total amounts through SetEnableValues. Enter, Tab,
' the arrows and a mouse-down on the amount column run ValuesChanged, which negates a newly typed
' deduction, recomputes rows 11, 25, 32 and 33 and writes them by key. A cell move outside
' ValuesChanged runs cellupdate, which saves either dsData's pending changes or the current row.
' The flags enterpressed, OldCellVal, CellValChange and secondTimeFlag carry state between these
' handlers, so the order in which they run matters.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Public Class ICFMR_Page8

    Private rownumber As Integer
    Private currentcellchanged As Boolean = False
    ''' <summary>
    ''' Set by Deactive before it calls cellupdate; in cellupdate's branch that copies the previous
    ''' row, it makes the current row be copied as well, and it is cleared after that one use.
    ''' </summary>
    Private active As Boolean = False
    Public LastDataSelected As String
    Private inttotal1 As Double
    Private intotal2 As Double
    Private inttotal3 As Double
    ''' <summary>
    ''' A value of 1 sends cellupdate down its bulk path, which saves every pending dsData change in
    ''' one Update. Key handling and ValuesChanged set it, and cellupdate puts it back to 0 after
    ''' that save.
    ''' </summary>
    Private enterpressed As Integer = 0
    ''' <summary>
    ''' The current row's amount as the cursor came to it or as the last ValuesChanged pass left it,
    ''' used to tell a new entry from one already negated.
    ''' </summary>
    Private OldCellVal As Integer
    ''' <summary>
    ''' While this is True, MouseUp returns at once; RecalculateTotals holds it True while it
    ''' rewrites the subtotal cells.
    ''' </summary>
    Private blnFirstTime As Boolean = False
    ''' <summary>
    ''' The row the cursor was on when ValuesChanged started; ValuesChanged and RecalculateTotals
    ''' put the cursor back on it after writing the subtotal cells.
    ''' </summary>
    Private intCurrentRowIndex As Integer
    ''' <summary>
    ''' The DataSet bound to the editable grid, so cell edits land in its table; cellupdate sends
    ''' its pending changes through dadata.
    ''' </summary>
    Private dsData As New DataSet
    ''' <summary>
    ''' After each load this refers to the same DataSet as dsData, so a blank row that Leave inserts
    ''' here also appears in the bound grid.
    ''' </summary>
    Private DataP As New DataSet
    Private blnSecondTime As Boolean = False
    Private cmbclick As Boolean = False
    Private rowindex As Integer
    Private Flag As Boolean = False
    Private colnumber As Integer
    ''' <summary>
    ''' True only while ValuesChanged runs, so a CurrentCellChanged raised by its own cell writes
    ''' neither rereads OldCellVal nor starts a nested cellupdate.
    ''' </summary>
    Private secondTimeFlag As Boolean = False
    ''' <summary>
    ''' Size passed to the two-argument constructor and applied in Load.
    ''' </summary>
    Private objheight As Integer
    Private objwidth As Integer
    ''' <summary>
    ''' These brushes and fonts are built in Show_EnableGridData and handed out by FormatGridRow and
    ''' SetEnableValues each time a cell is painted.
    ''' </summary>
    Private disabledBackBrush As Brush
    Private disabledTextBrush As Brush
    Private currentRowFont As Font
    Private BoldRowFont As Font
    Private HeaderFont As Font
    Private disabledRowFont As Font
    Private currentRowBackBrush As Brush
    Private forebrush As Brush
    Private forebrushBrown As Brush
    ''' <summary>
    ''' Row count of the table most recently loaded by any of the three grid loaders.
    ''' </summary>
    Private rowCount As Integer
    Private TxtFont As Font
    Private con As New OleDbConnection()
    Private da As New OleDbDataAdapter()
    Private com As New OleDbCommand()
    Private ds As New DataSet()
    Private dsetP As New DataSet
    ''' <summary>
    ''' Set by ProcessCmdKey when a digit is typed. It makes ValuesChanged and cellupdate negate a
    ''' deduction even when the typed number equals OldCellVal, and each ValuesChanged pass clears
    ''' it.
    ''' </summary>
    Private CellValChange As Boolean
    Private totalFlag1 As Boolean
    Private totalFlag2 As Boolean
    Private totalFlag3 As Boolean
    Private totalFlag4 As Boolean
    Private Previousval As Double = 0
    Private PreviousRowIndex As Integer
    ''' <summary>
    ''' The row that MouseUp returns the cursor to, in the amount column, once it has handled the
    ''' click.
    ''' </summary>
    Private currRow As Integer
    ''' <summary>
    ''' Adapter shared by the loaders, cellupdate, RecalculateTotals and dbupdate. Several of these
    ''' replace it with a new adapter over the same query, so cellupdate's bulk save runs through
    ''' whichever adapter was set last.
    ''' </summary>
    Private dadata As New OleDbDataAdapter

    ''' <summary>
    ''' With this constructor alone, objwidth and objheight stay 0, and Load applies those values as
    ''' the form size.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Builds the form through the designer constructor, then records the size that Load applies.
    ''' </summary>
    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        Me.New()

        ' Add any initialization after the InitializeComponent() call
        objheight = height1
        objwidth = width1

    End Sub

    ''' <summary>
    ''' Applies the stored size, points F1 help at the .chm file beside the executable, and then
    ''' builds the grid.
    ''' </summary>
    Private Sub ICFMR_Page8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = objwidth
        Me.Height = objheight
        'display the text '? ' for the missing fields and with ICFMRv12.chm file with help

        HelpProvider1.HelpNamespace = Application.StartupPath & "\ICFMRv12.chm"
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)
        Show_GridData()

    End Sub

#Region "Schedule C form initialization"


#Region "Grid Data Display"
    'The below method is used to call the Show_BlankGridData (to show a read-only data grid) 
    ' method or Show_EnableGridData (to show an editable data grid) method depending upon the availability of the data file.
    ' If the data file is open then it calls the Show_EnableGridData method which fills DgScheduleC 
    ' with the appropriate values from the database. 
    ' If the data file is not open and the form has been opened then it calls the method Show_BlankGridData which 
    ' populates the data grid as read-only.    
    Function Show_GridData()

        Try

            ' Clearing first means only the style added by whichever loader runs next maps the
            ' table.
            DgScheduleC.TableStyles.Clear()
            ' Deactive whitened the highlight as the page was left; Mono paints the rows that Enter,
            ' Tab and the arrows select in the grid's own colour, so their amounts would show white
            ' on white on every later visit.
            DgScheduleC.ResetSelectionBackColor()
            If DataFileOpen = True Then
                DgScheduleC.Enabled = True
                Show_EnableGridData()


            Else
                DgScheduleC.Enabled = False
                Show_BlankGridData()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Occurred in 'Show_GridData' method" & ex.Message)
        End Try

    End Function


    'The below method is used to display the grid in which the required columns are populated. The structure has to be reoved and added.
    ' The gridtext box column is used to display the textbox column and using the table style object the columns are added and the structure is set.
    ' The columns painted through SetCellFormat display the text, which is not editable. 
    Function Show_EnableGridData()

        Try

            ' Both disabled brushes use the ActiveBorder colour; FormatGridRow paints every number
            ' and description cell with disabledBackBrush.
            disabledBackBrush = New SolidBrush(Color.FromKnownColor(KnownColor.ActiveBorder))
            disabledTextBrush = New SolidBrush(SystemColors.ActiveBorder)
            currentRowFont = New Font(Me.DgScheduleC.Font.Name, DgScheduleC.Font.Size, FontStyle.Regular)
            HeaderFont = New Font(Me.DgScheduleC.Font.Name, 12, FontStyle.Regular)
            BoldRowFont = New Font(Me.DgScheduleC.Font.Name, DgScheduleC.Font.Size, FontStyle.Bold)
            disabledRowFont = New Font(Me.DgScheduleC.Font.Name, DgScheduleC.Font.Size, FontStyle.Regular)
            currentRowBackBrush = Brushes.DodgerBlue
            forebrush = Brushes.Black
            forebrushBrown = Brushes.Brown
            TxtFont = New Font(Me.DgScheduleC.Font.Name, 8, FontStyle.Bold)

            ' This local command hides the class field and runs on the shared connection held by
            ' clsCommonFunction.
            Dim com As New OleDbCommand
            ' The class addresses rows by position (headings at 0, 12 and 26; totals at 11, 25, 32
            ' and 33), so those positions hold only while the table returns its rows in that same
            ' order.
            com.CommandText = "Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from  Page8"
            ' The grid lets go of the table while it is refilled (it is bound again below): Mono's grid
            ' would move to a row it has not made yet, fail there, and ignore every later cell move.
            DgScheduleC.DataSource = Nothing
            ' DataSet.Clear removes the rows but keeps the table and its columns, so the Fill
            ' below loads into the same DataTable that the style name matches.
            dsData.Clear()
            com.Connection = clsCommonFunction.con
            dadata.SelectCommand = com
            dadata.Fill(dsData)
            ' With AllowNew off, the grid shows no append row, so the cursor cannot go past the
            ' last stored row.
            dsData.Tables(0).DefaultView.AllowNew = False
            dsetP = dsData
            rowCount = dsData.Tables(0).Rows.Count
            DgScheduleC.Refresh()
            DgScheduleC.TableStyles.Clear()

            ' first, create a tablestyle and associate
            ' it to the table name
            Dim DtC As New DataGridTableStyle()
            ' The style must carry the filled table's name, or the grid ignores these column
            ' styles.
            DtC.MappingName = dsData.Tables(0).TableName

            ' The number and description columns raise SetCellFormat, which FormatGridRow answers
            ' with their fonts and brushes.
            Dim SrNoColumnStyle As New DataGridEnableTextBoxColumn(0)
            SrNoColumnStyle.MappingName = "Pg8_SrNo"
            SrNoColumnStyle.HeaderText = "No"
            SrNoColumnStyle.Alignment = HorizontalAlignment.Center
            SrNoColumnStyle.Width = 30
            SrNoColumnStyle.NullText = ""
            DtC.GridColumnStyles.Add(SrNoColumnStyle)
            AddHandler SrNoColumnStyle.SetCellFormat, AddressOf FormatGridRow
            DtC.AllowSorting = False


            Dim DescColumnStyle As New DataGridEnableTextBoxColumn(1)
            DescColumnStyle.MappingName = "Pg8_Description"
            DescColumnStyle.HeaderText = "Accounts"
            DescColumnStyle.Alignment = HorizontalAlignment.Center
            DescColumnStyle.Width = 250
            DescColumnStyle.NullText = ""
            DtC.GridColumnStyles.Add(DescColumnStyle)
            AddHandler DescColumnStyle.SetCellFormat, AddressOf FormatGridRow
            DtC.AllowSorting = False


            ' The amount column raises CheckCellEnabled, which SetEnableValues answers, and its
            ' editing TextBox calls Sub_txtcalc when it loses focus.
            Dim BalamtColumnStyle As New DataGridEnableTextBoxColumn(2, True, 100, "#,#")
            AddHandler BalamtColumnStyle.TextBox.Leave, AddressOf Sub_txtcalc
            AddHandler BalamtColumnStyle.TextBox.TextChanged, AddressOf Sub_TextChanged
            BalamtColumnStyle.MappingName = "Pg8_BalanceSheetAmt"
            BalamtColumnStyle.HeaderText = "Balance Sheet" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            vbCrLf & "Per Books " & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
            BalamtColumnStyle.Alignment = HorizontalAlignment.Right
            BalamtColumnStyle.Width = 150
            AddHandler BalamtColumnStyle.CheckCellEnabled, AddressOf SetEnableValues
            DtC.AllowSorting = False
            ' This replaces the width of 150 set a few lines above; 105 is the width that takes
            ' effect.
            BalamtColumnStyle.Width = 105
            BalamtColumnStyle.NullText = ""
            DtC.GridColumnStyles.Add(BalamtColumnStyle)
            AddHandler BalamtColumnStyle.CheckCellEnabled, AddressOf SetEnableValues

            ' DataP and dsetP refer to the same DataSet object as dsData, so the rows that Leave
            ' inserts into DataP appear in the bound grid.
            DataP = dsData


            DgScheduleC.DataSource = dsData.Tables(0)

            ' Both row colours are the same, so the rows do not alternate.
            DtC.BackColor = Color.FromKnownColor(KnownColor.LightYellow)
            DtC.AlternatingBackColor = Color.FromKnownColor(KnownColor.LightYellow)
            DtC.GridLineColor = Color.Gray
            DtC.RowHeadersVisible = False
            ' With both header kinds hidden, the header texts set above are never shown.
            DtC.ColumnHeadersVisible = False
            DtC.HeaderForeColor = Color.Brown
            DtC.PreferredRowHeight = 25
            DtC.AllowSorting = False

            'need to add to collection and specify which table style to use
            DgScheduleC.TableStyles.Add(DtC)

            ' The total box shows the last row's amount, the grand-total row. Example: with 34
            ' rows, Atotal is 33. A null amount fails CInt and an empty table gives index -1; both
            ' end in the catch.
            Dim nowval As Double = 0
            Dim Atotal As Double = dsData.Tables(0).Rows.Count - 1
            nowval = CInt(dsData.Tables(0).Rows(Atotal).Item("Pg8_BalanceSheetAmt"))

            txt_totalassets.Text = nowval.ToString("#,#")

        Catch ex As Exception
            ' The second argument of MessageBox.Show is the window caption, so the exception text
            ' appears in the title bar.
            MessageBox.Show("Error occurred in database operation", ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' When the amount box loses focus, shows the last grid row, the grand total that ValuesChanged
    ''' keeps there, in the total box. Any conversion failure is reported; the exception text again
    ''' becomes the caption.
    ''' </summary>
    Sub Sub_txtcalc(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim Total As Integer = 0
            If dsData.Tables(0).Rows.Count > 0 Then
                Total += DgScheduleC(dsData.Tables(0).Rows.Count - 1, 2)
                txt_totalassets.Text = CDbl(Total).ToString("#,#")
            End If
        Catch ex As Exception
            MessageBox.Show("error has occurred while changing the text of a cell", ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Refills dsData from Page8 and binds it again without rebuilding the styles; the existing
    ''' style still applies because the table keeps its name. AllowNew stays off because Clear keeps
    ''' the same table and view.
    ''' </summary>
    Private Function Reload_GridData()
        Try
            Dim com As New OleDbCommand
            com.CommandText = "Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from  Page8"
            dsData.Clear()
            com.Connection = clsCommonFunction.con
            dadata.SelectCommand = com
            dadata.Fill(dsData)

            dsetP = dsData
            rowCount = dsData.Tables(0).Rows.Count
            DataP = dsData

            DgScheduleC.DataSource = dsData.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    Private Function Show_BlankGridData()
        'This procedure assumes that the query   and the select  command for the table is not modified
        'If the query or the select command is changed then the Show_BlankGrid will not work independent
        'independenly..
        'This procedure is used to create a data table using the query and select command specified.
        Dim DsBlank As New DataSet
        Try
            ' A separate adapter and DataSet are used, so dsData and dadata keep whatever they
            ' held before.
            Dim DaBlank As New OleDbDataAdapter
            Dim ComBlank As New OleDbCommand
            ComBlank.CommandText = "Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from  Page8"
            ComBlank.Connection = clsCommonFunction.con
            DaBlank.SelectCommand = ComBlank
            DaBlank.Fill(DsBlank)

            rowCount = DsBlank.Tables(0).Rows.Count
            ' first, create a tablestyle and associate
            ' it to the table name
            Dim DtC As New DataGridTableStyle
            DtC.MappingName = DsBlank.Tables(0).TableName

            ' Plain DataGridTextBoxColumn styles raise no format or enable events, so
            ' FormatGridRow and SetEnableValues take no part in this grid.
            Dim SrNoColumnStyle As New DataGridTextBoxColumn
            SrNoColumnStyle.MappingName = "Pg8_SrNo"
            SrNoColumnStyle.HeaderText = "No"
            SrNoColumnStyle.Width = 30
            SrNoColumnStyle.Alignment = HorizontalAlignment.Center
            SrNoColumnStyle.NullText = ""
            DtC.GridColumnStyles.Add(SrNoColumnStyle)

            Dim DescColumnStyle As New DataGridTextBoxColumn
            DescColumnStyle.MappingName = "Pg8_Description"
            DescColumnStyle.HeaderText = "Accounts"
            DescColumnStyle.Width = 240
            DescColumnStyle.Alignment = HorizontalAlignment.Center
            DescColumnStyle.NullText = ""
            DtC.GridColumnStyles.Add(DescColumnStyle)


            Dim BalamtColumnStyle As New DataGridTextBoxColumn
            BalamtColumnStyle.MappingName = "Pg8_BalanceSheetAmt"
            BalamtColumnStyle.HeaderText = "Balance Sheet" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            vbCrLf & "Per Books " & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
            BalamtColumnStyle.Alignment = HorizontalAlignment.Right
            BalamtColumnStyle.Width = 105
            BalamtColumnStyle.NullText = ""
            DtC.GridColumnStyles.Add(BalamtColumnStyle)

            ' Bind the DataGrid control to the DataTable object. 
            DgScheduleC.DataSource = DsBlank.Tables(0)
            DtC.BackColor = Color.FromKnownColor(KnownColor.LightYellow)
            DtC.AlternatingBackColor = Color.FromKnownColor(KnownColor.LightYellow)
            ' Grid lines take the row colour here, so, unlike the editable grid, no lines show.
            DtC.GridLineColor = System.Drawing.Color.LightYellow
            DtC.RowHeadersVisible = False
            DtC.ColumnHeadersVisible = False
            DtC.HeaderForeColor = Color.Brown
            DtC.PreferredRowHeight = 25
            ' A read-only style together with the disabled grid means no cell here can be edited.
            DtC.ReadOnly = True
            DgScheduleC.TableStyles.Add(DtC)


            DgScheduleC.Enabled = False
        Catch ex As Exception
            MessageBox.Show("Error Occurred in database operation", ex.Message)
        End Try
    End Function


#End Region

#End Region

    ''' <summary>
    ''' Answers SetCellFormat for the number and description columns. Every cell gets the
    ''' ActiveBorder background; the description on rows 0, 12 and 26 is bold; and the black brush
    ''' set first is replaced by brown for columns 0 and 1, the only columns this handler is
    ''' attached to.
    ''' </summary>
    Private Sub FormatGridRow(ByVal sender As System.Object, ByVal e As ICFMR.DataGridFormatCellEventArgs)
        If e.column = 1 And e.row = 0 And Not Flag Then
            Flag = True

        End If
        e.backbrush = disabledBackBrush

        ' Only the description goes bold; the number on those rows keeps the regular font.
        If e.column = 1 And (e.row = 0 Or e.row = 12 Or e.row = 26) Then
            e.textfont = BoldRowFont

        Else
            e.textfont = currentRowFont
        End If
        e.forebrush = forebrush

        Select Case e.column
            Case 0, 1
                e.forebrush = forebrushBrown
        End Select
    End Sub

    ''' <summary>
    ''' Answers CheckCellEnabled for the amount column. Heading rows 0, 12 and 26, row 6, and total
    ''' rows 11, 25, 32 and 33, which ValuesChanged fills, are marked not enabled, so nothing is
    ''' typed there. Every other row keeps the EnableValue the event brought.
    ''' </summary>
    Public Sub SetEnableValues(ByVal sender As Object, ByVal e As ICFMR.DataGridEnableEventArgs)
        ' Each cell checked gets the 8-point bold font, whether or not it is enabled.
        e.textfont = TxtFont

        If e.Column = 2 And e.Row = 0 Then

            e.EnableValue = False
        End If
        If e.Column = 2 And e.Row = 6 Then

            e.EnableValue = False
        End If
        If e.Column = 2 And e.Row = 11 Then

            e.EnableValue = False
        End If
        If e.Column = 2 And e.Row = 12 Then

            e.EnableValue = False
        End If

        If e.Column = 2 And e.Row = 25 Then

            e.EnableValue = False
        End If
        If e.Column = 2 And e.Row = 26 Then

            e.EnableValue = False
        End If
        If e.Column = 2 And e.Row = 32 Then

            e.EnableValue = False
        End If
        If e.Column = 2 And e.Row = 33 Then

            e.EnableValue = False
        End If

    End Sub

    ''' <summary>
    ''' A click that leaves the amount cell runs the pass that Enter runs, before the grid moves
    ''' (the mouse-down event comes first): the amount is negated on a deduction row and the
    ''' subtotals are stored, and the save of the cell move then sends the row.
    ''' </summary>
    Private Sub DgScheduleC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgScheduleC.MouseDown
        If DgScheduleC.CurrentCell.ColumnNumber = 2 Then
            DgScheduleC.Select(DgScheduleC.CurrentRowIndex)
            enterpressed = 1
            ' Besides the sign flip, ValuesChanged writes the four total rows straight to Page8 by
            ' key, separately from the dsData save that follows.
            ValuesChanged()
        End If
    End Sub

    ''' <summary>
    ''' After a mouse release, puts the cursor on the amount column of the row that was current. On
    ''' a right-click on row 10 or 31, it first offers the rename dialog for that row's description.
    ''' </summary>
    Private Sub DgScheduleC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgScheduleC.MouseUp
        ' blnFirstTime is set while RecalculateTotals rewrites cells, so clicks then leave the
        ' cursor alone.
        If blnFirstTime Then
            Exit Sub
        End If

        StrSpecifyCaption = "Schedule C record View"
        Dim DgCel As DataGridCell
        currRow = DgScheduleC.CurrentRowIndex

        If e.Button = Windows.Forms.MouseButtons.Right Then

            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Only rows 10 and 31 have descriptions that can be renamed; the code pairs them
                ' with keys 11 and 32.
                If DgScheduleC.CurrentRowIndex = 10 Or DgScheduleC.CurrentRowIndex = 31 Then
                    DgCel = DgScheduleC.CurrentCell
                    If DgCel.ColumnNumber = 1 Or DgScheduleC.CurrentCell.ColumnNumber = 2 Then
                        ''get the description
                        Dim ab As String
                        Dim bname As String
                        Dim DesName As String
                        ab = CStr(DgScheduleC.Item(DgScheduleC.CurrentRowIndex, 1))
                        Dim DSdesc As New DataSet
                        Dim dadesc As New OleDbDataAdapter
                        Dim comdesc As New OleDbCommand
                        comdesc.CommandType = CommandType.Text
                        comdesc.Connection = clsCommonFunction.con

                        If DgScheduleC.CurrentRowIndex = 10 Then


                            comdesc.CommandText = "select Pg8_Description from Page8 where Pg8_Page8_PK = 11"

                        ElseIf DgScheduleC.CurrentRowIndex = 31 Then

                            comdesc.CommandText = "select Pg8_Description from Page8 where Pg8_Page8_PK = 32"

                        End If

                        dadesc.SelectCommand = comdesc
                        dadesc.Fill(DSdesc)
                        ' If the query returns no row, the empty handler leaves DesName unset, and
                        ' the dialog starts from Nothing.
                        Try
                            DesName = CStr(DSdesc.Tables(0).Rows(0).Item(0))
                        Catch EX As Exception

                        End Try

                        ' StrSpecify carries the current description into the dialog and the
                        ' edited text back out. When SpecifyCancelled is set, the description
                        ' stays as it is.
                        Dim alt As New ICFMR_UpdateSpecify
                        StrSpecify = DesName
                        alt.ShowDialog()
                        If SpecifyCancelled = True Then
                            Exit Sub
                        End If
                        bname = StrSpecify
                        Dim comdes As New OleDbCommand
                        comdes.CommandType = CommandType.Text
                        comdes.Connection = clsCommonFunction.con
                        If DgScheduleC.CurrentRowIndex = 10 Then


                            comdes.CommandText = "Update Page8 set Pg8_Description=? where Pg8_Page8_PK = 11"
                        ElseIf DgScheduleC.CurrentRowIndex = 31 Then

                            comdes.CommandText = "Update Page8 set Pg8_Description=? where Pg8_Page8_PK = 32"
                        End If
                        ' An unset StrSpecify is written as an empty string rather than a null.
                        comdes.Parameters.AddWithValue("?", If(bname, ""))
                        Try
                            comdes.ExecuteNonQuery()
                            ' Rebuilding the grid from Page8 shows the new description; on this
                            ' path any failure of the update or of the reload is dropped without a
                            ' message.
                            Show_EnableGridData()
                        Catch ex As Exception

                        End Try
                    End If

                End If
            End If
        End If
        ' Reached after every release except a cancelled rename, which returns early. A click on
        ' the number or description is moved back to the amount cell of the row saved at the
        ' start.
        DgCel = New DataGridCell
        DgCel.ColumnNumber = 2
        DgCel.RowNumber = currRow
        DgScheduleC.CurrentCell = DgCel
    End Sub
    ''' <summary>
    ''' Runs before the grid handles a key. On rows 10 and 31, or in the amount column, Ctrl+F5
    ''' renames the description, and Enter, Tab, Down and Up first run ValuesChanged and may then
    ''' set the cursor to step over non-entry rows. Every key is still passed to the base class at
    ''' the end.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim currrowflag As Boolean = False
        Dim DgCel As DataGridCell
        Dim bname As String
        Dim DesName As String
        ' On rows 10 and 31 keys are handled in any column, so Ctrl+F5 can rename from the
        ' description; on other rows only in the amount column.
        If DgScheduleC.CurrentRowIndex = 10 Or DgScheduleC.CurrentRowIndex = 31 Then
            currrowflag = True
        Else
            currrowflag = False
        End If
        DgCel = DgScheduleC.CurrentCell
        If currrowflag = True Or DgCel.ColumnNumber = 2 Then
            ' Only messages 256 and &H104 are handled here; other messages go to the base class
            ' untouched.
            If msg.Msg = 256 Or msg.Msg = &H104 Then
                Select Case keyData

                    Case Keys.Control Or Keys.F5

                        If DgScheduleC.CurrentRowIndex = 10 Or DgScheduleC.CurrentRowIndex = 31 Then
                            DgCel = DgScheduleC.CurrentCell
                            If DgCel.ColumnNumber = 1 Or DgScheduleC.CurrentCell.ColumnNumber = 2 Then
                                ''get the description
                                Dim ab As String
                                ab = CStr(DgScheduleC.Item(DgScheduleC.CurrentRowIndex, 1))
                                Dim DSdesc As New DataSet
                                Dim dadesc As New OleDbDataAdapter
                                Dim comdesc As New OleDbCommand
                                comdesc.CommandType = CommandType.Text
                                comdesc.Connection = clsCommonFunction.con

                                If DgScheduleC.CurrentRowIndex = 10 Then


                                    comdesc.CommandText = "select Pg8_Description from Page8 where Pg8_Page8_PK = 11"

                                ElseIf DgScheduleC.CurrentRowIndex = 31 Then

                                    comdesc.CommandText = "select Pg8_Description from Page8 where Pg8_Page8_PK = 32"

                                End If

                                dadesc.SelectCommand = comdesc
                                dadesc.Fill(DSdesc)
                                Try
                                    DesName = CStr(DSdesc.Tables(0).Rows(0).Item(0))
                                Catch EX As Exception

                                End Try

                                Dim alt As New ICFMR_UpdateSpecify
                                StrSpecify = DesName
                                alt.ShowDialog()
                                If SpecifyCancelled = True Then
                                    Exit Function
                                End If
                                bname = StrSpecify
                                Dim comdes As New OleDbCommand
                                comdes.CommandType = CommandType.Text
                                comdes.Connection = clsCommonFunction.con

                                If DgScheduleC.CurrentRowIndex = 10 Then


                                    comdes.CommandText = "Update Page8 set Pg8_Description=? where Pg8_Page8_PK = 11"
                                ElseIf DgScheduleC.CurrentRowIndex = 31 Then

                                    comdes.CommandText = "Update Page8 set Pg8_Description=? where Pg8_Page8_PK = 32"
                                End If
                                comdes.Parameters.AddWithValue("?", If(bname, ""))
                                Try
                                    comdes.ExecuteNonQuery()
                                    Show_EnableGridData()
                                Catch ex As Exception
                                    MsgBox(ex.Message)
                                End Try
                                ' Back to the amount of the line renamed, as the right-click rename ends.
                                DgScheduleC.CurrentCell = New DataGridCell(DgCel.RowNumber, 2)
                            End If
                        End If

                    ' Enter on row 5 sets row 7, on row 10 sets row 13 and on row 24 sets row 27,
                    ' stepping over rows 6, 11 to 12 and 25 to 26; other rows below 32 step down
                    ' one. The cell change raises CurrentCellChanged, whose cellupdate finds
                    ' enterpressed at 1, set by ValuesChanged, and sends dsData.
                    Case Keys.Enter

                        DgScheduleC.Select(DgScheduleC.CurrentRowIndex)
                        enterpressed = 1
                        ValuesChanged()
                        If DgScheduleC.CurrentRowIndex < 32 Then
                            Select Case DgScheduleC.CurrentRowIndex
                                Case 5
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 2, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 10
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 3, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 24
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 3, DgScheduleC.CurrentCell.ColumnNumber)
                                Case Else
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 1, DgScheduleC.CurrentCell.ColumnNumber)
                            End Select
                        End If

                    ' Tab and Down set the cursor only on rows 5, 10 and 24, to rows 6, 12 and 26.
                    ' Elsewhere this leaves the cursor where it is, and the grid's own handling of
                    ' the key decides any move.
                    Case Keys.Tab
                        DgScheduleC.Select(DgScheduleC.CurrentRowIndex)
                        enterpressed = 1
                        ValuesChanged()
                        If DgScheduleC.CurrentRowIndex < 32 Then
                            Select Case DgScheduleC.CurrentRowIndex
                                Case 5
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 1, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 10
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 2, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 24
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 2, DgScheduleC.CurrentCell.ColumnNumber)
                            End Select
                        End If

                    Case Keys.Down
                        DgScheduleC.Select(DgScheduleC.CurrentRowIndex)
                        enterpressed = 1
                        ValuesChanged()
                        If DgScheduleC.CurrentRowIndex < 32 Then
                            Select Case DgScheduleC.CurrentRowIndex
                                Case 5
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 1, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 10
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 2, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 24
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber + 2, DgScheduleC.CurrentCell.ColumnNumber)
                            End Select
                        End If
                    ' Up sets the cursor only on rows 7, 13 and 27, to rows 6, 11 and 25; the key
                    ' still goes on to the base class afterwards.
                    Case Keys.Up
                        DgScheduleC.Select(DgScheduleC.CurrentRowIndex)
                        enterpressed = 1
                        ValuesChanged()
                        If DgScheduleC.CurrentRowIndex < 32 Then
                            Select Case DgScheduleC.CurrentRowIndex
                                Case 7
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber - 1, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 13
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber - 2, DgScheduleC.CurrentCell.ColumnNumber)
                                Case 27
                                    DgScheduleC.CurrentCell = New DataGridCell(DgScheduleC.CurrentCell.RowNumber - 2, DgScheduleC.CurrentCell.ColumnNumber)
                            End Select
                        End If
                End Select

                ' A bare digit, from the top row or the keypad, marks the cell as typed into. With
                ' Shift or Ctrl held, keyData carries the modifier and none of these comparisons
                ' match.
                If keyData = Keys.D0 Or keyData = Keys.D1 Or keyData = Keys.D2 Or keyData = Keys.D3 Or keyData = Keys.D4 Or _
                    keyData = Keys.D5 Or keyData = Keys.D6 Or keyData = Keys.D7 Or keyData = Keys.D8 Or keyData = Keys.D9 Then
                    CellValChange = True
                ElseIf keyData = Keys.NumPad0 Or keyData = Keys.NumPad1 Or keyData = Keys.NumPad2 Or keyData = Keys.NumPad3 Or keyData = Keys.NumPad4 Or _
                    keyData = Keys.NumPad5 Or keyData = Keys.NumPad6 Or keyData = Keys.NumPad7 Or keyData = Keys.NumPad8 Or keyData = Keys.NumPad9 Then
                    CellValChange = True
                End If
            End If

        End If

        ' Enter sets enterpressed on any row or column, even where the block above did not run, so
        ' the next cellupdate sends dsData's pending changes.
        If keyData = Keys.Enter Then
            enterpressed = 1
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub DgScheduleC_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgScheduleC.CurrentCellChanged

        ' Rows 0, 12 and 26 are headings and row 6 is outside every subtotal. The amount column's
        ' editing box is made read-only there, so nothing is typed on those rows. It is not emptied:
        ' the grid starts no edit on them, so the box still holds the cell left, and the grid took an
        ' emptied box for typing, which it wrote into the next row (Inventories after row 6).
        If DgScheduleC.CurrentRowIndex = 0 Or DgScheduleC.CurrentRowIndex = 6 Or DgScheduleC.CurrentRowIndex = 12 Or DgScheduleC.CurrentRowIndex = 26 Then
            ' With the flag set, the box is returned whether or not it has been modified.
            Dim txtsel As TextBox = GetEmbeddedTextBox(2, True)
            txtsel.ReadOnly = True

        End If

        ' Skipped while ValuesChanged is writing cells, so OldCellVal keeps the value
        ' ValuesChanged gave it and no nested cellupdate starts.
        If Not secondTimeFlag Then
            ' A null amount counts as 0. CInt rounds a fractional amount and throws for one
            ' outside Integer range. Example: arriving on row 15 showing -200 sets OldCellVal to
            ' -200.
            OldCellVal = If(IsDBNull(DgScheduleC(DgScheduleC.CurrentRowIndex, 2)), 0, CInt(DgScheduleC(DgScheduleC.CurrentRowIndex, 2)))
            ' OldCellVal is read before cellupdate, so cellupdate compares the row against the
            ' value it had on arrival.
            cellupdate()
            ' Lets window messages queued by the save run before the handler returns.
            System.Windows.Forms.Application.DoEvents()
        End If


    End Sub
    ''' <summary>
    ''' Returns the editing TextBox of column col in the first table style. Without the flag it
    ''' returns the box only when Modified is set, and otherwise the unassigned result, Nothing.
    ''' </summary>
    Private Function GetEmbeddedTextBox(ByVal col As Integer, Optional ByVal pBlnWithoutModify As Boolean = False) As TextBox
        Dim dgctx As DataGridTextBoxColumn
        dgctx = DgScheduleC.TableStyles(0).GridColumnStyles(col)
        If Not dgctx Is Nothing Then
            If Not pBlnWithoutModify Then
                If dgctx.TextBox.Modified Then
                    GetEmbeddedTextBox = dgctx.TextBox
                End If
            Else
                GetEmbeddedTextBox = dgctx.TextBox
            End If
        Else
            GetEmbeddedTextBox = Nothing
        End If
    End Function

    Private Sub Sub_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    ''' <summary>
    ''' Saves grid edits to Page8. When enterpressed = 1, or when dsData holds a changed row (one
    ''' typed in and left by a click), it sends every pending dsData change in one Update and
    ''' refreshes the total. Otherwise it reloads Page8, copies the current grid row into the
    ''' matching reloaded row, and sends that.
    ''' </summary>
    Private Function cellupdate()
        ' DataGridCell is a structure, so DgCel starts at row 0, column 0 before it is filled in.
        Dim DgCel As DataGridCell

        ' A cursor on the number column is moved to the amount cell of the same row. That raises
        ' CurrentCellChanged, which can run cellupdate again before this call goes on.
        If DgScheduleC.CurrentCell.ColumnNumber = 0 Then
            DgCel.ColumnNumber = 2
            DgCel.RowNumber = DgScheduleC.CurrentRowIndex
            DgScheduleC.CurrentCell = DgCel

        End If

        If dsData.HasChanges Then enterpressed = 1
        If enterpressed = 1 Then
            If dsData.HasChanges Then
                ' The command builder attached to dadata supplies the UPDATE, INSERT and DELETE
                ' commands, built from the adapter's select and key, that Update needs.
                Dim cmds2 As New OleDbCommandBuilder(dadata)
                dadata.Update(dsData, dsData.Tables(0).TableName)
            End If
            Dim Total As Integer = 0
            If Not dsData Is Nothing Then
                ' Row 33 holds the grand total written by ValuesChanged. Total is an Integer, so a
                ' null there or a value outside Integer range throws, and with no handler here the
                ' exception leaves the method.
                Total = DgScheduleC(33, 2)
                txt_totalassets.Text = CDbl(Total).ToString("#,#")
            End If
            ' Resetting to 0 sends the next cell move without Enter down the reload path below.
            enterpressed = 0
            Exit Function
        End If

        Try

            Dim dsPage As New DataSet
            ' The reload path reads Page8 into a scratch DataSet through a new adapter and leaves
            ' the bound dsData unchanged.
            dadata = New OleDbDataAdapter("Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from Page8", clsCommonFunction.con)
            dadata.Fill(dsPage)

            ' True when the grid shows more rows than Page8 returns, as after Leave inserts a
            ' blank row into the bound table.
            If Me.DgScheduleC.CurrentRowIndex > dsPage.Tables(0).Rows.Count - 1 Then
                Dim cmd As New OleDbCommandBuilder(dadata)
                Dim drrow As DataRow
                If enterpressed = 1 AndAlso DgScheduleC.CurrentRowIndex <= dsPage.Tables(0).Rows.Count Then
                    drrow = (dsPage.Tables(0).Rows(Me.DgScheduleC.CurrentRowIndex - 1))
                    drrow.BeginEdit()
                    drrow("Pg8_SrNo") = Me.DgScheduleC(Me.DgScheduleC.CurrentRowIndex - 1, 0)
                    drrow("Pg8_Description") = Me.DgScheduleC(Me.DgScheduleC.CurrentRowIndex - 1, 1)
                    drrow("Pg8_BalanceSheetAmt") = Me.DgScheduleC(Me.DgScheduleC.CurrentRowIndex - 1, 2)

                    drrow.EndEdit()
                    enterpressed = 0
                    cmd.GetUpdateCommand()


                Else
                    ' A row whose three cells are all null is skipped; any other row is added as a
                    ' new row and sent as an INSERT.
                    If Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 0) Is System.DBNull.Value And _
                    Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 1) Is System.DBNull.Value And _
                    Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2) Is System.DBNull.Value Then
                    Else
                        drrow = dsPage.Tables(0).NewRow()
                        drrow.BeginEdit()
                        drrow("Pg8_SrNo") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 0)
                        drrow("Pg8_Description") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 1)
                        drrow("Pg8_BalanceSheetAmt") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2)
                        drrow.EndEdit()
                        dsPage.Tables(0).Rows.Add(drrow)
                        cmd.GetInsertCommand()
                    End If
                End If
                ' GetChanges returns Nothing when no row changed, so both checks end the method
                ' without a database call.
                Dim dsdatachanges As DataSet = dsPage.GetChanges()
                If dsdatachanges Is Nothing Then
                    Exit Function
                End If
                If dsdatachanges.Tables(0).Rows.Count = 0 Then
                    Exit Function
                End If
                ' With ContinueUpdateOnError, a row that fails gets its RowError set in the copy
                ' instead of raising an exception.
                dadata.ContinueUpdateOnError = True
                dadata.Update(dsdatachanges)

            Else
                dadata = New OleDbDataAdapter("Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from Page8", clsCommonFunction.con)
                dadata.Fill(dsPage)
                Dim cmd As New OleDbCommandBuilder(dadata)
                Dim drrow As DataRow
                If enterpressed = 1 Or DgScheduleC.CurrentCell.ColumnNumber = 0 Then
                    drrow = (dsPage.Tables(0).Rows(Me.DgScheduleC.CurrentRowIndex - 1))
                    drrow.BeginEdit()
                    drrow("Pg8_SrNo") = Me.DgScheduleC(Me.DgScheduleC.CurrentRowIndex - 1, 0)
                    drrow("Pg8_Description") = Me.DgScheduleC(Me.DgScheduleC.CurrentRowIndex - 1, 1)
                    drrow("Pg8_BalanceSheetAmt") = Me.DgScheduleC(Me.DgScheduleC.CurrentRowIndex - 1, 2)
                    drrow.EndEdit()
                    If active = True Then
                        drrow = (dsPage.Tables(0).Rows(Me.DgScheduleC.CurrentRowIndex))
                        drrow.BeginEdit()
                        drrow("Pg8_SrNo") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 0)
                        drrow("Pg8_Description") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 1)
                        drrow("Pg8_BalanceSheetAmt") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2)

                        drrow.EndEdit()
                        active = False
                    End If
                Else
                    ' When called from CurrentCellChanged, the current row is the one just arrived
                    ' at, so that grid row is copied into the reloaded row at the same position.
                    ' This requires grid rows and table rows to line up one to one.
                    drrow = (dsPage.Tables(0).Rows(Me.DgScheduleC.CurrentRowIndex))
                    drrow.BeginEdit()
                    drrow("Pg8_SrNo") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 0)
                    drrow("Pg8_Description") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 1)

                    ' ValuesChanged, which follows when the page is left, negates a changed deduction in
                    ' the grid; the row stores it as it will be left.
                    If Me.DgScheduleC.CurrentRowIndex = 5 Or Me.DgScheduleC.CurrentRowIndex = 15 Or Me.DgScheduleC.CurrentRowIndex = 17 Or Me.DgScheduleC.CurrentRowIndex = 19 Or Me.DgScheduleC.CurrentRowIndex = 21 Or Me.DgScheduleC.CurrentRowIndex = 23 Then
                        ' Example, as the page is left: row 15 held 0 when the cursor arrived
                        ' (OldCellVal 0) and 200 was typed; since 200 <> 0, Page8 gets -200, and
                        ' ValuesChanged then shows -200 in the grid.
                        If Not IsDBNull(Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2)) AndAlso (CInt(Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2)) <> OldCellVal Or CellValChange = True) Then
                            drrow("Pg8_BalanceSheetAmt") = -1 * CInt(Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2))
                        Else
                            drrow("Pg8_BalanceSheetAmt") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2)
                        End If
                    Else
                        drrow("Pg8_BalanceSheetAmt") = Me.DgScheduleC.Item(Me.DgScheduleC.CurrentRowIndex, 2)
                    End If
                    drrow.EndEdit()

                End If
                cmd.GetUpdateCommand()
                Dim dsdatachanges1 As DataSet = dsPage.GetChanges()
                If dsdatachanges1 Is Nothing Then
                    Exit Function
                End If
                If dsdatachanges1.Tables(0).Rows.Count = 0 Then
                    Exit Function
                End If
                dadata.ContinueUpdateOnError = True
                dadata.Update(dsdatachanges1)
                dsPage.AcceptChanges()
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As IndexOutOfRangeException
            ' Both handlers rethrow, so any failure reaches CurrentCellChanged or Deactive, and
            ' neither of them catches it.
            Throw ex
        Catch ex As Exception
            Throw ex
        End Try


    End Function
    ''' <summary>
    ''' Recomputes the subtotals and grand total from the grid with its own sign rules: deduction
    ''' rows are subtracted rather than added, and the loops include rows 6, 12 and 26. It then
    ''' writes rows 11, 25, 32 and 33 back through a reloaded table.
    ''' </summary>
    Private Sub RecalculateTotals()
        Try
            Dim total4, total3, total2 As Double
            ' Puts the cursor back on the row ValuesChanged last recorded, and holds off MouseUp
            ' while the cells are rewritten.
            DgScheduleC.CurrentRowIndex = intCurrentRowIndex
            blnFirstTime = True

            Dim count As Integer = 1
            For count = 1 To 10
                If count = 5 Then
                    If DgScheduleC(count, 2).ToString <> "" Then
                        total2 -= CInt(DgScheduleC(count, 2))
                    End If
                Else
                    If DgScheduleC(count, 2).ToString <> "" Then
                        total2 += CInt(DgScheduleC(count, 2))
                    End If

                End If

            Next
            ' Example: rows 1 to 4 at 100 each and row 5 at 50, all other rows empty, give 400 -
            ' 50 = 350 in row 11. A null cell's ToString is empty and is skipped.
            DgScheduleC(11, 2) = total2


            For count = 12 To 24
                If count = 15 Or count = 17 Or count = 19 Or count = 21 Or count = 23 Then
                    If DgScheduleC(count, 2).ToString = "" Then

                        total3 -= 0
                    Else
                        total3 -= CInt(DgScheduleC(count, 2))
                    End If
                Else
                    If DgScheduleC(count, 2).ToString <> "" Then
                        total3 += CInt(DgScheduleC(count, 2))
                    End If
                End If
            Next
            DgScheduleC(25, 2) = total3

            For count = 26 To 31
                If DgScheduleC(count, 2).ToString = "" Then

                    total4 += 0
                Else
                    ' Val reads the leading number of the cell text, so an empty cell gives 0, and
                    ' text such as 12abc gives 12 instead of an exception.
                    total4 += CInt(Val(DgScheduleC(count, 2) & ""))
                End If
            Next
            DgScheduleC(32, 2) = total4
            ' The grand total is the sum of the three subtotal cells just written.
            DgScheduleC(33, 2) = CInt(DgScheduleC(11, 2)) + CInt(DgScheduleC(25, 2)) + CInt(DgScheduleC(32, 2))

            Dim ds As New DataSet()
            dadata = New OleDbDataAdapter("Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from Page8", clsCommonFunction.con)
            dadata.Fill(ds)
            Dim cmd As New OleDbCommandBuilder(dadata)
            ' Rows are taken by position 11, 25, 32 and 33 of the reloaded table, the same
            ' positions as the grid cells written above.
            Dim dr1 As DataRow = ds.Tables(0).Rows(11)
            Dim dr2 As DataRow = ds.Tables(0).Rows(25)
            Dim dr3 As DataRow = ds.Tables(0).Rows(32)
            Dim dr4 As DataRow = ds.Tables(0).Rows(33)

            dr1.BeginEdit()
            dr2.BeginEdit()
            dr3.BeginEdit()
            dr4.BeginEdit()

            dr1("Pg8_BalanceSheetAmt") = CInt(DgScheduleC(11, 2))
            dr2("Pg8_BalanceSheetAmt") = CInt(DgScheduleC(25, 2))
            dr3("Pg8_BalanceSheetAmt") = CInt(DgScheduleC(32, 2))
            dr4("Pg8_BalanceSheetAmt") = CInt(DgScheduleC(33, 2))

            dr1.EndEdit()
            dr2.EndEdit()
            dr3.EndEdit()
            dr4.EndEdit()

            cmd.GetUpdateCommand()

            blnFirstTime = False

            Dim ds1 As DataSet = ds.GetChanges
            If ds1 Is Nothing Then
                Exit Sub
            End If
            If ds1.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            ' Only the four edited rows are sent, as UPDATE commands built from the key.
            dadata.Update(ds1)
            ds.AcceptChanges()
            ds = Nothing
            dadata = Nothing
        Catch ex As Exception
            MessageBox.Show("Error" & ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Public call for when the page is left. It saves the current row through cellupdate with
    ''' active set, then runs ValuesChanged so a typed deduction is negated and the totals are
    ''' stored.
    ''' </summary>
    Public Sub Deactive()
        DgScheduleC.Update()
        DgScheduleC.Refresh()
        ' Row 0 is a heading, so only a later row is selected and given the white highlight.
        If DgScheduleC.CurrentRowIndex > 0 Then
            DgScheduleC.Select(DgScheduleC.CurrentRowIndex)
            DgScheduleC.SelectionBackColor = Color.White
        End If

        Me.active = True
        ' cellupdate runs first, so it compares the amount with OldCellVal before ValuesChanged
        ' negates the amount and overwrites OldCellVal.
        cellupdate()
        ValuesChanged()


    End Sub
    ''' <summary>
    ''' Saves one grid cell by position. It reloads Page8 into ds2 and inserts the whole grid row
    ''' when rnum lies past the stored rows; otherwise it copies column cnum into table column cnum
    ''' + 1, because the key is the first column of the query. Example: cnum 2 goes to column 3,
    ''' Pg8_BalanceSheetAmt.
    ''' </summary>
    Private Function dbupdate(ByVal rnum As Integer, ByVal cnum As Integer)
        Dim ds1, ds2 As New DataSet
        Try

            If ds2.HasChanges Then
                ds1 = ds2.GetChanges
                Dim mycmd As New OleDbCommandBuilder(dadata)
                dadata.ContinueUpdateOnError = True
                dadata.Update(ds2, ds2.Tables(0).TableName)
                Exit Function
            Else
                dadata = New OleDbDataAdapter("Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from Page8", clsCommonFunction.con)
                dadata.Fill(ds2)
            End If
            If rnum > ds2.Tables(0).Rows.Count - 1 Then
                Dim cmd As New OleDbCommandBuilder(dadata)
                If DgScheduleC(rnum, 0) Is System.DBNull.Value Then
                Else
                    Dim dr1Row As DataRow = ds2.Tables(0).NewRow
                    dr1Row.BeginEdit()
                    dr1Row("Pg8_SrNo") = DgScheduleC(rnum, 0)
                    dr1Row("Pg8_Description") = DgScheduleC(rnum, 1)
                    dr1Row("Pg8_BalanceSheetAmt") = DgScheduleC(rnum, 2)
                    dr1Row.EndEdit()
                    ds2.Tables(0).Rows.Add(dr1Row)
                End If
                cmd.GetInsertCommand()

                ds1 = ds2.GetChanges
                If ds1 Is Nothing Then
                    Exit Function
                End If
                If ds1.Tables(0).Rows.Count = 0 Then
                    Exit Function
                End If
                dadata.ContinueUpdateOnError = True
                dadata.Update(ds1)

            Else
                dadata = New OleDbDataAdapter("Select distinct Pg8_Page8_PK,Pg8_SrNo,Pg8_Description,Pg8_BalanceSheetAmt from Page8", clsCommonFunction.con)
                dadata.Fill(ds2)

                Dim cmd As New OleDbCommandBuilder(dadata)

                Dim dr2Row As DataRow = ds2.Tables(0).Rows(rnum)
                dr2Row.BeginEdit()
                dr2Row(cnum + 1) = DgScheduleC(rnum, cnum)
                dr2Row.EndEdit()
                cmd.GetUpdateCommand()


                ds1 = ds2.GetChanges
                If ds1 Is Nothing Then
                    Exit Function
                End If
                If ds1.Tables(0).Rows.Count = 0 Then
                    Exit Function
                End If
                dadata.ContinueUpdateOnError = True
                dadata.Update(ds1)
                ds2.AcceptChanges()
            End If
        Catch ex As IndexOutOfRangeException

        Catch ex As Exception
            ' Other errors are shown here; an index out of range is dropped without a message by
            ' the empty handler above.
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Negates a newly typed amount on deduction rows 5, 15, 17, 19, 21 and 23. It then recomputes
    ''' subtotal rows 11, 25 and 32 and grand total row 33 in the grid, writes those four figures to
    ''' Page8 by key, and sets enterpressed so the next cellupdate sends dsData in one Update.
    ''' </summary>
    Private Sub ValuesChanged()
        ' A cleared amount on row 5 counts as 0, as the tests below read it as a number.
        If IsDBNull(DgScheduleC(5, 2)) Then DgScheduleC(5, 2) = 0
        ' Row 5 needs no null test, unlike the other rows, because the line above has already
        ' replaced a null with 0. Each typed change is multiplied by -1, so typing -50 on row 17
        ' stores 50.
        If DgScheduleC.CurrentRowIndex = 5 AndAlso (CInt(DgScheduleC(5, 2)) <> OldCellVal Or CellValChange = True) Then
            DgScheduleC(5, 2) = -1 * CInt(DgScheduleC(5, 2))
            CellValChange = False
        ElseIf DgScheduleC.CurrentRowIndex = 15 AndAlso Not IsDBNull(DgScheduleC(15, 2)) AndAlso (CInt(DgScheduleC(15, 2)) <> OldCellVal Or CellValChange = True) Then
            DgScheduleC(15, 2) = -1 * CInt(DgScheduleC(15, 2))
            CellValChange = False
        ElseIf DgScheduleC.CurrentRowIndex = 17 AndAlso Not IsDBNull(DgScheduleC(17, 2)) AndAlso (CInt(DgScheduleC(17, 2)) <> OldCellVal Or CellValChange = True) Then
            DgScheduleC(17, 2) = -1 * CInt(DgScheduleC(17, 2))
            CellValChange = False
        ElseIf DgScheduleC.CurrentRowIndex = 19 AndAlso Not IsDBNull(DgScheduleC(19, 2)) AndAlso (CInt(DgScheduleC(19, 2)) <> OldCellVal Or CellValChange = True) Then
            DgScheduleC(19, 2) = -1 * CInt(DgScheduleC(19, 2))
            CellValChange = False
        ElseIf DgScheduleC.CurrentRowIndex = 21 AndAlso Not IsDBNull(DgScheduleC(21, 2)) AndAlso (CInt(DgScheduleC(21, 2)) <> OldCellVal Or CellValChange = True) Then
            DgScheduleC(21, 2) = -1 * CInt(DgScheduleC(21, 2))
            CellValChange = False
        ElseIf DgScheduleC.CurrentRowIndex = 23 AndAlso Not IsDBNull(DgScheduleC(23, 2)) AndAlso (CInt(DgScheduleC(23, 2)) <> OldCellVal Or CellValChange = True) Then
            DgScheduleC(23, 2) = -1 * CInt(DgScheduleC(23, 2))
            CellValChange = False
        Else
            ' Each pass clears CellValChange, so a typed digit counts only toward the next pass.
            CellValChange = False
        End If
        ' OldCellVal keeps the current row's amount after any sign flip, so the next pass does not
        ' flip it back. Example: typing 200 on row 5 stores -200 and OldCellVal becomes -200;
        ' pressing Enter on row 5 again without typing a digit leaves -200.
        OldCellVal = If(IsDBNull(DgScheduleC(DgScheduleC.CurrentRowIndex, 2)), 0, CInt(DgScheduleC(DgScheduleC.CurrentRowIndex, 2)))
        blnSecondTime = True
        secondTimeFlag = True 'prevents from recursively calling the subroutine.
        intCurrentRowIndex = DgScheduleC.CurrentRowIndex

        ' A new command on the shared connection; each of the four UPDATEs below reuses it with
        ' one positional parameter.
        Dim com As New OleDb.OleDbCommand

        com.CommandType = CommandType.Text
        com.Connection = clsCommonFunction.con
        Dim t As Integer

        ' A null cell counts as 0. The Object from IIf is converted to Integer on each step, so an
        ' amount outside Integer range throws, and there is no handler here.
        t = IIf(IsDBNull(DgScheduleC(1, 2)), 0, DgScheduleC(1, 2))
        t += IIf(IsDBNull(DgScheduleC(2, 2)), 0, DgScheduleC(2, 2))
        t += IIf(IsDBNull(DgScheduleC(3, 2)), 0, DgScheduleC(3, 2))
        t += IIf(IsDBNull(DgScheduleC(4, 2)), 0, DgScheduleC(4, 2))
        t += IIf(IsDBNull(DgScheduleC(5, 2)), 0, DgScheduleC(5, 2))
        ' Row 6 is left out of the sum, which is what keeps it outside every subtotal.
        t += IIf(IsDBNull(DgScheduleC(7, 2)), 0, DgScheduleC(7, 2))
        t += IIf(IsDBNull(DgScheduleC(8, 2)), 0, DgScheduleC(8, 2))
        t += IIf(IsDBNull(DgScheduleC(9, 2)), 0, DgScheduleC(9, 2))
        t += IIf(IsDBNull(DgScheduleC(10, 2)), 0, DgScheduleC(10, 2))

        DgScheduleC(11, 2) = t

        Dim t1 As Integer
        ' Rows 13 to 24 are all added; the deduction rows already hold negative figures after
        ' their flips. Example: row 13 at 500 and row 15 at -200 give 300 in row 25.
        t1 = IIf(IsDBNull(DgScheduleC(13, 2)), 0, DgScheduleC(13, 2))
        t1 += IIf(IsDBNull(DgScheduleC(14, 2)), 0, DgScheduleC(14, 2))
        t1 += IIf(IsDBNull(DgScheduleC(15, 2)), 0, DgScheduleC(15, 2))
        t1 += IIf(IsDBNull(DgScheduleC(16, 2)), 0, DgScheduleC(16, 2))
        t1 += IIf(IsDBNull(DgScheduleC(17, 2)), 0, DgScheduleC(17, 2))
        t1 += IIf(IsDBNull(DgScheduleC(18, 2)), 0, DgScheduleC(18, 2))
        t1 += IIf(IsDBNull(DgScheduleC(19, 2)), 0, DgScheduleC(19, 2))
        t1 += IIf(IsDBNull(DgScheduleC(20, 2)), 0, DgScheduleC(20, 2))
        t1 += IIf(IsDBNull(DgScheduleC(21, 2)), 0, DgScheduleC(21, 2))
        t1 += IIf(IsDBNull(DgScheduleC(22, 2)), 0, DgScheduleC(22, 2))
        t1 += IIf(IsDBNull(DgScheduleC(23, 2)), 0, DgScheduleC(23, 2))
        t1 += IIf(IsDBNull(DgScheduleC(24, 2)), 0, DgScheduleC(24, 2))
        DgScheduleC(25, 2) = t1

        Dim t2 As Integer

        ' The third section adds rows 27 to 31 into row 32.
        t2 = IIf(IsDBNull(DgScheduleC(27, 2)), 0, DgScheduleC(27, 2))
        t2 += IIf(IsDBNull(DgScheduleC(28, 2)), 0, DgScheduleC(28, 2))
        t2 += IIf(IsDBNull(DgScheduleC(29, 2)), 0, DgScheduleC(29, 2))
        t2 += IIf(IsDBNull(DgScheduleC(30, 2)), 0, DgScheduleC(30, 2))
        t2 += IIf(IsDBNull(DgScheduleC(31, 2)), 0, DgScheduleC(31, 2))

        DgScheduleC(32, 2) = t2

        ' Example: subtotals 350, 300 and 100 give 750 in row 33.
        DgScheduleC(33, 2) = t + t1 + t2

        ' Each total goes to the key one above its grid row (row 11 to key 12, 25 to 26, 32 to 33,
        ' 33 to 34), the same offset the rename uses for rows 10 and 31.
        com.CommandText = "Update Page8 set Pg8_BalanceSheetAmt=? where Pg8_Page8_PK = 12"
        com.Parameters.Clear()
        com.Parameters.AddWithValue("?", Val(t))
        ' A failed UPDATE raises out of ValuesChanged into the key handler, mouse handler or
        ' Deactive that called it; none of them catches it.
        com.ExecuteNonQuery()
        com.CommandText = "Update Page8 set Pg8_BalanceSheetAmt=? where Pg8_Page8_PK = 26"
        com.Parameters.Clear()
        com.Parameters.AddWithValue("?", Val(t1))
        com.ExecuteNonQuery()
        com.CommandText = "Update Page8 set Pg8_BalanceSheetAmt=? where Pg8_Page8_PK = 33"
        com.Parameters.Clear()
        com.Parameters.AddWithValue("?", Val(t2))
        com.ExecuteNonQuery()
        com.CommandText = "Update Page8 set Pg8_BalanceSheetAmt=? where Pg8_Page8_PK = 34"
        com.Parameters.Clear()
        com.Parameters.AddWithValue("?", Val(t) + Val(t1) + Val(t2))
        com.ExecuteNonQuery()

        DgScheduleC.CurrentRowIndex = intCurrentRowIndex
        blnSecondTime = False
        ' This sends the cellupdate of the next cell move down the bulk path, which saves the
        ' flipped amounts now held in dsData.
        enterpressed = 1
        ' Cleared last, so CurrentCellChanged handling resumes only after all the writes above.
        secondTimeFlag = False

    End Sub

    ''' <summary>
    ''' When focus leaves the grid with the cursor at or past the table's row count, a blank row is
    ''' inserted just before the last row of DataP, which is the bound table, so the grid gains a
    ''' row.
    ''' </summary>
    Private Sub DgScheduleC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgScheduleC.Leave
        Try
            rowindex = DgScheduleC.CurrentRowIndex
            If cmbclick = False Then
                ' Example: with 34 rows and the cursor at 34, the blank row goes to position 33,
                ' ahead of the grand-total row.
                If rowindex >= DataP.Tables(0).Rows.Count Then
                    Dim drp As DataRow = DataP.Tables(0).NewRow
                    DataP.Tables(0).Rows.InsertAt(drp, DataP.Tables(0).Rows.Count - 1)
                    DgScheduleC.Refresh()
                End If
            End If
            cmbclick = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ICFMR_Page8_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

    End Sub
End Class
