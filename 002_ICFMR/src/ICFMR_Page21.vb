''' <summary>
''' Page 21, Schedule H, habilitation program allocation method: the lines of table Page21.
''' </summary>
Public Class ICFMR_Page21
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page21 order by Pg21_Page21_PK")
    End Sub
End Class
