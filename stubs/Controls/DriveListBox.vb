' Stand-in for the VB6 compatibility library's DriveListBox, which Mono does not have: a plain combo box.
Namespace Global.Microsoft.VisualBasic.Compatibility.VB6
    Public Class DriveListBox
        Inherits System.Windows.Forms.ComboBox
    End Class
End Namespace
