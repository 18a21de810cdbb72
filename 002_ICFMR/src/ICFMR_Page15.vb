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
	Dim enterpressed As Integer
	Dim da As OleDbDataAdapter
	Public IntrowNumber As Integer
	Public IntcolNumber As Integer
	'Flag for Deactivate() Intdeactive=1/0|Intdeactive=0 will prevent any update at deactivate() and when it is set at 1 then update can be done at deactivate().
	Public intDeactivate As Integer
	Dim isGrdMisc As Boolean
	Friend WithEvents DgPage15 As RalbeTia.SizableColumnHeaderDataGrid
    Friend WithEvents DgMiscPage15 As RalbeTia.SizableColumnHeaderDataGrid
#Region "Update Cell Content."
	Private Sub cellupdate()
        Try
            Dim db As New DataSet
            da = New OleDbDataAdapter("Select * from Page15 where pg15_Page15_pk <=18", con)
            da.Fill(db)
            ' The pk boundary of 18 splits the table between the two grids: this grid takes keys
            ' up to 18 and the misc grid takes keys above 18. Both queries must keep the same
            ' boundary.
            If DgPage15.CurrentRowIndex > db.Tables(0).Rows.Count - 1 Then
                Dim cb As New OleDbCommandBuilder(da)
                ' A new row whose first column is still empty is not saved.
                If DgPage15.Item(DgPage15.CurrentRowIndex, 0) Is DBNull.Value Then Exit Sub
                Dim drow As DataRow = db.Tables(0).NewRow
                drow.BeginEdit()
                drow(3) = DgPage15(DgPage15.CurrentRowIndex, 3)
                drow(4) = DgPage15(DgPage15.CurrentRowIndex, 4)
                drow(5) = DgPage15(DgPage15.CurrentRowIndex, 5)

                drow.EndEdit()
                db.Tables(0).Rows.Add(drow)
                ' Asking for the insert command makes the builder generate it before Update runs.
                cb.GetInsertCommand()
                Dim DB1 As New DataSet
                DB1 = db.GetChanges
                ' GetChanges returns Nothing when no row changed, so there is nothing to send.
                If DB1 Is Nothing Then Exit Sub
                If DB1.Tables(0).Rows.Count = 0 Then Exit Sub
                Dim x As Integer
                x = da.Update(DB1)
            Else
                da = New OleDbDataAdapter("Select * from Page15 where pg15_Page15_pk <=18", con)
                da.Fill(db)
                Dim cb As New OleDbCommandBuilder(da)
                Dim drow As DataRow
                ' When enterpressed is not 0, the edit belongs to the row above the current one,
                ' so that row is written.
                If enterpressed = 0 Then
                    drow = db.Tables(0).Rows.Item(DgPage15.CurrentRowIndex)
                Else
                    drow = db.Tables(0).Rows.Item(DgPage15.CurrentRowIndex - 1)
                End If

                drow.BeginEdit()
                If DgPage15.CurrentCell.ColumnNumber = 0 Then
                    If enterpressed = 0 Then
                        ' Column 0 is not copied to itself: the last table column takes grid
                        ' column Count-2.
                        drow(db.Tables(0).Columns.Count - 1) = DgPage15.Item(DgPage15.CurrentRowIndex, db.Tables(0).Columns.Count - 2)
                    Else
                        drow(db.Tables(0).Columns.Count - 1) = DgPage15.Item(DgPage15.CurrentRowIndex - 1, db.Tables(0).Columns.Count - 2)
                    End If
                Else
                    If enterpressed = 0 Then
                        ' Table columns are one ahead of grid columns. For example, grid column 1
                        ' goes to table column 2, and grid column 3 goes to table column 4.
                        drow(DgPage15.CurrentCell.ColumnNumber + 1) = DgPage15.Item(DgPage15.CurrentRowIndex, DgPage15.CurrentCell.ColumnNumber)
                        ' The second copy can run past the last column. That failure is ignored so
                        ' the first copy is still saved.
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

                Dim DB1 As New DataSet
                DB1 = db.GetChanges
                If DB1 Is Nothing Then Exit Sub
                If DB1.Tables(0).Rows.Count = 0 Then Exit Sub
                Dim x As Integer
                x = da.Update(DB1)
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

    Private Sub DgPage15_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Column 2 is locked and cleared on rows 0 and 7. On row 18 it is locked but keeps its
        ' text.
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
        If DgPage15.CurrentRowIndex = 18 Then
            Dim T As TextBox = GetEmbeddedTextBox(2, True)
            T.ReadOnly = True
        End If

        If DgPage15.CurrentRowIndex = 0 Then
            Dim T As TextBox = GetEmbeddedTextBox(2, True)
            T.ReadOnly = True
            getUpdateParam(DgPage15)
        End If

        ' Marks the standard grid as the one in use.
        isGrdMisc = False
        Dim GrddgC As DataGridCell
        ' Leaving column 3 jumps to column 2 of the next row. The target is column 2, so if the
        ' handler runs again it skips this branch.
        If DgPage15.CurrentCell.ColumnNumber = 3 Then
            GrddgC.ColumnNumber = 2
            GrddgC.RowNumber = DgPage15.CurrentRowIndex + 1
            DgPage15.CurrentCell = GrddgC
            getUpdateParam(DgPage15)

        End If

        ' Every cell change in this grid saves at once.
        dbupdate()

    End Sub

#Region "Deactivate"


#Region "Deactivate Event"
	Sub Deactive()
        Try
            ' The position is recorded only while a data file is open.
            If DataFileOpen = True Then
                IntrowNumber = DgPage15.CurrentRowIndex
                IntcolNumber = DgPage15.CurrentCell.ColumnNumber
                Dim sqlstr As String = "Select * from Page15 where pg15_Page15_pk <=18"
                intDeactivate = 1
            End If
        Catch EX_IndexOutOfRangeException As System.IndexOutOfRangeException
        Catch EX_NullReferenceException As System.NullReferenceException
        Catch EX_ArgumentOutOfRangeException As System.ArgumentOutOfRangeException

        Catch ex As Exception
            ' Unlike the update routines, other errors here are shown to the user and not
            ' rethrown.
            MsgBox("Error has occurred during deactivate" + ex.Message.ToString)
        End Try
    End Sub

#End Region
#End Region

    Private Sub cellupdateMisc()
        Try
            Dim db As New DataSet
            da = New OleDbDataAdapter("Select * from Page15 where pg15_Page15_pk >18", con)
            da.Fill(db)
            If DgMiscPage15.CurrentRowIndex > db.Tables(0).Rows.Count - 1 Then

                Dim cb As New OleDbCommandBuilder(da)
                ' A new misc row is skipped only when both columns 1 and 2 are empty.
                If DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, 1) Is DBNull.Value And DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, 2) Is DBNull.Value Then Exit Sub
                Dim drow As DataRow = db.Tables(0).NewRow
                drow.BeginEdit()
                ' Grid columns 0 to 2 go to table columns 1 to 3.
                drow(1) = DgMiscPage15(DgMiscPage15.CurrentRowIndex, 0)
                drow(2) = DgMiscPage15(DgMiscPage15.CurrentRowIndex, 1)
                drow(3) = DgMiscPage15(DgMiscPage15.CurrentRowIndex, 2)


                drow.EndEdit()
                db.Tables(0).Rows.Add(drow)
                cb.GetInsertCommand()
                Dim cb1 As New OleDbCommandBuilder(da)
                Dim x As Integer
                x = da.Update(db)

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
                        ' This copy has no inner Try. If the column is out of range, the outer
                        ' catch ends the routine and nothing is saved.
                        drow(DgMiscPage15.CurrentCell.ColumnNumber + 3) = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex, DgMiscPage15.CurrentCell.ColumnNumber + 2)
                    Else
                        drow(DgMiscPage15.CurrentCell.ColumnNumber + 1) = DgMiscPage15.Item(DgMiscPage15.CurrentRowIndex - 1, DgMiscPage15.CurrentCell.ColumnNumber)
                    End If
                End If
                drow.EndEdit()
                cb.GetUpdateCommand()

                Dim DB1 As New DataSet
                DB1 = db.GetChanges
                If DB1 Is Nothing Then Exit Sub
                If DB1.Tables(0).Rows.Count = 0 Then Exit Sub
                Dim x As Integer
                x = da.Update(DB1)
                db.AcceptChanges()
            End If

        Catch EX_IndexOutOfRangeException As System.IndexOutOfRangeException
        Catch EX_NullReferenceException As System.NullReferenceException
        Catch EX_ArgumentOutOfRangeException As System.ArgumentOutOfRangeException
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DgMiscPage15_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        isGrdMisc = True
        Dim GrddgC As DataGridCell
        GrddgC = DgMiscPage15.CurrentCell
        ' Reaching column 3 or 4 wraps to column 0 of the next row.
        If GrddgC.ColumnNumber = 3 Or DgMiscPage15.CurrentCell.ColumnNumber = 4 Then
            Dim gddgr As DataGridCell
            gddgr.ColumnNumber = 0
            gddgr.RowNumber = DgMiscPage15.CurrentRowIndex + 1
            DgMiscPage15.CurrentCell = gddgr
        End If

    End Sub
End Class
