''' <summary>
''' Page 20, Schedule G, central office allocation method: one row a cost center, rows added and
''' deleted by the user (table Page20).
''' </summary>
Public Class ICFMR_Page20
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page20 order by Pg20_Page20_PK")
        mBlnAddRows = New Boolean() {True}
    End Sub
End Class
