' Placeholders so that the program compiles; the work on pages 3, 6, 8, 15 and 23 (issue 7) replaces this file.
Partial Public Class ICFMR_Page15
    Public LastDataSelected As String
    Public Sub New(ByVal width As Integer, ByVal height As Integer)
    End Sub
    Public Sub Show_GridData()
    End Sub
    Private Sub updatepageMiscRow()
    End Sub
    Private Sub RoundToDollars(ByVal T As TextBox, ByVal d As Double)
    End Sub
    Private Sub Save_TotalMis()
    End Sub
    Private Function GetEmbeddedTextBox(ByVal column As Integer, ByVal blnMain As Boolean) As TextBox
    End Function
End Class
Partial Public Class ICFMR_Page23
    Private Sub Sub_FillData()
    End Sub
End Class
Public Class FormattableTextBoxColumn
    Inherits DataGridTextBoxColumn
    Public Event SetCellFormat As FormatCellEventHandler
End Class
Public Class ICFMR_UpdateSpecify
    Inherits System.Windows.Forms.Form
End Class
