''' <summary>
''' Page 21, Schedule H, habilitation program allocation method: one row a cost center, rows added and
''' deleted by the user (table Page21).
''' </summary>
Public Class ICFMR_Page21
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page21 order by Pg21_Page21_PK")
        mBlnAddRows = New Boolean() {True}
    End Sub
End Class
