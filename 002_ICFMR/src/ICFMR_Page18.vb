Imports System.Data.OleDb

''' <summary>
''' Page 18, Schedule E, the expense adjustments to schedules A-D (table Page18b): one row an
''' adjustment, with the page (11 to 17) and the line number on it that it adjusts, its explanation
''' and its amount; rows are added and deleted by the user. The schedule letter and the key of the
''' line (not shown) are filled in from the page and line; the schedule pages add the amounts into
''' their adjustments.
''' </summary>
Public Class ICFMR_Page18
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page18b")
        mBlnAddRows = New Boolean() {True}
        mStrComputed = New String() {"_Schedule"}
        mStrHidden = New String() {"_ScheduleID"}
        mStrCaptions.Add("Pg18b_PageNo", "Page")
        mStrCaptions.Add("Pg18b_SchedLineRef", "Line")
        mIntWidths.Add("Pg18b_Schedule", 70)
        mIntWidths.Add("Pg18b_SchedLineRef", 70)
        mObjNumKeyPress = AddressOf ClsCommonValidation.Sub_DgNumPostiveNegativeKeyPress
    End Sub

    Protected Overrides Sub Sub_BeforeSave(ByVal dt As DataTable)
        Dim dr As DataRow
        For Each dr In dt.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent)
            Dim intPage As Integer = Val(dr("Pg18b_PageNo") & "")
            Dim objKey As Object = Nothing
            Select Case intPage
                Case 11, 12
                    dr("Pg18b_Schedule") = "A"
                Case 13
                    dr("Pg18b_Schedule") = "B"
                Case 14, 15, 16
                    dr("Pg18b_Schedule") = "C"
                Case 17
                    dr("Pg18b_Schedule") = "D"
                Case Else
                    dr("Pg18b_Schedule") = DBNull.Value
            End Select
            If Not IsDBNull(dr("Pg18b_Schedule")) Then
                Dim cmd As New OleDbCommand
                cmd.CommandText = "Select Pg" & intPage & "_Page" & intPage & "_PK from Page" & intPage & " where Pg" & intPage & "_SrNo = ?"
                cmd.Connection = clsCommonFunction.con
                cmd.Parameters.AddWithValue("?", dr("Pg18b_SchedLineRef") & "")
                objKey = cmd.ExecuteScalar()
            End If
            If objKey Is Nothing Then objKey = DBNull.Value
            If objKey.ToString <> dr("Pg18b_ScheduleID").ToString Then dr("Pg18b_ScheduleID") = objKey
        Next
    End Sub

    ''' <summary>
    ''' Brings the adjustments of schedules A-D up to date: they are written, and an open schedule
    ''' page is shown again.
    ''' </summary>
    Protected Overrides Sub Sub_AfterSave()
        Dim objPages() As Object = {objPage11, objPage12, objPage13, objPage14, objPage15, objPage16, objPage17}
        Dim i As Integer
        For i = 0 To objPages.Length - 1
            ' Page 15's own form brings only its miscellaneous lines up to date.
            If objPages(i) Is Nothing Or i = 4 Then Sub_PostAdjustments(i + 11)
            If Not objPages(i) Is Nothing Then objPages(i).Show_GridData()
        Next
    End Sub
End Class
