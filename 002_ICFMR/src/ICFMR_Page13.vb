''' <summary>
''' Page 13, Schedule B, care related costs: the lines of table Page13, their adjustments from page 18 and their totals.
''' </summary>
Public Class ICFMR_Page13
    Inherits ICFMR_TablePage

    ''' <summary>
    ''' Key 1, the heading, takes no amount.
    ''' </summary>
    Public Shared ReadOnly IntUntypedKeys() As Integer = {1}

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page13 order by Pg13_Page13_PK")
        mIntSchedulePage = 13
        mIntUntypedKeys = IntUntypedKeys
    End Sub
End Class
