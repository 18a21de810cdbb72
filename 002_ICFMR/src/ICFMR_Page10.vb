''' <summary>
''' Page 10, income statement: the lines of table Page10 and, on a second tab, the miscellaneous
''' income of table Page10Misc.
''' </summary>
Public Class ICFMR_Page10
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page10 order by Pg10_Page10_PK", "select * FROM Page10Misc")
        mStrTabCaptions = New String() {"Income Statement", "Miscellaneous"}
        mBlnAddRows = New Boolean() {False, True}
    End Sub
End Class
