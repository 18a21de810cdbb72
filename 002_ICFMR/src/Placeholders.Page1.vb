' Placeholders so that the program compiles; page 1's work (issue 6) replaces this file.
Partial Public Class ICFMR_Page1
    Private Sub InitializeComponent()
    End Sub
    Private Sub lfocus(ByVal strColumn As String, ByVal strValue As String)
    End Sub
    Private Sub DateChagedfrom()
    End Sub
    Public Sub dataselected()
    End Sub
End Class
