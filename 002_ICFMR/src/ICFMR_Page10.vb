Imports System.Data.OleDb

''' <summary>
''' Page 10, income statement: the lines of table Page10 and, on a second tab, the miscellaneous
''' income of table Page10Misc. The page computes and stores its total lines.
''' </summary>
Public Class ICFMR_Page10
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' Headings 1 and 7; 6 (line 52, total client care revenue), 26 (line 71, miscellaneous revenue,
    ''' the total of the miscellaneous tab), 27 (line 72, total other revenue), 28 (line 73, total
    ''' revenue), 29 (line 74, total expenses) and 30 (line 75, net income).
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1, 6, 7, 26, 27, 28, 29, 30}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page10 order by Pg10_Page10_PK", "select * FROM Page10Misc")
        mStrTabCaptions = New String() {"Income Statement", "Miscellaneous"}
        mBlnAddRows = New Boolean() {False, True}
        mIntUntypedKeys = IntUntypedKeys
    End Sub

    ''' <summary>
    ''' Total expenses are the expenses per books of schedules A (pages 11, 12), B (13), C (14 to 16,
    ''' as its totals count page 15) and D (17).
    ''' </summary>
    Protected Overrides Sub Sub_Compute()
        Dim dr As DataRow
        Dim dblMisc As Double
        For Each dr In mTables(1).Select()
            dblMisc += Val(dr("Pg10Misc_Amount") & "")
        Next
        Sub_SetLine(6, Func_Sum(2, 5))
        Sub_SetLine(26, dblMisc)
        Sub_SetLine(27, Func_Sum(8, 26))
        Sub_SetLine(28, Func_Line(6) + Func_Line(27))
        Sub_SetLine(29, GetExpensesPerBkPage12() + Func_Total(13) + GetExpensesPerBkPage16() + Func_Total(17))
        Sub_SetLine(30, Func_Line(28) - Func_Line(29))
    End Sub

    Private Shared Function Func_Total(ByVal intPage As Integer) As Double
        Dim cmd As New OleDbCommand
        cmd.CommandText = "Select sum(Pg" & intPage & "_ExpensePerBooks) from Page" & intPage
        cmd.Connection = clsCommonFunction.con
        Return Val(cmd.ExecuteScalar() & "")
    End Function
End Class
