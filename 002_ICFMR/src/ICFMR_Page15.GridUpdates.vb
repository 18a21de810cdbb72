#Region "Imports"
Imports System.Data.OleDb

#End Region

Partial Public Class ICFMR_Page15
    Inherits System.Windows.Forms.Form

    Dim dsData As New DataSet
    Dim daData As New OleDbDataAdapter

    ''' <summary>
    ''' Binds the grid to the Page15 lines whose key is above 18; keys 18 and below are saved
    ''' through getUpdateParam instead.
    ''' </summary>
    Sub BlanK_DataGridMisc()

        Dim grdtblstylMisc As New DataGridTableStyle
        Dim oCmd As New OleDbCommand
        Dim column As DataGridTextBoxColumn
        dsData.Tables.Clear()

        oCmd.CommandText = "Select * from Page15 where pg15_Page15_pk >18"
        oCmd.Connection = clsCommonFunction.con
        daData.SelectCommand = oCmd

        daData.Fill(dsData, "Page15")

        ' 1. Create a table style


        grdtblstylMisc.MappingName = dsData.Tables(0).TableName

        column = New DataGridTextBoxColumn
        column.MappingName = "Pg15_SrNo" 'MUST match the table column NAME
        ' Chr(160) is a no-break space, used here to pad the header text.
        column.HeaderText = vbCrLf & "Ln" & Chr(160) & Chr(160) & vbCrLf & "#" & Chr(160) & Chr(160) & Chr(160)
        column.Width = 23
        column.ReadOnly = True
        column.NullText = ""
        column.Alignment = HorizontalAlignment.Right
        grdtblstylMisc.GridColumnStyles.Add(column)


        column = New DataGridTextBoxColumn
        column.MappingName = "Pg15_Description" 'MUST match the table column NAME
        column.HeaderText = " " & vbCrLf & _
                             "                             Miscellaneous Expense" & vbCrLf & _
                             "                             Other Administrative"
        column.Width = 300
        column.NullText = ""
        grdtblstylMisc.GridColumnStyles.Add(column)

        column = New DataGridTextBoxColumn
        column.MappingName = "Pg15_ExpensePerBooks" 'MUST match the table column NAME
        column.HeaderText = vbCrLf & "Expenses" & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            vbCrLf & "Per Book  " & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & _
            vbCrLf & "(a)  " & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160)
        column.Width = 140
        column.NullText = ""
        column.Alignment = HorizontalAlignment.Right
        grdtblstylMisc.GridColumnStyles.Add(column)

        column = New DataGridTextBoxColumn
        column.MappingName = "Pg15_Adjustments" 'MUST match the table column NAME
        column.HeaderText = vbCrLf & "Adjustments" & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & _
            vbCrLf & "(b)" & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
        column.Width = 100
        column.NullText = ""
        column.ReadOnly = True
        column.Alignment = HorizontalAlignment.Right
        grdtblstylMisc.GridColumnStyles.Add(column)
        ' Sorting stays off because saves match a grid row to a database row by position, so a
        ' re-sorted grid would write to the wrong record.
        grdtblstylMisc.AllowSorting = False

        column = New DataGridTextBoxColumn
        column.MappingName = "Pg15_AllowableExpenses" 'MUST match the table column NAME
        column.HeaderText = vbCrLf & "Allowable" & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            vbCrLf & "Expenses" & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            vbCrLf & "(c)  " & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160) & _
            Chr(160) & Chr(160) & Chr(160) & Chr(160) & Chr(160)
        column.Width = 140
        column.NullText = ""
        column.ReadOnly = True
        column.Alignment = HorizontalAlignment.Right
        grdtblstylMisc.GridColumnStyles.Add(column)

        ' 3. Set the DataSource property

        DgMiscPage15.DataSource = dsData.Tables(0)


        ' 4. Overload the default property values if you wish
        grdtblstylMisc.BackColor = Color.FromKnownColor(KnownColor.LightYellow)
        grdtblstylMisc.AlternatingBackColor = Color.FromKnownColor(KnownColor.LightYellow)
        grdtblstylMisc.GridLineColor = Color.Gray
        grdtblstylMisc.RowHeadersVisible = False
        grdtblstylMisc.ColumnHeadersVisible = False
        grdtblstylMisc.HeaderForeColor = Color.Brown
        grdtblstylMisc.PreferredRowHeight = 25
        DgMiscPage15.ColumnHeaderHeight = 50

        ' 5. Add the tablestyle to the grid, make sure you clear existing styles first
        DgMiscPage15.TableStyles.Clear()
        DgMiscPage15.TableStyles.Add(grdtblstylMisc)

    End Sub

    ''' <summary>
    ''' Chooses insert or update by position: a grid row index past the last row of strQuery's
    ''' result is inserted, otherwise the row at that same index is updated.
    ''' </summary>
    Private Sub updateDataBase(ByVal grd As DataGrid, ByVal fieldCount As Integer, ByVal strQuery As String)
        Dim intI As Integer
        Try
            Dim dsTemplate = New DataSet
            'Selecting the corresponding record of testkey from the database 
            If keydel = 1 Or keyback = 1 Then
                'deleting or backspaceing removes the last character
                'and after that even if user clicks on other rows the last value gets updated in the databse
                'for that this code has been written
                valueChanged = 0
                ' valueChanged now holds "0", so the expense column is written as 0.
                keydel = 0
                keyback = 0
            End If

            da = New OleDbDataAdapter(strQuery, clsCommonFunction.con)

            ' This fill is used only to count existing rows.
            da.Fill(dsTemplate)

            If IntrowNumber > (dsTemplate.Tables(0).Rows.Count - 1) Then
                'inserting the records when the testkey is added for the first time 
                'Opening for insert
                Dim dsTemplateNew As New DataSet
                Dim da As New OleDbDataAdapter(strQuery, clsCommonFunction.con)

                da.Fill(dsTemplateNew, "Page15")

                'Build insert command.
                Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)

                Dim dr As DataRow = dsTemplateNew.Tables(0).NewRow
                dr.BeginEdit()

                'If we have made a change on the grid
                For intI = 1 To fieldCount
                    ' Grid column intI is copied to table column intI, and table column 0 is never
                    ' set here.
                    dr(intI) = grd.Item(IntrowNumber, intI)
                Next
                dr.EndEdit()
                dsTemplateNew.Tables(0).Rows.Add(dr)

                'Let the data adapter make the database match the DataSet_again
                da.Update(dsTemplateNew)
            Else
                Dim da As New OleDbDataAdapter(strQuery, clsCommonFunction.con)
                Dim dsTemplateNew As New DataSet
                da.Fill(dsTemplateNew, "Page15")

                'Build update command.
                Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
                Dim dr As DataRow = dsTemplateNew.Tables(0).Rows(IntrowNumber)

                dr.BeginEdit()

                'If we have made a change on the grid
                If valueChanged <> Nothing Then
                    dr(3) = valueChanged
                    dr(5) = grd.Item(IntrowNumber, 4)
                Else

                    ' With no pending edit there is nothing to save; a cleared expense cell ("")
                    ' is saved as 0.
                    If valueChanged Is Nothing Then
                        Exit Sub
                    End If
                    dr(3) = IIf(valueChanged.Length = 0, 0, valueChanged)
                    dr(5) = grd.Item(IntrowNumber, 4)
                End If

                dr.EndEdit()

                cb.GetUpdateCommand()
                'update changed records
                ' Return a DataSet of changed records.
                Dim dsChanges As DataSet

                dsChanges = dsTemplateNew.GetChanges

                'Make sure there are records to update
                If dsChanges Is Nothing Then
                    ' Nothing changed, so no database write happens.
                    Exit Sub
                ElseIf dsChanges.Tables(0).Rows.Count = 0 Then
                    Exit Sub
                End If

                da.Update(dsChanges, "Page15")
                ' Only dsChanges was sent to the database, so the source rows still need their
                ' changes accepted.
                dsTemplateNew.AcceptChanges()
                valueChanged = Nothing
            End If
        Catch Exp As System.ArgumentOutOfRangeException

        Catch Exp As System.IndexOutOfRangeException

        Catch Exp As System.NullReferenceException

        Catch Exp As System.Exception
            ' Any other failure is only shown to the user.
            MsgBox(Exp.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Pending text typed into a cell; Nothing means there is no pending edit.
    ''' </summary>
    Dim valueChanged As String
    Dim valueChangedmisc As String
    Private Sub getUpdateParam(ByVal grd As DataGrid)
        Dim StrQuery As String

        If enterpressed = 1 Then
            ' Enter on row 7 moves the cell to row 8, column 2, and the row saved below is then
            ' row 8.
            If grd.CurrentRowIndex = 7 Then
                Dim gridCell As DataGridCell = New DataGridCell()
                gridCell.ColumnNumber = 2
                gridCell.RowNumber = grd.CurrentRowIndex + 1
                'Toggle to the next row as active cell.
                grd.CurrentCell = gridCell
                grd.CurrentRowIndex = gridCell.RowNumber
            End If
            IntrowNumber = grd.CurrentRowIndex
        Else
            IntrowNumber = grd.CurrentRowIndex
        End If

        IntcolNumber = grd.CurrentCell.ColumnNumber

        StrQuery = "Select * from Page15 where pg15_Page15_pk <=18"
        ' Passes 5 as fieldCount, one per table column from 1 to 5.
        updateDataBase(grd, 5, StrQuery)
    End Sub
    Dim keydel As Integer
    Dim keyback As Integer
    ''' <summary>
    ''' Grid column n maps to table column n+1, so the Adjustments column (grid 3, table 4) is never
    ''' written.
    ''' </summary>
    Private Sub updateDataBaseMisc(ByVal grd As DataGrid, ByVal fieldCount As Integer, ByVal strQuery As String)
        Try
            Dim dsTemplate = New DataSet
            'Selecting the corresponding record of testkey from the database 

            da = New OleDbDataAdapter(strQuery, clsCommonFunction.con)

            da.Fill(dsTemplate, "Page15")

            If IntrowNumber > (dsTemplate.Tables(0).Rows.Count - 1) Then
                'inserting the records when the testkey is added for the first time 
                'Opening for insert

                Dim dsTemplateNew As New DataSet
                Dim da As New OleDbDataAdapter(strQuery, clsCommonFunction.con)

                da.Fill(dsTemplateNew, "Page15")

                'Build insert command.
                Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)

                Dim dr As DataRow = dsTemplateNew.Tables(0).NewRow
                dr.BeginEdit()
                ' With no pending value, the current column is written as "0".
                If valueChangedmisc IsNot Nothing Then

                Else
                    valueChangedmisc = 0
                End If
                ' The column being edited takes the pending value, and the other columns are read
                ' from the grid.
                If IntcolNumber = 0 Then
                    dr(1) = valueChangedmisc
                    valueChangedmisc = Nothing
                Else
                    dr(1) = grd.Item(IntrowNumber, 0)
                End If
                If IntcolNumber = 1 Then
                    dr(2) = valueChangedmisc
                    valueChangedmisc = Nothing
                Else
                    dr(2) = grd.Item(IntrowNumber, 1)
                End If
                If IntcolNumber = 2 Then
                    dr(3) = valueChangedmisc
                    valueChangedmisc = Nothing
                Else
                    dr(3) = grd.Item(IntrowNumber, 2)
                End If

                'If we have made a change on the grid

                dr(5) = grd.Item(IntrowNumber, 4)
                dr.EndEdit()

                dsTemplateNew.Tables(0).Rows.Add(dr)

                'Let the data adapter make the database match the DataSet_again
                da.Update(dsTemplateNew, "Page15")

            Else
                Dim da As New OleDbDataAdapter(strQuery, clsCommonFunction.con)
                Dim dsTemplateNew As New DataSet
                da.Fill(dsTemplateNew, "Page15")

                'Build update command.
                Dim cb As OleDbCommandBuilder = New OleDbCommandBuilder(da)
                Dim dr As DataRow = dsTemplateNew.Tables(0).Rows(IntrowNumber)

                dr.BeginEdit()

                ' With no pending edit there is nothing to save.
                If valueChangedmisc IsNot Nothing Then

                Else
                    Exit Sub
                End If
                ' In the update path the line number in grid column 0 is not written back.
                If IntcolNumber = 1 Then
                    dr(2) = valueChangedmisc
                    valueChangedmisc = Nothing
                Else
                    dr(2) = grd.Item(IntrowNumber, 1)
                End If

                ' The expense column changes only when it is the current column.
                If IntcolNumber = 2 Then
                    If valueChangedmisc.Length = 0 Then
                        dr(3) = 0
                    Else
                        dr(3) = valueChangedmisc
                    End If
                    valueChangedmisc = Nothing
                End If


                dr(5) = grd.Item(IntrowNumber, 4)
                dr.EndEdit()

                cb.GetUpdateCommand()
                'update changed records
                ' Return a DataSet of changed records.
                Dim dsChanges As DataSet

                dsChanges = dsTemplateNew.GetChanges

                'Make sure there are records to update
                If dsChanges Is Nothing Then
                    Exit Sub
                ElseIf dsChanges.Tables(0).Rows.Count = 0 Then
                    Exit Sub
                End If

                da.Update(dsChanges, "Page15")
                dsTemplateNew.AcceptChanges()
                valueChangedmisc = Nothing
            End If

        Catch Exp As Exception
            MsgBox(Exp.Message)
        End Try
    End Sub
    Private Sub getUpdateParamMisc(ByVal grd As DataGrid)
        ' Both branches do the same thing, so Enter does not move the cell in this grid.
        If enterpressed = 1 Then
            IntrowNumber = grd.CurrentRowIndex

        Else
            IntrowNumber = grd.CurrentRowIndex

        End If

        IntcolNumber = grd.CurrentCell.ColumnNumber

        ' Rows above key 18 are the ones shown by BlanK_DataGridMisc, so row indexes here match
        ' that grid.
        Dim StrQuery As String = "Select * from Page15 where pg15_Page15_pk >18"
        updateDataBaseMisc(grd, 5, StrQuery)
    End Sub

End Class
