''' <summary>
''' Page 16, Schedule C (continued), administrative and operating costs, lines 37-52b: the lines of
''' table Page16 and their adjustments from page 18. Its totals are those of Schedule C, pages 14 to
''' 16, as showTotals gives them to the page 16 report.
''' </summary>
Public Class ICFMR_Page16
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page16 order by Pg16_Page16_PK")
        mIntSchedulePage = 16
    End Sub

    Protected Overrides Function Func_GetTotals() As Double()
        showTotals()
        Return New Double() {totalpage16col1, totalpage16col2, totalpage16col3}
    End Function
End Class
