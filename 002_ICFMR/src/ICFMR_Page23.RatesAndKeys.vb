Imports System.Globalization

Partial Public Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every TextChanged handler in this group follows the same pattern and should stay in step:
    ''' set the clear flag from the page-load state, then call Sub_UpdateData.
    ''' </summary>
    Private Sub txtDirectRateInt1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateInt1.TextChanged
        ' The flag ends up True only while mBlnPageLoad is True. During user edits after loading
        ' it is always False.
        mBlnClearData = True
        ' Assigning True first and resetting it here means the flag never keeps a value from an
        ' earlier change. Each call to Sub_UpdateData sees a value decided by this change alone.
        If mBlnPageLoad = False Then
            ' Leaving the flag True during a load is what makes Sub_UpdateData skip. Sub_FillData
            ' sets mBlnPageLoad before it fills, so a box filled from Page23 is not written
            ' straight back, and Show_FormData clears the flag once the fill returns.
            mBlnClearData = False
        End If
        ' This runs on every text change, both while the page loads and on each keystroke
        ' afterwards. Set the flag before this call so the call sees the value for this change.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Same flag rule as txtDirectRateInt1.
    ''' </summary>
    Private Sub txtDirectRateInt2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateInt2.TextChanged
        ' If this box carries a tag, Sub_UpdateData stores it under group 3. Val of the last name
        ' character "2" is 2, and one is added.
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' Each call is a full save pass, not a save of this box alone. For every tagged top-level
        ' text box it runs one COUNT query and then one INSERT or UPDATE, so with 40 tagged boxes
        ' a single keystroke sends 80 statements.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Same flag rule as txtDirectRateInt1.
    ''' </summary>
    Private Sub txtDirectRateInt3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateInt3.TextChanged
        ' The trailing "3" gives group 4 in Sub_UpdateData, the same group as txtPervInt3 and the
        ' other 33+ beds boxes.
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' Sub_UpdateData returns at once while blnRestoreFlag is set, whatever value the flag
        ' above was given, so a restore suppresses this save as well.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Same flag rule as txtDirectRateInt1, applied to the limited-rate boxes.
    ''' </summary>
    Private Sub txtDirectRateLim_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateLim.TextChanged
        ' The name ends in "m", which Val reads as 0. A tagged txtDirectRateLim is therefore saved
        ' under group 1 with the unsuffixed boxes, not under a group of its own.
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' Sub_UpdateData reads the current Text of every tagged box, so what gets stored is the
        ' whole page as it stands at this keystroke. A half-typed entry such as "12." is written
        ' as 12, because Val stops at the period.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Suffix 1 gives group 2 in Sub_UpdateData, shared with txtPervInt1, txtMedInt1 and the other
    ''' 9-15 beds boxes.
    ''' </summary>
    Private Sub txtDirectRateLim1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateLim1.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' If one statement fails, Sub_UpdateData shows the exception and skips the boxes after it.
        ' The next change in any box handled here runs the whole pass again from the first
        ' control.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Suffix 2 gives group 3, as for txtDirectRateInt2.
    ''' </summary>
    Private Sub txtDirectRateLim2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateLim2.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Suffix 3 gives group 4, the last of the four bed-size groups.
    ''' </summary>
    Private Sub txtDirectRateLim3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateLim3.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Same flag rule as txtDirectRateInt1, applied to the direct-rate total boxes.
    ''' </summary>
    Private Sub txtDirectRateTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateTotal.TextChanged
        ' txtDirectRateTotal ends in "l", so Val gives 0 and a tagged box lands in group 1.
        ' Renaming it with a trailing digit would move its value to another group's row.
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' Typing 1234 here raises TextChanged four times, for "1", "12", "123" and "1234". The
        ' page is saved four times, and the last pass leaves 1234 in the row.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Suffix 1 gives group 2 when this box is saved.
    ''' </summary>
    Private Sub txtDirectRateTotal1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateTotal1.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Suffix 2 gives group 3 when this box is saved.
    ''' </summary>
    Private Sub txtDirectRateTotal2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateTotal2.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Suffix 3 gives group 4. Clear_TextBox does not blank any DirectRateTotal box, so these keep
    ''' their text after it runs.
    ''' </summary>
    Private Sub txtDirectRateTotal3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDirectRateTotal3.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Same flag rule as txtDirectRateInt1, applied to the Perv total boxes.
    ''' </summary>
    Private Sub txtPervTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervTotal.TextChanged
        ' txtPervTotal ends in "l", which Val reads as 0, so a tagged box is saved to group 1.
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' On a Page23 with no rows, the first pass inserts one row per group and line pair it
        ' meets among the tagged boxes, with only the first field set. Every later field of the
        ' same pair then updates that row.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' The trailing 1 gives group 2.
    ''' </summary>
    Private Sub txtPervTotal1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervTotal1.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' The trailing 2 gives group 3. The PervTotal boxes are not blanked by Clear_TextBox either.
    ''' </summary>
    Private Sub txtPervTotal2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervTotal2.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' The trailing 3 gives group 4.
    ''' </summary>
    Private Sub txtPervTotal3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervTotal3.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' Same flag rule as txtDirectRateInt1, applied to the Medicaid total boxes.
    ''' </summary>
    Private Sub txtTotalMedicaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalMedicaid.TextChanged
        ' txtTotalMedicaid ends in "d", which Val reads as 0, so a tagged box goes to group 1.
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' When mBlnPageLoad is True, the flag is still True after this handler returns. Every save
        ' attempted afterwards is then skipped until code such as Show_FormData sets it back to
        ' False.
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' The trailing 1 gives group 2.
    ''' </summary>
    Private Sub txtTotalMedicaid1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalMedicaid1.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' The trailing 2 gives group 3.
    ''' </summary>
    Private Sub txtTotalMedicaid2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalMedicaid2.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Call Sub_UpdateData()

    End Sub
    ''' <summary>
    ''' The trailing 3 gives group 4.
    ''' </summary>
    Private Sub txtTotalMedicaid3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalMedicaid3.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' A box that must save on each change needs the same three steps in this order: set the
        ' flag, check page load, then call Sub_UpdateData.
        Call Sub_UpdateData()

    End Sub

    ''' <summary>
    ''' Every KeyPress handler passes the event to a shared check that decides whether the keystroke
    ''' is allowed. When the check sets e.Handled to True, Windows Forms drops the character before
    ''' it reaches the box.
    ''' </summary>
    Private Sub txtDirectRateExt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateExt.KeyPress
        ' Most boxes use the numeric check. The few that call Sub_DecimalKeyPress instead are
        ' listed where they occur, and swapping the routine changes what a user can type.
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        ' Focus is requested only after a rejected key, so the caret stays in the same box.
        ' Accepted keys skip this line.
        If e.Handled = True Then txtDirectRateExt.Focus()
    End Sub
    ''' <summary>
    ''' The decision is left wholly to Sub_NumKeyPress. This handler reads only e.Handled afterwards
    ''' and never uses sender.
    ''' </summary>
    Private Sub txtDirectRateExt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateExt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateExt1.Focus()
    End Sub
    ''' <summary>
    ''' KeyPress sees typed characters only, and text pasted into the box does not pass through it.
    ''' The LostFocus parsing and the Val in Sub_UpdateData can therefore still meet arbitrary text.
    ''' </summary>
    Private Sub txtDirectRateExt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateExt2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateExt2.Focus()
    End Sub
    ''' <summary>
    ''' Sub_DataEnabled colours this box InactiveBorder, as a calculated cell, yet the KeyPress
    ''' check still applies to anything typed into it.
    ''' </summary>
    Private Sub txtDirectRateExt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateExt3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateExt3.Focus()
    End Sub
    ''' <summary>
    ''' Same numeric check as the other boxes. txtDirectRateInt and txtDirectRateInt1 stay numeric,
    ''' while Int2 and Int3 below use the decimal check.
    ''' </summary>
    Private Sub txtDirectRateInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateInt.KeyPress
        ' txtDirectRateInt ends in "t", so when it carries a tag its text is saved to group 1.
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateInt.Focus()
    End Sub
    ''' <summary>
    ''' The check is chosen per box, not per row. Int1 stays numeric here while Int2 and Int3 take
    ''' the decimal check, so what can be typed differs between the columns of this row.
    ''' </summary>
    Private Sub txtDirectRateInt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateInt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateInt1.Focus()
    End Sub
    ''' <summary>
    ''' A decimal typed here is stored with its fraction. Sub_UpdateData writes Str(Val("12.5")),
    ''' which is " 12.5", with a period whatever the regional settings.
    ''' </summary>
    Private Sub txtDirectRateInt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateInt2.KeyPress
        ' This box uses the decimal check, unlike txtDirectRateInt and txtDirectRateInt1 above.
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then txtDirectRateInt2.Focus()
    End Sub
    ''' <summary>
    ''' This is the group 4 box with the decimal check. Its TextChanged handler above saves the page
    ''' after each accepted keystroke.
    ''' </summary>
    Private Sub txtDirectRateInt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateInt3.KeyPress
        ' This box also uses the decimal check, matching txtDirectRateInt2.
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then txtDirectRateInt3.Focus()
    End Sub
    ''' <summary>
    ''' The limited-rate boxes all use the numeric check.
    ''' </summary>
    Private Sub txtDirectRateLim_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateLim.KeyPress
        ' This is the group 1 box. Its TextChanged handler above saves the page after every
        ' keystroke this check lets through.
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateLim.Focus()
    End Sub
    Private Sub txtDirectRateLim1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateLim1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateLim1.Focus()
    End Sub
    ''' <summary>
    ''' A key rejected here is never inserted, so the text does not change, no TextChanged is raised
    ''' and no save runs for it.
    ''' </summary>
    Private Sub txtDirectRateLim2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateLim2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateLim2.Focus()
    End Sub
    Private Sub txtDirectRateLim3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateLim3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateLim3.Focus()
    End Sub
    ''' <summary>
    ''' Sub_DataEnabled colours the DirectRatePerv boxes InactiveBorder, the colour it gives to
    ''' calculated cells.
    ''' </summary>
    Private Sub txtDirectRatePerv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRatePerv.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRatePerv.Focus()
    End Sub
    Private Sub txtDirectRatePerv1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRatePerv1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRatePerv1.Focus()
    End Sub
    Private Sub txtDirectRatePerv2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRatePerv2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRatePerv2.Focus()
    End Sub
    Private Sub txtDirectRatePerv3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRatePerv3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRatePerv3.Focus()
    End Sub
    ''' <summary>
    ''' The direct-rate total boxes use the numeric check. Their TextChanged handlers above also set
    ''' the clear flag.
    ''' </summary>
    Private Sub txtDirectRateTotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateTotal.KeyPress
        ' Once a key passes this check, the unsuffixed total box saves to group 1 through its
        ' TextChanged handler.
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateTotal.Focus()
    End Sub
    Private Sub txtDirectRateTotal1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateTotal1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateTotal1.Focus()
    End Sub
    Private Sub txtDirectRateTotal2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateTotal2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateTotal2.Focus()
    End Sub
    Private Sub txtDirectRateTotal3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectRateTotal3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtDirectRateTotal3.Focus()
    End Sub
    ''' <summary>
    ''' The Med, Perv and TotDirectRate handlers from here on follow the same numeric-check pattern,
    ''' one handler per box and bed-size group.
    ''' </summary>
    Private Sub txtMedExt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedExt.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedExt.Focus()
    End Sub
    Private Sub txtMedExt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedExt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedExt1.Focus()
    End Sub
    Private Sub txtMedExt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedExt2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedExt2.Focus()
    End Sub
    Private Sub txtMedExt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedExt3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedExt3.Focus()
    End Sub
    ''' <summary>
    ''' After a key passes here, the value is reformatted only when the box loses focus, by the
    ''' txtMedInt LostFocus handler below.
    ''' </summary>
    Private Sub txtMedInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedInt.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedInt.Focus()
    End Sub
    Private Sub txtMedInt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedInt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedInt1.Focus()
    End Sub
    Private Sub txtMedInt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedInt2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedInt2.Focus()
    End Sub
    Private Sub txtMedInt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedInt3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedInt3.Focus()
    End Sub
    Private Sub txtMedLimited_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedLimited.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedLimited.Focus()
    End Sub
    Private Sub txtMedLimited1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedLimited1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedLimited1.Focus()
    End Sub
    Private Sub txtMedLimited2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedLimited2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedLimited2.Focus()
    End Sub
    Private Sub txtMedLimited3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedLimited3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedLimited3.Focus()
    End Sub
    Private Sub txtMedPerv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedPerv.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedPerv.Focus()
    End Sub
    Private Sub txtMedPerv1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedPerv1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedPerv1.Focus()
    End Sub
    Private Sub txtMedPerv2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedPerv2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedPerv2.Focus()
    End Sub
    Private Sub txtMedPerv3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedPerv3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedPerv3.Focus()
    End Sub
    ''' <summary>
    ''' Unlike the Med input boxes, txtMedTotal is neither blanked by Clear_TextBox nor recoloured
    ''' by Sub_DataEnabled.
    ''' </summary>
    Private Sub txtMedTotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedTotal.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedTotal.Focus()
    End Sub
    Private Sub txtMedTotal1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedTotal1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedTotal1.Focus()
    End Sub
    Private Sub txtMedTotal2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedTotal2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedTotal2.Focus()
    End Sub
    Private Sub txtMedTotal3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMedTotal3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtMedTotal3.Focus()
    End Sub
    ''' <summary>
    ''' Sub_DataEnabled colours txtPervExt LightYellow as an input cell. This check filters typing
    ''' into it, and its LostFocus handler below reformats the result.
    ''' </summary>
    Private Sub txtPervExt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervExt.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervExt.Focus()
    End Sub
    Private Sub txtPervExt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervExt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervExt1.Focus()
    End Sub
    Private Sub txtPervExt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervExt2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervExt2.Focus()
    End Sub
    Private Sub txtPervExt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervExt3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervExt3.Focus()
    End Sub
    Private Sub txtPervInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervInt.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervInt.Focus()
    End Sub
    Private Sub txtPervInt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervInt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervInt1.Focus()
    End Sub
    Private Sub txtPervInt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervInt2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervInt2.Focus()
    End Sub
    Private Sub txtPervInt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervInt3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervInt3.Focus()
    End Sub
    Private Sub txtPervLimited_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervLimited.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervLimited.Focus()
    End Sub
    Private Sub txtPervLimited1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervLimited1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervLimited1.Focus()
    End Sub
    Private Sub txtPervLimited2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervLimited2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervLimited2.Focus()
    End Sub
    Private Sub txtPervLimited3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervLimited3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervLimited3.Focus()
    End Sub
    ''' <summary>
    ''' When saved, the unsuffixed Perv boxes take group 1, and each suffixed one takes the group
    ''' one above its digit.
    ''' </summary>
    Private Sub txtPervPerv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPerv.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervPerv.Focus()
    End Sub
    Private Sub txtPervPerv1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPerv1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervPerv1.Focus()
    End Sub
    Private Sub txtPervPerv2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPerv2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervPerv2.Focus()
    End Sub
    Private Sub txtPervPerv3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPerv3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervPerv3.Focus()
    End Sub
    ''' <summary>
    ''' This is the only Perv revenue box using the decimal check. The suffixed boxes 1 to 3 below
    ''' use the numeric check.
    ''' </summary>
    Private Sub txtPervPlusrevenue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPlusrevenue.KeyPress
        ' The decimal check here pairs with this box's LostFocus format "#,###.##", which keeps up
        ' to two decimal places.
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then txtPervPlusrevenue.Focus()
    End Sub
    ''' <summary>
    ''' Numeric check, unlike txtPervPlusrevenue.
    ''' </summary>
    Private Sub txtPervPlusrevenue1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPlusrevenue1.KeyPress
        ' The LostFocus handler for this box formats with "#,###". An amount such as 1234.56 would
        ' show as "1,235" and be saved as 1235 on the next pass.
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervPlusrevenue1.Focus()
    End Sub
    Private Sub txtPervPlusrevenue2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPlusrevenue2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervPlusrevenue2.Focus()
    End Sub
    Private Sub txtPervPlusrevenue3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervPlusrevenue3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervPlusrevenue3.Focus()
    End Sub
    ''' <summary>
    ''' Numeric check. Edits that pass it still reach the TextChanged handler for this box.
    ''' </summary>
    Private Sub txtPervTotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervTotal.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervTotal.Focus()
    End Sub
    Private Sub txtPervTotal1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervTotal1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervTotal1.Focus()
    End Sub
    Private Sub txtPervTotal2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervTotal2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervTotal2.Focus()
    End Sub
    Private Sub txtPervTotal3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPervTotal3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtPervTotal3.Focus()
    End Sub
    ''' <summary>
    ''' Numeric check. Edits that pass it still reach the TextChanged handler for this box.
    ''' </summary>
    Private Sub txtTotalMedicaid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalMedicaid.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotalMedicaid.Focus()
    End Sub
    Private Sub txtTotalMedicaid1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalMedicaid1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotalMedicaid1.Focus()
    End Sub
    Private Sub txtTotalMedicaid2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalMedicaid2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotalMedicaid2.Focus()
    End Sub
    Private Sub txtTotalMedicaid3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalMedicaid3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotalMedicaid3.Focus()
    End Sub
    ''' <summary>
    ''' The txtTotDirectRate boxes all use the numeric check and have no TextChanged handler in this
    ''' group.
    ''' </summary>
    Private Sub txtTotDirectRateExt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateExt.KeyPress
        ' Sub_DataEnabled colours the TotDirectRate boxes first LightYellow and then
        ' InactiveBorder. They look like calculated cells but still accept typed keys that pass
        ' this check.
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateExt.Focus()
    End Sub
    Private Sub txtTotDirectRateExt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateExt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateExt1.Focus()
    End Sub
    Private Sub txtTotDirectRateExt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateExt2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateExt2.Focus()
    End Sub
    Private Sub txtTotDirectRateExt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateExt3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateExt3.Focus()
    End Sub
    ''' <summary>
    ''' Clear_TextBox blanks the TotDirectRate boxes of all four groups, so a clear empties whatever
    ''' was typed here.
    ''' </summary>
    Private Sub txtTotDirectRateInt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateInt.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateInt.Focus()
    End Sub
    Private Sub txtTotDirectRateInt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateInt1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateInt1.Focus()
    End Sub
    Private Sub txtTotDirectRateInt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateInt2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateInt2.Focus()
    End Sub
    Private Sub txtTotDirectRateInt3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateInt3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateInt3.Focus()
    End Sub
    Private Sub txtTotDirectRateLimited_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateLimited.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateLimited.Focus()
    End Sub
    Private Sub txtTotDirectRateLimited1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateLimited1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateLimited1.Focus()
    End Sub
    Private Sub txtTotDirectRateLimited2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateLimited2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateLimited2.Focus()
    End Sub
    Private Sub txtTotDirectRateLimited3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateLimited3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateLimited3.Focus()
    End Sub
    Private Sub txtTotDirectRatePerv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRatePerv.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRatePerv.Focus()
    End Sub
    Private Sub txtTotDirectRatePerv1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRatePerv1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRatePerv1.Focus()
    End Sub
    Private Sub txtTotDirectRatePerv2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRatePerv2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRatePerv2.Focus()
    End Sub
    Private Sub txtTotDirectRatePerv3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRatePerv3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRatePerv3.Focus()
    End Sub
    ''' <summary>
    ''' txtTotDirectRateTotal and its suffixed copies are in neither the colour lists of
    ''' Sub_DataEnabled nor Clear_TextBox, so they keep their designer colour and their text.
    ''' </summary>
    Private Sub txtTotDirectRateTotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateTotal.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateTotal.Focus()
    End Sub
    Private Sub txtTotDirectRateTotal1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateTotal1.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateTotal1.Focus()
    End Sub
    Private Sub txtTotDirectRateTotal2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateTotal2.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateTotal2.Focus()
    End Sub
    ''' <summary>
    ''' A box added to the page gets no key filtering unless a handler like these is written for it.
    ''' </summary>
    Private Sub txtTotDirectRateTotal3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotDirectRateTotal3.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then txtTotDirectRateTotal3.Focus()
    End Sub
    ''' <summary>
    ''' Every LostFocus handler reformats the box by parsing its text and writing it back with
    ''' thousand separators. Each handler touches only its own box.
    ''' </summary>
    Private Sub txtPervInt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervInt.LostFocus
        ' CurValue holds a Double, so large amounts parse without overflow before formatting.
        Dim CurValue As Double
        ' Commas must be removed before Val, because Val stops reading at the first character that
        ' cannot be part of a number. Val("1,234") is 1, but after Replace it is 1234. Val also
        ' stops at other stray text: "12abc" gives 12.
        CurValue = Val(Replace(txtPervInt.Text, ",", ""))
        ' "#,###" has no fraction digits and prints nothing for zero. 1234 becomes "1,234", 1234.6
        ' becomes "1,235", and blank, zero or non-numeric text leaves the box empty. The thousands
        ' are parted by commas whatever the regional settings, so reformatting an already
        ' formatted value gives the same text, and repeated focus changes do not alter it.
        txtPervInt.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtPervInt.
    ''' </summary>
    Private Sub txtPervLimited_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervLimited.LostFocus
        ' Only the display changes here. The stored value follows when Sub_UpdateData next reads
        ' this box's Text.
        Dim CurValue As Double
        ' Example: "1,234,567" loses its commas to become "1234567", and Val returns 1234567. "1
        ' 234" also gives 1234, because Val skips spaces.
        CurValue = Val(Replace(txtPervLimited.Text, ",", ""))
        ' The save reads Text, so rounding here changes the figure stored. An entry of 1234.6
        ' shows as "1,235", and the next Sub_UpdateData pass writes 1235.
        txtPervLimited.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtPervInt.
    ''' </summary>
    Private Sub txtPervExt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervExt.LostFocus
        Dim CurValue As Double
        ' Leading zeros vanish: "0012" gives 12 and is shown as "12".
        CurValue = Val(Replace(txtPervExt.Text, ",", ""))
        txtPervExt.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtPervInt.
    ''' </summary>
    Private Sub txtPervPerv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervPerv.LostFocus
        Dim CurValue As Double
        ' A minus sign is kept: "-1,234.7" becomes -1234.7 and is then shown as "-1,235".
        CurValue = Val(Replace(txtPervPerv.Text, ",", ""))
        txtPervPerv.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' The Medicaid boxes use the same parse and format rules as txtPervInt. Commas are stripped
    ''' before Val and the result has no fraction digits.
    ''' </summary>
    Private Sub txtMedInt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedInt.LostFocus
        ' The Medicaid boxes show whole numbers, but Sub_FillData fills them with "#,###.##". A
        ' stored 1234.56 appears as "1,234.56" until the box first loses focus, then as "1,235".
        Dim CurValue As Double
        ' Text that Val cannot read at all, such as "(500)", gives 0, so the box is left empty.
        CurValue = Val(Replace(txtMedInt.Text, ",", ""))
        txtMedInt.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtMedInt.
    ''' </summary>
    Private Sub txtMedLimited_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedLimited.LostFocus
        Dim CurValue As Double
        ' Double holds every integer up to 9,007,199,254,740,992 exactly, so whole amounts of that
        ' size pass through the parse unchanged.
        CurValue = Val(Replace(txtMedLimited.Text, ",", ""))
        ' A box left empty here is saved as 0 by Sub_UpdateData. Sub_FillData shows that 0 as an
        ' empty box again, so blank and zero look the same after a reload.
        txtMedLimited.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtMedInt.
    ''' </summary>
    Private Sub txtMedExt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedExt.LostFocus
        Dim CurValue As Double
        ' Val reads only the first number: "12.7.3" gives 12.7, which is then shown as "13".
        CurValue = Val(Replace(txtMedExt.Text, ",", ""))
        txtMedExt.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub


    ''' <summary>
    ''' Same parse and format rules as txtMedInt.
    ''' </summary>
    Private Sub txtMedPerv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedPerv.LostFocus
        Dim CurValue As Double
        ' Val skips tabs and line breaks as well as spaces, so text pasted with them still parses.
        CurValue = Val(Replace(txtMedPerv.Text, ",", ""))
        txtMedPerv.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtPervInt, but the cents that this box's decimal check lets
    ''' through are kept: 1234.56 becomes "1,234.56".
    ''' </summary>
    Private Sub txtPervPlusrevenue_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue.LostFocus
        Dim CurValue As Double
        ' Example: "1,234.567" becomes 1234.567 after Replace and Val.
        CurValue = Val(Replace(txtPervPlusrevenue.Text, ",", ""))
        ' "#,###.##" rounds to two decimals and drops trailing zeros. 1234.567 shows as
        ' "1,234.57", 1234.5 as "1,234.5", and 0.5 as ".5" with no leading zero, which Val reads
        ' back as 0.5.
        txtPervPlusrevenue.Text = CurValue.ToString("#,###.##", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' The suffix-1 Perv boxes use the same rules. A zero or blank entry is shown as an empty box,
    ''' and amounts are shown as whole numbers with separators.
    ''' </summary>
    Private Sub txtPervInt1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervInt1.LostFocus
        Dim CurValue As Double
        ' Sub_UpdateData saves this box under group 2, from the trailing 1 of its name.
        CurValue = Val(Replace(txtPervInt1.Text, ",", ""))
        ' Unlike txtPervPlusrevenue above, the suffix-1 boxes use "#,###", so no cents survive
        ' here.
        txtPervInt1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtPervInt1.
    ''' </summary>
    Private Sub txtPervLimited1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervLimited1.LostFocus
        Dim CurValue As Double
        ' A zero typed as "0" or "0.00" is shown as an empty box.
        CurValue = Val(Replace(txtPervLimited1.Text, ",", ""))
        txtPervLimited1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtPervInt1.
    ''' </summary>
    Private Sub txtPervExt1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervExt1.LostFocus
        Dim CurValue As Double
        ' Val returns 0 for text that starts with a letter, so "x12" empties the box while "12x"
        ' keeps 12.
        CurValue = Val(Replace(txtPervExt1.Text, ",", ""))
        txtPervExt1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>
    ''' Same parse and format rules as txtPervInt1.
    ''' </summary>
    Private Sub txtPervPerv1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPervPerv1.LostFocus
        Dim CurValue As Double
        CurValue = Val(Replace(txtPervPerv1.Text, ",", ""))
        ' This is the last LostFocus handler in this part. The suffix-2 and suffix-3 boxes apply
        ' the same rule in the LostFocusAndClear part of the class.
        txtPervPerv1.Text = CurValue.ToString("#,###", CultureInfo.InvariantCulture)
    End Sub
End Class
