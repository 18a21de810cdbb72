' Keeps a page of figures recalculated as the user types, for four bed-size groups that each have
' a Perv row, a count row (txtMed*), a rate row, a product row (txtTotDirectRate*) and a
' ComputeLine6 result. Each box's TextChanged handler does one of three things: sums a row with
' AdditionRow, multiplies one column with MultiplyRow, or adds the product total and revenue with
' ComputeLine6. All three read boxes through Func_Amount and write text in the invariant culture.
' Writing a result box raises that box's own handler, so one edit in a count box flows on through
' the product row and its total down to txtTotalMedicaid. Each handler that gets past its restore
' check sets and clears the form's mBlnClearData flag in the same order and ends by calling
' Sub_UpdateData, so that call happens once for every handler the chain reaches.
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Color
Imports Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Globalization


Partial Public Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

#Region "Function AdditionRow"
    ''' <summary>
    ''' Sums four input boxes into control5, a blank input counted as zero and left blank. It is
    ''' declared as a Function but returns nothing. Callers use it only for its effect on the boxes.
    ''' </summary>
    Private Function AdditionRow(ByVal control1 As TextBox, ByVal control2 As TextBox, ByVal control3 As TextBox, ByVal control4 As TextBox, ByVal control5 As TextBox)
        ' MessageBox.Show is given the text first and the caption second, so the fixed sentence is
        ' the body and the exception's message becomes the window title. The whole sum is built
        ' before the assignment. A failed read therefore writes nothing and raises no handler
        ' further down the chain.
        Try
            ' A changed total raises the total box's TextChanged handler, which carries the change
            ' onward: count total to product total, then product total into ComputeLine6. Example:
            ' inputs 3, blank, 2.5 and 4 give the total 9.5. The total is written with a period for
            ' the decimals, as Func_Amount and the save's Val read it, whatever the regional
            ' settings.
            control5.Text = (Func_Amount(control1) + Func_Amount(control2) + Func_Amount(control3) + Func_Amount(control4)).ToString(CultureInfo.InvariantCulture)

        Catch Excep As Exception
            ' Text that cannot be read as a number in any of the four boxes ends up here, and the
            ' total keeps its previous value.
            MessageBox.Show("Error Occurred while calculating Total", Excep.Message)
        End Try

    End Function

    ''' <summary>
    ''' The figure in a box, 0 while it is blank. A blank box is not filled with 0: that 0 put the
    ''' caret before it, so that 6500 typed into the box, or typed after its figure was deleted,
    ''' was read as 65000. The figure is read as the boxes show it, 1,234.5 whatever the regional
    ''' settings; a figure that Sub_FillData shows with the regional separators is read by CDbl.
    ''' </summary>
    Private Function Func_Amount(ByVal txtBox As TextBox) As Double
        ' Only the empty string counts as blank here; a box holding only spaces goes on to the
        ' parsers below.
        If txtBox.Text = "" Then Return 0
        ' Func_Amount, the function's own return variable, is passed as the out argument, so a
        ' successful parse both fills and returns it. NumberStyles.Float accepts surrounding
        ' spaces, a leading sign, a decimal point and an exponent, and AllowThousands accepts
        ' commas: "1,234.5" gives 1234.5, " -12 " gives -12 and "1e3" gives 1000.
        If Double.TryParse(txtBox.Text, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.InvariantCulture, Func_Amount) Then Return Func_Amount
        ' Reached only when the invariant parse fails. CDbl converts with the current regional
        ' settings, and text it cannot convert throws. AdditionRow reports that with a message,
        ' while MultiplyRow and ComputeLine6 swallow it.
        Return CDbl(txtBox.Text)
    End Function
#End Region
#Region "Function MultiplyRow"
    ''' <summary>
    ''' Writes count times rate into control3 and, like AdditionRow, returns nothing. Example: a
    ''' count of 3 and a rate of 601 give 1803, and a blank count gives 0 whatever the rate.
    ''' Failures are caught without a message. A blank or unreadable rate, or an unreadable count,
    ''' leaves control3 as it was, and neither its handler nor anything after it runs.
    ''' </summary>
    Private Function MultiplyRow(ByVal control1 As TextBox, ByVal Control2 As TextBox, ByVal control3 As TextBox)
        ' Unlike the count, the rate has no CDbl fallback: text the invariant parse rejects throws
        ' here instead of being tried under the regional settings. A changed product raises the
        ' product box's own handler, which re-sums the product row.
        Try
            ' A blank count counts as 0; a blank rate box reaches Double.Parse unchanged.
            control3.Text = (Func_Amount(control1) * Double.Parse(Control2.Text, CultureInfo.InvariantCulture)).ToString(CultureInfo.InvariantCulture)
        Catch Excep As Exception

        End Try
    End Function
#End Region

#Region "Text Changed"
    ''' <summary>
    ''' Perv row boxes only refresh their row total; nothing in this file multiplies them or feeds
    ''' them into ComputeLine6.
    ''' </summary>
    Private Sub txtPervInt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervInt.TextChanged
        ' The flag is set before any box is written, so it is already True in every handler that
        ' the writes below raise.
        mBlnClearData = True
        AdditionRow(txtPervInt, txtPervLimited, txtPervExt, txtPervPerv, txtPervTotal)
        ' After page load the flag is cleared again before Sub_UpdateData runs, so Sub_UpdateData
        ' sees True only while mBlnPageLoad is True. A nested handler raised by a total box clears
        ' it as well, so by this point it may already be False.
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        ' Because this call ends each handler, one edit reaches Sub_UpdateData several times. The
        ' first call comes from the deepest handler in the chain and the last from this one, after
        ' all of its own writes.
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Gives the same sum as the Int handler, because AdditionRow reads all four Perv boxes each
    ''' time. The total does not depend on which box changed.
    ''' </summary>
    Private Sub txtPervLimited_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervLimited.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt, txtPervLimited, txtPervExt, txtPervPerv, txtPervTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Same row sum again, raised by the Ext box of the Perv row.
    ''' </summary>
    Private Sub txtPervExt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervExt.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt, txtPervLimited, txtPervExt, txtPervPerv, txtPervTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Together the four Perv handlers cover every input of the row, so an edit anywhere in it
    ''' refreshes txtPervTotal.
    ''' </summary>
    Private Sub txtPervPerv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPerv.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt, txtPervLimited, txtPervExt, txtPervPerv, txtPervTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The product row for a column depends on the count in that column and the rate in the same
    ''' column, with matching suffixes for bed-size group and column. The Limited column's rate box is named
    ''' txtDirectRateLim rather than txtDirectRateLimited.
    ''' </summary>
    Private Sub txtMedInt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedInt.TextChanged
        ' While the shared restore flag is set, this handler returns before recalculating or
        ' saving. In this file only the 1-8 beds Int count handler and the Ext
        ' count handlers of all four bed-size groups test the flag. The other handlers run their chain
        ' regardless.
        If clsCommonFunction.blnRestoreFlag = True Then
            ' Leaving here writes no box. No later handler of the chain runs, and Sub_UpdateData
            ' is not called for this change.
            Exit Sub
        End If
        mBlnClearData = True
        ' Writing txtMedTotal raises txtMedTotal_TextChanged before this handler goes on. That
        ' handler puts the count total times txtDirectRateTotal into txtTotDirectRateTotal, and
        ' ComputeLine6 is recomputed from that figure.
        AdditionRow(txtMedInt, txtMedLimited, txtMedExt, txtMedPerv, txtMedTotal)
        ' Only this column's product is recomputed. The other product boxes are read below as they
        ' stand, holding whatever their own count handlers last wrote. Writing this product raises
        ' txtTotDirectRateInt_TextChanged, which already re-sums the product row once.
        MultiplyRow(txtMedInt, txtDirectRateInt, txtTotDirectRateInt)
        ' Runs last so that txtTotDirectRateTotal ends as the sum of the four column products, not
        ' the product of totals written through txtMedTotal's handler. Example: products 1803,
        ' blank, 1000 and 0 leave 2803, and that change hands 2803 to ComputeLine6.
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Pairs the Limited count with txtDirectRateLim and txtTotDirectRateLimited. A mismatched pair
    ''' would put this column's product into another column's box.
    ''' </summary>
    Private Sub txtMedLimited_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedLimited.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt, txtMedLimited, txtMedExt, txtMedPerv, txtMedTotal)
        ' The product box written here belongs to the Limited column, so the product row sum below
        ' reads it together with the other three columns as they stand.
        MultiplyRow(txtMedLimited, txtDirectRateLim, txtTotDirectRateLimited)
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Like the Int handler of this group, this one stops while the restore flag is set, so a
    ''' restored Ext count leaves the product row and ComputeLine6 result untouched.
    ''' </summary>
    Private Sub txtMedExt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedExt.TextChanged
        If clsCommonFunction.blnRestoreFlag = True Then
            Exit Sub
        End If
        mBlnClearData = True
        AdditionRow(txtMedInt, txtMedLimited, txtMedExt, txtMedPerv, txtMedTotal)
        ' The Ext count is multiplied by the Ext rate. txtDirectRateExt's own handler does not
        ' recompute this product, so a new Ext rate shows here only after an Ext count changes.
        MultiplyRow(txtMedExt, txtDirectRateExt, txtTotDirectRateExt)
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The Perv column of the count row is multiplied by txtDirectRatePerv, which has no handler in
    ''' this file.
    ''' </summary>
    Private Sub txtMedPerv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedPerv.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt, txtMedLimited, txtMedExt, txtMedPerv, txtMedTotal)
        MultiplyRow(txtMedPerv, txtDirectRatePerv, txtTotDirectRatePerv)
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Raised when the count row total changes, mostly through AdditionRow in a count handler. Its
    ''' product lands in the product total box, and the count handler then overwrites it with the
    ''' column sum. When txtMedTotal changes in any other way, this product of totals stays until a
    ''' product box changes.
    ''' </summary>
    Private Sub txtMedTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedTotal.TextChanged
        mBlnClearData = True
        ' Example: a count total of 5 and a Total-column rate of 550 give 2750. A blank Total rate
        ' makes Double.Parse throw, and the product total keeps its old value.
        MultiplyRow(txtMedTotal, txtDirectRateTotal, txtTotDirectRateTotal)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' A product box written by MultiplyRow lands here. The sum reads the Int, Limited, Ext and
    ''' Perv products and writes the Total-column product box, whose own handler recomputes
    ''' ComputeLine6.
    ''' </summary>
    Private Sub txtTotDirectRateInt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateInt.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Same re-sum, raised by the Limited product box; the Total-column product box is the target,
    ''' never one of the addends.
    ''' </summary>
    Private Sub txtTotDirectRateLimited_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateLimited.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateExt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateExt.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The Perv product box closes the set, so each of the four column products reaches the product
    ''' row total by the same path.
    ''' </summary>
    Private Sub txtTotDirectRatePerv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRatePerv.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt, txtTotDirectRateLimited, txtTotDirectRateExt, txtTotDirectRatePerv, txtTotDirectRateTotal)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Any change to the product total, whether a column sum or a product of totals, passes
    ''' straight to ComputeLine6 for this group.
    ''' </summary>
    Private Sub txtTotDirectRateTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateTotal.TextChanged
        mBlnClearData = True
        ComputeLine6(txtTotDirectRateTotal, txtPervPlusrevenue, txtTotalMedicaid)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The revenue box is the other ComputeLine6 input. Editing it recomputes txtTotalMedicaid
    ''' without touching the count or product rows.
    ''' </summary>
    Private Sub txtPervPlusrevenue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue.TextChanged
        mBlnClearData = True
        ComputeLine6(txtTotDirectRateTotal, txtPervPlusrevenue, txtTotalMedicaid)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The 9-15, 16-32 and 33+ beds groups (suffixes 1 to 3) repeat the 1-8 beds handlers with
    ''' suffixed box names. Any change to the chain of calls has to be repeated for each group, or
    ''' the groups will total differently.
    ''' </summary>
    Private Sub txtPervInt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervInt1.TextChanged
        ' The 9-15 beds Perv row sums into txtPervTotal1 in the same way as the 1-8 beds row.
        mBlnClearData = True
        AdditionRow(txtPervInt1, txtPervLimited1, txtPervExt1, txtPervPerv1, txtPervTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervLimited1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervLimited1.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt1, txtPervLimited1, txtPervExt1, txtPervPerv1, txtPervTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervExt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervExt1.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt1, txtPervLimited1, txtPervExt1, txtPervPerv1, txtPervTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervPerv1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPerv1.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt1, txtPervLimited1, txtPervExt1, txtPervPerv1, txtPervTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The same order as for 1-8 beds applies here: count row sum first, then this column's product,
    ''' then the product row sum last, so the summed products remain in the total.
    ''' </summary>
    Private Sub txtMedInt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedInt1.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt1, txtMedLimited1, txtMedExt1, txtMedPerv1, txtMedTotal1)
        ' The suffix-1 rate and product boxes are matched to txtMedInt1; this handler has no
        ' restore check.
        MultiplyRow(txtMedInt1, txtDirectRateInt1, txtTotDirectRateInt1)
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedLimited1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedLimited1.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt1, txtMedLimited1, txtMedExt1, txtMedPerv1, txtMedTotal1)
        ' The 9-15 beds Limited rate box is txtDirectRateLim1, following the 1-8 beds naming.
        MultiplyRow(txtMedLimited1, txtDirectRateLim1, txtTotDirectRateLimited1)
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedExt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedExt1.TextChanged
        ' Same restore check as the 1-8 beds Ext handler; while the flag is set, nothing in the
        ' 9-15 beds chain is written from this box.
        If clsCommonFunction.blnRestoreFlag = True Then
            Exit Sub
        End If
        mBlnClearData = True
        AdditionRow(txtMedInt1, txtMedLimited1, txtMedExt1, txtMedPerv1, txtMedTotal1)
        MultiplyRow(txtMedExt1, txtDirectRateExt1, txtTotDirectRateExt1)
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedPerv1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedPerv1.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt1, txtMedLimited1, txtMedExt1, txtMedPerv1, txtMedTotal1)
        MultiplyRow(txtMedPerv1, txtDirectRatePerv1, txtTotDirectRatePerv1)
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The 9-15 beds count total times txtDirectRateTotal1 goes into txtTotDirectRateTotal1. A
    ''' count handler's closing sum then replaces it.
    ''' </summary>
    Private Sub txtMedTotal1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedTotal1.TextChanged
        mBlnClearData = True
        MultiplyRow(txtMedTotal1, txtDirectRateTotal1, txtTotDirectRateTotal1)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Re-sums the 9-15 beds product row whenever one of its column products changes, which in turn
    ''' raises txtTotDirectRateTotal1_TextChanged.
    ''' </summary>
    Private Sub txtTotDirectRateInt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateInt1.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateLimited1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateLimited1.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateExt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateExt1.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRatePerv1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRatePerv1.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt1, txtTotDirectRateLimited1, txtTotDirectRateExt1, txtTotDirectRatePerv1, txtTotDirectRateTotal1)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' This feeds txtTotalMedicaid1 from the 9-15 beds product total and revenue. The suffixes
    ''' must match, or one group's figure would be added into another's result.
    ''' </summary>
    Private Sub txtTotDirectRateTotal1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateTotal1.TextChanged
        mBlnClearData = True
        ComputeLine6(txtTotDirectRateTotal1, txtPervPlusrevenue1, txtTotalMedicaid1)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervPlusrevenue1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue1.TextChanged
        mBlnClearData = True
        ' The revenue side of the 9-15 beds result uses the same suffix-1 boxes as the product
        ' side.
        ComputeLine6(txtTotDirectRateTotal1, txtPervPlusrevenue1, txtTotalMedicaid1)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The 16-32 beds group (suffix 2) starts here with its Perv row, summed into txtPervTotal2.
    ''' </summary>
    Private Sub txtPervInt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervInt2.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt2, txtPervLimited2, txtPervExt2, txtPervPerv2, txtPervTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervLimited2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervLimited2.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt2, txtPervLimited2, txtPervExt2, txtPervPerv2, txtPervTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervExt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervExt2.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt2, txtPervLimited2, txtPervExt2, txtPervPerv2, txtPervTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervPerv2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPerv2.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt2, txtPervLimited2, txtPervExt2, txtPervPerv2, txtPervTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedInt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedInt2.TextChanged
        mBlnClearData = True
        ' The 16-32 beds count handlers follow the same order: count row sum, this column's
        ' product, then the product row sum.
        AdditionRow(txtMedInt2, txtMedLimited2, txtMedExt2, txtMedPerv2, txtMedTotal2)
        MultiplyRow(txtMedInt2, txtDirectRateInt2, txtTotDirectRateInt2)
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedLimited2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedLimited2.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt2, txtMedLimited2, txtMedExt2, txtMedPerv2, txtMedTotal2)
        ' The 16-32 beds Limited rate box is txtDirectRateLim2.
        MultiplyRow(txtMedLimited2, txtDirectRateLim2, txtTotDirectRateLimited2)
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedExt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedExt2.TextChanged
        ' Restore check for the 16-32 beds Ext count; the group's other count handlers have none.
        If clsCommonFunction.blnRestoreFlag = True Then
            Exit Sub
        End If
        mBlnClearData = True
        AdditionRow(txtMedInt2, txtMedLimited2, txtMedExt2, txtMedPerv2, txtMedTotal2)
        MultiplyRow(txtMedExt2, txtDirectRateExt2, txtTotDirectRateExt2)
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedPerv2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedPerv2.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt2, txtMedLimited2, txtMedExt2, txtMedPerv2, txtMedTotal2)
        MultiplyRow(txtMedPerv2, txtDirectRatePerv2, txtTotDirectRatePerv2)
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedTotal2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedTotal2.TextChanged
        mBlnClearData = True
        ' The 16-32 beds product total briefly holds count total times txtDirectRateTotal2 until a
        ' count handler's closing sum runs.
        MultiplyRow(txtMedTotal2, txtDirectRateTotal2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateInt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateInt2.TextChanged
        mBlnClearData = True
        ' A change in any 16-32 beds product box re-sums the row into txtTotDirectRateTotal2.
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateLimited2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateLimited2.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateExt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateExt2.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRatePerv2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRatePerv2.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt2, txtTotDirectRateLimited2, txtTotDirectRateExt2, txtTotDirectRatePerv2, txtTotDirectRateTotal2)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateTotal2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateTotal2.TextChanged
        mBlnClearData = True
        ' Feeds txtTotalMedicaid2 from the 16-32 beds product total and revenue.
        ComputeLine6(txtTotDirectRateTotal2, txtPervPlusrevenue2, txtTotalMedicaid2)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervPlusrevenue2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue2.TextChanged
        mBlnClearData = True
        ComputeLine6(txtTotDirectRateTotal2, txtPervPlusrevenue2, txtTotalMedicaid2)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The 33+ beds group (suffix 3) starts here with its Perv row, summed into txtPervTotal3.
    ''' </summary>
    Private Sub txtPervInt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervInt3.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt3, txtPervLimited3, txtPervExt3, txtPervPerv3, txtPervTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervLimited3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervLimited3.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt3, txtPervLimited3, txtPervExt3, txtPervPerv3, txtPervTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervExt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervExt3.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt3, txtPervLimited3, txtPervExt3, txtPervPerv3, txtPervTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervPerv3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPerv3.TextChanged
        mBlnClearData = True
        AdditionRow(txtPervInt3, txtPervLimited3, txtPervExt3, txtPervPerv3, txtPervTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedInt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedInt3.TextChanged
        mBlnClearData = True
        ' The count row sum runs first, raising txtMedTotal3_TextChanged before this column's
        ' product is recomputed.
        AdditionRow(txtMedInt3, txtMedLimited3, txtMedExt3, txtMedPerv3, txtMedTotal3)
        MultiplyRow(txtMedInt3, txtDirectRateInt3, txtTotDirectRateInt3)
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedLimited3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedLimited3.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt3, txtMedLimited3, txtMedExt3, txtMedPerv3, txtMedTotal3)
        ' The 33+ beds Limited rate box is txtDirectRateLim3.
        MultiplyRow(txtMedLimited3, txtDirectRateLim3, txtTotDirectRateLimited3)
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedExt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedExt3.TextChanged
        ' Restore check for the 33+ beds Ext count, the same as in the other three groups.
        If clsCommonFunction.blnRestoreFlag = True Then
            Exit Sub
        End If
        mBlnClearData = True
        AdditionRow(txtMedInt3, txtMedLimited3, txtMedExt3, txtMedPerv3, txtMedTotal3)
        MultiplyRow(txtMedExt3, txtDirectRateExt3, txtTotDirectRateExt3)
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedPerv3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedPerv3.TextChanged
        mBlnClearData = True
        AdditionRow(txtMedInt3, txtMedLimited3, txtMedExt3, txtMedPerv3, txtMedTotal3)
        MultiplyRow(txtMedPerv3, txtDirectRatePerv3, txtTotDirectRatePerv3)
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtMedTotal3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedTotal3.TextChanged
        mBlnClearData = True
        ' The 33+ beds count total times txtDirectRateTotal3 goes into txtTotDirectRateTotal3
        ' until a count handler's closing sum replaces it.
        MultiplyRow(txtMedTotal3, txtDirectRateTotal3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateInt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateInt3.TextChanged
        mBlnClearData = True
        ' A change in any 33+ beds product box re-sums the row into txtTotDirectRateTotal3.
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateLimited3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateLimited3.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateExt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateExt3.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRatePerv3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRatePerv3.TextChanged
        mBlnClearData = True
        AdditionRow(txtTotDirectRateInt3, txtTotDirectRateLimited3, txtTotDirectRateExt3, txtTotDirectRatePerv3, txtTotDirectRateTotal3)
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtTotDirectRateTotal3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotDirectRateTotal3.TextChanged
        mBlnClearData = True
        ' Feeds txtTotalMedicaid3 from the 33+ beds product total and revenue.
        ComputeLine6(txtTotDirectRateTotal3, txtPervPlusrevenue3, txtTotalMedicaid3)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    Private Sub txtPervPlusrevenue3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPervPlusrevenue3.TextChanged
        mBlnClearData = True
        ComputeLine6(txtTotDirectRateTotal3, txtPervPlusrevenue3, txtTotalMedicaid3)

        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Sets control3 to the summed product total plus the revenue box, a blank input counted as 0.
    ''' Example: 1803 and 200 give 2003. A conversion error is caught without a message, and
    ''' control3 keeps its previous value.
    ''' </summary>
    Private Function ComputeLine6(ByVal control1 As TextBox, ByVal Control2 As TextBox, ByVal control3 As TextBox)
        Try
            ' Only text that does not parse as a number can fail.
            control3.Text = (Func_Amount(control1) + Func_Amount(Control2)).ToString(CultureInfo.InvariantCulture)

        Catch Excep As Exception

        End Try
    End Function
    ''' <summary>
    ''' Rate handlers do no arithmetic: they only run the flag sequence and call Sub_UpdateData.
    ''' txtTotDirectRateExt keeps the product of the old rate until an Ext count changes. In this
    ''' file only the four Ext rates and the 1-8 beds Int rate have handlers.
    ''' </summary>
    Private Sub txtDirectRateExt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDirectRateExt.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' Same as the 1-8 beds Ext rate handler, for the 9-15 beds Ext rate; no product or total is
    ''' recomputed.
    ''' </summary>
    Private Sub txtDirectRateExt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDirectRateExt1.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The 16-32 beds Ext rate likewise calls Sub_UpdateData only.
    ''' </summary>
    Private Sub txtDirectRateExt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDirectRateExt2.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The 33+ beds Ext rate likewise calls Sub_UpdateData only.
    ''' </summary>
    Private Sub txtDirectRateExt3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDirectRateExt3.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub

    ''' <summary>
    ''' The 1-8 beds Int rate likewise only calls Sub_UpdateData. txtTotDirectRateInt is refreshed
    ''' only by txtMedInt_TextChanged, which stops while the restore flag is set.
    ''' </summary>
    Private Sub txtDirectRateInt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDirectRateInt.TextChanged
        mBlnClearData = True
        If mBlnPageLoad = False Then
            mBlnClearData = False
        End If
        Sub_UpdateData()
    End Sub
#End Region
End Class
