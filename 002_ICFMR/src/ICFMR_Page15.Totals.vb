' Keeps the miscellaneous expense lines of page 15 and their total line in step with the database.
' A mouse-up on DgMiscPage15 saves the previously clicked cell through updateDataBaseMisc. It then
' calls updatepageMiscRow, which recomputes each line's adjustments from Page18b and its allowable
' expense, writes them back, and calls getTotalPage15. That sums the lines, shows rounded totals
' in TextBox2 to TextBox4, and Save_TotalMis stores those totals on key 23 and in row 18 of
' DgPage15. dbupdate and dbupdatemisc copy the current grid row and the row above it into freshly
' queried rows by index, then send the changes through the shared daData adapter.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports System.Globalization

Partial Public Class ICFMR_Page15
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The cell last clicked in DgMiscPage15, kept by its MouseUp handler so the next click can
    ''' save it; row 0 with column 0 also means nothing is recorded yet.
    ''' </summary>
    Dim colnumber As Integer
    Dim rownumber As Integer
    ''' <summary>
    ''' Running sums that getTotalPage15 resets to zero before each pass.
    ''' </summary>
    Dim TotExpenses, totAdjustments, totAllowExpenses As Double
    ''' <summary>
    ''' TextBox2, TextBox3 and TextBox4 show the miscellaneous expense, adjustment and allowable
    ''' totals; Save_TotalMis reads them back in that order.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
#Region " Code from/to database "
    Private Sub dbupdate()
        Try
            ' Pending edits in dsData are written with daData as it stands; ContinueUpdateOnError
            ' lets the other rows go through when one row fails.
            If dsData.HasChanges Then
                Dim oleDbCommandBuilder As New System.Data.OleDb.OleDbCommandBuilder(daData)
                daData.ContinueUpdateOnError = True
                daData.Update(dsData, dsData.Tables(0).TableName)
                dsData.AcceptChanges()


            Else


                ' With nothing pending, the table is queried again and the grid's current row and
                ' the row above it are copied in; the same index is used for grid and table, so
                ' the query must return rows in the grid's order.
                Dim ds As New DataSet
                Dim ds1 As DataSet
                Dim dr As DataRow
                daData = New System.Data.OleDb.OleDbDataAdapter("Select Pg15_Page15_PK,Pg15_SrNo,Pg15_Description,Pg15_ExpensePerBooks,Pg15_Adjustments,Pg15_AllowableExpenses from Page15 where Pg15_Page15_PK not in (19,20,21,22)", con)
                daData.Fill(ds)
                Dim oleDbCommandBuilder As New System.Data.OleDb.OleDbCommandBuilder(daData)
                dr = ds.Tables(0).Rows(DgPage15.CurrentRowIndex - 1)
                dr.BeginEdit()
                dr("Pg15_ExpensePerBooks") = DgPage15.Item(DgPage15.CurrentRowIndex - 1, 2)
                dr("Pg15_Adjustments") = DgPage15.Item(DgPage15.CurrentRowIndex - 1, 3)
                dr("Pg15_AllowableExpenses") = DgPage15.Item(DgPage15.CurrentRowIndex - 1, 4)
                dr.EndEdit()
                dr = ds.Tables(0).Rows(DgPage15.CurrentRowIndex)
                dr.BeginEdit()
                dr("Pg15_ExpensePerBooks") = DgPage15.Item(DgPage15.CurrentRowIndex, 2)
                dr("Pg15_Adjustments") = DgPage15.Item(DgPage15.CurrentRowIndex, 3)
                dr("Pg15_AllowableExpenses") = DgPage15.Item(DgPage15.CurrentRowIndex, 4)
                dr.EndEdit()


                oleDbCommandBuilder.GetUpdateCommand()
                ' GetChanges returns Nothing when no row was edited, which ends the save here.
                ds1 = ds.GetChanges
                If ds1 Is Nothing Then Exit Sub
                If ds1.Tables(0).Rows.Count = 0 Then Exit Sub
                ' Here a failing row stops the update with an exception, which reaches the
                ' handlers below.
                daData.ContinueUpdateOnError = False
                daData.Update(ds1)
                ds.AcceptChanges()


            End If
        Catch ex As System.IndexOutOfRangeException
        Catch ex As System.NullReferenceException
        Catch ex As System.ArgumentOutOfRangeException
        Catch ex As System.Exception
            ' Index, null and range errors are dropped without a message; any other error is
            ' reported.
            MsgBox("error while saving in database" & ex.Message)
        End Try

    End Sub


    Private Sub dbupdatemisc()
        Try
            Dim ds1 As DataSet

            Dim ds As New DataSet
            Dim dr As DataRow

            ' The lines above key 18, as in DgMiscPage15, so that its row indexes match.
            daData = New System.Data.OleDb.OleDbDataAdapter("Select Pg15_Page15_PK,Pg15_SrNo,Pg15_Description,Pg15_ExpensePerBooks,Pg15_Adjustments,Pg15_AllowableExpenses from Page15 where pg15_Page15_pk >18", con)
            daData.Fill(ds)

            Dim oleDbCommandBuilder As New System.Data.OleDb.OleDbCommandBuilder(daData)


            ' The first row has no row above it to copy.
            If DgMiscPage15.CurrentRowIndex > 0 Then
                dr = ds.Tables(0).Rows(DgMiscPage15.CurrentRowIndex - 1)

                dr.BeginEdit()
                dr("Pg15_ExpensePerBooks") = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex - 1, 2)
                dr("Pg15_Adjustments") = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex - 1, 3)
                dr("Pg15_AllowableExpenses") = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex - 1, 4)
                dr.EndEdit()
            End If

            ' The current row is written in every case, including row 0.
            dr = ds.Tables(0).Rows(DgMiscPage15.CurrentRowIndex)

            dr.BeginEdit()
            dr("Pg15_ExpensePerBooks") = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, 2)
            dr("Pg15_Adjustments") = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, 3)
            dr("Pg15_AllowableExpenses") = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, 4)
            dr.EndEdit()

            oleDbCommandBuilder.GetUpdateCommand()

            ds1 = ds.GetChanges

            If ds1 Is Nothing Then Exit Sub
            If ds1.Tables(0).Rows.Count = 0 Then Exit Sub

            ' The new adapter keeps its default ContinueUpdateOnError, so a failing row raises an
            ' error instead of being skipped.
            daData.Update(ds1)

            ds.AcceptChanges()


        Catch ex As System.IndexOutOfRangeException
        Catch ex As System.NullReferenceException
        Catch ex As System.ArgumentOutOfRangeException
        Catch ex As System.Exception
            MsgBox("error while saving in database" & ex.Message)
        End Try

    End Sub
#End Region
#Region "Page15Grid"
    Private Sub DgMiscPage15_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgMiscPage15.MouseUp
        If e.Button = MouseButtons.Left Then
            Dim myhittestinfo As DataGrid.HitTestInfo
            Dim pt As Point = New Point(e.X, e.Y)
            myhittestinfo = DgMiscPage15.HitTest(pt)
            If myhittestinfo.Type = DataGrid.HitTestType.Cell Then
                ' A click with nothing recorded only records the cell; a later click first saves
                ' the previously recorded cell through updateDataBaseMisc and then records the new
                ' one.
                If rownumber = 0 And colnumber = 0 Then
                    rownumber = DgMiscPage15.CurrentRowIndex
                    colnumber = DgMiscPage15.CurrentCell.ColumnNumber
                Else
                    IntrowNumber = rownumber
                    IntcolNumber = colnumber
                    updateDataBaseMisc(DgMiscPage15, 5, "Select * from Page15 where pg15_Page15_pk >18")
                    rownumber = DgMiscPage15.CurrentRowIndex
                    colnumber = DgMiscPage15.CurrentCell.ColumnNumber
                End If
            End If
        End If
        ' Runs on every mouse-up, for any button and any hit area, so the lines and totals are
        ' recalculated even when nothing was saved.
        Call updatepageMiscRow()
    End Sub
#End Region
#Region "Total Functions"
    Public Sub getTotalPage15()
        totAdjustments = 0
        TotExpenses = 0
        totAllowExpenses = 0
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim cmd As New OleDb.OleDbCommand

        cmd.CommandText = "Select * from Page15 where pg15_Page15_pk>18 and pg15_Page15_pk not in(23)"
        cmd.Connection = con
        da.SelectCommand = cmd
        da.Fill(ds)
        Try
            Dim i As Integer
            ' Key 23 is the total line itself, so the query leaves it out and it is not counted in
            ' its own total; DBNull cells add nothing.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Not IsDBNull(ds.Tables(0).Rows(i).Item("Pg15_ExpensePerBooks")) Then
                    TotExpenses = TotExpenses + CDbl(ds.Tables(0).Rows(i).Item("Pg15_ExpensePerBooks"))
                End If
                If Not IsDBNull(ds.Tables(0).Rows(i).Item("Pg15_AllowableExpenses")) Then
                    totAllowExpenses = totAllowExpenses + CDbl(ds.Tables(0).Rows(i).Item("Pg15_AllowableExpenses"))
                End If
            Next
            ' TextBox4 shows the expense total plus the adjustment total from Page18b, not the
            ' stored allowable column. For example, expenses of 1200.4 and 300.5 with adjustments
            ' of -250 show 1,501, -250 and 1,251 (from 1250.9).
            Dim d1 As Double = TotExpenses
            RoundToDollars(TextBox2, d1)
            Dim d2 As Double = GetTotalofAdjustments()
            RoundToDollars(TextBox3, d2)
            Dim d3 As Double = d1 + d2
            RoundToDollars(TextBox4, d3)

            ' Only index, null and range errors are dropped; others go back to the caller, as do
            ' errors from the fill above, which sits outside the Try.
            Call Save_TotalMis()
        Catch ex As System.IndexOutOfRangeException
        Catch ex As System.NullReferenceException
        Catch ex As System.ArgumentOutOfRangeException
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sums the Page18b amounts filed for page 15 against each line's key, over the lines above key
    ''' 18 except 23.
    ''' </summary>
    Public Function GetTotalofAdjustments() As Double
        Dim dSum As Double = 0
        ' This local daData hides the form's adapter, so the one dbupdate uses is left alone.
        Dim daData As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim cmd As New OleDb.OleDbCommand
        ' The left join keeps lines with no Page18b amount, whose summed adjustment is DBNull and
        ' is skipped below; the page number test sits in the join condition so amounts for other
        ' pages are not matched.
        cmd.CommandText = "SELECT b.Pg15_Page15_PK, b.Pg15_SrNo, b.Pg15_Description, b.Pg15_ExpensePerBooks, Sum(a.Pg18b_Amount) AS Pg15_Adjustments," & _
                            " b.Pg15_AllowableExpenses, a.Pg18b_PageNo FROM page15 AS b LEFT JOIN page18b AS a ON (b.Pg15_Page15_PK = a.Pg18b_ScheduleID and a.Pg18b_PageNo=15) " & _
                            " where b.Pg15_Page15_PK>18 and b.Pg15_Page15_PK NOT in (23) GROUP BY a.Pg18b_PageNo,b.Pg15_Page15_PK, b.Pg15_SrNo, b.Pg15_Description, b.Pg15_ExpensePerBooks," & _
                            " b.Pg15_AllowableExpenses, b.Pg15_Adjustments, a.Pg18b_ScheduleID Order By b.Pg15_Page15_PK"
        cmd.Connection = con
        daData.SelectCommand = cmd
        daData.Fill(ds)
        Dim i As Integer

        For i = 0 To ds.Tables(0).Rows.Count - 1
            If Not IsDBNull(ds.Tables(0).Rows(i).Item("Pg15_Adjustments")) Then
                dSum = dSum + CDbl(ds.Tables(0).Rows(i).Item("Pg15_Adjustments"))
            End If
        Next

        GetTotalofAdjustments = dSum
    End Function

    ''' <summary>
    ''' Shows d in T rounded to whole dollars, with thousands separators.
    ''' </summary>
    Private Sub RoundToDollars(ByVal T As TextBox, ByVal d As Double)
        ' AwayFromZero rounds 2.5 to 3 and -2.5 to -3, where the default would give 2 and -2; the
        ' fixed en-US format without user overrides shows 1234567.5 as 1,234,568 on any machine.
        T.Text = Math.Round(d, MidpointRounding.AwayFromZero).ToString("#,0", New CultureInfo("en-US", False).NumberFormat)
    End Sub

    ''' <summary>
    ''' Stores the miscellaneous totals of TextBox2-4 on key 23, the miscellaneous total line, and
    ''' shows them in its row of DgPage15, row 18.
    ''' </summary>
    Private Sub Save_TotalMis()
        Dim cmd As New OleDb.OleDbCommand
        ' The array index is intCol - 2, so column 2 takes TextBox2 and column 4 takes TextBox4.
        Dim txtTotals() As TextBox = {TextBox2, TextBox3, TextBox4}
        Dim intCol As Integer
        cmd.CommandText = "UPDATE Page15 SET Pg15_ExpensePerBooks = ?, Pg15_Adjustments = ?, Pg15_AllowableExpenses = ? WHERE Pg15_Page15_PK = 23"
        cmd.Connection = con
        For intCol = 2 To 4
            ' Commas are stripped first because Val stops at the first comma, so 1,501 would read
            ' as 1.
            DgPage15(18, intCol) = Val(Replace(txtTotals(intCol - 2).Text, ",", ""))
            ' OLE DB parameters bind by position, so adding them in column order matches the three
            ' placeholders.
            cmd.Parameters.AddWithValue("?", DgPage15(18, intCol))
        Next
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Brings the miscellaneous lines up to date: each line's adjustments are its page 15 amounts
    ''' on Page18b and its allowable expense is expense plus adjustments, in DgMiscPage15 and in the
    ''' database; then the totals below the grid and on key 23.
    ''' </summary>
    Private Sub updatepageMiscRow()
        Dim cmdAdj As New OleDb.OleDbCommand
        Dim cmdRow As New OleDb.OleDbCommand
        Dim drvMisc As DataRowView
        ' Both commands are reused for every line, so their parameters are cleared each time
        ' round.
        cmdAdj.CommandText = "SELECT Sum(Pg18b_Amount) FROM Page18b WHERE Pg18b_PageNo = 15 AND Pg18b_ScheduleID = ?"
        cmdAdj.Connection = con
        cmdRow.CommandText = "UPDATE Page15 SET Pg15_Adjustments = ?, Pg15_AllowableExpenses = ? WHERE Pg15_Page15_PK = ?"
        cmdRow.Connection = con
        For Each drvMisc In dsData.Tables(0).DefaultView
            cmdAdj.Parameters.Clear()
            cmdAdj.Parameters.AddWithValue("?", drvMisc("Pg15_Page15_PK"))
            ' A line with no Page18b rows gets DBNull from the sum; appending an empty string
            ' makes Val read it as 0. For example, an expense of 500 with amounts of 40 and -15
            ' gives adjustments of 25 and an allowable expense of 525.
            drvMisc.Row("Pg15_Adjustments") = Val(cmdAdj.ExecuteScalar() & "")
            drvMisc.Row("Pg15_AllowableExpenses") = Val(drvMisc("Pg15_ExpensePerBooks") & "") + drvMisc.Row("Pg15_Adjustments")
            cmdRow.Parameters.Clear()
            cmdRow.Parameters.AddWithValue("?", drvMisc.Row("Pg15_Adjustments"))
            cmdRow.Parameters.AddWithValue("?", drvMisc.Row("Pg15_AllowableExpenses"))
            cmdRow.Parameters.AddWithValue("?", drvMisc("Pg15_Page15_PK"))
            ' Each line is written at once, keyed by its Pg15_Page15_PK.
            cmdRow.ExecuteNonQuery()
        Next
        ' The lines' own edits were saved as they were typed.
        dsData.AcceptChanges()
        ' AcceptChanges has cleared the pending state, so dbupdate's HasChanges branch does not
        ' send these computed values again; the grid is then redrawn to show them.
        DgMiscPage15.Invalidate()
        ' getTotalPage15 then sums the values just written and stores them on key 23.
        getTotalPage15()
    End Sub
#End Region

End Class
