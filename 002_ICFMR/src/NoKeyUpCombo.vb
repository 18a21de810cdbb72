''' <summary>
''' Combo box that drops every key-up message (257) and passes all other messages to the base
''' handler.
''' </summary>
Public Class NoKeyUpCombo
    Inherits ComboBox
    Dim WM_KEYUP As Integer = 257

    Protected Overrides Sub WndProc(ByRef m As Message)

        If m.Msg = WM_KEYUP Then

        Else
            MyBase.WndProc(m)
        End If
    End Sub
End Class
