''' <summary>
''' Page 17, Schedule D, capital assets costs: the lines of table Page17, their adjustments from page 18 and their totals.
''' </summary>
Public Class ICFMR_Page17
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' Key 1, the heading, takes no amount.
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page17 order by Pg17_Page17_PK")
        mIntSchedulePage = 17
        mIntUntypedKeys = IntUntypedKeys
    End Sub
End Class
