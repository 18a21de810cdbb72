''' <summary>
''' Page 20, Schedule G, central office allocation method: the lines of table Page20.
''' </summary>
Public Class ICFMR_Page20
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page20 order by Pg20_Page20_PK")
    End Sub
End Class
