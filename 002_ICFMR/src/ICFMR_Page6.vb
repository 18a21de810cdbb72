' Shows and saves a single row of the Page6 table through the shared connection
' clsCommonFunction.con. The row covers a vehicle count, a count of mortgages on fixed assets,
' three mortgages (origination date, amount, interest rate, amortization period), two rates, and
' an "other" description and amount. Load sizes the form and sets up help, then Show_FormData
' enables the inputs and Sub_FillData copies the first table row into them with display
' formatting. Leaving any input calls Sub_UpdateData with that control's name, which inserts a
' full row when the table is empty or otherwise changes only that control's column; the handler
' then reformats the box. Each date picker has a companion box (txtFirstDt, txtSecDt, txtThirdDt)
' whose visibility decides whether its date is saved.
Imports System.Data
Imports System.Data.OleDb

Public Class ICFMR_Page6
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Form size passed to the two-argument constructor and applied in Load; the parameterless
    ''' constructor leaves both at 0, and Load still assigns them.
    ''' </summary>
    Dim objheight As Integer
    Dim objwidth As Integer
    ''' <summary>
    ''' Adapter and dataset used only by Sub_FillData; ds has its tables cleared on each fill, so
    ''' repeated loads don't pile up tables and Tables(0) is always the fresh result.
    ''' </summary>
    Dim adap As New OleDbDataAdapter
    Dim ds As New DataSet
    ''' <summary>
    ''' Receives the insert or update command generated in Sub_UpdateData; the save itself goes
    ''' through the adapter's Update.
    ''' </summary>
    Dim com As New OleDbCommand
    Public LastDataSelected As String

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
    ''' <summary>
    ''' Stores the requested size before InitializeComponent; it is applied only when Load runs.
    ''' </summary>
    Public Sub New(ByVal width1 As Integer, ByVal height1 As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        objheight = height1
        objwidth = width1
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Public field; Sub_UpdateData's parameter of the same name hides it inside that method.
    ''' </summary>
    Public StrTextBoxName As String
#End Region
    ''' <summary>
    ''' Sizes the form, gives the first input focus, points help at the .chm in the startup folder,
    ''' then loads the stored data.
    ''' </summary>
    Private Sub ICFMR_Page6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Me.Width = objwidth
        Me.Height = objheight
        ' Selected before loading so the cursor is in the first box even when no data file is open
        ' and Show_FormData does nothing.
        txtNoVehiclesOwnedLeased.Select()
        HelpProvider1.HelpNamespace = Application.StartupPath + "\ICFMRv12.chm"
        Me.HelpButton = True
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.Topic)

        Show_FormData()
    End Sub
    ''' <summary>
    ''' Public so the page can be refreshed from outside; it does nothing unless
    ''' clsCommonFunction.DataFileOpen is True, and any error is shown in a message box rather than
    ''' rethrown.
    ''' </summary>
    Public Sub Show_FormData()
        Try
            If clsCommonFunction.DataFileOpen = True Then
                Call Sub_DataEnabled()
                Call Sub_FillData()
                ' Selected again because Sub_FillData has just cleared and rewritten every box.
                txtNoVehiclesOwnedLeased.Select()
            End If
        Catch ex As Exception
            MessageBox.Show("Error Occurred in 'Show_FormData' method" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the first row of Page6 into the controls; other rows are ignored. A null column
    ''' leaves its box blank, since every non-label box was cleared first.
    ''' </summary>
    Private Sub Sub_FillData()
        Dim i As Integer
        ds.Tables.Clear()

        ' Only direct children of the form are walked, so controls inside containers keep their
        ' text. The test compares the exact type name, so labels keep their captions and
        ' everything else is emptied.
        For i = 0 To Controls.Count - 1
            If Me.Controls(i).GetType().ToString <> "System.Windows.Forms.Label" Then
                Me.Controls(i).Text = ""
            End If
        Next

        ' A new adapter on each call; Fill opens and closes the shared connection itself when it
        ' is closed.
        adap = New OleDbDataAdapter("select * from Page6", clsCommonFunction.con)

        adap.Fill(ds)

        ' With no row yet, only the three date placeholders are set up (see the Else branch); the
        ' boxes stay empty.
        If ds.Tables(0).Rows.Count > 0 Then
            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_NoOfVehiclesOwnedOrLeased")) = False Then
                ' Bindings are cleared so a binding can't overwrite the Text assigned next.
                txtNoVehiclesOwnedLeased.DataBindings.Clear()
                txtNoVehiclesOwnedLeased.Text = ds.Tables(0).Rows(0).Item("Pg5_NoOfVehiclesOwnedOrLeased")
                ' Func_GetVal turns the raw value into display text, e.g. 1234 becomes "1,234";
                ' the save path strips the commas again before storing.
                txtNoVehiclesOwnedLeased.Text = Func_GetVal(txtNoVehiclesOwnedLeased.Text, "#,0")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_NoOfMortgagesOnFixedAssets")) = False Then
                txtNoMortFixAssets.DataBindings.Clear()
                txtNoMortFixAssets.Text = ds.Tables(0).Rows(0).Item("Pg5_NoOfMortgagesOnFixedAssets")
                txtNoMortFixAssets.Text = Func_GetVal(txtNoMortFixAssets.Text, "#,0")
            End If

            ' A stored date hides the placeholder, which is the condition Sub_UpdateData checks
            ' before it writes the picker's date back. A null date leaves the placeholder visible,
            ' so the picker's default date is not saved.
            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_FMorigDate")) = False Then
                DtpOrigDateFirMort.DataBindings.Clear()
                DtpOrigDateFirMort.Text = ds.Tables(0).Rows(0).Item("Pg5_FMorigDate")
                txtFirstDt.Visible = False
            Else
                txtFirstDt.Visible = True
                txtFirstDt.BackColor = Drawing.Color.White
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_FMAmt")) = False Then
                txtAmtFirstMort.DataBindings.Clear()
                txtAmtFirstMort.Text = ds.Tables(0).Rows(0).Item("Pg5_FMAmt")
                ' "#,0" rounds to whole units, e.g. 125000.6 shows as "125,001".
                txtAmtFirstMort.Text = Func_GetVal(txtAmtFirstMort.Text, "#,0")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_FMIntRate")) = False Then
                txtIntRateFirstMort.DataBindings.Clear()
                txtIntRateFirstMort.Text = ds.Tables(0).Rows(0).Item("Pg5_FMIntRate")
                ' "#,#.000" keeps three decimals but shows no leading zero, e.g. 6.5 gives "6.500"
                ' and 0.25 gives ".250".
                txtIntRateFirstMort.Text = Func_GetVal(txtIntRateFirstMort.Text, "#,#.000")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_FMAmortPeriod")) = False Then
                txtAmortPerFirstMort.DataBindings.Clear()
                ' The amortization period is shown as stored, with no formatting, and is saved
                ' back as the typed text.
                txtAmortPerFirstMort.Text = ds.Tables(0).Rows(0).Item("Pg5_FMAmortPeriod")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_SMorigeDate")) = False Then
                DtpOrigDateSecMort.DataBindings.Clear()
                DtpOrigDateSecMort.Text = ds.Tables(0).Rows(0).Item("Pg5_SMorigeDate")
                txtSecDt.Visible = False
            Else
                txtSecDt.Visible = True
                txtSecDt.BackColor = Drawing.Color.White
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_SMAmt")) = False Then
                txtAmtSecMort.DataBindings.Clear()
                txtAmtSecMort.Text = ds.Tables(0).Rows(0).Item("Pg5_SMAmt")
                txtAmtSecMort.Text = Func_GetVal(txtAmtSecMort.Text, "#,0")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_SMIntRate")) = False Then
                txtIntRateSecMort.DataBindings.Clear()
                txtIntRateSecMort.Text = ds.Tables(0).Rows(0).Item("Pg5_SMIntRate")
                txtIntRateSecMort.Text = Func_GetVal(txtIntRateSecMort.Text, "#,#.000")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_SMAmortPeriod")) = False Then
                txtAmortPerSecMort.DataBindings.Clear()
                txtAmortPerSecMort.Text = ds.Tables(0).Rows(0).Item("Pg5_SMAmortPeriod")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_TMorigDate")) = False Then
                DtpOrigDateThirdMort.DataBindings.Clear()
                DtpOrigDateThirdMort.Text = ds.Tables(0).Rows(0).Item("Pg5_TMorigDate")
                txtThirdDt.Visible = False
            Else
                txtThirdDt.Visible = True
                txtThirdDt.BackColor = Drawing.Color.White
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_TMAmt")) = False Then
                txtAmtThirdMort.DataBindings.Clear()
                txtAmtThirdMort.Text = ds.Tables(0).Rows(0).Item("Pg5_TMAmt")
                txtAmtThirdMort.Text = Func_GetVal(txtAmtThirdMort.Text, "#,0")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_TMIntRate")) = False Then
                txtIntRateThirdMort.DataBindings.Clear()
                txtIntRateThirdMort.Text = ds.Tables(0).Rows(0).Item("Pg5_TMIntRate")
                txtIntRateThirdMort.Text = Func_GetVal(txtIntRateThirdMort.Text, "#,#.000")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_TMAmortPeriod")) = False Then
                txtAmortPerThirdMort.DataBindings.Clear()
                txtAmortPerThirdMort.Text = ds.Tables(0).Rows(0).Item("Pg5_TMAmortPeriod")
            End If


            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_PrivateClientRate")) = False Then
                txtPrivateClRate.DataBindings.Clear()
                txtPrivateClRate.Text = ds.Tables(0).Rows(0).Item("Pg5_PrivateClientRate")
                ' "F" is fixed-point with the culture's default decimals, e.g. 12 shows as
                ' "12.00".
                txtPrivateClRate.Text = Func_GetVal(txtPrivateClRate.Text, "F")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_OtherStateOrFederalRates")) = False Then
                txtOtherStateFed.DataBindings.Clear()
                txtOtherStateFed.Text = ds.Tables(0).Rows(0).Item("Pg5_OtherStateOrFederalRates")
                txtOtherStateFed.Text = Func_GetVal(txtOtherStateFed.Text, "F")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_Others_Desc")) = False Then
                txtOther2.DataBindings.Clear()
                txtOther2.Text = ds.Tables(0).Rows(0).Item("Pg5_Others_Desc")
            End If

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg5_OthersAmt")) = False Then
                txtOther1.DataBindings.Clear()
                txtOther1.Text = ds.Tables(0).Rows(0).Item("Pg5_OthersAmt")
                txtOther1.Text = Func_GetVal(txtOther1.Text, "F")
            End If
        Else
            ' Empty table: all three placeholders are shown so no picker date is saved until one
            ' is chosen.
            txtFirstDt.Visible = True
            txtFirstDt.BackColor = Drawing.Color.White
            txtSecDt.Visible = True
            txtSecDt.BackColor = Drawing.Color.White
            txtThirdDt.Visible = True
            txtThirdDt.BackColor = Drawing.Color.White
        End If

    End Sub
    ''' <summary>
    ''' Re-reads Page6 on every call and lets a command builder generate the SQL from "select * from
    ''' Page6". Generating the UPDATE needs a primary key or unique column in the table. The name
    ''' argument picks which column an update touches; with the default "" and an existing row
    ''' nothing changes and the method exits early.
    ''' </summary>
    Private Sub Sub_UpdateData(Optional ByVal StrTextBoxName As String = "")

        Dim Dsadap As OleDbDataAdapter
        Dim dsNew As New DataSet
        Dim dr As DataRow
        Dim cb As OleDbCommandBuilder
        Dsadap = New OleDbDataAdapter("select * from Page6", clsCommonFunction.con)

        ' Fill and the builder run before the Try, so their failures skip the Finally block and
        ' reach the caller unwrapped.
        Dsadap.Fill(dsNew)
        cb = New OleDbCommandBuilder(Dsadap)
        Dsadap.AcceptChangesDuringFill = True

        Try
            ' Empty table: one row is built from every non-empty input and inserted. Otherwise
            ' only the column tied to StrTextBoxName is changed in the first row. So the first
            ' save after the table is empty writes every filled box at once.
            If dsNew.Tables(0).Rows.Count = 0 Or dsNew Is Nothing Then
                dr = dsNew.Tables(0).NewRow()
                ' Only a non-empty box is written; an empty one leaves the column null.
                If IsDBNull(txtNoVehiclesOwnedLeased.Text) = False And (txtNoVehiclesOwnedLeased.Text = "") = False Then
                    ' Commas and ".00" are removed before Val, e.g. "1,234.00" becomes "1234" and
                    ' then 1234. Val stops at the first character it can't read, so "12abc" stores
                    ' 12.
                    dr.Item("Pg5_NoOfVehiclesOwnedOrLeased") = Val(Replace(Replace(txtNoVehiclesOwnedLeased.Text, ",", ""), ".00", ""))
                End If

                If IsDBNull(txtNoMortFixAssets.Text) = False And (txtNoMortFixAssets.Text = "") = False Then
                    dr.Item("Pg5_NoOfMortgagesOnFixedAssets") = Val(Replace(Replace(txtNoMortFixAssets.Text, ",", ""), ".00", ""))
                End If

                ' The date is written only while the placeholder is hidden, i.e. a date was loaded
                ' or the calendar was opened.
                If IsDBNull(DtpOrigDateFirMort.Text) = False And (DtpOrigDateFirMort.Text = "") = False And txtFirstDt.Visible = False Then
                    dr.Item("Pg5_FMorigDate") = DtpOrigDateFirMort.Text
                End If

                If IsDBNull(txtAmtFirstMort.Text) = False And (txtAmtFirstMort.Text = "") = False Then
                    ' A leading "$" is also removed, e.g. "$125,000.00" becomes 125000.
                    dr.Item("Pg5_FMAmt") = Val(Replace(Replace(Replace(txtAmtFirstMort.Text, "$", ""), ",", ""), ".00", ""))
                End If

                If IsDBNull(txtIntRateFirstMort.Text) = False And (txtIntRateFirstMort.Text = "") = False Then
                    ' Rates keep their decimals; only commas are removed, e.g. "6.500" stores 6.5.
                    dr.Item("Pg5_FMIntRate") = Val(Replace(txtIntRateFirstMort.Text, ",", ""))
                End If

                If IsDBNull(txtAmortPerFirstMort.Text) = False And (txtAmortPerFirstMort.Text = "") = False Then
                    ' Stored as the raw text; conversion to the column's type is left to the
                    ' DataRow, which throws if the text doesn't fit.
                    dr.Item("Pg5_FMAmortPeriod") = txtAmortPerFirstMort.Text
                End If

                If IsDBNull(DtpOrigDateSecMort.Text) = False And (DtpOrigDateSecMort.Text = "") = False And txtSecDt.Visible = False Then
                    dr.Item("Pg5_SMorigeDate") = DtpOrigDateSecMort.Text
                End If

                If IsDBNull(txtAmtSecMort.Text) = False And (txtAmtSecMort.Text = "") = False Then
                    dr.Item("Pg5_SMAmt") = Val(Replace(Replace(Replace(txtAmtSecMort.Text, "$", ""), ",", ""), ".00", ""))
                End If

                If IsDBNull(txtIntRateSecMort.Text) = False And (txtIntRateSecMort.Text = "") = False Then
                    dr.Item("Pg5_SMIntRate") = Val(Replace(txtIntRateSecMort.Text, ",", ""))
                End If

                If IsDBNull(txtAmortPerSecMort.Text) = False And (txtAmortPerSecMort.Text = "") = False Then
                    dr.Item("Pg5_SMAmortPeriod") = txtAmortPerSecMort.Text
                End If

                If IsDBNull(DtpOrigDateThirdMort.Text) = False And (DtpOrigDateThirdMort.Text = "") = False And txtThirdDt.Visible = False Then
                    dr.Item("Pg5_TMorigDate") = DtpOrigDateThirdMort.Text
                End If

                If IsDBNull(txtAmtThirdMort.Text) = False And (txtAmtThirdMort.Text = "") = False Then
                    dr.Item("Pg5_TMAmt") = Val(Replace(Replace(Replace(txtAmtThirdMort.Text, "$", ""), ",", ""), ".00", ""))
                End If

                If IsDBNull(txtIntRateThirdMort.Text) = False And (txtIntRateThirdMort.Text = "") = False Then
                    dr.Item("Pg5_TMIntRate") = Val(Replace(txtIntRateThirdMort.Text, ",", ""))
                End If

                If IsDBNull(txtAmortPerThirdMort.Text) = False And (txtAmortPerThirdMort.Text = "") = False Then
                    dr.Item("Pg5_TMAmortPeriod") = txtAmortPerThirdMort.Text
                End If

                If IsDBNull(txtPrivateClRate.Text) = False And (txtPrivateClRate.Text = "") = False Then
                    dr.Item("Pg5_PrivateClientRate") = Val(Replace(txtPrivateClRate.Text, ",", ""))
                End If

                If IsDBNull(txtOtherStateFed.Text) = False And (txtOtherStateFed.Text = "") = False Then
                    dr.Item("Pg5_OtherStateOrFederalRates") = Val(Replace(txtOtherStateFed.Text, ",", ""))
                End If

                If IsDBNull(txtOther2.Text) = False And (txtOther2.Text = "") = False Then
                    dr.Item("Pg5_Others_Desc") = txtOther2.Text
                End If

                If IsDBNull(txtOther1.Text) = False And (txtOther1.Text = "") = False Then
                    dr.Item("Pg5_OthersAmt") = Val(Replace(txtOther1.Text, ",", ""))
                End If


                ' The new row is in the Added state, so GetChanges below picks it up and Update
                ' inserts it.
                dsNew.Tables(0).Rows.Add(dr)

                com = cb.GetInsertCommand()
            Else
                ' Only the first row is ever edited, matching what Sub_FillData displays.
                dr = dsNew.Tables(0).Rows(0)

                dr.BeginEdit()

                ' The name comes from sender.name in the LostFocus handlers, so each string here
                ' must equal the control's Name exactly; if a control is renamed and its string is
                ' not, that field is no longer saved.
                If StrTextBoxName = "txtNoVehiclesOwnedLeased" Then
                    If IsDBNull(txtNoVehiclesOwnedLeased.Text) = False And (txtNoVehiclesOwnedLeased.Text = "") = False Then
                        dr.Item("Pg5_NoOfVehiclesOwnedOrLeased") = Val(Replace(Replace(txtNoVehiclesOwnedLeased.Text, ",", ""), ".00", ""))
                    End If
                End If

                If StrTextBoxName = "txtNoMortFixAssets" Then
                    If IsDBNull(txtNoMortFixAssets.Text) = False And (txtNoMortFixAssets.Text = "") = False Then
                        dr.Item("Pg5_NoOfMortgagesOnFixedAssets") = Val(Replace(Replace(txtNoMortFixAssets.Text, ",", ""), ".00", ""))
                    End If
                End If

                ' As on insert, the picker's date is kept only while the placeholder is hidden.
                If StrTextBoxName = "DtpOrigDateFirMort" Then
                    If IsDBNull(DtpOrigDateFirMort.Text) = False And (DtpOrigDateFirMort.Text = "") = False And txtFirstDt.Visible = False Then
                        dr.Item("Pg5_FMorigDate") = DtpOrigDateFirMort.Text
                    End If
                End If

                If StrTextBoxName = "txtAmtFirstMort" Then
                    If IsDBNull(txtAmtFirstMort.Text) = False And (txtAmtFirstMort.Text = "") = False Then
                        dr.Item("Pg5_FMAmt") = Val(Replace(Replace(Replace(txtAmtFirstMort.Text, "$", ""), ",", ""), ".00", ""))
                    End If
                End If

                If StrTextBoxName = "txtIntRateFirstMort" Then
                    If IsDBNull(txtIntRateFirstMort.Text) = False And (txtIntRateFirstMort.Text = "") = False Then
                        dr.Item("Pg5_FMIntRate") = Val(Replace(txtIntRateFirstMort.Text, ",", ""))
                    End If
                End If

                If StrTextBoxName = "txtAmortPerFirstMort" Then
                    If IsDBNull(txtAmortPerFirstMort.Text) = False And (txtAmortPerFirstMort.Text = "") = False Then
                        dr.Item("Pg5_FMAmortPeriod") = txtAmortPerFirstMort.Text
                    End If
                End If

                If StrTextBoxName = "DtpOrigDateSecMort" Then
                    If IsDBNull(DtpOrigDateSecMort.Text) = False And (DtpOrigDateSecMort.Text = "") = False And txtSecDt.Visible = False Then
                        dr.Item("Pg5_SMorigeDate") = DtpOrigDateSecMort.Text
                    End If
                End If

                If StrTextBoxName = "txtAmtSecMort" Then
                    If IsDBNull(txtAmtSecMort.Text) = False And (txtAmtSecMort.Text = "") = False Then
                        dr.Item("Pg5_SMAmt") = Val(Replace(Replace(Replace(txtAmtSecMort.Text, "$", ""), ",", ""), ".00", ""))
                    End If
                End If

                If StrTextBoxName = "txtIntRateSecMort" Then
                    If IsDBNull(txtIntRateSecMort.Text) = False And (txtIntRateSecMort.Text = "") = False Then
                        dr.Item("Pg5_SMIntRate") = Val(Replace(txtIntRateSecMort.Text, ",", ""))
                    End If
                End If

                If StrTextBoxName = "txtAmortPerSecMort" Then
                    If IsDBNull(txtAmortPerSecMort.Text) = False And (txtAmortPerSecMort.Text = "") = False Then
                        dr.Item("Pg5_SMAmortPeriod") = txtAmortPerSecMort.Text
                    End If
                End If

                If StrTextBoxName = "DtpOrigDateThirdMort" Then
                    If IsDBNull(DtpOrigDateThirdMort.Text) = False And (DtpOrigDateThirdMort.Text = "") = False And txtThirdDt.Visible = False Then
                        dr.Item("Pg5_TMorigDate") = DtpOrigDateThirdMort.Text
                    End If
                End If

                If StrTextBoxName = "txtAmtThirdMort" Then
                    If IsDBNull(txtAmtThirdMort.Text) = False And (txtAmtThirdMort.Text = "") = False Then
                        dr.Item("Pg5_TMAmt") = Val(Replace(Replace(Replace(txtAmtThirdMort.Text, "$", ""), ",", ""), ".00", ""))
                    End If
                End If

                If StrTextBoxName = "txtIntRateThirdMort" Then
                    If IsDBNull(txtIntRateThirdMort.Text) = False And (txtIntRateThirdMort.Text = "") = False Then
                        dr.Item("Pg5_TMIntRate") = Val(Replace(txtIntRateThirdMort.Text, ",", ""))
                    End If
                End If

                If StrTextBoxName = "txtAmortPerThirdMort" Then
                    If IsDBNull(txtAmortPerThirdMort.Text) = False And (txtAmortPerThirdMort.Text = "") = False Then
                        dr.Item("Pg5_TMAmortPeriod") = txtAmortPerThirdMort.Text
                    End If
                End If

                If StrTextBoxName = "txtPrivateClRate" Then
                    If IsDBNull(txtPrivateClRate.Text) = False And (txtPrivateClRate.Text = "") = False Then
                        dr.Item("Pg5_PrivateClientRate") = Val(Replace(txtPrivateClRate.Text, ",", ""))
                    End If
                End If

                If StrTextBoxName = "txtOtherStateFed" Then
                    If IsDBNull(txtOtherStateFed.Text) = False And (txtOtherStateFed.Text = "") = False Then
                        dr.Item("Pg5_OtherStateOrFederalRates") = Val(Replace(txtOtherStateFed.Text, ",", ""))
                    End If
                End If

                If StrTextBoxName = "txtOther2" Then
                    If IsDBNull(txtOther2.Text) = False And (txtOther2.Text = "") = False Then
                        dr.Item("Pg5_Others_Desc") = txtOther2.Text
                    End If
                End If

                If StrTextBoxName = "txtOther1" Then
                    If IsDBNull(txtOther1.Text) = False And (txtOther1.Text = "") = False Then
                        dr.Item("Pg5_OthersAmt") = Val(Replace(txtOther1.Text, ",", ""))
                    End If
                End If


                dr.EndEdit()
                com = cb.GetUpdateCommand()
            End If

            Dim Dschanged As DataSet
            ' GetChanges returns Nothing when the row was not touched, e.g. an empty box, a
            ' hidden-placeholder check that failed, or a name matching no branch; the method then
            ' writes nothing.
            Dschanged = dsNew.GetChanges
            If Dschanged Is Nothing Then
                Exit Sub
            End If

            If Dschanged.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            ' GetChanges has already copied the changed row into Dschanged, so accepting it on dr
            ' leaves the copy still marked Added or Modified. GetChanges must therefore run first,
            ' or there would be nothing to send.
            dr.AcceptChanges()

            ' Runs the builder's insert or update command for the rows in Dschanged through the
            ' shared connection.
            Dsadap.Update(Dschanged)
            Dsadap.AcceptChangesDuringFill = True

        Catch ex As Exception
            ' The original exception, stack trace included, becomes the message of a new
            ' exception; the LostFocus handlers that call this don't catch it.
            Throw New Exception(ex.ToString)
        Finally
            ' cb is created before the Try, so it is always set when this runs.
            cb.RefreshSchema()
            cb.Dispose()
            dr = Nothing
            dsNew = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Enables every input and colours it light yellow; Show_FormData calls this before filling.
    ''' </summary>
    Public Sub Sub_DataEnabled()
        txtNoVehiclesOwnedLeased.Enabled = True
        txtNoMortFixAssets.Enabled = True
        DtpOrigDateFirMort.Enabled = True
        DtpOrigDateSecMort.Enabled = True
        DtpOrigDateThirdMort.Enabled = True
        txtAmtFirstMort.Enabled = True
        txtAmtSecMort.Enabled = True
        txtAmtThirdMort.Enabled = True
        txtIntRateFirstMort.Enabled = True
        txtIntRateSecMort.Enabled = True
        txtIntRateThirdMort.Enabled = True
        txtAmortPerFirstMort.Enabled = True
        txtAmortPerSecMort.Enabled = True
        txtAmortPerThirdMort.Enabled = True
        txtPrivateClRate.Enabled = True
        txtOtherStateFed.Enabled = True
        txtOther1.Enabled = True
        txtOther2.Enabled = True

        txtNoVehiclesOwnedLeased.BackColor = Drawing.Color.LightYellow
        txtNoMortFixAssets.BackColor = Drawing.Color.LightYellow
        DtpOrigDateFirMort.BackColor = Drawing.Color.LightYellow
        DtpOrigDateSecMort.BackColor = Drawing.Color.LightYellow
        DtpOrigDateThirdMort.BackColor = Drawing.Color.LightYellow
        txtAmtFirstMort.BackColor = Drawing.Color.LightYellow
        txtAmtSecMort.BackColor = Drawing.Color.LightYellow
        txtAmtThirdMort.BackColor = Drawing.Color.LightYellow
        txtIntRateFirstMort.BackColor = Drawing.Color.LightYellow
        txtIntRateSecMort.BackColor = Drawing.Color.LightYellow
        txtIntRateThirdMort.BackColor = Drawing.Color.LightYellow
        txtAmortPerFirstMort.BackColor = Drawing.Color.LightYellow
        txtAmortPerSecMort.BackColor = Drawing.Color.LightYellow
        txtAmortPerThirdMort.BackColor = Drawing.Color.LightYellow
        txtPrivateClRate.BackColor = Drawing.Color.LightYellow
        txtOtherStateFed.BackColor = Drawing.Color.LightYellow
        txtOther1.BackColor = Drawing.Color.LightYellow
        txtOther2.BackColor = Drawing.Color.LightYellow
    End Sub
    ''' <summary>
    ''' Val reads the leading number with "." as the decimal point and stops at the first other
    ''' character, so "1,234" would give 1. Callers here pass raw column values, not formatted text.
    ''' Example: ("1234.6", "#,0") returns "1,235".
    ''' </summary>
    Private Function Func_GetVal(ByVal StrValue As String, ByVal StrFormat As String) As String
        Dim doubleVal As Double
        doubleVal = Val(StrValue)
        Return doubleVal.ToString(StrFormat)

    End Function

    ''' <summary>
    ''' The shared validator decides whether to drop the key by setting e.Handled; when it does,
    ''' focus stays on the box. Count and amount boxes use the numeric check, rate boxes and
    ''' txtOther1 the decimal check, and the amortization and description boxes have no filter.
    ''' </summary>
    Private Sub txtNoVehiclesOwnedLeased_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoVehiclesOwnedLeased.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then
            txtNoVehiclesOwnedLeased.Focus()
        End If
    End Sub

    Private Sub txtNoMortFixAssets_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNoMortFixAssets.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then
            txtNoMortFixAssets.Focus()
        End If
    End Sub

    Private Sub txtAmtFirstMort_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmtFirstMort.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then
            txtAmtFirstMort.Focus()
        End If
    End Sub

    Private Sub txtAmtSecMort_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmtSecMort.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then
            txtAmtSecMort.Focus()
        End If
    End Sub

    Private Sub txtAmtThirdMort_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmtThirdMort.KeyPress
        Call ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then
            txtAmtThirdMort.Focus()
        End If
    End Sub

    Private Sub txtOther1_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOther1.KeyPress
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then
            txtOther1.Focus()
        End If
    End Sub

    Private Sub txtIntRateFirstMort_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIntRateFirstMort.KeyPress
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then
            txtIntRateFirstMort.Focus()
        End If
    End Sub

    Private Sub txtIntRateSecMort_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIntRateSecMort.KeyPress
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then
            txtIntRateSecMort.Focus()
        End If
    End Sub

    Private Sub txtIntRateThirdMort_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtIntRateThirdMort.KeyPress
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then
            txtIntRateThirdMort.Focus()
        End If
    End Sub

    Private Sub txtPrivateClRate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrivateClRate.KeyPress
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then
            txtPrivateClRate.Focus()
        End If
    End Sub

    Private Sub txtOtherStateFed_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOtherStateFed.KeyPress
        Call ClsCommonValidation.Sub_DecimalKeyPress(e)
        If e.Handled = True Then
            txtOtherStateFed.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves first, from the text as typed, and only then reformats the display, e.g. "1234" is
    ''' stored as 1234 and shown as "1,234".
    ''' </summary>
    Private Sub txtNoVehiclesOwnedLeased_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoVehiclesOwnedLeased.LostFocus
        Call Sub_UpdateData(sender.name)
        ' The page puts the focus here as it opens. An empty box is not saved, so it stays empty
        ' rather than showing a 0 that the report doesn't hold (and that a typed 3 would make 30).
        If txtNoVehiclesOwnedLeased.Text = "" Then Exit Sub
        Dim floatval As Double
        floatval = Val(Replace(Replace(txtNoVehiclesOwnedLeased.Text, ",", ""), ".00", ""))
        txtNoVehiclesOwnedLeased.Text = floatval.ToString("#,0")
    End Sub
    ''' <summary>
    ''' After saving and reformatting, focus jumps to the first date picker, but only while its
    ''' placeholder is hidden; otherwise the normal tab order applies. DoEvents lets the pending
    ''' focus messages run before the handler returns.
    ''' </summary>
    Private Sub txtNoMortFixAssets_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoMortFixAssets.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(Replace(txtNoMortFixAssets.Text, ",", ""), ".00", ""))
        txtNoMortFixAssets.Text = floatval.ToString("#,0")
        If txtFirstDt.Visible = False Then DtpOrigDateFirMort.Focus()

        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Same chain as above, moving on to the second mortgage's date picker when its placeholder is
    ''' hidden.
    ''' </summary>
    Private Sub txtAmortPerFirstMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmortPerFirstMort.LostFocus
        Call Sub_UpdateData(sender.name)
        If txtSecDt.Visible = False Then DtpOrigDateSecMort.Focus()

        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Moves on to the third mortgage's date picker when its placeholder is hidden.
    ''' </summary>
    Private Sub txtAmortPerSecMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmortPerSecMort.LostFocus
        Call Sub_UpdateData(sender.name)
        If txtThirdDt.Visible = False Then DtpOrigDateThirdMort.Focus()

        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Last amortization box: saves with no reformatting and no focus jump.
    ''' </summary>
    Private Sub txtAmortPerThirdMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmortPerThirdMort.LostFocus
        Call Sub_UpdateData(sender.name)
    End Sub
    ''' <summary>
    ''' The stored value keeps any cents (e.g. "1500.75" saves 1500.75), but the display rounds to
    ''' "1,501". An empty box shows "0" afterwards, though nothing was saved for it.
    ''' </summary>
    Private Sub txtAmtFirstMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmtFirstMort.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(Replace(Replace(txtAmtFirstMort.Text, "$", ""), ",", ""), ".00", ""))
        txtAmtFirstMort.Text = floatval.ToString("#,0")
    End Sub

    Private Sub txtAmtSecMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmtSecMort.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(Replace(Replace(txtAmtSecMort.Text, "$", ""), ",", ""), ".00", ""))
        txtAmtSecMort.Text = floatval.ToString("#,0")
    End Sub

    Private Sub txtAmtThirdMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmtThirdMort.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(Replace(Replace(txtAmtThirdMort.Text, "$", ""), ",", ""), ".00", ""))
        txtAmtThirdMort.Text = floatval.ToString("#,0")

    End Sub
    ''' <summary>
    ''' Reformatted to three decimals after saving, e.g. "6.5" becomes "6.500"; an empty box becomes
    ''' ".000".
    ''' </summary>
    Private Sub txtIntRateFirstMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIntRateFirstMort.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(txtIntRateFirstMort.Text, ",", ""))
        txtIntRateFirstMort.Text = floatval.ToString("#,#.000")
    End Sub
    Private Sub txtIntRateSecMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIntRateSecMort.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(txtIntRateSecMort.Text, ",", ""))
        txtIntRateSecMort.Text = floatval.ToString("#,#.000")
    End Sub
    Private Sub txtIntRateThirdMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIntRateThirdMort.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(txtIntRateThirdMort.Text, ",", ""))
        txtIntRateThirdMort.Text = floatval.ToString("#,#.000")
    End Sub

    ''' <summary>
    ''' "f" is the same fixed-point format as in Sub_FillData, e.g. 12.5 shows as "12.50".
    ''' </summary>
    Private Sub txtOther1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOther1.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(txtOther1.Text, ",", ""))
        txtOther1.Text = floatval.ToString("f")
    End Sub
    ''' <summary>
    ''' The description is saved exactly as typed and is not reformatted.
    ''' </summary>
    Private Sub txtOther2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOther2.LostFocus
        Call Sub_UpdateData(sender.name)
    End Sub
    Private Sub txtOtherStateFed_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherStateFed.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(txtOtherStateFed.Text, ",", ""))
        txtOtherStateFed.Text = floatval.ToString("f")
    End Sub
    Private Sub txtPrivateClRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrivateClRate.LostFocus
        Call Sub_UpdateData(sender.name)
        Dim floatval As Double
        floatval = Val(Replace(txtPrivateClRate.Text, ",", ""))
        txtPrivateClRate.Text = floatval.ToString("f")
    End Sub
    ''' <summary>
    ''' Saves the picker's date; Sub_UpdateData ignores it while txtFirstDt is still visible.
    ''' </summary>
    Private Sub DtpOrigDateFirMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpOrigDateFirMort.LostFocus
        Call Sub_UpdateData(sender.name)
    End Sub
    Private Sub DtpOrigDateSecMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpOrigDateSecMort.LostFocus
        Call Sub_UpdateData(sender.name)
    End Sub
    Private Sub DtpOrigDateThirdMort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpOrigDateThirdMort.LostFocus
        Call Sub_UpdateData(sender.name)

    End Sub
    ''' <summary>
    ''' Opening the calendar is the only handler here that hides the placeholder, and so the only
    ''' way, besides a loaded date, for this picker's date to count as entered.
    ''' </summary>
    Private Sub DtpOrigDateFirMort_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpOrigDateFirMort.DropDown
        txtFirstDt.Visible = False
    End Sub
    Private Sub DtpOrigDateSecMort_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpOrigDateSecMort.DropDown
        txtSecDt.Visible = False
    End Sub
    Private Sub DtpOrigDateThirdMort_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtpOrigDateThirdMort.DropDown
        txtThirdDt.Visible = False
    End Sub
    ''' <summary>
    ''' When the placeholder loses focus, focus goes to the first mortgage amount, past the picker;
    ''' any error from Focus is shown rather than thrown.
    ''' </summary>
    Private Sub txtFirstDt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstDt.LostFocus
        Try
            txtAmtFirstMort.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same for the second mortgage: focus goes to its amount box.
    ''' </summary>
    Private Sub txtSecDt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSecDt.LostFocus
        Try
            txtAmtSecMort.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same for the third mortgage: focus goes to its amount box.
    ''' </summary>
    Private Sub txtThirdDt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtThirdDt.LostFocus
        Try
            txtAmtThirdMort.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
