''' <summary>
''' Page 4, ownership (continued): the questions of table Page4, answered Yes or No in Pg4_YesNo,
''' and the related organizations (Page4a) and owners' interests in other facilities (Page4b) that
''' the user adds, each table on its own tab.
''' </summary>
Public Class ICFMR_Page4
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page4 order by Pg4_Page4_PK", "Select * from Page4a", "Select * from Page4b")
        mStrTabCaptions = New String() {"Questions", "Related Organizations", "Interests in Other Facilities"}
        mBlnAddRows = New Boolean() {False, True, True}
        mStrReadOnly = New String() {"_SrNo", "_Question"}
        mStrCaptions.Add("Pg4_YesNo", "Yes")
        mIntWidths.Add("Pg4_Question", 560)
    End Sub
End Class
