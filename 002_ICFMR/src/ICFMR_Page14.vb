''' <summary>
''' Page 14, Schedule C, administrative and operating costs, lines 1-21: the lines of table Page14, their adjustments from page 18 and their totals.
''' </summary>
Public Class ICFMR_Page14
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' Key 1, the heading, takes no amount.
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page14 order by Pg14_Page14_PK")
        mIntSchedulePage = 14
        mIntUntypedKeys = IntUntypedKeys
    End Sub
End Class
