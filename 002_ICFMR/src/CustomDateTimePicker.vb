' Date picker whose key messages go straight to its own key events, skipping the parent's
' ProcessKeyPreview step.
Imports System.Windows.Forms

Public Class CustomDateTimePicker
    Inherits System.Windows.Forms.DateTimePicker
    Protected Overrides Function ProcessKeyMessage(ByRef m As System.Windows.Forms.Message) As Boolean
        Return Me.ProcessKeyEventArgs(m)
    End Function
End Class
