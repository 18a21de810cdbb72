' Placeholders so that the program compiles; the main window's work (issues 4, 5) replaces this file.
Partial Public Class ICFMR_Mainpage
    Private Sub InitializeComponent()
    End Sub
    Public Function setheight() As Integer
    End Function
    Public Function setwidth() As Integer
    End Function
    Public Function setlocation() As System.Drawing.Point
    End Function
    Public Sub pagedisplay()
    End Sub
    Public Sub Sub_SetTopLabel()
    End Sub
End Class
Public Class Form1
    Inherits System.Windows.Forms.Form
End Class
Public Class AboutDialog
    Inherits System.Windows.Forms.Form
End Class
