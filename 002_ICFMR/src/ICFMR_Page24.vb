''' <summary>
''' Page 24, Schedule K, direct care floor limitation: the lines of table Page24.
''' </summary>
Public Class ICFMR_Page24
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page24 order by Pg24_Page24_PK")
    End Sub
End Class
