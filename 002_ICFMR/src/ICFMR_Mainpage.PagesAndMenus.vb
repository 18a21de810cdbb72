Imports System.IO

Partial Public Class ICFMR_Mainpage
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starting state: no cost report open (con on the blank database, the menus that need a report
    ''' disabled by the designer), the Cost Reports menu filled and the schedule labels laid out.
    ''' </summary>
    Private Sub ICFMR_Mainpage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        clsCommonFunction.SetBuildDate()
        clsCommonFunction.DeleteCrystalTempFiles()
        clsCommonFunction.ObjMenuItemFile = MnuFile
        clsCommonFunction.ObjMenuItem = MnuUtilities
        clsCommonFunction.DataFileOpen = False
        clsCommonFunction.con.ConnectionString = ConnStringBlank()
        clsCommonFunction.CurrentDataSelected = "Data"
        HelpProvider1.HelpNamespace = Application.StartupPath & "\ICFMRv12.chm"
        Sub_FormReportsMenu()
        Sub_SetTopLabel()
        iPanelControlsHeight = 0
        AdjustPanelControlTopToBottom()
    End Sub

    ''' <summary>
    ''' Width of a page: the client area right of the schedule panel.
    ''' </summary>
    Public Function setwidth() As Integer
        Return Me.ClientSize.Width - Panel1.Right
    End Function

    ''' <summary>
    ''' Height of a page: from under the page caption down to the status bar, whether or not the
    ''' status bar is shown yet.
    ''' </summary>
    Public Function setheight() As Integer
        Return Me.ClientSize.Height - Lblmain.Bottom - StatusBar1.Height
    End Function

    ''' <summary>
    ''' Screen position of a page (pages are forms of their own): right of the panel, under the
    ''' page caption.
    ''' </summary>
    Public Function setlocation() As System.Drawing.Point
        Return Me.PointToScreen(New System.Drawing.Point(Panel1.Right, Lblmain.Bottom))
    End Function

    ''' <summary>
    ''' Shows the open cost report at the top of the window as setFacilityDetails left it; with none
    ''' open, the prompt that ConnStringBlank leaves in CurrentDataFolderName.
    ''' </summary>
    Public Sub Sub_SetTopLabel()
        If clsCommonFunction.DataFileOpen = True Then
            Label1.Text = "   " & FacilityName & "     Vendor No: " & vendorNo & "     Period To: " & ProviderToDate & "     (" & CurrentDataFolderName & ")"
        Else
            Label1.Text = "   " & CurrentDataFolderName
        End If
    End Sub

    ''' <summary>
    ''' Writes the facility name, vendor number and fiscal year end entered for a new provider into
    ''' the Page1 row of its database (folder CurrentDataFolderName), before that report is opened.
    ''' </summary>
    Public Sub Sub_FacilityName()
        Dim objCon As New OleDb.OleDbConnection
        Dim objCmd As New OleDb.OleDbCommand
        objCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.ChangeExtension(GetLdbFileName(), ".mdb")
        objCmd.Connection = objCon
        objCmd.CommandText = "UPDATE Page1 SET Pg1_FacilityName = ?, Pg1_ICFMRVendorNo = ?, Pg1_PeriodTo = ?"
        objCmd.Parameters.AddWithValue("?", FacilityName)
        objCmd.Parameters.AddWithValue("?", VendorNumber)
        objCmd.Parameters.AddWithValue("?", ProvidersFiscalYearEnd.Date)
        objCon.Open()
        objCmd.ExecuteNonQuery()
        objCon.Close()
    End Sub

    ''' <summary>
    ''' Adds a provider folder to the Cost Reports menu; choosing it opens that cost report.
    ''' </summary>
    Public Sub Sub_AddSubMenu(ByVal strFolderName As String)
        MnuCostReports.MenuItems.Add(strFolderName, New EventHandler(AddressOf clsCommonFunction.OpenCostReportFromMenu))
    End Sub

    ''' <summary>
    ''' Fills the Cost Reports menu anew with one item per provider folder under data.
    ''' </summary>
    Public Sub Sub_FormReportsMenu()
        Dim strDataPath As String
        Dim arrFolders() As String
        If AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            strDataPath = AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\")
        Else
            strDataPath = AppDomain.CurrentDomain.BaseDirectory & "data\"
        End If
        arrFolders = Directory.GetDirectories(strDataPath)
        Array.Sort(arrFolders)
        MnuCostReports.MenuItems.Clear()
        For Each strFolder As String In arrFolders
            Sub_AddSubMenu(Path.GetFileName(strFolder))
        Next
    End Sub

    ''' <summary>
    ''' Back from the Reports page: opens again the page of the schedule label clicked last; with none
    ''' clicked yet, shows the schedule list's caption.
    ''' </summary>
    Public Sub pagedisplay()
        If Not lblname Is Nothing Then
            InvokeOnClick(Panel1.Controls(lblname), EventArgs.Empty)
        Else
            Lblmain.Text = "   " & Lblschedule.Text
        End If
    End Sub

    ''' <summary>
    ''' Opens the page of a schedule label as the page 11, 12, 14 and 25 handlers do. A page on
    ''' screen is refreshed and brought forward; one not yet shown is placed beside the panel and
    ''' shown; with no page given (page 1) Page_ShowGridData builds the page itself.
    ''' </summary>
    Private Sub Sub_ShowPage(ByVal lbl As Label, ByVal strCaption As String, ByVal strFrmName As String, ByVal objPage As Form)
        Try
            calldeactivate()
            DisposePage1()
            Lblmain.Text = strCaption
            clsCommonFunction.CurrentPageDisplayName = Lblmain.Text
            StatusBar1.Visible = True
            lblclick(lbl)
            clsCommonFunction.objfrmName = strFrmName
            If objPage Is Nothing Then
                clsCommonFunction.Page_ShowGridData()
            ElseIf objPage.Visible Then
                clsCommonFunction.Page_ShowGridData()
                objPage.BringToFront()
            Else
                objPage.Owner = Me
                objPage.Location = setlocation()
                clsCommonFunction.objfrm = objPage
                objPage.Show()
            End If
            clsCommonFunction.ObjMainForm.focus()
        Catch ex As Exception
            MessageBox.Show("Error Occurred while displaying " & strCaption.Trim() & " " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The page while it is open; Nothing when it was never made or has been closed (Bring Forward
    ''' and Empty Entries close the current page), so that its label makes it anew, and while it is
    ''' made anew and not yet shown, so that calldeactivate passes it over.
    ''' </summary>
    Private Function Func_PageIfOpen(ByVal objPage As Form) As Form
        If objPage Is Nothing OrElse objPage.IsDisposed OrElse Not objPage.Visible Then
            Return Nothing
        End If
        Return objPage
    End Function

    Private Sub Lblpage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage1.Click
        Sub_ShowPage(Lblpage1, "   Facility Data  [Pg 1]", "ICFMR_Page1", Nothing)
    End Sub

    Private Sub Lblpage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage2.Click
        clsCommonFunction.objPage2 = If(Func_PageIfOpen(clsCommonFunction.objPage2), New ICFMR_Page2(setwidth(), setheight()))
        Sub_ShowPage(Lblpage2, "   Statistical Data  [Pg 2]", "ICFMR_Page2", clsCommonFunction.objPage2)
    End Sub

    Private Sub Lblpage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage3.Click
        clsCommonFunction.objPage3 = If(Func_PageIfOpen(clsCommonFunction.objPage3), New ICFMR_Page3(setwidth(), setheight()))
        Sub_ShowPage(Lblpage3, "   Owner and Related Organization  [Pg 3]", "ICFMR_Page3", clsCommonFunction.objPage3)
    End Sub

    Private Sub lblpage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpage4.Click
        clsCommonFunction.objPage4 = If(Func_PageIfOpen(clsCommonFunction.objPage4), New ICFMR_Page4(setwidth(), setheight()))
        Sub_ShowPage(lblpage4, "   Ownership (Cont'd)  [Pg 4]", "ICFMR_Page4", clsCommonFunction.objPage4)
    End Sub

    Private Sub Lblpage5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage5.Click
        clsCommonFunction.objPage5 = If(Func_PageIfOpen(clsCommonFunction.objPage5), New ICFMR_page5(setwidth(), setheight()))
        Sub_ShowPage(Lblpage5, "   Staff and Other Information  [Pg 5]", "ICFMR_Page5", clsCommonFunction.objPage5)
    End Sub

    Private Sub lblpage6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpage6.Click
        clsCommonFunction.objPage6 = If(Func_PageIfOpen(clsCommonFunction.objPage6), New ICFMR_Page6(setwidth(), setheight()))
        Sub_ShowPage(lblpage6, "   Staff and Other Information (Cont'd)  [Pg 6]", "ICFMR_Page6", clsCommonFunction.objPage6)
    End Sub

    Private Sub Lblpage8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage8.Click
        clsCommonFunction.objPage8 = If(Func_PageIfOpen(clsCommonFunction.objPage8), New ICFMR_Page8(setwidth(), setheight()))
        Sub_ShowPage(Lblpage8, "   Balance Sheet - Assets  [Pg 8]", "ICFMR_Page8", clsCommonFunction.objPage8)
    End Sub

    Private Sub Lblpage9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage9.Click
        clsCommonFunction.objPage9 = If(Func_PageIfOpen(clsCommonFunction.objPage9), New ICFMR_Page9(setwidth(), setheight()))
        Sub_ShowPage(Lblpage9, "   Balance Sheet - Liabilities and Capital  [Pg 9]", "ICFMR_Page9", clsCommonFunction.objPage9)
    End Sub

    Private Sub Lblpage10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage10.Click
        clsCommonFunction.objPage10 = If(Func_PageIfOpen(clsCommonFunction.objPage10), New ICFMR_Page10(setwidth(), setheight()))
        Sub_ShowPage(Lblpage10, "   Income Statement  [Pg 10]", "ICFMR_Page10", clsCommonFunction.objPage10)
    End Sub

    Private Sub Lblpage13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage13.Click
        clsCommonFunction.objPage13 = If(Func_PageIfOpen(clsCommonFunction.objPage13), New ICFMR_Page13(setwidth(), setheight()))
        Sub_ShowPage(Lblpage13, "   Schedule B - Care Related Costs  [Pg 13]", "ICFMR_Page13", clsCommonFunction.objPage13)
    End Sub

    Private Sub Lblpage15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage15.Click
        clsCommonFunction.objPage15 = If(Func_PageIfOpen(clsCommonFunction.objPage15), New ICFMR_Page15(setwidth(), setheight()))
        Sub_ShowPage(Lblpage15, "   Schedule C - Administrative and Operating Costs (Cont'd)  [Pg 15]  Lines 22-36d", "ICFMR_Page15", clsCommonFunction.objPage15)
    End Sub

    Private Sub Lblpage16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage16.Click
        clsCommonFunction.objPage16 = If(Func_PageIfOpen(clsCommonFunction.objPage16), New ICFMR_Page16(setwidth(), setheight()))
        Sub_ShowPage(Lblpage16, "   Schedule C - Administrative and Operating Costs (Cont'd)  [Pg 16]  Lines 37-52b", "ICFMR_Page16", clsCommonFunction.objPage16)
    End Sub

    Private Sub Lblpage17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage17.Click
        clsCommonFunction.objPage17 = If(Func_PageIfOpen(clsCommonFunction.objPage17), New ICFMR_Page17(setwidth(), setheight()))
        Sub_ShowPage(Lblpage17, "   Schedule D - Capital Assets Costs  [Pg 17]", "ICFMR_Page17", clsCommonFunction.objPage17)
    End Sub

    Private Sub LblAdjustments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblAdjustments.Click
        clsCommonFunction.objPage18a = If(Func_PageIfOpen(clsCommonFunction.objPage18a), New ICFMR_AdjustmentsForIncome(setwidth(), setheight()))
        Sub_ShowPage(LblAdjustments, "   Adjustments for Income  [Pg 18]", "ICFMR_Page18a", clsCommonFunction.objPage18a)
    End Sub

    Private Sub Lblpage18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage18.Click
        clsCommonFunction.objPage18b = If(Func_PageIfOpen(clsCommonFunction.objPage18b), New ICFMR_Page18(setwidth(), setheight()))
        Sub_ShowPage(Lblpage18, "   Schedule E - Income and Expense Adjustments to Schedules A-D  [Pg 18]", "ICFMR_Page18b", clsCommonFunction.objPage18b)
    End Sub

    Private Sub Lblpage19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage19.Click
        clsCommonFunction.objPage19 = If(Func_PageIfOpen(clsCommonFunction.objPage19), New ICFMR_Page19(setwidth(), setheight()))
        Sub_ShowPage(Lblpage19, "   Schedule F - Calculation of Costs Per Day By Category  [Pg 19]", "ICFMR_Page19", clsCommonFunction.objPage19)
    End Sub

    Private Sub Lblpage20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage20.Click
        clsCommonFunction.objPage20 = If(Func_PageIfOpen(clsCommonFunction.objPage20), New ICFMR_Page20(setwidth(), setheight()))
        Sub_ShowPage(Lblpage20, "   Schedule G - Central Office Allocation Method  [Pg 20]", "ICFMR_Page20", clsCommonFunction.objPage20)
    End Sub

    Private Sub Lblpage21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage21.Click
        clsCommonFunction.objPage21 = If(Func_PageIfOpen(clsCommonFunction.objPage21), New ICFMR_Page21(setwidth(), setheight()))
        Sub_ShowPage(Lblpage21, "   Schedule H - Habilitation Program Allocation Method  [Pg 21]", "ICFMR_Page21", clsCommonFunction.objPage21)
    End Sub

    Private Sub Lblpage22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage22.Click
        clsCommonFunction.objPage22 = If(Func_PageIfOpen(clsCommonFunction.objPage22), New ICFMR_Page22(setwidth(), setheight()))
        Sub_ShowPage(Lblpage22, "   Schedule I - Depreciation Schedule for Client Care Related Assets  [Pg 22]", "ICFMR_Page22", clsCommonFunction.objPage22)
    End Sub

    Private Sub Lblpage23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage23.Click
        clsCommonFunction.objPage23 = If(Func_PageIfOpen(clsCommonFunction.objPage23), New ICFMR_Page23(setwidth(), setheight()))
        Sub_ShowPage(Lblpage23, "   Schedule J - Medicaid Direct Care Revenue Calculation  [Pg 23]", "ICFMR_Page23", clsCommonFunction.objPage23)
    End Sub

    Private Sub Lblpage24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lblpage24.Click
        clsCommonFunction.objPage24 = If(Func_PageIfOpen(clsCommonFunction.objPage24), New ICFMR_Page24(setwidth(), setheight()))
        Sub_ShowPage(Lblpage24, "   Schedule K - Direct Care Floor Limitation Calculation  [Pg 24]", "ICFMR_Page24", clsCommonFunction.objPage24)
    End Sub

    ''' <summary>
    ''' Opening a menu lets the open page save what is being typed, as a schedule label does, before
    ''' a command changes or closes the report.
    ''' </summary>
    Private Sub Mnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuFile.Popup, MnuCostReports.Popup, MnuUtilities.Popup
        calldeactivate()
    End Sub

    Private Sub MnuexistCR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuexistCR.Click
        ViewOrSelectListOfProviderFolders()
    End Sub

    ''' <summary>
    ''' A form shown with ShowDialog is not disposed when it closes; Using disposes it here (under Mono
    ''' one left to the finalizer fails while the program ends).
    ''' </summary>
    Private Sub MnunewCR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnunewCR.Click
        Using objPage As New ICFMR_CreateNewProvider
            objPage.ShowDialog()
        End Using
    End Sub

    Private Sub Mnudelcr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnudelcr.Click
        Using objPage As New ICFMR_pageDeleteProvider
            objPage.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Opens the Reports page as its button does, unless it is open already.
    ''' </summary>
    Private Sub Mnuprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnuprint.Click
        If clsCommonFunction.mBlnReportPageLoaded = False Then
            cmdReports_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' OnClosing and OnClosed close the connection and the pages and remove the lock file.
    ''' </summary>
    Private Sub Mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnuexit.Click
        Me.Close()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Using objPage As New ICFMR_Download
            objPage.ShowDialog()
        End Using
    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Using objPage As New ICFMR_pageRestore
            objPage.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Previews the validation edits of the open cost report (the Reports page's Pg 26).
    ''' </summary>
    Private Sub RunValidationChecksMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunValidationChecksMenuItem.Click
        clsCommonFunction.BlnAccessBlankDB = False
        clsCommonFunction.Sub_ShowReport(25, "Show")
    End Sub

End Class
