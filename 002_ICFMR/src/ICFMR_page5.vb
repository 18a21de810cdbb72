''' <summary>
''' Page 5, staff and other information: the one row of table Page5.
''' </summary>
Public Class ICFMR_page5
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page5")
        mBlnOneRow = True
    End Sub

    Public Sub Show_FormData()
        Show_GridData()
    End Sub
End Class
