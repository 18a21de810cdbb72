' Handles two jobs for the form's numeric text boxes: it reformats a box when the user leaves it,
' and it empties the whole grid on request. Each LostFocus handler reads only its own box. It
' removes commas, parses the rest with Val and writes the number back as a comma-grouped whole
' number, so a box shows a normalised figure as soon as focus moves away. The handlers share no
' state, so the user may visit the boxes in any order. Clear_TextBox works separately and empties
' the boxes of all four bed-size groups.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports CrystalDecisions
Imports System.Drawing.Printing
Imports System.Globalization
Partial Public Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

    Private Sub txtMedInt1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedInt1.LostFocus
        ' CurValue is a Double, so entries beyond the Integer range, such as 3,000,000,000, still
        ' parse and display. Option Explicit On makes this declaration required.
        Dim CurValue As Double
        ' The commas are removed first because Val stops at the first character it cannot read.
        ' Val("1,234") gives 1, but after stripping, Val("1234") gives 1234. Val also skips spaces
        ' and ignores trailing text, so "12 beds" becomes 12 and "abc" becomes 0.
        CurValue = Val(Replace((txtMedInt1.Text), ",", ""))
        ' "#,###" rounds to a whole number and prints nothing for zero. So 1234.56 shows as
        ' "1,235", -1234 as "-1,234", and an empty, zero or unreadable entry leaves the box blank
        ' rather than "0". The group separator is a comma whatever the regional settings, the
        ' one stripped on the next pass and by the save.
        txtMedInt1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' The steps match txtMedInt1, and the text survives a round trip. Leaving a box that shows
    ''' "1,235" strips it to 1235 and writes the same "1,235" back.
    ''' </summary>
    Private Sub txtMedLimited1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedLimited1.LostFocus
        Dim CurValue As Double
        ' Val always reads a period as the decimal point, whatever the regional settings, so
        ' "12.7" is read as twelve point seven and shown as "13".
        CurValue = Val(Replace((txtMedLimited1.Text), ",", ""))
        txtMedLimited1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Negative entries survive the round trip. "-1,500" is stripped to "-1500", read as -1500 and
    ''' shown again as "-1,500".
    ''' </summary>
    Private Sub txtMedExt1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedExt1.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedExt1.Text), ",", ""))
        txtMedExt1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' A positive fraction below one half, such as 0.4, rounds to zero. Like a true zero, it leaves
    ''' the box empty.
    ''' </summary>
    Private Sub txtMedPerv1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedPerv1.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedPerv1.Text), ",", ""))
        txtMedPerv1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Revenue boxes get the same whole-number formatting as the days boxes above, so any cents typed
    ''' here are rounded away on display.
    ''' </summary>
    Private Sub txtPervPlusrevenue1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue1.LostFocus
        Dim CurValue As Double
        ' A currency sign in front, as in "$1,200", makes Val return 0 because the first character
        ' is not a digit, so the box ends up blank.
        CurValue = Val(Replace((txtPervPlusrevenue1.Text), ",", ""))
        txtPervPlusrevenue1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' The handlers for the 16-32 and 33+ beds boxes (suffixes 2 and 3) follow the same pattern as
    ''' the 9-15 beds ones (suffix 1). None of the LostFocus handlers belongs to a TotDirectRate
    ''' box, so those boxes keep whatever text was typed.
    ''' </summary>
    Private Sub txtPervInt2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervInt2.LostFocus
        Dim CurValue As Double
        ' Only this box's text is read and written. No other box changes and nothing is kept
        ' between calls.
        CurValue = Val(Replace((txtPervInt2.Text), ",", ""))
        txtPervInt2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervLimited2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervLimited2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervLimited2.Text), ",", ""))
        ' Val accepts exponent notation, so "1e3" is read as 1000 and shown as "1,000".
        txtPervLimited2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervExt2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervExt2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervExt2.Text), ",", ""))
        ' A second decimal point ends the number, so "1.2.3" is read as 1.2 and shown as "1".
        txtPervExt2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervPerv2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPerv2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervPerv2.Text), ",", ""))
        txtPervPerv2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedInt2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedInt2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedInt2.Text), ",", ""))
        txtMedInt2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedLimited2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedLimited2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedLimited2.Text), ",", ""))
        txtMedLimited2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedExt2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedExt2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedExt2.Text), ",", ""))
        txtMedExt2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedPerv2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedPerv2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedPerv2.Text), ",", ""))
        ' Val also reads the &H hexadecimal prefix, so "&H10" becomes 16 and is displayed as "16".
        txtMedPerv2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervPlusrevenue2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue2.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervPlusrevenue2.Text), ",", ""))
        txtPervPlusrevenue2.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervInt3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervInt3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervInt3.Text), ",", ""))
        ' Because CurValue is a Double, very long entries keep only about fifteen significant
        ' digits before the whole-number formatting is applied.
        txtPervInt3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervLimited3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervLimited3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervLimited3.Text), ",", ""))
        txtPervLimited3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervExt3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervExt3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervExt3.Text), ",", ""))
        txtPervExt3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervPerv3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPerv3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervPerv3.Text), ",", ""))
        txtPervPerv3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedInt3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedInt3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedInt3.Text), ",", ""))
        txtMedInt3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedLimited3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedLimited3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedLimited3.Text), ",", ""))
        txtMedLimited3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedExt3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedExt3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedExt3.Text), ",", ""))
        txtMedExt3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtMedPerv3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedPerv3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtMedPerv3.Text), ",", ""))
        txtMedPerv3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    Private Sub txtPervPlusrevenue3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue3.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace((txtPervPlusrevenue3.Text), ",", ""))
        txtPervPlusrevenue3.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub
    ''' <summary>
    ''' Blanks all 52 boxes, one bed-size group after another in declaration order. It is declared without a return
    ''' type and never assigns one, so under Option Strict Off it returns Nothing as Object. Setting
    ''' Text raises TextChanged, not LostFocus, so the boxes stay empty instead of being
    ''' reformatted.
    ''' </summary>
    Function Clear_TextBox()
        ' All the assignments sit in one Try. If one of them throws, the boxes earlier in the list
        ' are already blank and the later ones keep their text.
        Try
            ' The unsuffixed 1-8 beds group is cleared first. Its TotDirectRate and Plusrevenue
            ' boxes are emptied along with the Perv and Med boxes.
            txtPervInt.Text = ""
            txtPervLimited.Text = ""
            txtPervExt.Text = ""
            txtPervPerv.Text = ""
            txtMedInt.Text = ""
            txtMedLimited.Text = ""
            txtMedExt.Text = ""
            txtMedPerv.Text = ""
            txtTotDirectRateInt.Text = ""
            txtTotDirectRateLimited.Text = ""
            txtTotDirectRateExt.Text = ""
            txtTotDirectRatePerv.Text = ""
            txtPervPlusrevenue.Text = ""

            ' 9-15 beds boxes (suffix 1), in the same order as the unsuffixed 1-8 beds group above.
            txtPervInt1.Text = ""
            txtPervLimited1.Text = ""
            txtPervExt1.Text = ""
            txtPervPerv1.Text = ""
            txtMedInt1.Text = ""
            txtMedLimited1.Text = ""
            txtMedExt1.Text = ""
            txtMedPerv1.Text = ""
            txtTotDirectRateInt1.Text = ""
            txtTotDirectRateLimited1.Text = ""
            txtTotDirectRateExt1.Text = ""
            txtTotDirectRatePerv1.Text = ""
            txtPervPlusrevenue1.Text = ""

            ' 16-32 beds boxes (suffix 2), in the same order.
            txtPervInt2.Text = ""
            txtPervLimited2.Text = ""
            txtPervExt2.Text = ""
            txtPervPerv2.Text = ""
            txtMedInt2.Text = ""
            txtMedLimited2.Text = ""
            txtMedExt2.Text = ""
            txtMedPerv2.Text = ""
            txtTotDirectRateInt2.Text = ""
            txtTotDirectRateLimited2.Text = ""
            txtTotDirectRateExt2.Text = ""
            txtTotDirectRatePerv2.Text = ""
            txtPervPlusrevenue2.Text = ""

            ' 33+ beds boxes (suffix 3), in the same order.
            txtPervInt3.Text = ""
            txtPervLimited3.Text = ""
            txtPervExt3.Text = ""
            txtPervPerv3.Text = ""
            txtMedInt3.Text = ""
            txtMedLimited3.Text = ""
            txtMedExt3.Text = ""
            txtMedPerv3.Text = ""
            txtTotDirectRateInt3.Text = ""
            txtTotDirectRateLimited3.Text = ""
            txtTotDirectRateExt3.Text = ""
            txtTotDirectRatePerv3.Text = ""
            txtPervPlusrevenue3.Text = ""


        Catch ex As Exception
            ' Only the exception message is shown. The function then returns the same way as after
            ' a full clear, so a caller cannot tell from the result that some boxes still hold
            ' text.
            MessageBox.Show(ex.Message)
        End Try

    End Function

End Class
