' Shared helpers, called from KeyPress and TextChanged handlers of text boxes and grid cells, that
' limit what can be typed. Each KeyPress helper rejects a character by setting e.Handled to True,
' which stops the control from inserting it. After a rejection the Dg variants call select() on
' the sender. That call is late-bound, which Option Strict Off permits, so the sender must expose
' a Select method at run time. No state is kept between calls.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms


Public Class ClsCommonValidation

    Public Shared Sub Sub_NumKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Accepts digits and control characters such as Backspace; letters, spaces and punctuation
        ' are dropped.
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
    End Sub

    Public Shared Sub Sub_DecimalKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
            ' Any punctuation character passes, so '.', ',' and '-' are all accepted, at any
            ' position and any number of times.
            If Char.IsPunctuation(e.KeyChar) Then
                e.Handled = False
            End If
        End If
    End Sub


    Public Shared Sub Sub_DgNumPostiveNegativeKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The minus sign is accepted wherever the caret is, not only as the first character.
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> "-" Then
            e.Handled = True
        End If
        If e.Handled = True Then
            sender.select()
        End If
    End Sub

    Public Shared Sub Sub_DgNumKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
        If e.Handled = True Then
            sender.select()
        End If
    End Sub

    Public Shared Sub Sub_DgDecimalKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
            If Char.IsPunctuation(e.KeyChar) Then
                e.Handled = False
            End If
        End If
        If e.Handled = True Then
            sender.select()
        End If
    End Sub

    Public Shared Sub Sub_DgPercentTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Val reads only the leading number, so "150" clears the cell, "99.5" stays, and "120abc"
        ' (Val gives 120) is cleared.
        If Val(sender.text) > 100 Then
            sender.text = ""
        End If
    End Sub

    Public Shared Sub Sub_DgComboKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Discards every key, so typing never changes the cell's text.
        e.Handled = True
    End Sub

    Public Shared Sub Sub_DgBasisType(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Only A or B in either case passes; Backspace is rejected as well.
        If e.KeyChar <> "A" And e.KeyChar <> "B" And e.KeyChar <> "a" And e.KeyChar <> "b" Then
            e.Handled = True
        End If

        If e.Handled = True Then
            sender.select()
        End If

    End Sub

    Public Shared Sub Sub_DgSchCBalLiabilityKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) Then
            e.Handled = True
        End If
        If e.Handled = True Then
            sender.select()
        End If
    End Sub

    Public Shared Sub Sub_DgAdjIncomeKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsDigit(e.KeyChar) = False And e.KeyChar <> Chr(Keys.Back) And e.KeyChar <> "-" Then
            e.Handled = True
        End If
        If e.Handled = True Then
            sender.select()
        End If
    End Sub


End Class
