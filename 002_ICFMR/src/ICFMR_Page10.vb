' Placeholder: the page is written under issue 8/9; only the members its callers use.
Public Class ICFMR_Page10
    Inherits System.Windows.Forms.Form
    Public LastDataSelected As String
    Public Sub New(ByVal width As Integer, ByVal height As Integer)
    End Sub
    Public Sub Show_GridData()
    End Sub
    Public Sub Deactive()
    End Sub
End Class
