''' <summary>
''' Page 7, staffing pattern: the lines of table Page7.
''' </summary>
Public Class ICFMR_Page7
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page7 order by Pg7_Page7_PK")
        mStrReadOnly = New String() {"_SrNo", "_Position"}
    End Sub
End Class
