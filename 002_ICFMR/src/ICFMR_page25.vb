''' <summary>
''' Page 25, Schedule L, certification statement: the one row of table Page25 (Pg25_State is added
''' by UpdateDatabaseOnLoad).
''' </summary>
Public Class ICFMR_page25
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page25")
        mBlnOneRow = True
        mStrCaptions.Add("Pg25_State", "State")
    End Sub

    Public Sub ShowData()
        Show_GridData()
    End Sub
End Class
