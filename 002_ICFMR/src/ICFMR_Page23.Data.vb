' Lays this page out, then either unlocks its controls and fills them from the Page23 table or
' locks them all when no data file is open. Each tagged text box maps to one cell of Page23. The
' row is picked by group (the last character of the box's name, read with Val, plus one) and by
' line (the digit after "#" in its Tag). The column is the Tag text before "#". Sub_FillData reads
' these cells into the boxes and Sub_UpdateData writes them back, inserting the row when none
' exists yet. mBlnClearData is held True around the fill, so a save attempted meanwhile writes
' nothing.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

    Private Sub ICFMR_Page23_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The size comes from objwidth and objheight rather than from the designer.
            Me.Width = objwidth
            Me.Height = objheight
            ' The help file is looked up in the application's startup folder. HelpNavigator.Topic
            ' opens the topic set for this form.
            Me.HelpProvider1.HelpNamespace = Application.StartupPath & "\ICFMRv12.chm"

            Me.HelpButton = True
            HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)

            ' mBlnPageLoad is cleared only after the first fill, so it stays set for the whole of
            ' that fill.
            Call Show_FormData()
            mBlnPageLoad = False
        Catch ex As Exception
            ' Any failure here is only shown; the form still opens.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Declared without a return type and never assigns one, so callers always get Nothing.
    ''' </summary>
    Public Function Show_FormData()
        Try
            If DataFileOpen Then         'enter here only data file is open
                ' Sub_UpdateData returns without writing while this flag is True, so values that
                ' are only being read in are not written straight back.
                mBlnClearData = True
                Call Sub_DataEnabled()       'enable the form controls
                Call Sub_FillData()         'fill data into controls from database
                mBlnClearData = False
            Else
                ' With no data file open, every top-level control is disabled and nothing is read.
                Call Sub_Disabled()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Occurred in 'Show_FormData' method" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Enables the top-level controls, then colours the boxes: LightYellow for figures and
    ''' InactiveBorder for the rate boxes. Statements run in order, so for a box set twice the later
    ''' colour is the one it keeps.
    ''' </summary>
    Public Sub Sub_DataEnabled()
        Dim ctrl As Control
        ' Me.Controls holds only direct children; controls inside a container are reached through
        ' that container's own Enabled state.
        For Each ctrl In Me.Controls
            ctrl.Enabled = True
        Next
        'Cost Layer  Column 1
        txtPervInt.BackColor = System.Drawing.Color.LightYellow
        txtPervLimited.BackColor = System.Drawing.Color.LightYellow
        txtPervExt.BackColor = System.Drawing.Color.LightYellow
        txtPervPerv.BackColor = System.Drawing.Color.LightYellow
        txtMedInt.BackColor = System.Drawing.Color.LightYellow
        txtMedLimited.BackColor = System.Drawing.Color.LightYellow
        txtMedExt.BackColor = System.Drawing.Color.LightYellow
        txtMedPerv.BackColor = System.Drawing.Color.LightYellow
        ' The txtTotDirectRate boxes are set to InactiveBorder again near the end of this method,
        ' and that is the colour they keep.
        txtTotDirectRateInt.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateLimited.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateExt.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRatePerv.BackColor = System.Drawing.Color.LightYellow
        txtPervPlusrevenue.BackColor = System.Drawing.Color.LightYellow
        'Cost Layer  Column 2
        txtPervInt1.BackColor = System.Drawing.Color.LightYellow
        txtPervLimited1.BackColor = System.Drawing.Color.LightYellow
        txtPervExt1.BackColor = System.Drawing.Color.LightYellow
        txtPervPerv1.BackColor = System.Drawing.Color.LightYellow

        txtMedInt1.BackColor = System.Drawing.Color.LightYellow
        txtMedLimited1.BackColor = System.Drawing.Color.LightYellow
        txtMedExt1.BackColor = System.Drawing.Color.LightYellow
        txtMedPerv1.BackColor = System.Drawing.Color.LightYellow

        txtTotDirectRateInt1.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateLimited1.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateExt1.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRatePerv1.BackColor = System.Drawing.Color.LightYellow

        txtPervPlusrevenue1.BackColor = System.Drawing.Color.LightYellow
        'Cost Layer  Column 3
        txtPervInt2.BackColor = System.Drawing.Color.LightYellow
        txtPervLimited2.BackColor = System.Drawing.Color.LightYellow
        txtPervExt2.BackColor = System.Drawing.Color.LightYellow
        txtPervPerv2.BackColor = System.Drawing.Color.LightYellow
        txtMedInt2.BackColor = System.Drawing.Color.LightYellow
        txtMedLimited2.BackColor = System.Drawing.Color.LightYellow
        txtMedExt2.BackColor = System.Drawing.Color.LightYellow
        txtMedPerv2.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateInt2.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateLimited2.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateExt2.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRatePerv2.BackColor = System.Drawing.Color.LightYellow
        txtPervPlusrevenue2.BackColor = System.Drawing.Color.LightYellow
        'Cost Layer  Column 4
        txtPervInt3.BackColor = System.Drawing.Color.LightYellow
        txtPervLimited3.BackColor = System.Drawing.Color.LightYellow
        txtPervExt3.BackColor = System.Drawing.Color.LightYellow
        txtPervPerv3.BackColor = System.Drawing.Color.LightYellow
        txtMedInt3.BackColor = System.Drawing.Color.LightYellow
        txtMedLimited3.BackColor = System.Drawing.Color.LightYellow
        txtMedExt3.BackColor = System.Drawing.Color.LightYellow
        txtMedPerv3.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateInt3.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateLimited3.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRateExt3.BackColor = System.Drawing.Color.LightYellow
        txtTotDirectRatePerv3.BackColor = System.Drawing.Color.LightYellow
        txtPervPlusrevenue3.BackColor = System.Drawing.Color.LightYellow
        ' The rate boxes of the four columns get the grey InactiveBorder colour instead of yellow.
        txtDirectRateInt.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateLim.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateExt.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRatePerv.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateTotal.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateTotal.BackColor = System.Drawing.SystemColors.InactiveBorder

        txtDirectRateInt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateLim1.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateExt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRatePerv1.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateTotal1.BackColor = System.Drawing.SystemColors.InactiveBorder


        txtDirectRateInt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateLim2.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateExt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRatePerv2.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateTotal2.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateInt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateLim3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateExt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRatePerv3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateTotal3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtDirectRateInt2.BackColor = System.Drawing.SystemColors.InactiveBorder

        ' These later assignments override the LightYellow given above to the same total boxes.
        txtTotDirectRateInt.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateLimited.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateExt.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRatePerv.BackColor = System.Drawing.SystemColors.InactiveBorder

        txtTotDirectRateInt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateLimited1.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateExt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRatePerv1.BackColor = System.Drawing.SystemColors.InactiveBorder

        txtTotDirectRateInt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateLimited2.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateExt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRatePerv2.BackColor = System.Drawing.SystemColors.InactiveBorder

        txtTotDirectRateInt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateLimited3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRateExt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        txtTotDirectRatePerv3.BackColor = System.Drawing.SystemColors.InactiveBorder

    End Sub
    ''' <summary>
    ''' Only Enabled changes here; the background colours stay as they were.
    ''' </summary>
    Public Sub Sub_Disabled()
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            ctrl.Enabled = False
        Next
    End Sub
    ''' <summary>
    ''' Fills the tagged text boxes from Page23, the reverse of Sub_UpdateData: each box takes its
    ''' column of the row for its group and line, blank where none is stored. The read-only boxes,
    ''' the rates and the totals that the TextChanged chains compute, are left to those. A figure
    ''' keeps its cents, as line 4 (line 2 x the rates) holds them and the next save writes it back.
    ''' </summary>
    Private Sub Sub_FillData()
        Dim dsPage23 As New DataSet
        Dim drRows() As DataRow
        Dim strSQLFieldNames As String
        Dim blnPageLoad As Boolean = mBlnPageLoad
        ' The TextChanged chains clear mBlnClearData unless the page is loading, and would then
        ' save the boxes not filled yet.
        mBlnPageLoad = True
        ' One query loads the whole table. Each box then filters it in memory with
        ' DataTable.Select, so the database is read once per fill.
        adap = New OleDbDataAdapter("SELECT * FROM Page23", con)
        adap.Fill(dsPage23)
        For Each ctrl As Control In Me.Controls
            strSQLFieldNames = ctrl.Tag
            ' Only the single character after "#" is read, so a line number must be one digit (0
            ' to 9).
            If TypeOf ctrl Is TextBox AndAlso strSQLFieldNames <> "" AndAlso Not CType(ctrl, TextBox).ReadOnly Then
                ' The group comes from the name's last character: txtPervInt ends in "t", Val
                ' gives 0, so group 1; txtPervInt2 gives 2, so group 3.
                drRows = dsPage23.Tables(0).Select("Pg23_refGroupNo = " & (Val(ctrl.Name.Substring(ctrl.Name.Length - 1)) + 1) & " AND Pg23_RefLineNo = " & Val(strSQLFieldNames.Substring(strSQLFieldNames.IndexOf("#") + 1, 1)))
                ' Appending "" turns a NULL field into empty text, and Val of that is 0. Under
                ' "#,###.##", 1234.5 shows as "1,234.5", while 0 shows as an empty box, the same
                ' as a missing row.
                ctrl.Text = If(drRows.Length > 0, Val(drRows(0)(strSQLFieldNames.Substring(0, strSQLFieldNames.IndexOf("#"))) & "").ToString("#,###.##", Globalization.CultureInfo.InvariantCulture), "")
            End If
        Next
        ' The caller's value is put back rather than False, so a fill run during the page load
        ' leaves the load flag set.
        mBlnPageLoad = blnPageLoad
    End Sub

    ''' <summary>
    ''' Saves every tagged text box, one cell at a time. Unlike the fill, read-only boxes are not
    ''' skipped, so their displayed values are written as well.
    ''' </summary>
    Private Sub Sub_UpdateData()
        Dim ds As DataSet
        Dim lngGroup As Integer
        Dim lngLine As Integer
        Dim da As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim strSQLFieldNames As String
        Dim strDBFieldName As String
        Dim txtCtrl As TextBox
        ' While blnRestoreFlag is set, nothing is saved at all.
        If blnRestoreFlag Then Exit Sub

        If Not mBlnClearData Then

            Try
                Dim intControlIndex As Integer
                For intControlIndex = 0 To Controls.Count - 1
                    ' The exact type name is compared, so a control whose class derives from
                    ' TextBox is not saved.
                    If Me.Controls(intControlIndex).GetType().ToString = "System.Windows.Forms.TextBox" Then
                        txtCtrl = Me.Controls.Item(intControlIndex)
                        ' This is the same group rule as the fill: the last character of the name,
                        ' read with Val, plus one.
                        lngGroup = CType(Val(txtCtrl.Name.Substring(txtCtrl.Name.Length - 1, 1)) + 1, Integer)
                        strSQLFieldNames = txtCtrl.Tag
                        ' Boxes without a Tag have no database column and are skipped.
                        If strSQLFieldNames <> "" Then
                            lngLine = CType(Val(strSQLFieldNames.Substring(strSQLFieldNames.IndexOf("#") + 1, 1)), Integer)
                            strDBFieldName = strSQLFieldNames.Substring(0, strSQLFieldNames.IndexOf("#"))
                            ds = New DataSet
                            ' The count decides between INSERT and UPDATE. A new row gets only
                            ' this box's column, and its other columns are left to the table's
                            ' defaults until their own boxes come round in this loop.
                            da = New OleDbDataAdapter("SELECT COUNT(*) As CountRow FROM Page23 WHERE Pg23_refGroupNo = " & lngGroup & " AND Pg23_RefLineNo = " & lngLine, con)
                            da.Fill(ds)

                            cmd = New OleDbCommand
                            cmd.Connection = con


                            ' If no row exists yet for this group and line, it is created here
                            ' with this one value.
                            If ds.Tables(0).Rows(0).Item("CountRow") < 1 Then
                                ' Commas are stripped so thousands separators do not stop Val. Val
                                ' reads up to the first non-numeric character and gives 0 for
                                ' empty text, so a blank cell is stored as 0, not NULL. Str writes the
                                ' decimals after a period, as the SQL reads them, whatever the regional settings.
                                cmd.CommandText = " INSERT INTO Page23  ( Pg23_refGroupNo ,Pg23_RefLineNo , " & strDBFieldName & ") VALUES (" & lngGroup & "," & lngLine & "," & Str(Val(txtCtrl.Text.Replace(",", ""))) & ")"
                            Else
                                cmd.CommandText = " UPDATE Page23 SET " & strDBFieldName & " =  " & Str(Val(txtCtrl.Text.Replace(",", ""))) & " WHERE Pg23_refGroupNo = " & lngGroup & " AND Pg23_RefLineNo = " & lngLine
                            End If
                            ' Each box is its own statement with no transaction, so rows already
                            ' written stay if a later box fails.
                            cmd.ExecuteNonQuery()
                        End If

                    End If
                Next

            Catch ex As Exception
                ' An error ends the loop, and the boxes after the failing one are not saved on
                ' this pass.
                MessageBox.Show(ex.ToString)
            End Try
        End If

    End Sub

End Class
