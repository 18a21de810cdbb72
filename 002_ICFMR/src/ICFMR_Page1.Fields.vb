' Edits the single row of the Page1 table through OleDb and writes each field back as soon as it
' changes. dataselected fills the controls from that row, using each control's Tag as the column
' name. While it fills, mBlnLoadData is set so that the change handlers this triggers do not save.
' After loading, TextChanged handlers save through SaveColumn and LostFocus handlers re-save
' trimmed or validated text through ExecutePage1Update; both use the form's cmd and
' clsCommonFunction's connection. The type-of-control check boxes act as one choice stored in one
' column, and the two date check boxes switch their pickers on or off and write the date or Null.
Imports System.Data.OleDb
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System
Imports System.Text.RegularExpressions

Partial Public Class ICFMR_Page1
    Inherits System.Windows.Forms.Form

#Region "Private Variables"
#End Region

#Region "Events"

    ''' <summary>
    ''' Lets only digits and control characters (Backspace is one) into the box; any other key is
    ''' swallowed by setting Handled.
    ''' </summary>
    Private Sub Txtzip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtzip.KeyPress
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.Handled = True Then
            Txtzip.Focus()
        End If
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Regex.IsMatch looks for the pattern anywhere in the text, so "(555) 555-1234" and "555-1234"
    ''' pass. The untouched mask "(___) ___-____" has no digits and fails, which is why the
    ''' LostFocus handlers test that text separately.
    ''' </summary>
    Public Function IsValidPhone(ByVal phone As String) As Boolean
        Return Regex.IsMatch(phone, "((\(\d{3}\) ?)|(\d{3}-))?\d{3}-\d{4}")
    End Function

    Public Function IsValidEmail(ByVal email As String) As Boolean
        Return Regex.IsMatch(email, "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*")
    End Function

    Public Function IsValidFax(ByVal Fax As String) As Boolean
        Return Regex.IsMatch(Fax, "((\(\d{3}\) ?)|(\d{3}-))?\d{3}-\d{4}")
    End Function

    ''' <summary>
    ''' Five digits, optionally followed by a dash and four more, found anywhere in the text; both
    ''' "70001" and "70001-1234" pass.
    ''' </summary>
    Public Function IsValidZip(ByVal zip As String) As Boolean
        Return Regex.IsMatch(zip, "\d{5}(-\d{4})?")
    End Function

    ''' <summary>
    ''' OleDb parameters are positional, so the single value fills the single "?" in sql. Exceptions
    ''' are not caught here and reach the caller.
    ''' </summary>
    Private Sub ExecutePage1Update(ByVal sql As String, ByVal value As Object)
        cmd.CommandText = sql
        cmd.Connection = clsCommonFunction.Con
        ' Clearing first stops a leftover parameter from shifting the position. Clearing again in
        ' Finally means the parameter-free statements that the date check boxes run on the same
        ' cmd start with none.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", value)
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Parameters.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Saves one Page1 column as the user types or checks a box. Nothing is written while
    ''' dataselected fills the controls (mBlnLoadData).
    ''' </summary>
    Private Sub SaveColumn(ByVal strColumn As String, ByVal objValue As Object)
        ' The flag is tested here, so every handler that saves through SaveColumn is held off
        ' during loading. The LostFocus handlers call ExecutePage1Update directly and are not held
        ' off.
        If mBlnLoadData = True Then Exit Sub
        Try
            ' Only the column name is joined into the text and the value goes in as a parameter.
            ' With no WHERE clause the column is set on every Page1 row, matching the form's
            ' one-row use of the table.
            ExecutePage1Update("update Page1 set " & strColumn & " = ?", objValue)
        Catch ex As Exception
            ' On failure the message is shown and the change is not written; the next keystroke
            ' tries again.
            MsgBox("error in update" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A new start of the period is saved only while its check box says the date is in use.
    ''' </summary>
    Private Sub DateChagedfrom()
        If Chkdatefrom.Checked = True Then
            ' .Date drops the time of day, so midnight of the chosen day is stored.
            SaveColumn("Pg1_PeriodForm", Dtpfrom.Value.Date)
        End If
    End Sub

    ''' <summary>
    ''' Fills the page from the single Page1 row and makes it editable; each input's Tag names its
    ''' column (a type-of-control box's Tag is its value). mBlnLoadData holds off the saves that
    ''' filling would start. The end of the period is only shown: it is set when the provider is
    ''' created.
    ''' </summary>
    Public Sub dataselected()
        Dim ctlParent As Control
        Dim ctl As Control
        mBlnLoadData = True
        Try
            ' Clearing the tables makes Fill build a fresh table at index 0 instead of merging
            ' into the previous one, so Rows(0) is the current row.
            ds.Tables.Clear()
            da = New OleDb.OleDbDataAdapter("select * from Page1", clsCommonFunction.con)
            da.Fill(ds)
            ' With no row nothing is filled or enabled, and the controls keep their earlier state.
            If ds.Tables(0).Rows.Count > 0 Then
                dr = ds.Tables(0).Rows(0)
                ' Controls lists only direct children, so the three group boxes are walked as
                ' well. Controls nested any deeper are not reached.
                For Each ctlParent In New Control() {Me, Grpnonprofit, Grpproprietary, Grpgovernmental}
                    For Each ctl In ctlParent.Controls
                        ' Only tagged controls take part. A Tag that names no Page1 column makes
                        ' dr(...) throw, which stops the fill at that control and goes to the
                        ' Catch.
                        If Not ctl.Tag Is Nothing Then
                            ctl.Enabled = True
                            If TypeOf ctl Is CheckBox Then
                                ' Setting Checked raises Chk_CheckedChanged, which still unchecks
                                ' the other boxes; its save is held off by mBlnLoadData.
                                CType(ctl, CheckBox).Checked = (dr("Pg1_TypeOfControl").ToString = ctl.Tag)
                            Else
                                ctl.BackColor = Color.LightYellow
                                ' The masked edit box is an ActiveX control whose text is set
                                ' through CtlText.
                                If TypeOf ctl Is AxMSMask.AxMaskEdBox Then
                                    CType(ctl, AxMSMask.AxMaskEdBox).CtlText = dr(ctl.Tag).ToString
                                Else
                                    ctl.Text = dr(ctl.Tag).ToString
                                End If
                            End If
                        End If
                    Next
                Next

                ' Each date's value is set before its check box, so the check box's own save
                ' writes back the stored date.
                Chkdatefrom.Enabled = True
                ' A DateTimePicker cannot hold Null, so on Null the picker keeps its previous
                ' date.
                If IsDBNull(dr("Pg1_PeriodForm")) = False Then Dtpfrom.Value = dr("Pg1_PeriodForm")
                ' CheckedChanged fires only when the state actually changes. Its handler writes
                ' with cmd directly, so mBlnLoadData does not hold it off.
                Chkdatefrom.Checked = Not IsDBNull(dr("Pg1_PeriodForm"))
                Chkdate2.Enabled = True
                If IsDBNull(dr("Pg1_DeteCompleted")) = False Then Dtpdatecmp.Value = dr("Pg1_DeteCompleted")
                Chkdate2.Checked = Not IsDBNull(dr("Pg1_DeteCompleted"))
                If IsDBNull(dr("Pg1_PeriodTo")) = False Then Dtpto.Value = dr("Pg1_PeriodTo")
                ' With no end date the text box stands in for the picker.
                txtToDate.Visible = IsDBNull(dr("Pg1_PeriodTo"))
            End If
        Catch ex As Exception
            MessageBox.Show("Error Occurred in 'dataselected' method" & ex.Message)
        End Try
        ' Reset after the Try so the flag clears even after an error; otherwise every SaveColumn
        ' call would do nothing.
        mBlnLoadData = False
    End Sub
#End Region

#Region "Events lostfocus"

    Private Sub mskPhone_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPhone.LostFocus
        Try
            ' An untouched mask is written as it stands, so emptying the box replaces the stored
            ' number. Other text is written only if IsValidPhone matches; a partly typed number
            ' such as "(555) 555-12__" fails and the old value stays.
            If mskPhone.CtlText = "(___) ___-____" Then
                ExecutePage1Update("Update Page1 set Pg1_Phone = ? ", mskPhone.CtlText)
            ElseIf IsValidPhone(mskPhone.CtlText) = True Then
                ExecutePage1Update("Update Page1 set Pg1_Phone = ? ", mskPhone.CtlText)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mskFax_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskFax.LostFocus
        Try
            ' Same rule as the phone mask, using IsValidFax.
            If mskFax.CtlText = "(___) ___-____" Then
                ExecutePage1Update("Update Page1 set Pg1_Fax = ? ", mskFax.CtlText)
            ElseIf IsValidFax(mskFax.CtlText) = True Then
                ExecutePage1Update("Update Page1 set Pg1_Fax = ? ", mskFax.CtlText)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub txtext_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtext.TextChanged
        ' Saved on each keystroke; KeyPress below lets only digits in.
        SaveColumn("Pg1_Phone_Ext", txtext.Text)

    End Sub

    Private Sub Txtfaxext_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtfaxext.TextChanged
        SaveColumn("Pg1_Fax_Ext", Txtfaxext.Text)
    End Sub

    Private Sub mskZip_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskZip.LostFocus
        Try
            ' An untouched mask is written as it stands. A five-digit entry with the extension
            ' left blank, such as "70001-____", matches on its first five digits and is written as
            ' shown.
            If mskZip.CtlText = "_____-____" Then
                ExecutePage1Update("Update Page1 set Pg1_ZipCode = ? ", mskZip.CtlText)
            ElseIf IsValidZip(mskZip.CtlText) = True Then
                ExecutePage1Update("Update Page1 set Pg1_ZipCode = ? ", mskZip.CtlText)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Same digit-only filter as Txtzip.
    ''' </summary>
    Private Sub txtext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtext.KeyPress
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.Handled = True Then
            txtext.Focus()
        End If
    End Sub

    Private Sub Txtfaxext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtfaxext.KeyPress
        If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.Handled = True Then
            Txtfaxext.Focus()
        End If
    End Sub

    Private Sub Txtfacilityname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtfacilityname.TextChanged
        ' Saved untrimmed on each keystroke; Txtfacilityname_LostFocus later writes the trimmed
        ' text.
        SaveColumn("Pg1_FacilityName", Txtfacilityname.Text)
    End Sub

    ' Mono's DateTimePicker raises ValueChanged, not TextChanged, when its date changes.
    Private Sub Dtpfrom_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtpfrom.TextChanged, Dtpfrom.ValueChanged
        DateChagedfrom()
    End Sub

    Private Sub Dtpdatecmp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtpdatecmp.TextChanged, Dtpdatecmp.ValueChanged
        ' Same rule as DateChagedfrom: the completion date is saved only while Chkdate2 is
        ' checked.
        If Chkdate2.Checked = True Then
            SaveColumn("Pg1_DeteCompleted", Dtpdatecmp.Value.Date)
        End If
    End Sub

    ''' <summary>
    ''' The text boxes whose Tag names their Page1 column are saved on every keystroke.
    ''' </summary>
    Private Sub Txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContactPerson.TextChanged, TxtICFVN.TextChanged, TxtOtherID.TextChanged, TxtVN.TextChanged, Txtcity.TextChanged, Txtcpname.TextChanged, Txtother.TextChanged, Txtstaddress.TextChanged, Txtzip.TextChanged, txtfax.TextChanged, txtgovother.TextChanged, txtnonprofitother.TextChanged, Txtstate2.TextChanged
        ' sender is Object, so Tag and Text are looked up at run time, and each listed box's Tag
        ' must name a Page1 column. Txtzip and txtfax are listed too, so they are saved on every
        ' keystroke before TxtChecked_LostFocus validates them.
        SaveColumn(sender.Tag, sender.Text)
    End Sub

    Private Sub Dtpfrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtpfrom.ValueChanged
    End Sub

    Private Sub Dtpfrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtpfrom.Click
    End Sub

    Private Sub Dtpfrom_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtpfrom.DropDown
        txtFromDate.Visible = False
    End Sub

    Private Sub Dtpdatecmp_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dtpdatecmp.DropDown
        ' Same as Dtpfrom_DropDown, for the completion date.
        txtDateCmp.Visible = False
    End Sub
#End Region

#Region "Events checked"


    ''' <summary>
    ''' The type of control is one Page1 column holding the Tag of the checked box: checking a box
    ''' clears the others, and a box unchecked leaves no type (Null) until another is checked.
    ''' </summary>
    Private Sub Chk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCorporation.CheckedChanged, Chkchurchrelated.CheckedChanged, Chkcity.CheckedChanged, Chkcityparish.CheckedChanged, Chkgother.CheckedChanged, Chkindividual.CheckedChanged, Chkother.CheckedChanged, Chkparish.CheckedChanged, Chkpartnership.CheckedChanged, Chkprivate.CheckedChanged, Chkstate.CheckedChanged
        Dim grp As Control
        Dim ctl As Control
        If sender.Checked = True Then
            For Each grp In New Control() {Grpnonprofit, Grpproprietary, Grpgovernmental}
                For Each ctl In grp.Controls
                    ' Boxes outside the three groups are not unchecked.
                    If TypeOf ctl Is CheckBox And Not ctl Is sender Then CType(ctl, CheckBox).Checked = False
                Next
            Next
            ' This save runs after the loop. Unchecking the previously checked box re-enters this
            ' handler and saves Null, so with Chkcity checked, clicking Chkstate makes Chkcity's
            ' handler write Null first; this line then writes Chkstate's Tag.
            SaveColumn("Pg1_TypeOfControl", sender.Tag)
        Else
            SaveColumn("Pg1_TypeOfControl", DBNull.Value)
        End If
    End Sub

    Private Sub Chkother_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkother.Click
        ' Each type-of-control box clears blnShowMsgflag on click, as do the handlers below for
        ' the other boxes.
        blnShowMsgflag = False
    End Sub

    Private Sub Chkchurchrelated_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkchurchrelated.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkprivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkprivate.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkindividual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkindividual.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkpartnership_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkpartnership.Click
        blnShowMsgflag = False
    End Sub

    Private Sub ChkCorporation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkCorporation.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkstate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkstate.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkparish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkparish.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkcity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkcity.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkcityparish_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkcityparish.Click
        blnShowMsgflag = False
    End Sub

    Private Sub Chkgother_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkgother.Click
        blnShowMsgflag = False
    End Sub


#End Region

#Region "Events textbox leave"


    Private Sub Txtfacilityname_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtfacilityname.LostFocus
        Try
            If Txtfacilityname.Text <> "" Then
                ' The trimmed text replaces the untrimmed keystroke save. An empty box is not
                ' written here, but TextChanged has already stored it as empty.
                ExecutePage1Update("update Page1 set Pg1_FacilityName = ?", Trim(Txtfacilityname.Text))
            End If
        Catch ex As Exception
            MsgBox("error in update" + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Txtzip and txtfax are not in this list; their leave save is checked in TxtChecked_LostFocus.
    ''' </summary>
    Private Sub Txt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtContactPerson.LostFocus, TxtICFVN.LostFocus, TxtOtherID.LostFocus, TxtVN.LostFocus, Txtcity.LostFocus, Txtcpname.LostFocus, Txtother.LostFocus, Txtstaddress.LostFocus, txtgovother.LostFocus, txtnonprofitother.LostFocus
        Try
            ' As for the facility name, an empty box is not written and the saved value is trimmed.
            If sender.Text <> "" Then
                ExecutePage1Update("update Page1 set " & sender.Tag & " = ?", Trim(sender.Text))
            End If
        Catch ex As Exception
            MsgBox("error in update" + ex.Message)
        End Try
    End Sub

    Private Sub TxtChecked_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtzip.LostFocus, txtfax.LostFocus, Txtemailid.LostFocus
        Dim blnValid As Boolean
        Try
            ' The validator is chosen by control Name; of the three listed controls only
            ' Txtemailid reaches Case Else. Txtemailid has no TextChanged save, so this is its
            ' only write.
            Select Case sender.Name
                Case "Txtzip"
                    blnValid = IsValidZip(sender.Text)
                Case "txtfax"
                    blnValid = IsValidFax(sender.Text)
                Case Else
                    blnValid = IsValidEmail(sender.Text)
            End Select
            ' As with the masks, an empty box is saved and a value that fails its check is not.
            If sender.Text = "" Or blnValid = True Then
                ' Validation uses the untrimmed text and the trimmed text is stored.
                ExecutePage1Update("update Page1 set " & sender.Tag & " = ?", Trim(sender.Text))
            End If
        Catch ex As Exception
            MsgBox("error in update" + ex.Message)
        End Try
    End Sub

    Private Sub Chkdatefrom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkdatefrom.CheckedChanged
        Try
            ' Checking enables the picker; unchecking disables it and shows the grey text box in
            ' its place.
            If Chkdatefrom.Checked = True Then
                Dtpfrom.Enabled = True
                Dtpfrom.BackColor = Color.LightYellow
                txtFromDate.Visible = False
                txtFromDate.BackColor = Color.White
            Else
                Dtpfrom.Enabled = False
                Dtpfrom.BackColor = SystemColors.InactiveBorder
                txtFromDate.Visible = True
                txtFromDate.BackColor = SystemColors.InactiveBorder
            End If

            ' ToString with InvariantCulture gives month/day/year followed by the time, so unlike
            ' the .Date saves this stores the time of day too.
            If Chkdatefrom.Checked = True Then
                ' The # delimiters mark a date literal in Jet/Access SQL, which Jet reads month
                ' first, so the date is written month first whatever the regional settings.
                cmd.CommandText = "update Page1 set Pg1_PeriodForm = # " & Dtpfrom.Value.ToString(Globalization.CultureInfo.InvariantCulture) & " #"
            Else
                ' Unchecking stores Null, and DateChagedfrom then stops saving picker changes.
                cmd.CommandText = "update Page1 set Pg1_PeriodForm = Null "
            End If
            cmd.Connection = clsCommonFunction.Con
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub Chkdate2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkdate2.CheckedChanged
        Try
            ' Same switching as Chkdatefrom, for the completion date and its text box.
            If Chkdate2.Checked = True Then
                Dtpdatecmp.Enabled = True
                Dtpdatecmp.BackColor = Color.LightYellow
                txtDateCmp.Visible = False
                txtDateCmp.BackColor = Color.White
            Else
                Dtpdatecmp.Enabled = False
                Dtpdatecmp.BackColor = SystemColors.InactiveBorder
                txtDateCmp.Visible = True
                txtDateCmp.BackColor = SystemColors.InactiveBorder
            End If

            If Chkdate2.Checked = True Then
                cmd.CommandText = "update Page1 set Pg1_DeteCompleted = # " & Dtpdatecmp.Value().ToString(Globalization.CultureInfo.InvariantCulture) & " #"
            Else
                cmd.CommandText = "update Page1 set Pg1_DeteCompleted =  Null  "
            End If
            cmd.Connection = clsCommonFunction.Con
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Chkdatefrom_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkdatefrom.Leave
        ' Leaving a checked box moves focus to whichever date control is showing; leaving an
        ' unchecked one skips straight to Chkdate2.
        If Chkdatefrom.Checked = True Then
            If txtFromDate.Visible = True Then
                txtFromDate.Focus()
            Else
                Dtpfrom.Focus()
            End If
        Else
            Chkdate2.Focus()
        End If

    End Sub

    Private Sub Chkdate2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkdate2.Leave
        ' When unchecked, focus follows the normal tab order.
        If Chkdate2.Checked = True Then
            If txtDateCmp.Visible = True Then
                txtDateCmp.Focus()
            Else
                Dtpdatecmp.Focus()
            End If
        End If
    End Sub

#End Region



    ''' <summary>
    ''' MyBase.OnGotFocus is not called, so the form's GotFocus event is not raised.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Chkdatefrom.Focus()
        Chkdatefrom.Select()
    End Sub
    ''' <summary>
    ''' The base call comes after the focus move, so Activated handlers, including
    ''' ICFMR_Page1_Activated, still run and repeat it.
    ''' </summary>
    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        Chkdatefrom.Focus()
        Chkdatefrom.Select()
        MyBase.OnActivated(e)
    End Sub

    ''' <summary>
    ''' The form always reports itself as not focused.
    ''' </summary>
    Public Overrides ReadOnly Property Focused As Boolean
        Get
            Focused = False
        End Get
    End Property

    ''' <summary>
    ''' The base call raises Enter, which ICFMR_Page1_Enter handles by focusing Chkdatefrom again.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        Chkdatefrom.Focus()
        Chkdatefrom.Select()
        MyBase.OnEnter(e)
    End Sub

    Private Sub ICFMR_Page1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        Chkdatefrom.Focus()
        Chkdatefrom.Select()
    End Sub

    Private Sub ICFMR_Page1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Chkdatefrom.Focus()
        Chkdatefrom.Select()
    End Sub

    Private Sub Chkgother_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkgother.Leave

    End Sub

    Private Sub Page1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub
End Class
