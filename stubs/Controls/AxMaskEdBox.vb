' Stand-in for the MSMask ActiveX masked edit box (AxMSMask.AxMaskEdBox), which can't be had here:
' a MaskedTextBox whose CtlText, like the ActiveX control's text, holds the literals and the prompts.
Namespace Global.AxMSMask
    Public Class AxMaskEdBox
        Inherits System.Windows.Forms.MaskedTextBox

        Public Sub New()
            TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        End Sub

        Public Property CtlText() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property
    End Class
End Namespace
