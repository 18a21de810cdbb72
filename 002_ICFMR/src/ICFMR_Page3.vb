' Edits three database tables, Page3a, Page3b and Page3c, through the grids Dgown5, DgChOwn and
' Dgleased, writing each change back over the shared OleDb connection clsCommonFunction.con. Load
' sizes the form from the two-argument constructor and calls Show_GridData, which clears the table
' styles and lets Sub_BindData fill each grid and style it: editable typed columns when
' clsCommonFunction.DataFileOpen is set, otherwise plain read-only columns on disabled grids.
' Typing, cell moves, left clicks, the type combo box and the date picker all end in
' Sub_UpdateData, directly or through getUpdateParam. Sub_UpdateData re-reads the grid's table and
' inserts or updates the row at the grid's current index. The fields StrValueChanged, IntcolNumber
' and IntrowNumber carry the edited text, its column and its row into that call, so they must be
' set before it runs. DgChOwn also gets CmbType and dtdate1 laid over its cells, and the public
' Deactive pushes any text still typed in the three grids.
Option Strict Off
Option Explicit On 

Imports System.Data.OleDb
Imports System.Windows.Forms.DataGrid
Public Class ICFMR_Page3

    ''' <summary>
    ''' Replaced with a new adapter on each Sub_UpdateData call; its OleDbCommandBuilder turns that
    ''' call's select into the insert or update sent to the database.
    ''' </summary>
    Dim adap As New OleDbDataAdapter
    ''' <summary>
    ''' DataSet bound to Dgown5; Sub_BindData points Dsown5_Temp at the same DataSet object, so both
    ''' names see the same rows.
    ''' </summary>
    Dim dsown5, Dsown5_Temp As New DataSet
    ''' <summary>
    ''' Size given to the two-argument constructor; Load applies it to the form, tab control and
    ''' grids. The parameterless constructor leaves both at 0.
    ''' </summary>
    Dim objheight As Integer
    Dim objwidth As Integer
    ''' <summary>
    ''' DataSet for Page3b bound to DgChOwn. DsChOwn_Temp is set to the same object, which is why
    ''' the blank row DgChOwn_Leave adds to it shows up in the grid.
    ''' </summary>
    Dim dschown, DsChOwn_Temp As New DataSet
    ''' <summary>
    ''' DataSet for Page3c bound to Dgleased, with Dsleased_Temp set to the same object.
    ''' </summary>
    Dim dsleased, Dsleased_Temp As New DataSet
    ''' <summary>
    ''' Last clicked cell, shared by the MouseUp handlers of all three grids. While both are 0, a
    ''' click on Dgown5 or Dgleased only records its position; DgChOwn's click saves only while
    ''' colnumber is 0.
    ''' </summary>
    Dim rownumber, colnumber As Integer
    Dim con As OleDbConnection
    ''' <summary>
    ''' Row counts taken when each table is filled (Page3a, Page3b, Page3c); Deactive skips a grid
    ''' whose count was 0 at bind time, even if rows were added later.
    ''' </summary>
    Public IntDgCount1, IntDgCount2, IntDgCount3 As Integer
    Public LastDataSelected As String
    ''' <summary>
    ''' Set by ProcessCmdKey when Enter is pressed and read by getUpdateParam.
    ''' </summary>
    Public BlnEnterPressed As Boolean
    Public BlnOnDeactivate As Boolean
    ''' <summary>
    ''' Row and column handed to Sub_UpdateData. IntcolNumber is the grid column whose data field
    ''' takes StrValueChanged instead of the grid cell's value.
    ''' </summary>
    Public IntrowNumber, IntcolNumber As Integer
    ''' <summary>
    ''' Text of the cell being edited, copied from its text box. Nothing means no text is pending
    ''' and Sub_UpdateData reads every field from the grid; an empty string stores DBNull.
    ''' Sub_UpdateData resets it to Nothing after an update is sent.
    ''' </summary>
    Dim StrValueChanged As String
    ''' <summary>
    ''' These brushes and fonts are created once, by Sub_FormatGrid.
    ''' </summary>
    Dim disabledBackBrush As Brush
    Dim disabledTextBrush As Brush
    Dim currentRowFont As Font
    Dim BoldRowFont As Font
    Dim HeaderFont As Font
    Dim disabledRowFont As Font
    Dim currentRowBackBrush As Brush
    Dim TxtFont As Font
    Dim forebrush As Brush
    Dim forebrushBrown As Brush
    ''' <summary>
    ''' From date of the current DgChOwn row, read by dtdate1_ValueChanged to keep the To date from
    ''' falling before it.
    ''' </summary>
    Public DtDateFrom As Date
    ''' <summary>
    ''' Cleared by dtdate1_ValueChanged when a To date was raised to the From date, and set again
    ''' when the pair is in order.
    ''' </summary>
    Dim mBlnDateChange As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Only this constructor sets the size fields that Load applies.
    ''' </summary>
    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        objheight = height1
        objwidth = width1
    End Sub

    Private Sub ICFMR_Page3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = objwidth
        Me.Height = objheight
        Tbmain.Height = objheight
        Tbmain.Width = objwidth

        ' The grids are set a little smaller than the tab control: with 800 by 600, DgChOwn and
        ' Dgleased get 772 by 565 and Dgown5 gets 775 by 565.
        DgChOwn.Width = objwidth - 28
        Dgleased.Width = objwidth - 28
        Dgown5.Width = objwidth - 25
        DgChOwn.Height = objheight - 35
        Dgleased.Height = objheight - 35
        Dgown5.Height = objheight - 35
        ' Help comes from the compiled help file in the application's start-up folder, with the
        ' form's navigator set to Topic.
        HelpProvider1.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\ICFMRv12.chm"
        Me.HelpButton = True
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)

        ' Binding runs on every load, after the sizes are set.
        Show_GridData()

    End Sub

    Public Sub Show_GridData()
        Try
            ' Old styles are removed first so that each grid ends with the single style
            ' Sub_BindData adds, which GetEmbeddedTextBox finds by table name.
            Dgown5.TableStyles.Clear()
            DgChOwn.TableStyles.Clear()
            Dgleased.TableStyles.Clear()
            'initialize datagrids
            Sub_BindData()

        Catch ex As Exception
            MessageBox.Show("Error Occurred in 'Show_GridData' method" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The fonts and brushes are made once, from the first grid formatted; the three grids share
    ''' the page's font.
    ''' </summary>
    Private Sub Sub_FormatGrid(ByVal DataGrid1 As System.Windows.Forms.DataGrid)
        ' TxtFont, the font SetEnableValues hands to every enabled cell, is the flag checked here;
        ' once it is set, later calls return at once.
        If Not TxtFont Is Nothing Then Exit Sub
        disabledBackBrush = New SolidBrush(Color.FromKnownColor(KnownColor.ActiveBorder))
        disabledTextBrush = New SolidBrush(SystemColors.ActiveBorder)

        ' The current-row and row fonts keep the grid's size, the header font is 12 point and
        ' TxtFont is 8 point bold.
        currentRowFont = _
            New Font(DataGrid1.Font.Name, DataGrid1.Font.Size, _
            FontStyle.Regular)

        HeaderFont = _
            New Font(DataGrid1.Font.Name, 12, _
            FontStyle.Regular)

        TxtFont = _
            New Font(DataGrid1.Font.Name, 8, _
            FontStyle.Bold)

        ' Set the current row font to bold for rows
        ' that are not suspended
        BoldRowFont = _
            New Font(DataGrid1.Font.Name, DataGrid1.Font.Size, _
            FontStyle.Bold)

        disabledRowFont = _
            New Font(DataGrid1.Font.Name, DataGrid1.Font.Size, _
            FontStyle.Regular)

        ' Set the background color of the selected  
        ' cell of the current row.
        currentRowBackBrush = Brushes.DodgerBlue

        ' Set the foreground color of the selected  
        ' cell of the current row.
        forebrush = Brushes.Black
        forebrushBrown = Brushes.Brown

    End Sub
    ''' <summary>
    ''' Fills the three tables in the order Page3a, Page3b, Page3c, binds each to its grid and adds
    ''' one table style per grid. The order of a style's columns decides the grid column index used
    ''' by Sub_UpdateData and GetEmbeddedTextBox, and grid column k is written to field k+1 of the
    ''' data row. Any error is shown in a message box, and the steps after the failing one are
    ''' skipped.
    ''' </summary>
    Private Sub Sub_BindData()
        Try
            Dim dapown5, DaChOwn, Daleased As OleDbDataAdapter

            ' Clearing first makes Fill build a new Page3a table instead of adding rows to one
            ' left from an earlier call.
            dsown5.Tables.Clear()

            dapown5 = New System.Data.OleDb.OleDbDataAdapter("select * from Page3a", clsCommonFunction.con)
            dapown5.Fill(dsown5, "Page3a")
            ' Deactive later tests this count before flushing Dgown5.
            IntDgCount1 = dsown5.Tables(0).Rows.Count
            Dsown5_Temp = dsown5
            Dgown5.DataSource = dsown5.Tables(0)
            '' Create a DataGridTableStyle and set its MappingName
            '' to the TableName of a DataTable in a DataSet or 
            '' the ColumnName in a DataView.
            Dim ts1 As New DataGridTableStyle
            ' The mapping name equals the table name Fill gave, Page3a. That name links this style
            ' to the bound table, and GetEmbeddedTextBox looks the style up by it.
            ts1.MappingName = dsown5.Tables(0).TableName

            Sub_FormatGrid(Dgown5)

            ' With a data file open the grid gets editable columns whose text boxes save as the
            ' user types; otherwise it gets plain columns with no handlers.
            If clsCommonFunction.DataFileOpen Then

                ' Each of these columns raises CheckCellEnabled, answered by SetEnableValues, and
                ' its TextBox's TextChanged is wired to DeactivateColumn, so every character typed
                ' is written to Page3a.
                Dim textcolpg3a As New DataGridEnableTextBoxColumn(1, False, 195, "") 'column 1
                Dim textcolpg3b As New DataGridEnableTextBoxColumn(2, False, 195, "") 'column 2
                Dim tblColspg3a As New DataGridEnableTextBoxColumn(1, True, 155, "f") 'column 3
                Dim tblColspg3b As New DataGridEnableTextBoxColumn(1, True, 165, "f") 'column 4
                Dim tblColspg3c As New DataGridEnableTextBoxColumn(1, True, 165, "#,#") 'column 5


                textcolpg3a.MappingName = "Pg3a_Name"
                textcolpg3a.HeaderText = vbCrLf & "                         Name"
                textcolpg3a.Width = 180
                textcolpg3a.NullText = ""
                ' MaxLength caps what can be typed in the cell's text box, here 25 characters.
                textcolpg3a.TextBox.MaxLength = 25
                AddHandler textcolpg3a.TextBox.TextChanged, AddressOf DeactivateColumn
                AddHandler textcolpg3a.CheckCellEnabled, AddressOf SetEnableValues


                textcolpg3b.MappingName = "Pg3a_Function"
                textcolpg3b.HeaderText = vbCrLf & "                     Function"
                textcolpg3b.Width = 180
                textcolpg3b.NullText = ""
                textcolpg3b.TextBox.MaxLength = 25
                AddHandler textcolpg3b.TextBox.TextChanged, AddressOf DeactivateColumn
                AddHandler textcolpg3b.CheckCellEnabled, AddressOf SetEnableValues

                tblColspg3a.MappingName = "Pg3a_PercentageOfWWeek"

                tblColspg3a.HeaderText = vbCrLf & "Percentage of Work Week " & Chr(160) & Chr(160) & Chr(160) & Chr(160) & vbCrLf & "Devoted to Business" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
                tblColspg3a.Width = 160
                tblColspg3a.Alignment = HorizontalAlignment.Right
                tblColspg3a.NullText = ""
                tblColspg3a.TextBox.MaxLength = 6
                ' Format "f" shows fixed-point with two decimals, so 12.5 displays as 12.50.
                tblColspg3a.Format = "f"
                AddHandler tblColspg3a.TextBox.TextChanged, AddressOf DeactivateColumn
                AddHandler tblColspg3a.CheckCellEnabled, AddressOf SetEnableValues
                ' Both percentage columns also route keystrokes and text changes through
                ' ClsCommonValidation's decimal and percent handlers; the compensation column uses
                ' only its number key handler.
                AddHandler tblColspg3a.TextBox.KeyPress, AddressOf ClsCommonValidation.Sub_DgDecimalKeyPress
                AddHandler tblColspg3a.TextBox.TextChanged, AddressOf ClsCommonValidation.Sub_DgPercentTextChanged


                tblColspg3b.MappingName = "Pg3a_PercentageOfOwnership"
                tblColspg3b.HeaderText = vbCrLf & "Percent of Ownership" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
                tblColspg3b.Width = 170
                tblColspg3b.Alignment = HorizontalAlignment.Right
                tblColspg3b.NullText = ""
                tblColspg3b.Format = "f"
                tblColspg3b.TextBox.MaxLength = 6
                AddHandler tblColspg3b.TextBox.TextChanged, AddressOf DeactivateColumn
                AddHandler tblColspg3b.CheckCellEnabled, AddressOf SetEnableValues
                AddHandler tblColspg3b.TextBox.KeyPress, AddressOf ClsCommonValidation.Sub_DgDecimalKeyPress
                AddHandler tblColspg3b.TextBox.TextChanged, AddressOf ClsCommonValidation.Sub_DgPercentTextChanged


                tblColspg3c.MappingName = "Pg3a_CompensationIncluded"
                tblColspg3c.HeaderText = vbCrLf & "Compensation Included in" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & vbCrLf & "Allowable Cost for This Period" & Chr(160) & Chr(160) & Chr(160) & Chr(160)
                tblColspg3c.Width = 170
                tblColspg3c.Alignment = HorizontalAlignment.Right
                tblColspg3c.NullText = ""
                tblColspg3c.TextBox.MaxLength = 12
                tblColspg3c.Format = "f"
                AddHandler tblColspg3c.TextBox.TextChanged, AddressOf DeactivateColumn
                AddHandler tblColspg3c.CheckCellEnabled, AddressOf SetEnableValues
                AddHandler tblColspg3c.TextBox.KeyPress, AddressOf ClsCommonValidation.Sub_DgNumKeyPress

                ' Add the DataGridTextBoxColumn to the DataGridTableStyle.
                ts1.GridColumnStyles.Add(textcolpg3a)
                ' Grid columns 0 to 4 follow this order; Sub_UpdateData writes grid column k to
                ' field k+1 of the Page3a row, whose select puts the key Pg3a_Page3a_PK first.
                ts1.GridColumnStyles.Add(textcolpg3b)
                ts1.GridColumnStyles.Add(tblColspg3a)
                ts1.GridColumnStyles.Add(tblColspg3b)
                ts1.GridColumnStyles.Add(tblColspg3c)

                ts1.RowHeadersVisible = False
                ts1.AllowSorting = False
            Else

                ' Read-only layout: plain text box columns with no handlers, so nothing here can
                ' start a save.
                Dim tbCol1 As New DataGridTextBoxColumn
                Dim tbCol2 As New DataGridTextBoxColumn
                Dim tbCol3 As New DataGridTextBoxColumn
                Dim tbCol4 As New DataGridTextBoxColumn
                Dim tbCol5 As New DataGridTextBoxColumn

                tbCol1.MappingName = "Pg3a_Name"
                tbCol1.HeaderText = vbCrLf & "                     Name"
                tbCol1.Width = 150
                tbCol1.NullText = ""

                tbCol2.MappingName = "Pg3a_Function"
                tbCol2.HeaderText = vbCrLf & "                  Function"
                tbCol2.Width = 150
                tbCol2.NullText = ""

                tbCol3.MappingName = "Pg3a_PercentageOfWWeek"
                tbCol3.HeaderText = vbCrLf & "Percentage of Work Week " & Chr(160) & Chr(160) & Chr(160) & Chr(160) & vbCrLf & "Devoted to Business" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
                tbCol3.Width = 160
                tbCol3.Alignment = HorizontalAlignment.Right
                tbCol3.NullText = ""


                tbCol4.MappingName = "Pg3a_PercentageOfOwnership"
                tbCol4.HeaderText = vbCrLf & "Percent of Ownership" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
                tbCol4.Width = 170
                tbCol4.Alignment = HorizontalAlignment.Right
                tbCol4.NullText = ""

                tbCol5.MappingName = "Pg3a_CompensationIncluded"
                tbCol5.HeaderText = vbCrLf & "Compensation Included in" & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & vbCrLf & "Allowable Cost for This Period" & Chr(160) & Chr(160) & Chr(160) & Chr(160)
                tbCol5.Width = 170
                tbCol5.Alignment = HorizontalAlignment.Right
                tbCol5.NullText = ""

                ts1.GridColumnStyles.Add(tbCol1)
                ts1.GridColumnStyles.Add(tbCol2)
                ts1.GridColumnStyles.Add(tbCol3)
                ts1.GridColumnStyles.Add(tbCol4)
                ts1.GridColumnStyles.Add(tbCol5)
                ts1.RowHeadersVisible = False

            End If

            ' Editable style: light yellow cells, 25-pixel rows and brown headers.
            If clsCommonFunction.DataFileOpen Then
                ts1.BackColor = Color.LightYellow
                ts1.SelectionBackColor = Color.LightYellow
                ts1.AlternatingBackColor = Color.LightYellow
                ts1.PreferredRowHeight = 25
                ts1.HeaderForeColor = Color.Brown
                Dgown5.TableStyles.Add(ts1)

            Else
                ' Read-only style: column headers hidden, taller 55-pixel rows, and the whole
                ' style marked ReadOnly.
                ts1.BackColor = Color.FromKnownColor(KnownColor.LightYellow)
                ts1.AlternatingBackColor = Color.FromKnownColor(KnownColor.LightYellow)
                ts1.GridLineColor = Color.LightYellow
                ts1.RowHeadersVisible = False
                ts1.ColumnHeadersVisible = False
                ts1.HeaderForeColor = System.Drawing.Color.Brown
                ts1.PreferredRowHeight = 55
                Dgown5.ColumnHeaderHeight = 60
                ts1.ReadOnly = True
                Dgown5.TableStyles.Add(ts1)
            End If

            dschown.Tables.Clear()

            DaChOwn = New System.Data.OleDb.OleDbDataAdapter("select * from Page3b", clsCommonFunction.con)
            DaChOwn.Fill(dschown, "Page3b")
            DsChOwn_Temp = dschown

            ' Deactive later tests this count before flushing DgChOwn.
            IntDgCount2 = dschown.Tables(0).Rows.Count
            DgChOwn.DataSource = dschown.Tables(0)
            Sub_FormatGrid(DgChOwn)

            ' Create a DataGridTableStyle and set its MappingName
            ' to the TableName of a DataTable in a DataSet or 
            ' the ColumnName in a DataView.
            Dim ts2 As New DataGridTableStyle
            ' Mapped to Page3b, the name GetEmbeddedTextBox uses for DgChOwn.
            ts2.MappingName = dschown.Tables(0).TableName

            ' Type Of Change is grid column 0 in both modes. Its key presses go through
            ' ClsCommonValidation.Sub_DgComboKeyPress, and CmbType is laid over it to pick the
            ' value.
            Dim tblColspg3d As New DataGridEnableTextBoxColumn(1, False, 145, "") 'column 1

            tblColspg3d.MappingName = "Pg3b_TypeOfChange"
            tblColspg3d.HeaderText = vbCrLf & "           Type Of Change"
            tblColspg3d.Width = 150
            tblColspg3d.NullText = ""
            tblColspg3d.TextBox.MaxLength = 50
            ' Typing in it saves through DeactivateColumn1 with four fields.
            AddHandler tblColspg3d.TextBox.TextChanged, AddressOf DeactivateColumn1
            AddHandler tblColspg3d.CheckCellEnabled, AddressOf SetEnableValues
            AddHandler tblColspg3d.TextBox.KeyPress, AddressOf ClsCommonValidation.Sub_DgComboKeyPress

            If clsCommonFunction.DataFileOpen Then

                Dim tblColspg3e As New DataGridEnableTextBoxColumn(2, False, 175, "") 'column 2

                ' From and To, grid columns 1 and 2, are free text boxes of up to 24 characters;
                ' dtdate1_ValueChanged reads them with CDate when it checks their order.
                tblColspg3e.MappingName = "Pg3b_FormDate"
                tblColspg3e.HeaderText = vbCrLf & "                      From"
                tblColspg3e.Width = 180
                tblColspg3e.TextBox.MaxLength = 24
                tblColspg3e.NullText = ""
                AddHandler tblColspg3e.TextBox.TextChanged, AddressOf DeactivateColumn1
                AddHandler tblColspg3e.CheckCellEnabled, AddressOf SetEnableValues

                Dim tblColspg3f As New DataGridEnableTextBoxColumn(3, False, 175, "") 'column 3

                tblColspg3f.MappingName = "Pg3b_ToDate"
                tblColspg3f.HeaderText = vbCrLf & "                          To"
                tblColspg3f.Width = 180
                tblColspg3f.TextBox.MaxLength = 24
                tblColspg3f.NullText = ""
                AddHandler tblColspg3f.TextBox.TextChanged, AddressOf DeactivateColumn1
                AddHandler tblColspg3f.CheckCellEnabled, AddressOf SetEnableValues

                ' Date Of Change, grid column 3, has no TextChanged handler; its value arrives
                ' from dtdate1 through dtdate1_ValueChanged, and the picker is shown on it only
                ' when the row's type is filled in.
                Dim textColspg3a As New System.Windows.Forms.DataGridTextBoxColumn     'column 4

                textColspg3a.MappingName = "Pg3b_DateOfChange"
                textColspg3a.HeaderText = vbCrLf & "   Date Of Change"
                textColspg3a.Width = 120
                textColspg3a.Format = "MM/dd/yyyy"
                textColspg3a.NullText = ""
                textColspg3a.Alignment = HorizontalAlignment.Center

                ' Add the DataGridTextBoxColumn to the DataGridTableStyle.
                ts2.GridColumnStyles.Add(tblColspg3d)
                ts2.GridColumnStyles.Add(tblColspg3e)
                ts2.GridColumnStyles.Add(tblColspg3f)
                ts2.GridColumnStyles.Add(textColspg3a)

            Else

                '' Create three DataGridTextBoxColumn objects.
                Dim tbCol6 As New DataGridTextBoxColumn

                ' The read-only layout still reuses the editable Type Of Change column as column
                ' 0, followed by these three plain columns.
                tbCol6.MappingName = "Pg3b_FormDate"
                tbCol6.HeaderText = vbCrLf & "                From"
                tbCol6.Width = 150
                tbCol6.NullText = ""

                Dim tbCol7 As New DataGridTextBoxColumn

                tbCol7.MappingName = "Pg3b_ToDate"
                tbCol7.HeaderText = vbCrLf & "                To"
                tbCol7.Width = 120
                tbCol7.NullText = ""

                Dim tbCol8 As New DataGridTextBoxColumn

                tbCol8.MappingName = "Pg3b_DateOfChange"
                tbCol8.HeaderText = vbCrLf & "          Date Of Change"
                tbCol8.Width = 150
                tbCol8.NullText = ""

                ts2.GridColumnStyles.Add(tblColspg3d)
                ts2.GridColumnStyles.Add(tbCol6)
                ts2.GridColumnStyles.Add(tbCol7)
                ts2.GridColumnStyles.Add(tbCol8)


            End If

            ts2.RowHeadersVisible = False

            If clsCommonFunction.DataFileOpen Then
                ts2.BackColor = Color.LightYellow
                ts2.SelectionBackColor = Color.LightYellow
                ts2.AlternatingBackColor = Color.LightYellow
                ts2.PreferredRowHeight = 25
                ts2.HeaderForeColor = Color.Brown
                ' Finally our DataGridTableStyle is ready to be added to 
                ' The GridTableStylesCollection and used.

                DgChOwn.TableStyles.Add(ts2)
            Else
                ts2.BackColor = Color.FromKnownColor(KnownColor.LightYellow)
                ts2.AlternatingBackColor = Color.FromKnownColor(KnownColor.LightYellow)
                ts2.GridLineColor = Color.LightYellow
                ts2.RowHeadersVisible = False
                ts2.ColumnHeadersVisible = False
                ts2.HeaderForeColor = System.Drawing.Color.Brown
                ts2.PreferredRowHeight = 55
                DgChOwn.ColumnHeaderHeight = 60
                ts2.ReadOnly = True
                DgChOwn.TableStyles.Add(ts2)
            End If


            ' By now TxtFont is set, so this call returns without changes.
            dsleased.Tables.Clear()
            Sub_FormatGrid(Dgleased)

            Daleased = New System.Data.OleDb.OleDbDataAdapter("select * from Page3c", clsCommonFunction.con)
            Daleased.Fill(dsleased, "Page3c")
            ' Deactive later tests this count before flushing Dgleased.
            IntDgCount3 = dsleased.Tables(0).Rows.Count
            Dsleased_Temp = dsleased

            Dgleased.DataSource = dsleased.Tables(0)
            Dim ts3 As New DataGridTableStyle
            ts3.MappingName = dsleased.Tables(0).TableName

            If clsCommonFunction.DataFileOpen Then

                Dim textcolpg3m As New DataGridEnableTextBoxColumn(1, False, 145, "") 'column 1
                Dim textcolpg3n As New DataGridEnableTextBoxColumn(2, False, 145, "") 'column 2
                ' Owner, relationship and monthly payments are grid columns 0 to 2, written to
                ' fields 1 to 3 of the Page3c row.
                Dim tblColspg3i As New DataGridEnableTextBoxColumn(3, True, 115, "#,#") 'column 3

                textcolpg3m.MappingName = "Pg3c_OwnerOfLeasedAssets"
                textcolpg3m.HeaderText = vbCrLf & "     Owner of Leased Assets"
                textcolpg3m.Width = 180
                textcolpg3m.NullText = ""
                textcolpg3m.TextBox.MaxLength = 25
                AddHandler textcolpg3m.TextBox.TextChanged, AddressOf DeactivateColumn2
                AddHandler textcolpg3m.CheckCellEnabled, AddressOf SetEnableValues

                textcolpg3n.MappingName = "Pg3c_RelationshipToFacility"
                textcolpg3n.HeaderText = vbCrLf & "     Relationship to Facility"
                textcolpg3n.Width = 180
                textcolpg3n.NullText = ""
                textcolpg3n.TextBox.MaxLength = 25
                AddHandler textcolpg3n.TextBox.TextChanged, AddressOf DeactivateColumn2
                AddHandler textcolpg3n.CheckCellEnabled, AddressOf SetEnableValues

                tblColspg3i.MappingName = "Pg3c_MonthlyPayments"
                tblColspg3i.HeaderText = vbCrLf & "    Monthly Payments"
                tblColspg3i.Width = 120
                tblColspg3i.NullText = ""
                ' Format "n" groups thousands and shows two decimals, so 1234.5 displays as
                ' 1,234.50 under a culture that uses commas and points.
                tblColspg3i.Format = "n"
                tblColspg3i.TextBox.MaxLength = 12
                AddHandler tblColspg3i.TextBox.TextChanged, AddressOf DeactivateColumn2
                AddHandler tblColspg3i.CheckCellEnabled, AddressOf SetEnableValues
                AddHandler tblColspg3i.TextBox.KeyPress, AddressOf ClsCommonValidation.Sub_DgNumKeyPress

                ' Add the DataGridTextBoxColumn to the DataGridTableStyle.
                ts3.GridColumnStyles.Add(textcolpg3m)
                ts3.GridColumnStyles.Add(textcolpg3n)
                ts3.GridColumnStyles.Add(tblColspg3i)


                ts3.RowHeadersVisible = False
            Else
                '' Create three DataGridTextBoxColumn objects.
                Dim tbCol9 As New DataGridTextBoxColumn
                Dim tbCol10 As New DataGridTextBoxColumn
                Dim tbCol11 As New DataGridTextBoxColumn

                tbCol9.MappingName = "Pg3c_OwnerOfLeasedAssets"
                tbCol9.HeaderText = vbCrLf & "     Owner of Leased Assets"
                tbCol9.Width = 180
                tbCol9.NullText = ""

                tbCol10.MappingName = "Pg3c_RelationshipToFacility"
                tbCol10.HeaderText = vbCrLf & "     Relationship to Facility"
                tbCol10.Width = 180
                tbCol10.NullText = ""

                tbCol11.MappingName = "Pg3c_MonthlyPayments"
                tbCol11.HeaderText = vbCrLf & "    Monthly Payments"
                tbCol11.Width = 120
                tbCol11.NullText = ""

                '' Add the three DataGridTextBoxColumn objects to the DataGridColumnStyles 
                ''  object of the DataGridTableStyle object.
                ts3.GridColumnStyles.Add(tbCol9)
                ts3.GridColumnStyles.Add(tbCol10)
                ts3.GridColumnStyles.Add(tbCol11)


                ts3.RowHeadersVisible = False
            End If

            If clsCommonFunction.DataFileOpen Then
                ts3.BackColor = Color.LightYellow
                ts3.SelectionBackColor = Color.LightYellow
                ts3.AlternatingBackColor = Color.LightYellow
                ts3.PreferredRowHeight = 25
                ts3.HeaderForeColor = Color.Brown
                Dgleased.TableStyles.Add(ts3)
            Else
                ts3.BackColor = Color.FromKnownColor(KnownColor.LightYellow)
                ts3.AlternatingBackColor = Color.FromKnownColor(KnownColor.LightYellow)
                ts3.GridLineColor = Color.LightYellow
                ts3.RowHeadersVisible = False
                ts3.ColumnHeadersVisible = False
                ts3.HeaderForeColor = System.Drawing.Color.Brown
                ts3.PreferredRowHeight = 55
                Dgleased.ColumnHeaderHeight = 60
                ts3.ReadOnly = True
                Dgleased.TableStyles.Add(ts3)
            End If


            ' The pickers start hidden in both modes and are shown only by Sub_DisplayDate and
            ' Sub_DisplayType.
            If clsCommonFunction.DataFileOpen = False Then
                ' Without an open data file all three grids are disabled, so they take no clicks
                ' or typing.
                Dgown5.Enabled = False
                DgChOwn.Enabled = False
                Dgleased.Enabled = False
                dtdate1.Visible = False
                CmbType.Visible = False

            Else
                Dgown5.Enabled = True
                DgChOwn.Enabled = True
                Dgleased.Enabled = True
                dtdate1.Visible = False
                CmbType.Visible = False
            End If

            ' Sorting stays off because Sub_UpdateData matches the grid's row index to the same
            ' index in a fresh, unsorted query of the table.
            ts1.AllowSorting = False
            ts3.AllowSorting = False
            ts2.AllowSorting = False


        Catch ex As Exception
            MessageBox.Show("error occurred while loading the Page 3 " & ex.Message)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Writes the current row of DgGrid to its table. It builds a fresh DataSet from a select
    ''' chosen by grid name, then compares the grid's current row index with the row count. A row
    ''' index past the end means the grid's new-row line, so a new DataRow is filled from the grid
    ''' and inserted. Otherwise the row at that index is overwritten field by field and only its
    ''' changes are sent. fieldCount is the number of grid columns copied on insert: 5 for Dgown5, 4
    ''' for DgChOwn and 3 for Dgleased.
    ''' </summary>
    Private Sub Sub_UpdateData(ByVal DgGrid As System.Windows.Forms.DataGrid, ByVal fieldCount As Integer, Optional ByVal BlnFalse As Boolean = False)
        Try
            Dim ds As New DataSet
            Dim strSQL As String = ""
            ' Whatever grid is being saved, the DgChOwn overlays are hidden unless DgChOwn's
            ' current cell is column 0 (type) or column 3 (date).
            If DgChOwn.CurrentCell.ColumnNumber <> 3 Then
                If DgChOwn.CurrentCell.ColumnNumber <> 0 Then
                    CmbType.Visible = False
                    dtdate1.Visible = False
                End If
            End If
            'determination of the SQL select function parameter
            If DgGrid.Name = Dgown5.Name Then
                ' Page3a names its columns with the key first; Page3b and Page3c take every
                ' column. In all three, field 0 is never written from the grid.
                strSQL = "select Pg3a_Page3a_PK,Pg3a_Name,Pg3a_Function,Pg3a_PercentageOfWWeek,Pg3a_PercentageOfOwnership,Pg3a_CompensationIncluded from Page3a"
            ElseIf DgGrid.Name = DgChOwn.Name Then
                strSQL = "select * from Page3b"
            ElseIf DgGrid.Name = Dgleased.Name Then
                strSQL = "select * from Page3c"
            End If


            ' The first adapter fills a table named for the grid, which becomes ds.Tables(0); the
            ' second, kept in adap, is the one the command builder below works from.
            adap = New OleDbDataAdapter(strSQL, clsCommonFunction.con)

            If DgGrid.Name = Dgown5.Name Then
                adap.Fill(ds, "Page3a")
            ElseIf DgGrid.Name = DgChOwn.Name Then
                adap.Fill(ds, "Page3b")
            ElseIf DgGrid.Name = Dgleased.Name Then
                adap.Fill(ds, "Page3c")
            End If

            adap = New OleDbDataAdapter(strSQL, clsCommonFunction.con)
            adap.Fill(ds)
            IntrowNumber = DgGrid.CurrentRowIndex
            Dim afield As Integer
            ' Example: the query returns 3 rows (indexes 0 to 2) and the grid's current row is 3,
            ' the new-row line, so this branch inserts.
            If IntrowNumber > ds.Tables(0).Rows.Count - 1 Then
                Dim dbn As OleDbCommandBuilder = New OleDbCommandBuilder(adap)
                Dim dr As DataRow = ds.Tables(0).NewRow()
                dr.BeginEdit()
                ' Grid columns 0 to fieldCount-1 go into fields 1 to fieldCount; field 0 is left
                ' to the database.
                For afield = 1 To fieldCount
                    dr(afield) = DgGrid.Item(IntrowNumber, afield - 1)
                Next
                ' A row whose first grid column is empty is not added, so the Update below sends
                ' no insert for it.
                If dr(1).ToString <> "" And Not IsDBNull(dr(1).ToString) Then
                    dr.EndEdit()
                    ds.Tables(0).Rows.Add(dr)
                End If

                If DgGrid.Name = Dgown5.Name Then
                    adap.Update(ds, "Page3a")
                ElseIf DgGrid.Name = DgChOwn.Name Then
                    adap.Update(ds, "Page3b")
                ElseIf DgGrid.Name = Dgleased.Name Then
                    adap.Update(ds, "Page3c")
                End If
                ' This insert branch reads every field from the grid and does not use
                ' StrValueChanged.
                Exit Sub
            Else
                Dim dbn As OleDbCommandBuilder = New OleDbCommandBuilder(adap)
                ' Rows(IntrowNumber) is the row at the same position in the fresh query, which
                ' lines up with the grid only while both keep the table's order.
                Dim updrow As DataRow = ds.Tables(0).Rows(IntrowNumber)
                updrow.BeginEdit()
                ' The column being edited takes its text from the editing text box, because the
                ' grid cell holds the old value until the edit is committed. The other columns are
                ' read from the grid. A box cleared to "" empties its field.
                Dim objValueChanged As Object = StrValueChanged
                If StrValueChanged = "" Then objValueChanged = DBNull.Value
                ' Example: Dgown5 with IntcolNumber 2 and StrValueChanged "40" sets field 3 to
                ' "40", and sets fields 1, 2, 4 and 5 from grid columns 0, 1, 3 and 4.
                If Not StrValueChanged Is Nothing Then
                    If DgGrid.Name = Dgown5.Name Or DgGrid.Name = DgChOwn.Name Or DgGrid.Name = Dgleased.Name Then
                        If IntcolNumber = 0 Then
                            updrow(1) = objValueChanged
                        Else
                            updrow(1) = DgGrid.Item(IntrowNumber, 0)
                        End If
                        If IntcolNumber = 1 Then
                            updrow(2) = objValueChanged
                        Else
                            updrow(2) = DgGrid.Item(IntrowNumber, 1)
                        End If
                        If IntcolNumber = 2 Then
                            updrow(3) = objValueChanged
                        Else
                            updrow(3) = DgGrid.Item(IntrowNumber, 2)
                        End If
                    End If
                    ' Only Dgown5 and DgChOwn have a fourth grid column, and only Dgown5 has a
                    ' fifth.
                    If DgGrid.Name = Dgown5.Name Or DgGrid.Name = DgChOwn.Name Then
                        If IntcolNumber = 3 Then
                            updrow(4) = objValueChanged
                        Else
                            updrow(4) = DgGrid.Item(IntrowNumber, 3)
                        End If
                    End If
                    If DgGrid.Name = Dgown5.Name Then
                        If IntcolNumber = 4 Then
                            updrow(5) = objValueChanged
                        Else
                            updrow(5) = DgGrid.Item(IntrowNumber, 4)
                        End If
                    End If
                Else
                    ' With no pending text, every field is copied from the grid.
                    If DgGrid.Name = Dgown5.Name Or DgGrid.Name = DgChOwn.Name Or DgGrid.Name = Dgleased.Name Then
                        updrow(1) = DgGrid.Item(IntrowNumber, 0)
                        updrow(2) = DgGrid.Item(IntrowNumber, 1)
                        updrow(3) = DgGrid.Item(IntrowNumber, 2)

                    End If
                    If DgGrid.Name = Dgown5.Name Or DgGrid.Name = DgChOwn.Name Then
                        updrow(4) = DgGrid.Item(IntrowNumber, 3)
                    End If
                    If DgGrid.Name = Dgown5.Name Then
                        updrow(5) = DgGrid.Item(IntrowNumber, 4)
                    End If
                End If

                updrow.EndEdit()
                'update function
                dbn.GetUpdateCommand()
                ' GetUpdateCommand, called just above, has the builder create the update from the
                ' select, which needs the table's primary key among the selected columns.
                ' GetChanges returns Nothing when no row changed, and then nothing is sent.
                Dim dsChanges As DataSet = ds.GetChanges()
                If dsChanges Is Nothing Then
                    Exit Sub
                End If
                If dsChanges.Tables(0).Rows.Count = 0 Then
                    Exit Sub
                End If
                If DgGrid.Name = Dgown5.Name Then
                    adap.Update(dsChanges, "Page3a")
                ElseIf DgGrid.Name = DgChOwn.Name Then
                    adap.Update(dsChanges, "Page3b")
                ElseIf DgGrid.Name = Dgleased.Name Then
                    adap.Update(dsChanges, "Page3c")
                End If
                ' After a send, the pending text is cleared so that the next save without typing
                ' reads the grid, and the grid is put back on the row that was saved.
                ds.AcceptChanges()
                StrValueChanged = Nothing
                DgGrid.CurrentRowIndex = IntrowNumber
                Exit Sub

            End If

        Catch ex As Exception
            ' Among the callers here only Deactive catches the rethrown exception; the event
            ' handlers and getUpdateParam pass it on.
            MsgBox("Sub_UpdateData " & ex.Message)
            Throw New Exception(ex.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Sets EnableValue to True for every cell asked about, whatever its row or column, and gives
    ''' it TxtFont, the bold 8-point font from Sub_FormatGrid.
    ''' </summary>
    Public Sub SetEnableValues(ByVal sender As Object, ByVal e As DataGridEnableEventArgs)
        ' Grid enables/disables all cells by events that Visible set 

        e.EnableValue = True
        e.textfont = TxtFont

    End Sub

    ''' <summary>
    ''' Pushes text still typed in each grid's current cell, in the order Dgown5, DgChOwn, Dgleased.
    ''' A grid is skipped when no data file is open, when its table had no rows at bind time, or
    ''' when its current cell's text box is not modified. StrValueChanged and IntcolNumber are
    ''' overwritten for each grid before its save, and any error is shown rather than rethrown.
    ''' </summary>
    Public Sub Deactive()
        Try
            If clsCommonFunction.DataFileOpen Then
                If IntDgCount1 > 0 Then
                    Dim cellsele As DataGridCell = Dgown5.CurrentCell

                    Dim textBox As TextBox = GetEmbeddedTextBox(cellsele.ColumnNumber, Dgown5, False)
                    If Not textBox Is Nothing Then
                        StrValueChanged = textBox.Text
                        IntcolNumber = Dgown5.CurrentCell.ColumnNumber
                        ' The field counts 5, 4 and 3 match the number of grid columns of each
                        ' table.
                        getUpdateParam(Dgown5, 5)
                    End If
                End If

                If IntDgCount2 > 0 Then
                    Dim cellsele As DataGridCell = DgChOwn.CurrentCell

                    Dim textBox As TextBox = GetEmbeddedTextBox(cellsele.ColumnNumber, DgChOwn, False)
                    If Not textBox Is Nothing Then
                        StrValueChanged = textBox.Text
                        IntcolNumber = DgChOwn.CurrentCell.ColumnNumber
                        getUpdateParam(DgChOwn, 4)

                    End If
                End If
                If IntDgCount3 > 0 Then
                    Dim cellsele As DataGridCell = Dgleased.CurrentCell

                    Dim textBox As TextBox = GetEmbeddedTextBox(cellsele.ColumnNumber, Dgleased, False)
                    If Not textBox Is Nothing Then
                        StrValueChanged = textBox.Text
                        IntcolNumber = Dgleased.CurrentCell.ColumnNumber
                        getUpdateParam(Dgleased, 3)

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Error has occurred during deactivate" & ex.Message)
        End Try
    End Sub 'Deactive

    'Trapping the text TextChanged Event , for every character change
    Private Sub DeactivateColumn(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Each keystroke in a Page3a text box saves the whole row: the box's text becomes
        ' StrValueChanged for the current column, and getUpdateParam sends it with five fields. A
        ' box not flagged Modified gives Nothing, and then no save runs.
        Dim cellsele As DataGridCell = Dgown5.CurrentCell
        Dim textBox As TextBox = GetEmbeddedTextBox(cellsele.ColumnNumber, Dgown5, False)
        Dim value As String = Dgown5(cellsele).ToString
        If Not textBox Is Nothing Then
            StrValueChanged = textBox.Text
            IntcolNumber = Dgown5.CurrentCell.ColumnNumber

            getUpdateParam(Dgown5, 5)

        End If

    End Sub

    'Trapping the text TextChanged Event , for every character change
    Private Sub DeactivateColumn1(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same pattern for Page3b, sent with four fields.
        Dim cellsele As DataGridCell = DgChOwn.CurrentCell
        Dim textBox As TextBox = GetEmbeddedTextBox(cellsele.ColumnNumber, DgChOwn, False)
        Dim value As String = DgChOwn(cellsele).ToString
        If Not textBox Is Nothing Then
            StrValueChanged = textBox.Text
            IntcolNumber = DgChOwn.CurrentCell.ColumnNumber

            getUpdateParam(DgChOwn, 4)

        End If

    End Sub

    'Trapping the text TextChanged Event , for every character change
    Private Sub DeactivateColumn2(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Same pattern for Page3c, sent with three fields.
        Dim cellsele As DataGridCell = Dgleased.CurrentCell
        Dim textBox As TextBox = GetEmbeddedTextBox(cellsele.ColumnNumber, Dgleased, False)
        Dim value As String = Dgleased(cellsele).ToString
        If Not textBox Is Nothing Then
            StrValueChanged = textBox.Text
            IntcolNumber = Dgleased.CurrentCell.ColumnNumber

            getUpdateParam(Dgleased, 3)

        End If

    End Sub

    ' function to retrieve text of changed data cell
    Private Function GetEmbeddedTextBox(ByVal col As Integer, ByVal DgGrid As DataGrid, Optional ByVal pBlnWithoutModify As Boolean = False) As TextBox
        ' Looks up the column style at index col in the grid's single table style, found by table
        ' name, and returns its embedded text box. With pBlnWithoutModify False, as every call
        ' here passes, the box is returned only when its Modified flag is set, meaning the user
        ' has changed its text; otherwise the result is Nothing.
        Dim columnStyle As DataGridTextBoxColumn
        If DgGrid.Name = Dgown5.Name Then
            columnStyle = CType(DgGrid.TableStyles("Page3a").GridColumnStyles(col), DataGridTextBoxColumn)
        ElseIf DgGrid.Name = DgChOwn.Name Then
            columnStyle = CType(DgGrid.TableStyles("Page3b").GridColumnStyles(col), DataGridTextBoxColumn)
        ElseIf DgGrid.Name = Dgleased.Name Then
            If Not DgGrid.TableStyles("Page3c").GridColumnStyles(col) Is Nothing Then
                columnStyle = CType(DgGrid.TableStyles("Page3c").GridColumnStyles(col), DataGridTextBoxColumn)
            End If
        End If

        Dim textBox As TextBox = Nothing
        If Not columnStyle Is Nothing Then
            If pBlnWithoutModify = False Then
                If columnStyle.TextBox.Modified Then
                    textBox = columnStyle.TextBox
                End If
            Else
                textBox = columnStyle.TextBox
            End If
        End If
        Return textBox
    End Function

    ''' <summary>
    ''' Enter is only recorded, and the key then goes on to the base processing as usual.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' trapping enter key pressing 
        If keyData = Keys.Enter Then
            BlnEnterPressed = True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ' Function that gets the required parameters for the sub update function
    Private Sub getUpdateParam(ByVal grd As System.Windows.Forms.DataGrid, ByVal fieldCount As Integer)

        ' IntrowNumber comes from the grid's current row whether or not Enter was pressed. The
        ' column is then taken from the current cell, replacing any IntcolNumber the caller set.
        If BlnEnterPressed = True Then
            IntrowNumber = grd.CurrentRowIndex
        Else
            IntrowNumber = grd.CurrentRowIndex
        End If
        IntcolNumber = grd.CurrentCell.ColumnNumber
        Call Sub_UpdateData(grd, fieldCount, False)

    End Sub

    ''' <summary>
    ''' Lays dtdate1 over DgChOwn's current cell, offset 20 pixels right and 18 down from the cell
    ''' bounds; for example, a cell at (300, 40) puts the picker at (320, 58).
    ''' </summary>
    Private Sub Sub_DisplayDate()
        Dim cellBounds As Rectangle = DgChOwn.GetCellBounds(DgChOwn.CurrentCell)
        dtdate1.Location = New Point(cellBounds.Left + 20, cellBounds.Top + 18)
        dtdate1.Visible = True
        dtdate1.BringToFront()
        ' A null cell keeps the picker's previous value. Otherwise, setting Value raises
        ' dtdate1_ValueChanged when the date differs, and that handler writes the date back and
        ' saves.
        If DgChOwn(DgChOwn.CurrentRowIndex, DgChOwn.CurrentCell.ColumnNumber) Is DBNull.Value Then
        Else
            dtdate1.Value = DgChOwn(DgChOwn.CurrentRowIndex, DgChOwn.CurrentCell.ColumnNumber)

        End If
        dtdate1.BackColor = DgChOwn.SelectionBackColor
        dtdate1.ForeColor = Color.White
        dtdate1.Show()

    End Sub
    ''' <summary>
    ''' Lays CmbType over DgChOwn's current cell, offset 16 pixels right and 18 down, and selects
    ''' the entry matching the cell's type.
    ''' </summary>
    Private Sub Sub_DisplayType()
        ' To display the combobox on the cell in the datagrid
        Dim cellBounds As Rectangle = DgChOwn.GetCellBounds(DgChOwn.CurrentCell)
        CmbType.Location = New Point(cellBounds.Left + 16, cellBounds.Top + 18)
        CmbType.Visible = True
        ' The four choices are rebuilt each time the combo box is shown.
        CmbType.Items.Clear()
        CmbType.Items.Insert(0, "None")
        CmbType.Items.Insert(1, "Ownership")
        CmbType.Items.Insert(2, "Licensure")
        CmbType.Items.Insert(3, "Certification")

        ' Trace for an empty type: index 1 (Ownership) is selected first, then the test below
        ' fails and index 0 (None) is set. Each change raises CmbType_SelectedIndexChanged, which
        ' can write the text into column 0 and save. A value other than the four names sets no
        ' index here.
        If DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "" Then
            CmbType.SelectedIndex = 1
        End If
        If Not DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "" And Not IsDBNull(DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString) Then
            If DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "None" Then
                CmbType.SelectedIndex = 0
            End If
            If DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "Ownership" Then
                CmbType.SelectedIndex = 1
            End If
            If DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "Licensure" Then
                CmbType.SelectedIndex = 2
            End If
            If DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "Certification" Then
                CmbType.SelectedIndex = 3
            End If

        Else
            CmbType.SelectedIndex = 0
        End If
        CmbType.BringToFront()
        CmbType.Show()
    End Sub

    ''' <summary>
    ''' Writes the picker's date into DgChOwn's current cell for any column but 0, then saves the
    ''' row with four fields. In column 1 the date becomes DtDateFrom. In column 2 the From cell is
    ''' read back, and a To earlier than From is replaced by From; for example, a To one day before
    ''' From ends equal to From, the picker is hidden and focus returns to the grid. Columns 1 and 3
    ''' hand the date to Sub_UpdateData as StrValueChanged.
    ''' </summary>
    Private Sub dtdate1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtdate1.ValueChanged
        Dim blnValChanged As Boolean
        If DgChOwn.CurrentCell.ColumnNumber > 0 Then
            IntcolNumber = DgChOwn.CurrentCell.ColumnNumber
            IntrowNumber = DgChOwn.CurrentRowIndex
            DgChOwn(IntrowNumber, IntcolNumber) = Me.dtdate1.Value
            If DgChOwn.CurrentCell.ColumnNumber = 1 Then
                DtDateFrom = CDate(DgChOwn(IntrowNumber, IntcolNumber))
            End If

            If DgChOwn.CurrentCell.ColumnNumber = 2 Then
                DtDateFrom = CDate(DgChOwn(IntrowNumber, IntcolNumber - 1))
                Dim DtDateTo As Date = CDate(DgChOwn(IntrowNumber, IntcolNumber))
                If DtDateFrom > DtDateTo Then
                    ' Under Option Strict Off the From date is stored as text here, so
                    ' Sub_UpdateData writes it into the To field.
                    StrValueChanged = DtDateFrom
                    DgChOwn(IntrowNumber, IntcolNumber) = DtDateFrom
                    dtdate1.Visible = False
                    DgChOwn.Focus()
                    mBlnDateChange = False
                    blnValChanged = True
                Else
                    mBlnDateChange = True
                End If
            Else
                StrValueChanged = Me.dtdate1.Value
            End If

            Sub_UpdateData(DgChOwn, 4, blnValChanged)

        End If

    End Sub
    ''' <summary>
    ''' A left click on a Dgown5 cell saves the current row with five fields. The exception is a
    ''' click while the shared rownumber and colnumber are both 0, which only records the position.
    ''' </summary>
    Private Sub Dgown5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Dgown5.MouseUp
        Dim hti As DataGrid.HitTestInfo
        If e.Button = MouseButtons.Left Then
            Dim myPoint As New Point(e.X, e.Y)
            hti = Dgown5.HitTest(myPoint)
            If hti.Type = DataGrid.HitTestType.Cell Then
                IntrowNumber = Dgown5.CurrentRowIndex
                If rownumber = 0 And colnumber = 0 Then
                    rownumber = Dgown5.CurrentRowIndex
                    colnumber = Dgown5.CurrentCell.ColumnNumber
                Else
                    Sub_UpdateData(Dgown5, 5)
                    rownumber = Dgown5.CurrentRowIndex
                    colnumber = Dgown5.CurrentCell.ColumnNumber
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Every move of the current cell saves the row that is current when the event fires, with five
    ''' fields.
    ''' </summary>
    Private Sub Dgown5_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dgown5.CurrentCellChanged
        Sub_UpdateData(Dgown5, 5)
    End Sub

    ''' <summary>
    ''' A left click on a DgChOwn cell picks the overlay: the date picker on column 3 when the row's
    ''' type in column 0 is filled, the type combo box on column 0, and neither elsewhere.
    ''' </summary>
    Private Sub DgChOwn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgChOwn.MouseUp
        Dim hti As DataGrid.HitTestInfo
        If e.Button = MouseButtons.Left Then
            Dim myPoint As New Point(e.X, e.Y)
            hti = DgChOwn.HitTest(myPoint)
            If hti.Type = DataGrid.HitTestType.Cell Then
                IntrowNumber = DgChOwn.CurrentRowIndex
                If DgChOwn.CurrentCell.ColumnNumber = 3 Then
                    If Not DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "" And Not IsDBNull(DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString) Then

                        Sub_DisplayDate()

                    Else
                        dtdate1.Visible = False
                    End If
                ElseIf DgChOwn.CurrentCell.ColumnNumber = 0 Then
                    Sub_DisplayType()
                Else
                    CmbType.Visible = False
                    dtdate1.Visible = False
                End If
                ' The click saves and records its position only while the shared colnumber is 0;
                ' once colnumber holds another column, clicks here leave saving to the cell-change
                ' handler.
                If colnumber = 0 Then
                    Sub_UpdateData(DgChOwn, 4)

                    rownumber = DgChOwn.CurrentRowIndex
                    colnumber = DgChOwn.CurrentCell.ColumnNumber
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the row first, then shows the overlay for the new cell under the same rules as the
    ''' click handler.
    ''' </summary>
    Private Sub DgChOwn_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgChOwn.CurrentCellChanged
        Sub_UpdateData(DgChOwn, 4)
        IntrowNumber = DgChOwn.CurrentRowIndex
        If DgChOwn.CurrentCell.ColumnNumber = 3 Then
            If Not DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString = "" And Not IsDBNull(DgChOwn(DgChOwn.CurrentRowIndex, 0).ToString) Then
                Sub_DisplayDate()
            Else
                dtdate1.Visible = False
            End If
        ElseIf DgChOwn.CurrentCell.ColumnNumber = 0 Then
            Sub_DisplayType()
        Else
            CmbType.Visible = False
            dtdate1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same click rule as Dgown5, saving with three fields.
    ''' </summary>
    Private Sub Dgleased_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Dgleased.MouseUp

        Dim hti As DataGrid.HitTestInfo
        If e.Button = MouseButtons.Left Then
            Dim myPoint As New Point(e.X, e.Y)
            hti = Dgleased.HitTest(myPoint)
            If hti.Type = DataGrid.HitTestType.Cell Then
                IntrowNumber = Dgleased.CurrentRowIndex
                If rownumber = 0 And colnumber = 0 Then
                    rownumber = Dgleased.CurrentRowIndex
                    colnumber = Dgleased.CurrentCell.ColumnNumber
                Else
                    Sub_UpdateData(Dgleased, 3)
                    rownumber = Dgleased.CurrentRowIndex
                    colnumber = Dgleased.CurrentCell.ColumnNumber
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Every move of the current cell saves the current Page3c row with three fields.
    ''' </summary>
    Private Sub Dgleased_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dgleased.CurrentCellChanged
        Sub_UpdateData(Dgleased, 3)

    End Sub

    ''' <summary>
    ''' Leaving from column 0 while on the add row puts a blank row at the end of the bound table,
    ''' where the add row is.
    ''' </summary>
    Private Sub DgChOwn_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DgChOwn.Leave
        If DgChOwn.CurrentCell.ColumnNumber = 0 Then
            Dim dr As DataRow
            Dim currowcount As Integer

            ' Example: Page3b holds 2 rows and the user leaves from row 2, the new-row line, so a
            ' blank row is inserted at index 2. Both branches insert at the current row count,
            ' which appends the row.
            If DgChOwn.CurrentRowIndex >= DsChOwn_Temp.Tables(0).Rows.Count Then
                dr = DsChOwn_Temp.Tables(0).NewRow()
                If DsChOwn_Temp.Tables(0).Rows.Count = 0 Then
                    DsChOwn_Temp.Tables(0).Rows.InsertAt(dr, DsChOwn_Temp.Tables(0).Rows.Count)
                Else
                    currowcount = DsChOwn_Temp.Tables(0).Rows.Count
                    DsChOwn_Temp.Tables(0).Rows.InsertAt(dr, currowcount)
                End If
                DgChOwn.Refresh()
            End If

        End If
    End Sub
    ''' <summary>
    ''' When DgChOwn's current column is 0, the chosen type, trimmed, is written into that cell
    ''' unless it is blank or there is no current row. The row is saved with four fields whichever
    ''' column is current. StrValueChanged is not set here, so the save takes column 0 from the grid
    ''' unless earlier text is still pending in StrValueChanged.
    ''' </summary>
    Private Sub CmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbType.SelectedIndexChanged
        Dim cellsele As DataGridCell = DgChOwn.CurrentCell
        If cellsele.ColumnNumber = 0 Then
            IntcolNumber = DgChOwn.CurrentCell.ColumnNumber
            IntrowNumber = DgChOwn.CurrentRowIndex
            If CmbType.Text.Trim <> "" And IntrowNumber <> -1 Then

                DgChOwn(IntrowNumber, IntcolNumber) = CmbType.Text.Trim

            End If
        End If
        Sub_UpdateData(DgChOwn, 4)

    End Sub
End Class
