''' <summary>
''' Page 12, Schedule A (continued), direct care costs, lines 19a-34: the lines of table Page12 and
''' their adjustments from page 18. Its totals are those of Schedule A, pages 11 and 12, as the
''' page 12 report prints them.
''' </summary>
Public Class ICFMR_Page12
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page12 order by Pg12_Page12_PK")
        mIntSchedulePage = 12
    End Sub

    Protected Overrides Function Func_GetTotals() As Double()
        Return New Double() {GetExpensesPerBkPage12(), GetAdjustmentsPage12(), GetAllowableExpensesPage12()}
    End Function
End Class
