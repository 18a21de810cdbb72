''' <summary>
''' Page 24, Schedule K, direct care floor limitation: the lines of table Page24. Lines 1, 2 and 4
''' are typed; the page computes and stores the others.
''' </summary>
Public Class ICFMR_Page24
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' 3 (line 1 x line 2), 5 (line 3 x line 4), 6 (Schedule A's allowable direct care costs) and 7
    ''' (the amount by which the floor exceeds them).
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {3, 5, 6, 7}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page24 order by Pg24_Page24_PK")
        mIntUntypedKeys = IntUntypedKeys
    End Sub

    ''' <summary>
    ''' Schedule A's allowable total is that of pages 11 and 12, as page 12 shows it.
    ''' </summary>
    Protected Overrides Sub Sub_Compute()
        Sub_SetLine(3, Math.Round(Func_Line(1) * Func_Line(2), 2))
        Sub_SetLine(5, Math.Round(Func_Line(3) * Func_Line(4), 2))
        Sub_SetLine(6, Math.Round(GetAllowableExpensesPage12(), 2))
        Sub_SetLine(7, Math.Round(Math.Max(0, Func_Line(5) - Func_Line(6)), 2))
    End Sub
End Class
