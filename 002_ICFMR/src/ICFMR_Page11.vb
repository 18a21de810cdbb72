''' <summary>
''' Page 11, Schedule A, direct care costs, lines 1-18b: the lines of table Page11, their adjustments from page 18 and their totals.
''' </summary>
Public Class ICFMR_Page11
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' Key 1, the heading, takes no amount.
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page11 order by Pg11_Page11_PK")
        mIntSchedulePage = 11
        mIntUntypedKeys = IntUntypedKeys
    End Sub
End Class
