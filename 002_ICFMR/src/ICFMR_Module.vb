' Program entry: checks processes, stores the main form, shows it modally.
Option Explicit On 
Module ICFMR_Module
    Public Sub Main()
        Call CheckExistingProcess()
        Dim ObjForm As New ICFMR_Mainpage
        ObjMainForm = ObjForm
        ObjForm.ShowDialog()

    End Sub
End Module
