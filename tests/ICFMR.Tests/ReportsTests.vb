Imports System.Linq
Imports System.Text
Imports System.Text.RegularExpressions
Imports iTextSharp.text.pdf
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' The Reports page's jobs (preview, printer, merged PDF, blank schedules) and the report rules they rest on,
''' on a copy of the cost-report template holding a few figures on every page.
''' </summary>
Public Class ReportsTests
    Inherits TestSupport

    ''' <summary>
    ''' The program exports to its base directory &amp; "Reports\Temp\", so the pages go to tests-outReports/Temp/.
    ''' </summary>
    Private ReadOnly mStrTemp As String = strBase & "Reports/Temp/"

    Public Sub New()
        ' The export folder must exist before any "Merge" run writes its Page<n>.pdf files into
        ' it.
        Directory.CreateDirectory(mStrTemp)
        OpenNewProvider()
        ' Each page gets at least one figure that can be spotted in its PDF text. The 365
        ' paid-and-payable client days are the divisor for page 19's per-day figures.
        Sql("UPDATE Page1 SET Pg1_FacilityName = 'Maple House', Pg1_ICFMRVendorNo = 'V4711', " &
            "Pg1_PeriodForm = '2007-07-01 00:00:00', Pg1_PeriodTo = '2008-06-30 00:00:00';" &
            "UPDATE Page2 SET Pg2_LicencedCapAtEnd = 12, Pg2_ClientsInFacilityAtEnd = 11, Pg2_MedicaidClientDays = 3650, Pg2_TotClientDaysPaidAndPayable = 365;" &
            "INSERT INTO Page3a (Pg3a_Name, Pg3a_Function) VALUES ('AnnOwner', 'President');" &
            "INSERT INTO Page3b (Pg3b_TypeOfChange) VALUES ('Merger');" &
            "INSERT INTO Page3c (Pg3c_OwnerOfLeasedAssets, Pg3c_MonthlyPayments) VALUES ('LeaseCo', 900);" &
            "INSERT INTO Page4a (Pg4a_Name, Pg4a_Amount) VALUES ('AcmeSupply', 4200);" &
            "INSERT INTO Page4b (Pg4b_Name, Pg4b_Facility) VALUES ('AnnOwner', 'OakHouse');" &
            "UPDATE Page5 SET Pg5_AdministratorName = 'BobAdmin';" &
            "INSERT INTO Page6 (Pg5_NoOfVehiclesOwnedOrLeased, Pg5_Others_Desc) VALUES (3, 'Respite');" &
            "UPDATE Page7 SET Pg7_HoursPaid = 4160 WHERE Pg7_Page7_PK = 1;" &
            "UPDATE Page8 SET Pg8_BalanceSheetAmt = 123456 WHERE Pg8_Page8_PK = 34;" &
            "UPDATE Page9 SET Pg9_BalanceSheetAmt = 654321 WHERE Pg9_Page9_PK = 26;" &
            "UPDATE Page10 SET Pg10_Amount = 50000 WHERE Pg10_Page10_PK = 2;" &
            "INSERT INTO Page10Misc (Pg10Misc_Description, Pg10Misc_Amount) VALUES ('Recycling', 75);" &
            "UPDATE Page11 SET Pg11_ExpensePerBooks = 36500, Pg11_Adjustments = 100.4, Pg11_AllowableExpenses = 36500 WHERE Pg11_Page11_PK = 2;" &
            "UPDATE Page12 SET Pg12_ExpensePerBooks = 1250, Pg12_Adjustments = 100.4, Pg12_AllowableExpenses = 1250 WHERE Pg12_Page12_PK IN (1, 2);" &
            "UPDATE Page13 SET Pg13_ExpensePerBooks = 730, Pg13_AllowableExpenses = 730 WHERE Pg13_Page13_PK = 13;" &
            "UPDATE Page14 SET Pg14_ExpensePerBooks = 365, Pg14_Adjustments = 100.4, Pg14_AllowableExpenses = 365 WHERE Pg14_Page14_PK = 13;" &
            "UPDATE Page15 SET Pg15_ExpensePerBooks = 100, Pg15_Adjustments = 100.4, Pg15_AllowableExpenses = 100 WHERE Pg15_Page15_PK = 16;" &
            "UPDATE Page16 SET Pg16_ExpensePerBooks = 275, Pg16_Adjustments = 100.4, Pg16_AllowableExpenses = 275 WHERE Pg16_Page16_PK = 1;" &
            "UPDATE Page17 SET Pg17_ExpensePerBooks = 7300, Pg17_AllowableExpenses = 7300 WHERE Pg17_Page17_PK = 2;" &
            "UPDATE Page18a SET Pg18a_Amount = 250 WHERE Pg18a_Page18a_PK = 1;" &
            "INSERT INTO Page18b (Pg18b_PageNo, Pg18b_ScheduleID, Pg18b_Schedule, Pg18b_SchedLineRef, Pg18b_Explanation, Pg18b_Amount) VALUES (11, 2, 'A', '1', 'BonusAccrual', -500);" &
            "INSERT INTO Page20 (Pg20_CostCenter, Pg20_AllocationMethod) VALUES ('Dietary', 'MealsServed');" &
            "INSERT INTO Page21 (Pg21_CostCenter, Pg21_AllocationMethod) VALUES ('DayProgram', 'HoursAttended');" &
            "INSERT INTO Page22 (Pg22_Description, Pg22_Cost) VALUES ('Van', 30000);" &
            "INSERT INTO Page23 (Pg23_refGroupNo, Pg23_RefLineNo, Pg23_Intermittent, Pg23_Total) VALUES (1, 1, 12.5, 21.5), (1, 2, 3.25, 7.75);" &
            "UPDATE Page24 SET Pg24_Amount = 88.5 WHERE Pg24_Page24_PK = 1;" &
            "UPDATE Page25 SET Pg25_OfficerName = 'CarolOfficer';")
        ' Reports read this provider's data; the blank-mode cases set the flag themselves.
        clsCommonFunction.BlnAccessBlankDB = False
    End Sub

    ''' <summary>
    ''' The text that each page of a PDF file draws (the merged file's pages draw the imported pages).
    ''' </summary>
    Private Shared Function PageTexts(ByVal strFile As String) As List(Of String)
        ' A page's text is its own decoded content stream plus every form XObject in its
        ' resources, because a merged page draws the imported page as a form, and that text sits
        ' in the form's stream.
        Dim lstTexts As New List(Of String)
        Dim objReader As New PdfReader(strFile)
        For intPage As Integer = 1 To objReader.NumberOfPages
            Dim objText As New StringBuilder(Encoding.ASCII.GetString(objReader.GetPageContent(intPage)))
            Dim objResources As PdfDictionary = objReader.GetPageN(intPage).GetAsDict(PdfName.Resources)
            ' A page with no resources, or no XObject dictionary, contributes only its own
            ' content.
            Dim objForms As PdfDictionary = If(objResources Is Nothing, Nothing, objResources.GetAsDict(PdfName.Xobject))
            If objForms IsNot Nothing Then
                For Each objName As PdfName In objForms.Keys
                    objText.Append(Encoding.ASCII.GetString(PdfReader.GetStreamBytes(CType(PdfReader.GetPdfObject(objForms.Get(objName)), PRStream))))
                Next
            End If
            lstTexts.Add(objText.ToString())
        Next
        ' The reader is closed here so that later steps can delete or exclusively open the file.
        objReader.Close()
        Return lstTexts
    End Function

    Private Shared Function Text(ByVal strName As String) As String
        ' Reads a text object from the report that the last Sub_BindReport left in
        ' clsCommonFunction.ObjReport.
        Return CType(clsCommonFunction.ObjReport.ReportDefinition.ReportObjects(strName), TextObject).Text
    End Function

    ''' <summary>
    ''' The Reports page with the given print option and pages, its Print Schedule(s) button pressed; returns the dialogs.
    ''' The forms it opens, other than message boxes, go to onForm if given.
    ''' </summary>
    Private Shared Function PressPrint(ByVal strOption As String, ByVal blnBlank As Boolean, ByVal intIndexes() As Integer,
                                       Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        ' List index n is page n+1: for example, {10, 18, 24} shows pages 11, 19 and 25.
        Using frmPrint As New ICFMR_PrintPage(800, 600)
            frmPrint.Show()
            ' The print option is the radio button with that name, such as r3, r4 or r5; c2 turns
            ' blank schedules on.
            CType(frmPrint.Controls.Find(strOption, True)(0), RadioButton).Checked = True
            frmPrint.c2.Checked = blnBlank
            For Each intIndex As Integer In intIndexes
                frmPrint.ListBox1.SetSelected(intIndex, True)
            Next
            ' Answer presses Button2, answers dialogs with OK, passes other forms to onForm, and
            ' returns the messages it saw.
            Return Answer(AddressOf frmPrint.Button2.PerformClick, DialogResult.OK, onForm)
        End Using
    End Function

    <Fact>
    Public Sub MergedPdfShowsEachPagesHeaderFooterAndRows()
        Dim strMerged As String = mStrTemp & "Merged.pdf"
        Assert.Empty(Answer(
            Sub()
                ' The loop's exports are read back from mStrReportPath by splitting it on commas,
                ' so it is emptied first and the merge lists only these 26 files.
                clsCommonFunction.mStrReportPath = ""
                ' Indexes 0 to 25 are pages 1 to 26.
                For intIndex As Integer = 0 To 25
                    clsCommonFunction.Sub_ShowReport(intIndex, "Merge")
                Next
                Dim pdfe As New PdfMerge
                pdfe.MergeFiles(strMerged, clsCommonFunction.mStrReportPath.Split(","c))
            End Sub))

        ' Each page's rows and its subreports' rows (page 19's are its per-day figures).
        Dim strRows()() As String = {
            New String() {"Maple House"}, New String() {"3650"}, New String() {"AnnOwner", "Merger", "LeaseCo"},
            New String() {"related organizations", "AcmeSupply", "OakHouse"}, New String() {"BobAdmin"}, New String() {"Respite"},
            New String() {"4160"}, New String() {"123456"}, New String() {"654321"}, New String() {"50000", "Recycling"},
            New String() {"36500"}, New String() {"1250"}, New String() {"Educational expenses", "730"}, New String() {"Employee training", "365"},
            New String() {"Bad debts", "100"}, New String() {"275"}, New String() {"7300"}, New String() {"250", "BonusAccrual", "QMRP", "-500"},
            New String() {"$130.88"}, New String() {"MealsServed"}, New String() {"HoursAttended"}, New String() {"Van"},
            New String() {"12.5", "21.5", "3.25", "7.75"}, New String() {"88.5"}, New String() {"CarolOfficer"},
            New String() {"3650", "123456", "654321", "7.75", "730", "365", "100"}}
        Dim lstMerged As List(Of String) = PageTexts(strMerged)
        Dim intFirst As Integer = 0
        For intIndex As Integer = 0 To 25
            ' A page file's own page count says how many merged pages belong to it, and intFirst
            ' walks the merged file in order; if Page1.pdf has one page and Page2.pdf two, page
            ' 2's text is merged pages 1 and 2, counted from zero.
            Dim intPages As Integer = PageTexts(mStrTemp & "Page" & intIndex + 1 & ".pdf").Count
            Dim strPage As String = String.Concat(lstMerged.GetRange(intFirst, intPages))
            intFirst += intPages
            ' Every page must also carry the facility name, the vendor number and "Page n" from
            ' its header or footer.
            For Each strExpected As String In strRows(intIndex).Concat({"Maple House", "V4711", "Page " & intIndex + 1})
                ' The lookahead forbids a following digit, so "365" is not found inside "3650" and
                ' "Page 1" is not found inside "Page 12".
                Assert.True(Regex.IsMatch(strPage, Regex.Escape(strExpected) & "(?!\d)"), "Page " & intIndex + 1 & " lacks " & strExpected)
            Next
        Next
        ' The merged file holds exactly the pages of the 26 files, with nothing extra.
        Assert.Equal(lstMerged.Count, intFirst)

        ' A page file that is gone fails the merge, and the message says so.
        File.Delete(mStrTemp & "Page1.pdf")
        ' The same path list now names a missing file; the merge reports this through a message,
        ' which Answer returns, instead of throwing.
        Assert.StartsWith("ERROR PdfMerge::MergeFiles could not merge", Answer(Sub() Call New PdfMerge().MergeFiles(strMerged, clsCommonFunction.mStrReportPath.Split(","c))).Single())
    End Sub

    <Theory>
    <InlineData("Print")>
    <InlineData("PrintDialog")>
    Public Sub PrintWritesThePageToThePrinter(ByVal strType As String)
        ' A print lands as a new file in strBase/Printed, found by comparing the folder's files
        ' before and after. "Print" shows no dialog, while "PrintDialog" shows one, which Answer
        ' accepts.
        Dim strPrinted As String = Path.Combine(strBase, "Printed")
        Directory.CreateDirectory(strPrinted)
        Dim strBefore As String() = Directory.GetFiles(strPrinted)
        Dim lstSeen As List(Of String) = Answer(Sub() clsCommonFunction.Sub_ShowReport(1, strType))
        Dim strFile As String = Directory.GetFiles(strPrinted).Except(strBefore).Single()
        Assert.StartsWith("ICFMR_Rpt_Page2_", Path.GetFileName(strFile))
        Assert.Contains("Maple House", String.Concat(PageTexts(strFile)))
        Assert.Equal(If(strType = "Print", 0, 1), lstSeen.Count)
        ' The report object is released once printing ends.
        Assert.Null(clsCommonFunction.ObjReport)
    End Sub

    <Fact>
    Public Sub PreviewShowsTheReportInTheViewer()
        ' Index 24 is page 25, the page that shows CarolOfficer.
        Dim lstSeen As List(Of String) = Answer(Sub() clsCommonFunction.Sub_ShowReport(24, "Show"))
        Assert.StartsWith("ICF/MR Report Viewer: ", Assert.Single(lstSeen))
        Assert.Contains("CarolOfficer", lstSeen(0))
        Assert.Null(clsCommonFunction.ObjReport)
    End Sub

    <Fact>
    Public Sub BlankSchedulesCarryNoProviderData()
        Dim strPrinted As String = Path.Combine(strBase, "Printed")
        Directory.CreateDirectory(strPrinted)
        Dim strBefore As String() = Directory.GetFiles(strPrinted)
        ' Blank schedules must leave the program on this report's database, so the connection
        ' string is kept for comparison.
        Dim strReport As String = clsCommonFunction.con.ConnectionString

        ' Option r4, blank mode on, and all 26 pages selected: one printed file is expected per
        ' page, with no message.
        Assert.Empty(PressPrint("r4", True, Enumerable.Range(0, 26).ToArray()))

        Dim strFiles As String() = Directory.GetFiles(strPrinted).Except(strBefore).ToArray()
        Assert.Equal(26, strFiles.Length)
        For Each strFile As String In strFiles
            Dim strText As String = String.Concat(PageTexts(strFile))
            Assert.DoesNotContain("Maple House", strText)
            Assert.DoesNotContain("V4711", strText)
        Next
        Assert.Equal(strReport, clsCommonFunction.con.ConnectionString)
    End Sub

    <Theory>
    <InlineData(True, False, "ReportHeaderSection2 ReportHeaderSection3")>
    <InlineData(True, True, "ReportHeaderSection2 ReportHeaderSection4")>
    <InlineData(False, False, "ReportHeaderSection3 ReportHeaderSection4 Section2 DetailSection2 Section4")>
    <InlineData(False, True, "ReportHeaderSection2 ReportHeaderSection4 Section2 DetailSection2 Section4")>
    Public Sub Page4SectionsFollowTheFirstAnswerAndBlankMode(ByVal blnYes As Boolean, ByVal blnBlank As Boolean, ByVal strSuppressed As String)
        ' Row 1's Pg4_YesNo is the first answer, and it decides which header sections show.
        Sql("UPDATE Page4 SET Pg4_YesNo = " & If(blnYes, 1, 0) & " WHERE Pg4_Page4_PK = 1")
        clsCommonFunction.BlnAccessBlankDB = blnBlank
        clsCommonFunction.Sub_BindReport(3)
        For Each strSection As String In {"ReportHeaderSection2", "ReportHeaderSection3", "ReportHeaderSection4", "Section2", "DetailSection2", "Section4"}
            ' Each section is read by name through reflection on the report class, and it must be
            ' suppressed exactly when it is listed; for example, yes without blank mode suppresses
            ' only ReportHeaderSection2 and ReportHeaderSection3.
            Dim objSection As Section = CType(GetType(ICFMRReports.ICFMR_Rpt_Page4).GetProperty(strSection).GetValue(clsCommonFunction.ObjReport), Section)
            Assert.True(strSuppressed.Split(" "c).Contains(strSection) = objSection.SectionFormat.EnableSuppress, strSection)
        Next
    End Sub

    <Fact>
    Public Sub Page19PerDayFiguresDivideTheSumsByTheClientDays()
        ' 39,000 / 365 days = 106.85; 730 / 365 = 2; 740 / 365 = 2.03; 7,300 / 365 = 20; the total adds the rounded figures.
        clsCommonFunction.Sub_BindReport(18)
        ' 39,000 is page 11's 36,500 plus page 12's two lines of 1,250. 740 is 365 + 100 + 275
        ' from pages 14 to 16. The total is 106.85 + 2 + 2.03 + 20 = 130.88.
        Assert.Equal({"39,000", "365", "$106.85", "$2", "740", "$2.03", "$20", "$130.88"},
                     {Text("txtA1"), Text("txtA2"), Text("txtA3"), Text("txtB3"), Text("txtC1"), Text("txtC3"), Text("txtD3"), Text("txtD4")})
        ' With zero client days every per-day figure shows $0, not a division error.
        Sql("UPDATE Page2 SET Pg2_TotClientDaysPaidAndPayable = 0")
        clsCommonFunction.Sub_BindReport(18)
        Assert.Equal({"$0", "$0", "$0", "$0"}, {Text("txtA3"), Text("txtB3"), Text("txtC3"), Text("txtD3")})
    End Sub

    <Theory>
    <InlineData(11, "(1)")>
    <InlineData(15, "$(1)")>
    Public Sub Page12And16AdjustmentTotalsKeepTheCents(ByVal intIndex As Integer, ByVal strTotal As String)
        ' -0.4 on each of three lines: -1.2 in all, not 0 as whole-number running sums give.
        Sql("UPDATE Page11 SET Pg11_Adjustments = -0.4 WHERE Pg11_Page11_PK = 2; UPDATE Page12 SET Pg12_Adjustments = -0.4 WHERE Pg12_Page12_PK IN (1, 2);" &
            "UPDATE Page14 SET Pg14_Adjustments = -0.4 WHERE Pg14_Page14_PK = 13; UPDATE Page15 SET Pg15_Adjustments = -0.4 WHERE Pg15_Page15_PK = 16;" &
            "UPDATE Page16 SET Pg16_Adjustments = -0.4 WHERE Pg16_Page16_PK = 1")
        ' -1.2 shows rounded as 1 in parentheses for a negative; summing the already-rounded -0.4
        ' lines would give 0.
        clsCommonFunction.Sub_BindReport(intIndex)
        Assert.Equal(strTotal, Text("txtTotAdjustments"))
    End Sub

    <Fact>
    Public Sub Page23WithoutItsTableShowsTheRunnersMessageAndStillExports()
        ' Without the table the runner's fill fails: two messages are expected, yet the page is
        ' still exported and shows "Page 23".
        Sql("DROP TABLE Page23")
        Dim lstSeen As List(Of String) = Answer(Sub() clsCommonFunction.Sub_ShowReport(22, "Merge"))
        Assert.Equal(2, lstSeen.Count)
        Assert.All(lstSeen, Sub(s) Assert.Contains("ERROR Page23ReportRunner::FillReport Could not fill report", s))
        Assert.Contains("Page 23", String.Concat(PageTexts(mStrTemp & "Page23.pdf")))
    End Sub

    <Theory>
    <InlineData(False, 0, "You must have an active cost report to print report!")>
    <InlineData(True, -1, "")>
    Public Sub PrintWithNoReportOpenOrNoPageSelectedGivesTheCodesMessage(ByVal blnOpen As Boolean, ByVal intIndex As Integer, ByVal strMessage As String)
        ' With no report open the print gives the message; with a report open but no page chosen,
        ' it shows nothing.
        clsCommonFunction.DataFileOpen = blnOpen
        Dim lstSeen As List(Of String) = PressPrint("r3", False, If(intIndex < 0, New Integer() {}, {intIndex}))
        Assert.Equal(strMessage, String.Join(vbLf, lstSeen))
    End Sub

    <Fact>
    Public Sub MergedPdfKeepsTheChosenFileOnAFailedExportAndRepeats()
        Dim strChosen As String = mStrTemp & "Chosen.pdf"
        ' The Save dialog: the file name typed in (its second plain box; the first holds the file type) and Save pressed,
        ' once the timer is free to answer the question whether to replace the file. Its Personal folder is chosen first:
        ' it starts in the folder Mono's dialogs last used, and where that is Desktop, missing here, Save only complains.
        ' Save waits a second (20 ticks) for the folder's list, which Mono makes on a thread that fails, and ends the
        ' process, if the dialog is gone by then.
        Dim onSave As Action(Of Form) =
            Sub(frm)
                ' The name box is the last ComboBox of exactly that type, so derived combo types
                ' are skipped.
                Dim cboName As ComboBox = frm.Controls.OfType(Of ComboBox)().Where(Function(c) c.GetType() Is GetType(ComboBox)).Last()
                ' Tag counts the calls, starting at 0 because Val of an empty string is 0.
                frm.Tag = Val(frm.Tag & "") + 1
                If frm.Tag = 1 Then Raise(frm.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)()).First(Function(c) c.Text = "Personal"), "OnClick", EventArgs.Empty)
                If frm.Tag <> 20 Then Return
                cboName.Text = strChosen
                ' BeginInvoke lets Save run after this callback returns, from the dialog's own
                ' message loop.
                frm.BeginInvoke(New Action(AddressOf frm.AcceptButton.PerformClick))
            End Sub
        ' The chosen file holds "earlier", and Page8.pdf is held open with no sharing, so
        ' exporting page 8 (index 7) fails. The test requires the chosen file to stay untouched.
        File.WriteAllText(strChosen, "earlier")
        Using objHeld As New FileStream(mStrTemp & "Page8.pdf", FileMode.Create, FileAccess.Write, FileShare.None)
            Assert.ThrowsAny(Of Exception)(Sub() PressPrint("r5", False, {7, 8}, onSave))
        End Using
        Assert.Equal("earlier", File.ReadAllText(strChosen))

        ' Each run meets the replace question because the file already exists. Afterwards the file
        ' must open exclusively, with no handle left, and hold two pages, for pages 8 and 9.
        For intRun As Integer = 1 To 2
            Assert.Contains("already exists", Assert.Single(PressPrint("r5", False, {7, 8}, onSave)))
            Using objFree As New FileStream(strChosen, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            End Using
            Assert.Equal(2, PageTexts(strChosen).Count)
        Next
    End Sub

    <Fact>
    Public Sub ValidationEditsMarkTheEditsTheFiguresBreak()
        ' Page 8 line 30 123456 against page 9 line 47 654321, and page 23's days 7.75 against 3650, break their edits.
        Dim strFailed As Func(Of String) =
            Function() String.Join(vbLf, Answer(Sub() clsCommonFunction.Sub_ShowReport(25, "Show"))(0).Split(Chr(10)).Where(Function(s) s.StartsWith("*** FAILED ***")))
        Dim strSeen As String = strFailed()
        Assert.Equal(2, strSeen.Split(Chr(10)).Length)
        Assert.Contains("Total assets (page 8, line 30) equal total liabilities and capital", strSeen)
        Assert.Contains("Total Medicaid days by level (page 23, line 2) equal the Medicaid client days", strSeen)

        ' Now those are met, and 13 clients for 12 places and bad debts allowed above their books break theirs.
        Sql("UPDATE Page9 SET Pg9_BalanceSheetAmt = 123456 WHERE Pg9_Page9_PK = 26; UPDATE Page23 SET Pg23_Total = 3650 WHERE Pg23_RefLineNo = 2;" &
            "UPDATE Page2 SET Pg2_ClientsInFacilityAtEnd = 13; UPDATE Page15 SET Pg15_AllowableExpenses = 100.01 WHERE Pg15_Page15_PK = 16")
        strSeen = strFailed()
        Assert.Equal(2, strSeen.Split(Chr(10)).Length)
        Assert.Contains("Clients in the facility at the end of the period are not more than the licensed capacity", strSeen)
        Assert.Contains("Bad debts (page 15, line 34)", strSeen)
    End Sub

    <Fact>
    Public Sub PreviewPagesThroughTheChosenSchedulesAndPrintsTheOneShown()
        Dim strPrinted As String = Path.Combine(strBase, "Printed")
        Directory.CreateDirectory(strPrinted)
        Dim strBefore As String() = Directory.GetFiles(strPrinted)
        Dim lstShown As New List(Of String)
        Dim lstEnabled As New List(Of Boolean)
        Dim blnDone As Boolean = False
        ' The viewer's context menu, once the timer is free to accept the print dialog: offered, then Next, Next,
        ' offered, Previous and Print.
        PressPrint("r3", False, {10, 18, 24},
            Sub(frm)
                ' The print dialog and any other non-viewer form are accepted.
                If Not TypeOf frm Is ICFMR_ReportViewer Then
                    frm.AcceptButton.PerformClick()
                ElseIf Not blnDone Then
                    blnDone = True
                    ' The viewer's menus are non-public properties, so they are reached through
                    ' reflection.
                    Dim mnu As Func(Of String, Menu) = Function(strName) CType(frm.GetType().GetProperty(strName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), Menu)
                    frm.BeginInvoke(New Action(
                        Sub()
                            Try
                                For Each strStep As String In {"mnuReport", "mnuNext", "mnuNext", "mnuReport", "mnuPrevious", "mnuPrint"}
                                    If strStep = "mnuReport" Then
                                        ' Raising the popup lets the viewer set Previous and Next:
                                        ' on page 11 Previous is off and Next on, and on page 25
                                        ' the reverse.
                                        Raise(mnu(strStep), "OnPopup", EventArgs.Empty)
                                        lstEnabled.AddRange({CType(mnu("mnuPrevious"), MenuItem).Enabled, CType(mnu("mnuNext"), MenuItem).Enabled})
                                    Else
                                        CType(mnu(strStep), MenuItem).PerformClick()
                                    End If
                                    ' The first line of the first control's text names the report
                                    ' being shown.
                                    lstShown.Add(frm.Controls(0).Text.Trim().Split(Chr(13), Chr(10))(0))
                                Next
                            Catch ex As Exception
                                ' An exception's message is recorded, so it appears in the
                                ' lstShown assertion instead of escaping this callback.
                                lstShown.Add(ex.Message)
                            Finally
                                ' Closing the viewer in Finally lets PressPrint return even after
                                ' a failure.
                                frm.Close()
                            End Try
                        End Sub))
                End If
            End Sub)

        Assert.Equal({"ICFMR_Rpt_Page11", "ICFMR_Rpt_Page19", "ICFMR_Rpt_Page25", "ICFMR_Rpt_Page25", "ICFMR_Rpt_Page19", "ICFMR_Rpt_Page19"}, lstShown)
        Assert.Equal({False, True, True, False}, lstEnabled)
        Dim strFile As String = Directory.GetFiles(strPrinted).Except(strBefore).Single()
        Assert.StartsWith("ICFMR_Rpt_Page19_", Path.GetFileName(strFile))
        ' The chosen page list is cleared when the preview ends.
        Assert.Null(clsCommonFunction.ArrIndex)
    End Sub
End Class
