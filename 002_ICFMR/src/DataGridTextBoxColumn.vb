Imports System.Windows.Forms
Imports System.Drawing

' Defining an event to change values (see the ChengeVal
'sub in the Form which holds the user control).
Public Delegate Sub ComboValueChanged(ByVal rowNum As Integer, _
ByVal newVal As Object)


''' <summary>
''' Text column that shows a combo box over the cell while it is edited. Selections are reported
''' through the ComboValueChanged delegate.
''' </summary>
Public Class DataGridComboBoxColumn_1
    Inherits DataGridTextBoxColumn

    ' Holds the associated combo.
    Public WithEvents ColumnComboBox As ComboBox
    ' A reference to the currency manager used.
    Private WithEvents _source As CurrencyManager
    ' The row number being edited.
    Private _rowNum As Integer
    ' A flag that holds if editing is under way or not.
    Private _isEditing As Boolean = False
    ' A reference to the event method - to be activated
    ' when the selection changes.
    Private _valueChanging As ComboValueChanged

    ' Will be used to prevent the addition of new rows.
    Public _RowCount As Integer

    ''' <summary>
    ''' Each combo column keeps its own baseline, which creating it resets.
    ''' </summary>
    Public Sub New(ByVal valueChanging As ComboValueChanged)
        _RowCount = -1
        ' Get the reference the the main form.
        _valueChanging = valueChanging
        ' Instanciate the combo box.
        ColumnComboBox = New ComboBox

        ' Leaving the combo writes its text into the cell and hides it.
        AddHandler ColumnComboBox.Leave, AddressOf LeaveComboBox

        ' Add event handlers.
        AddHandler ColumnComboBox.Enter, AddressOf ComboMadeCurrent

        AddHandler ColumnComboBox.SelectedIndexChanged, _
        AddressOf ComboIndexChanged
    End Sub


    Protected Overrides Sub Edit(ByVal source As CurrencyManager, _
    ByVal rowNum As Integer, ByVal bounds As Rectangle, _
    ByVal readOnly1 As Boolean, ByVal instantText As String, _
    ByVal cellIsVisible As Boolean)


        ' The first edit after construction records the current row count as the baseline.
        If _RowCount = -1 Then _RowCount = source.Count

        ' If the source has grown since the last edit, its last row, the one added, is removed
        ' again; an edit of that row then ends here. The count left becomes the new baseline.
        If _RowCount < source.Count Then
            source.RemoveAt(source.Count - 1)
            If rowNum >= source.Count Then Exit Sub
        End If

        _RowCount = source.Count

        ' The base edit positions the text box, so this must run before its location and size are
        ' copied.
        MyBase.Edit(source, rowNum, bounds, readOnly1, instantText, _
          cellIsVisible)

        ' Purpose: Make the combobox align with the grid.
        '-------------------------------------------------
        _rowNum = rowNum
        _source = source

        ColumnComboBox.Parent = Me.TextBox.Parent
        ColumnComboBox.Location = Me.TextBox.Location
        ' This location replaces the previous one: the combo sits 200 pixels left of the cell.
        ColumnComboBox.Location = _
          New Point(Me.TextBox.Location.X - 200, Me.TextBox.Location.Y)
        ' The width set here is later replaced by the fixed width of 270.
        ColumnComboBox.Size = New Size(Me.TextBox.Size.Width, Me.ColumnComboBox.Size.Height)

        ' Remove the event handler to prevent an event to
        ' occur when text is assigned to the combobox.
        RemoveHandler ColumnComboBox.SelectedIndexChanged, _
          AddressOf ComboIndexChanged
        ' The handler is detached around this assignment so that copying the cell text does not
        ' report a selection change.
        ColumnComboBox.Text = Me.TextBox.Text

        ' Reactivate the event handler.
        AddHandler ColumnComboBox.SelectedIndexChanged, _
          AddressOf ComboIndexChanged


        ' Hiding the text box leaves only the combo visible over the cell.
        Me.TextBox.Visible = False

        ColumnComboBox.Visible = True
        ColumnComboBox.BringToFront()
        ColumnComboBox.Focus()

        ColumnComboBox.Width = 270
        ' The list opens at once, so the user picks with one click.
        ColumnComboBox.DroppedDown = True

    End Sub

    ''' <summary>
    ''' Writes the combo text only when an edit started through Enter. It always returns True, so
    ''' the grid never rejects the commit.
    ''' </summary>
    Protected Overrides Function Commit(ByVal dataSource As _
      CurrencyManager, ByVal rowNum As Integer) As Boolean

        ' Set the column value with the combobox text.
        If _isEditing Then
            _isEditing = False
            Me.SetColumnValueAtRow(dataSource, rowNum, _
              ColumnComboBox.Text)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Passes the row being edited and SelectedValue to the form, which is Nothing when no item is
    ''' selected. The combo is then hidden.
    ''' </summary>
    Private Sub ComboIndexChanged(ByVal sender As Object, _
      ByVal e As EventArgs)

        ' Pass the change in value to the form.
        _valueChanging(_rowNum, ColumnComboBox.SelectedValue)
        ColumnComboBox.Visible = False
    End Sub


    Private Sub ComboMadeCurrent(ByVal sender As Object, _
      ByVal e As EventArgs)

        ' Set the flag to true when editing is under way.
        _isEditing = True
    End Sub


    ''' <summary>
    ''' Stores the text and repaints the column only while editing. The combo is hidden either way.
    ''' </summary>
    Private Sub LeaveComboBox(ByVal sender As Object, _
      ByVal e As EventArgs)
        If _isEditing Then
            ' Force invalidation of the cell to repaint it.
            Me.SetColumnValueAtRow(_source, _rowNum, _
            ColumnComboBox.Text)
            _isEditing = False
            Me.Invalidate()
        End If

        ' Hide the combo
        ColumnComboBox.Hide()
    End Sub

    Protected Overrides Sub Abort(ByVal rowNum As Integer)
        ' No processing needed. Just overriding to provide
        ' a function.
    End Sub

    ''' <summary>
    ''' These overrides return 0, an empty size or draw nothing, so the grid renders nothing in this
    ''' column's cells.
    ''' </summary>
    Protected Overrides Function GetMinimumHeight() As Integer
    End Function

    Protected Overrides Function GetPreferredHeight( _
      ByVal g As Graphics, ByVal value As Object) As Integer

    End Function

    Protected Overrides Function GetPreferredSize( _
      ByVal g As Graphics, ByVal value As Object) As Size

    End Function

    Protected Overrides Sub Paint(ByVal g As Graphics, _
      ByVal bounds As Rectangle, ByVal source As CurrencyManager, _
      ByVal rowNum As Integer)

    End Sub

    Protected Overrides Sub Paint(ByVal g As Graphics, _
      ByVal bounds As Rectangle, ByVal source As CurrencyManager, _
      ByVal rowNum As Integer, ByVal alignToRight As Boolean)

    End Sub

End Class

''' <summary>
''' Asks CheckCellEnabled handlers for each cell. Disabled cells are painted grey and cannot be
''' edited. A column with SetCellFormat handlers is painted as they say and is read-only.
''' </summary>
Public Class DataGridEnableTextBoxColumn

    Inherits System.Windows.Forms.DataGridTextBoxColumn
    Event SetCellFormat As FormatCellEventHandler
    Public Delegate Sub EnableCellEventHandler(ByVal sender As Object, ByVal e As DataGridEnableEventArgs)
    Private _col As Integer
    Private mBlnSpaceBefore As Boolean
    Private mIntWidth As Integer
    Dim formatChar As String
    ' One grey background serves every disabled cell.
    Private Shared ReadOnly mDisabledBackBrush As New SolidBrush(Color.FromArgb(212, 207, 201))

    Public Sub New(ByVal column As Integer)
        _col = column
    End Sub

    ''' <summary>
    ''' pBlnSpaceBefore right-aligns the text, ending it pIntWidth pixels from the cell's left edge.
    ''' pformatChar is a numeric format string.
    ''' </summary>
    Public Sub New(ByVal column As Integer, ByVal pBlnSpaceBefore As Boolean, ByVal pIntWidth As Integer, Optional ByVal pformatChar As String = "")
        _col = column
        mBlnSpaceBefore = pBlnSpaceBefore
        mIntWidth = pIntWidth
        formatChar = pformatChar
    End Sub

    ' This event customizes what occurs when the user chooses to
    ' edit a datagrid cell that has editing disable programatically
    Public Event CheckCellEnabled As EnableCellEventHandler


    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        Dim boolEnable As Boolean = True
        Dim intCharLength, intStrFormatLength As Integer
        Dim dblCellValue As Double

        Dim cellValue As String = GetColumnValueAtRow(source, rowNum).ToString() ' Get the value of the cell

        ' An empty format string compares equal to Nothing, so raw cell text is drawn unformatted.
        If formatChar <> Nothing Then
            ' Logic to set up the format. If 0 entered. it give format '#,0' instead of '#,#'
            ' Val stops at the first non-numeric character, so "1,234" becomes 1. 1234567 with
            ' "#,#" shows as "1,234,567".
            dblCellValue = Val(cellValue)

            cellValue = dblCellValue.ToString(IIf(formatChar = "#,#" And cellValue = "0", "#,0", formatChar))

        End If

        Dim formatStr As StringFormat
        ' Handlers decide EnableValue and may supply forebrush and textfont, which are used below.
        Dim args As New DataGridEnableEventArgs(rowNum, _col, boolEnable)
        RaiseEvent CheckCellEnabled(Me, args)

        'If the cell is disabled, then repaint in gray or specified color
        If Not (args.EnableValue) Then
            ' A disabled cell gets an RGB(212,207,201) grey background, and its text uses the
            ' handler's brush or black.
            backBrush = mDisabledBackBrush
            If Not (args.forebrush Is Nothing) Then
                foreBrush = args.forebrush
            Else
                foreBrush = Brushes.Black
            End If
        End If
        ' SetCellFormat's handlers may give the cell its own background, text brush and font; the
        ' column is told by its place in the table style.
        Dim fmtArgs As New DataGridFormatCellEventArgs(rowNum, DataGridTableStyle.GridColumnStyles.IndexOf(Me), cellValue)
        RaiseEvent SetCellFormat(Me, fmtArgs)
        If Not fmtArgs.backbrush Is Nothing Then backBrush = fmtArgs.backbrush
        If Not fmtArgs.forebrush Is Nothing Then foreBrush = fmtArgs.forebrush
        If Not fmtArgs.textfont Is Nothing Then args.textfont = fmtArgs.textfont
        MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight) 'Paint Base

        ' temporarily change the background of the cell to erase the 
        ' old text. We need to do this, but it causes flashing of the 
        ' cell and an update of the entire row

        ' Get character length
        intCharLength = Math.Ceiling(g.MeasureString("c", args.textfont, 20, StringFormat.GenericTypographic).Width)

        ' Covers the text drawn by the base paint so that only the formatted string appears.
        g.FillRectangle(backBrush, bounds)
        ' output_txt is string what you want to print. bound is old one.
        ' Find the maximum length that this string can be given the current font
        intStrFormatLength = Math.Min(cellValue.Length, bounds.Width / intCharLength)

        If mBlnSpaceBefore Then
            bounds.X = bounds.X + mIntWidth
            formatStr = New StringFormat()
            ' With a point and Far alignment, the text ends at X, which right-aligns it at
            ' bounds.X plus mIntWidth.
            formatStr.Alignment = StringAlignment.Far
            'Draw the string maximum length with new bound
            g.DrawString(cellValue.Substring(0, intStrFormatLength), args.textfont, foreBrush, bounds.X, bounds.Y + 2, formatStr)
            formatStr.Dispose()

        Else
            ' Draw the string maximum length with new bound
            g.DrawString(cellValue.Substring(0, intStrFormatLength), args.textfont, foreBrush, bounds.X, bounds.Y + 2)

        End If



    End Sub


    ''' <summary>
    ''' The base edit starts only when handlers leave EnableValue True. Clicking a disabled cell
    ''' does nothing. A column painted through SetCellFormat only shows its text.
    ''' </summary>
    Protected Overloads Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        Dim boolEnable As Boolean = True
        Dim args As New DataGridEnableEventArgs(rowNum, _col, boolEnable)
        RaiseEvent CheckCellEnabled(Me, args)
        If args.EnableValue And SetCellFormatEvent Is Nothing Then MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
    End Sub

End Class
