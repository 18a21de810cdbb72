' Stand-in for the MSMask ActiveX masked edit box (AxMSMask.AxMaskEdBox), which can't be had here:
' a MaskedTextBox whose CtlText, like the ActiveX control's text, holds the literals and the prompts,
' e.g. "(___) ___-____" when empty. Setting CtlText fills the mask; prompt characters stay empty.
Namespace Global.AxMSMask
    Public Class AxMaskEdBox
        Inherits System.Windows.Forms.MaskedTextBox

        Public Property CtlText() As String
            Get
                ' Under Mono, Text ignores TextMaskFormat and gives spaces for the prompts, so the
                ' mask's own provider gives the text.
                If Mask = "" Then Return Text
                Return MaskedTextProvider.ToString(True, True)
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' A click gives the box the focus, as it does the ActiveX box and a TextBox: Mono's MaskedTextBox,
        ''' clicked while its form doesn't hold the focus, is made the form's active control but gets no focus,
        ''' so what is typed next is lost.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
        End Sub
    End Class
End Namespace
