''' <summary>
''' Page 22, Schedule I, depreciation schedule for client care related assets: one row an asset,
''' rows added and deleted by the user.
''' </summary>
Public Class ICFMR_Page22
    Inherits ICFMR_TablePage

    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New(width1, height1, "Select * from Page22")
        mBlnAddRows = New Boolean() {True}
    End Sub
End Class
