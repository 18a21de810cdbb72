''' <summary>
''' Page 19, Schedule F, costs per day by category: the lines of table Page19 (its report computes the figures from pages 2, 11, 12, 13 and 17).
''' </summary>
Public Class ICFMR_Page19
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page19 order by Pg19_Page19_PK")
    End Sub
End Class
