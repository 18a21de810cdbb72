Imports System.Linq
Imports System.Reflection

''' <summary>
''' The main window (issue 4) and the cost-report folders (issue 5): start-up, schedule list, pages, Reports,
''' menus, and new, open, browse, delete and exit, on provider folders in the program's data folder (under
''' the test runner, tests-outdata/ beside tests-out/).
''' </summary>
Public Class MainWindowTests
    Inherits TestSupport

    Private ReadOnly frmMain As New ICFMR_Mainpage
    Private blnDontShow As Boolean
    Private intNotices As Integer

    Public Sub New()
        Directory.CreateDirectory(strData)
        ' CreateNewProvider copies its template from the data folder itself.
        File.Copy(strTemplate, strData & "AccessDB.mdb", True)
        clsCommonFunction.ObjMainForm = frmMain
        clsCommonFunction.objfrmName = ""
        clsCommonFunction.mBlnReportPageLoaded = False
    End Sub

    ''' <summary>
    ''' A provider folder copied from the template, with the facility name in Page1.
    ''' </summary>
    Private Function NewFolder(ByVal strFacility As String) As String
        NewFolder = NewProvider()
        SqlOn(FileOf(NewFolder), "UPDATE Page1 SET Pg1_FacilityName = ?", strFacility)
    End Function

    Private Function ClickLabel(ByVal lbl As Label) As List(Of String)
        Return Answer(Sub() Raise(lbl, "OnClick", EventArgs.Empty))
    End Function

    ''' <summary>
    ''' Answers as TestSupport.Answer does, and also clicks OK on the opening notice (ticking its box if
    ''' blnDontShow) and fills the folder dialog with strBrowse; any other form goes to onForm.
    ''' </summary>
    Private Shadows Function Answer(ByVal act As Action, Optional ByVal result As DialogResult = DialogResult.OK, Optional ByVal strBrowse As String = "", Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Return TestSupport.Answer(act, result,
            Sub(frm)
                Select Case frm.GetType().Name
                    Case "Form1"
                        intNotices += 1
                        CType(frm, Form1).chkDontShow.Checked = blnDontShow
                        CType(frm, Form1).btnOK.PerformClick()
                    Case "DialogForm"
                        frm.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "Info").Text = strBrowse
                        frm.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                    Case Else
                        If Not onForm Is Nothing Then onForm(frm)
                End Select
            End Sub)
    End Function

    Private Function ReportsMenu() As IEnumerable(Of MenuItem)
        Return frmMain.MnuCostReports.MenuItems.Cast(Of MenuItem)()
    End Function

    Private Function OpenFromMenu(ByVal strFolder As String) As List(Of String)
        Return Answer(Sub() ReportsMenu().First(Function(m) m.Text = strFolder).PerformClick())
    End Function

    ''' <summary>
    ''' A new provider folder, opened from the Cost Reports menu of the shown main window.
    ''' </summary>
    Private Function OpenNewReport(ByVal strFacility As String) As String
        Dim strFolder As String = NewFolder(strFacility)
        frmMain.Show()
        OpenFromMenu(strFolder)
        Return strFolder
    End Function

    <Fact>
    Public Sub StartsWithNoReportOpenAndTheProviderFoldersListed()
        Dim strFolder As String = NewFolder("Start Home")
        frmMain.Show()
        Assert.EndsWith("/AccessDbBlank.mdb", ReportFile())
        Assert.False(clsCommonFunction.DataFileOpen)
        Assert.StartsWith("   Please add or select", frmMain.Label1.Text)
        Assert.False(frmMain.MnuUtilities.Enabled)
        Assert.Same(frmMain.Mnuprint, clsCommonFunction.ObjMenuItemFile.MenuItems(7))
        Assert.False(clsCommonFunction.ObjMenuItemFile.MenuItems(7).Enabled)
        Assert.Contains(strFolder, ReportsMenu().Select(Function(m) m.Text))
        Assert.Equal(frmMain.Lblschedule.Bottom + 2, frmMain.Lblpage1.Top)
        Assert.Equal(frmMain.Lblpage17.Bottom + 2, frmMain.LblAdjustments.Top)
        Assert.True(frmMain.cmddown.Visible)
    End Sub

    <Fact>
    Public Sub DownAndUpScrollTheScheduleList()
        frmMain.Show()
        frmMain.ClientSize = New System.Drawing.Size(frmMain.ClientSize.Width, 560)
        frmMain.cmddown.PerformClick()
        Assert.Equal(frmMain.cmdReports.Top - 2, frmMain.Lblpage25.Bottom)
        Assert.False(frmMain.Lblpage1.Visible)
        Assert.True(frmMain.cmdUp.Visible)
        frmMain.cmdUp.PerformClick()
        Assert.True(frmMain.Lblpage1.Visible)
        Assert.Equal(frmMain.Lblschedule.Bottom + 2, frmMain.Lblpage1.Top)
    End Sub

    <Fact>
    Public Sub NewCostReportIsMadeListedAndOpenedWithItsFacilityName()
        frmMain.Show()
        Dim frm As New ICFMR_CreateNewProvider
        frm.Show()
        Dim strNo As String = CStr(New Random().Next(100000, 999999))
        Dim strFolder As String = strNo & "_06-30-2006"
        lstFolders.Add(strData & strFolder)
        frm.txtNewProvName.Text = "Maple House"
        frm.txtNewProvNo.Text = strNo
        ' Without its template the report is not made, and nothing is left that refuses the next try.
        File.Delete(strData & "AccessDB.mdb")
        Assert.Equal("Error Occurred while creating New Provider", Answer(Sub() frm.BtnAddProv.PerformClick()).Last())
        File.Copy(strTemplate, strData & "AccessDB.mdb")
        ' That try runs under a day-first culture, where the fiscal year end is checked against the same dates.
        Dim objCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Dim lstTexts As List(Of String)
        Try
            lstTexts = Answer(Sub() frm.BtnAddProv.PerformClick())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = objCulture
        End Try
        Assert.Equal("New provider directory created.", lstTexts.Last())
        Assert.True(File.Exists(FileOf(strFolder)))
        Assert.Contains(strFolder, ReportsMenu().Select(Function(m) m.Text))
        Assert.EndsWith("data/" & strFolder & "/" & strFolder & ".mdb", ReportFile())
        Assert.Equal("Maple House", Sql("SELECT Pg1_FacilityName FROM Page1"))
        Assert.Equal(strNo, Sql("SELECT Pg1_ICFMRVendorNo FROM Page1"))
        Assert.Contains("Maple House", frmMain.Label1.Text)
        Assert.True(frmMain.MnuUtilities.Enabled)
        Assert.True(clsCommonFunction.ObjMenuItemFile.MenuItems(7).Enabled)
    End Sub

    <Fact>
    Public Sub NewCostReportRefusesAMissingNameOrNumberAndAnExistingFolder()
        frmMain.Show()
        Dim strFolder As String = NewFolder("Oak House")
        Dim frm As New ICFMR_CreateNewProvider
        frm.Show()
        Dim btn As Button = frm.BtnAddProv
        frm.txtNewProvNo.Text = strFolder.Split("_"c)(0)
        Assert.Equal("Please enter Provider Name.", Answer(Sub() btn.PerformClick()).Single())
        frm.txtNewProvName.Text = "Oak House"
        Assert.StartsWith("Provider directory already exists.", Answer(Sub() btn.PerformClick()).Single())
        frm.txtNewProvNo.Text = ""
        Assert.Equal("Provider number and provider's fiscal year end date must be entered", Answer(Sub() btn.PerformClick()).Single())
        frm.Close()
        Assert.Equal(1, Directory.GetDirectories(strData, "*" & strFolder.Split("_"c)(0) & "*").Length)
    End Sub

    <Fact>
    Public Sub OpeningFromTheMenuSwitchesReportsAndRefusesTheOpenOneOrOneWithoutItsFile()
        Dim strFirst As String = NewFolder("First Home")
        Dim strSecond As String = NewFolder("Second Home")
        Dim strMissing As String = NewProvider()
        File.Delete(FileOf(strMissing))
        frmMain.Show()
        OpenFromMenu(strFirst)
        Assert.EndsWith(strFirst & ".mdb", ReportFile())
        Assert.Contains("First Home", frmMain.Label1.Text)
        OpenFromMenu(strSecond)
        Assert.EndsWith(strSecond & ".mdb", ReportFile())
        Assert.Contains("Second Home", frmMain.Label1.Text)
        Assert.Equal("Folder " & strSecond & " is already open", OpenFromMenu(strSecond).Single())
        Assert.StartsWith("Error occurred while opening database: ", Assert.Throws(Of Exception)(Sub() OpenFromMenu(strMissing)).Message)
        Assert.False(File.Exists(FileOf(strMissing)))
    End Sub

    ''' <summary>
    ''' Opening brings the file up to date (UpdateDatabaseOnLoad): a fresh copy of the template gets the table
    ''' Page18Desc and Page25's Pg25_State; run again, each step fails on what exists, as on Jet, and the
    ''' OleDbException is passed over, with no message and no change to the file.
    ''' </summary>
    <Fact>
    Public Sub UpdateDatabaseOnLoadAddsItsTableAndColumnOnce()
        OpenNewProvider()
        Assert.Empty(Answer(AddressOf clsCommonFunction.UpdateDatabaseOnLoad))
        Sql("INSERT INTO Page18Desc (Pg18b_Amount) VALUES (5); UPDATE Page25 SET Pg25_State = 'LA'")
        Assert.Empty(Answer(AddressOf clsCommonFunction.UpdateDatabaseOnLoad))
        Assert.Equal(5.0, Sql("SELECT Pg18b_Amount FROM Page18Desc"))
        Assert.Equal("LA", Sql("SELECT Pg25_State FROM Page25"))
    End Sub

    ''' <summary>
    ''' The notice shows on opening until its box is ticked; ICFMR_DontShow keeps the choice per report.
    ''' </summary>
    <Fact>
    Public Sub TheOpeningNoticeStaysAwayOnceTicked()
        Dim strFirst As String = NewFolder("First Home")
        Dim strSecond As String = NewFolder("Second Home")
        frmMain.Show()
        blnDontShow = True
        OpenFromMenu(strFirst)
        Assert.Equal(1L, Sql("SELECT DontShowAgain FROM ICFMR_DontShow"))
        blnDontShow = False
        OpenFromMenu(strSecond)
        OpenFromMenu(strFirst)
        Assert.Equal(2, intNotices)
    End Sub

    ''' <summary>
    ''' The folder dialog returns "/" paths here; the report opens under its bare folder name, its notice
    ''' answered within the command. A folder that is not directly under data is refused.
    ''' </summary>
    <Fact>
    Public Sub BrowsingOpensTheChosenFolder()
        Dim strFolder As String = NewFolder("Browse Home")
        frmMain.Show()
        Dim mnu As MenuItem = frmMain.MnuexistCR
        Assert.Empty(Answer(Sub() mnu.PerformClick(), strBrowse:=strData & strFolder & "/Info"))
        Assert.Equal(1, intNotices)
        Assert.EndsWith("data/" & strFolder & "/" & strFolder & ".mdb", ReportFile())
        Assert.Equal(strFolder, clsCommonFunction.CurrentDataFolderName)
        Assert.Equal(strFolder, clsCommonFunction.CurrentDataSelected)
        Assert.Contains("Browse Home", frmMain.Label1.Text)
        Assert.True(clsCommonFunction.ObjMenuItemFile.MenuItems(7).Enabled)
        Directory.CreateDirectory(strData & strFolder & "/inner")
        Assert.Equal("Invalid cost report folder! ", Answer(Sub() mnu.PerformClick(), strBrowse:=strData & strFolder & "/inner/Info").Single())
    End Sub

    ''' <summary>
    ''' Deletes the provider folder through File > Delete Cost Report, answering Yes; returns the last message.
    ''' </summary>
    Private Function DeleteReport(ByVal strFolder As String) As String
        Dim frm As New ICFMR_pageDeleteProvider
        frm.Show()
        frm.txt_prono.Text = strFolder.Split("_"c)(0)
        frm.DateTimePicker1.Value = New Date(2006, 6, 30)
        Return Answer(Sub() frm.Btn_delete.PerformClick(), DialogResult.Yes).Last()
    End Function

    ''' <summary>
    ''' Deleting the open report also returns the menus that belong to an open report to their state at start.
    ''' </summary>
    <Fact>
    Public Sub DeletingRemovesTheFolderAndLeavesTheBlankReportWhenItWasOpen()
        Dim strOther As String = NewFolder("Other Home")
        Dim strOpen As String = NewFolder("Open Home")
        frmMain.Show()
        OpenFromMenu(strOpen)
        For Each strFolder As String In New String() {strOther, strOpen}
            Assert.Equal("Folder deleted successfuly !....", DeleteReport(strFolder))
            Assert.False(Directory.Exists(strData & strFolder))
            Assert.DoesNotContain(strFolder, ReportsMenu().Select(Function(m) m.Text))
            Assert.Equal(strFolder = strOther, clsCommonFunction.DataFileOpen)
            Assert.Equal(strFolder = strOther, frmMain.MnuUtilities.Enabled)
            Assert.Equal(strFolder = strOther, frmMain.Mnuprint.Enabled)
        Next
        Assert.EndsWith("/AccessDbBlank.mdb", ReportFile())
        Assert.StartsWith("   Please add or select", frmMain.Label1.Text)
    End Sub

    ''' <summary>
    ''' With the open report deleted, an upload of its backup reopens nothing, and the restored report is
    ''' listed in the Cost Reports menu.
    ''' </summary>
    <Fact>
    Public Sub AnUploadWithNoReportOpenReopensNothingAndListsTheRestoredReport()
        Dim strFolder As String = OpenNewReport("Restore Home")
        Dim strRoot As String = Path.GetTempPath() & Guid.NewGuid().ToString("N") & "/"
        lstFolders.Add(strRoot)
        Directory.CreateDirectory(strRoot & "BACKUP1")
        File.WriteAllText(strRoot & "BACKUP1/ICFMR.ID", "")
        ICFMR_Download.ZipFile(FileOf(strFolder), strRoot & "BACKUP1/" & strFolder & ".zip", 6, 2048)
        DeleteReport(strFolder)
        Dim frm As New ICFMR_pageRestore
        frm.Show()
        frm.Cmb_Drive.SelectedIndex = frm.Cmb_Drive.Items.Add(strRoot)
        Assert.Equal("Upload Completed Successfully!", Answer(Sub() frm.Button1.PerformClick()).Last())
        Assert.False(clsCommonFunction.DataFileOpen)
        Assert.EndsWith("/AccessDbBlank.mdb", ReportFile())
        Assert.True(File.Exists(FileOf(strFolder)))
        Assert.Contains(strFolder, ReportsMenu().Select(Function(m) m.Text))
    End Sub

    <Fact>
    Public Sub ASchedulePageOpensBesideThePanelAndIsReused()
        OpenNewReport("Page Home")
        ClickLabel(frmMain.Lblpage3)
        Dim frmPage As Form = clsCommonFunction.objPage3
        Assert.True(frmPage.Visible)
        Assert.Equal("ICFMR_Page3", clsCommonFunction.objfrmName)
        Assert.Equal("   Owner and Related Organization  [Pg 3]", frmMain.Lblmain.Text)
        Assert.Equal(frmMain.PointToScreen(New System.Drawing.Point(frmMain.Panel1.Right, frmMain.Lblmain.Bottom)), frmPage.Location)
        Assert.Equal(frmMain.ClientSize.Width - frmMain.Panel1.Right, frmPage.Width)
        ClickLabel(frmMain.Lblpage3)
        Assert.Same(frmPage, clsCommonFunction.objPage3)
        ClickLabel(frmMain.LblAdjustments)
        Assert.Equal("ICFMR_Page18a", clsCommonFunction.objfrmName)
        Assert.NotNull(clsCommonFunction.objPage18a)
        ClickLabel(frmMain.Lblpage18)
        Assert.Equal("ICFMR_Page18b", clsCommonFunction.objfrmName)
        Assert.NotNull(clsCommonFunction.objPage18b)
        ClickLabel(frmMain.Lblpage1)
        Assert.True(clsCommonFunction.objPage1.Visible)
    End Sub

    ''' <summary>
    ''' Bring Forward closes the current page; the next label passes it over (page 8's grid fails on a
    ''' closed page), and its own label makes it anew.
    ''' </summary>
    <Fact>
    Public Sub APageClosedByBringForwardIsPassedOverAndOpensAgain()
        OpenNewReport("Again Home")
        ClickLabel(frmMain.Lblpage8)
        Dim frmPage As Form = clsCommonFunction.objPage8
        frmMain.MenuItem5.PerformClick()
        CType(clsCommonFunction.objfrm, Form).Close()
        Assert.True(frmPage.IsDisposed)
        Assert.Empty(ClickLabel(frmMain.Lblpage8))
        Assert.NotSame(frmPage, clsCommonFunction.objPage8)
        Assert.True(clsCommonFunction.objPage8.Visible)
        Assert.Empty(ClickLabel(frmMain.Lblpage9))
    End Sub

    ''' <summary>
    ''' Once Bring Forward is done, the page on screen shows what was brought: page 1, left open while the
    ''' form closed another page, and page 10, closed as the form opened and made anew.
    ''' </summary>
    <Fact>
    Public Sub BringForwardShowsWhatItBroughtOnThePageOnScreen()
        Dim strEarlier As String = NewFolder("Forward Home")
        SqlOn(FileOf(strEarlier), "UPDATE Page1 SET Pg1_City = 'Baton Rouge'")
        Dim strLater As String = NewProvider(Split(strEarlier, "_")(0) & "_06-30-2007")
        frmMain.Show()
        OpenFromMenu(strLater)
        Dim bringForward As Action =
            Sub()
                frmMain.MenuItem5.PerformClick()
                Dim frm As ICFMR_BringForward = clsCommonFunction.objfrm
                frm.Cmb_Folder.SelectedItem = strEarlier
                Assert.Equal(2, Answer(AddressOf frm.BtnBringForward.PerformClick).Count)
            End Sub
        ClickLabel(frmMain.Lblpage9)
        ClickLabel(frmMain.Lblpage1)
        bringForward()
        Assert.Equal("Baton Rouge", clsCommonFunction.objPage1.Txtcity.Text)
        ClickLabel(frmMain.Lblpage10)
        bringForward()
        Assert.True(clsCommonFunction.objPage10.Visible)
    End Sub

    ''' <summary>
    ''' What page 1 is still typing is saved into its own report as a menu opens, before a command there
    ''' opens another report.
    ''' </summary>
    <Fact>
    Public Sub OpeningAMenuSavesWhatPage1IsTyping()
        Dim strSecond As String = NewFolder("Second Home")
        Dim strFirst As String = OpenNewReport("First Home")
        ClickLabel(frmMain.Lblpage1)
        Dim txt As TextBox = clsCommonFunction.objPage1.Txtemailid
        ' The page puts the focus on its first date box, whose Leave sends it on to the second: the box is
        ' reached on the second call.
        txt.Focus()
        txt.Focus()
        txt.Text = "office@first.org"
        Raise(frmMain.MnuCostReports, "OnPopup", EventArgs.Empty)
        OpenFromMenu(strSecond)
        Assert.Equal("office@first.org", SqlOn(FileOf(strFirst), "SELECT Pg1_Email FROM Page1"))
        Assert.Equal(DBNull.Value, Sql("SELECT Pg1_Email FROM Page1"))
    End Sub

    <Fact>
    Public Sub ReportsAndBackToSchedules()
        OpenNewReport("Report Home")
        ClickLabel(frmMain.Lblpage3)
        frmMain.cmdReports.PerformClick()
        Dim frmPrint As Form = CType(clsCommonFunction.objfrm, Form)
        Assert.IsType(Of ICFMR_PrintPage)(frmPrint)
        Assert.False(frmMain.Lblpage3.Visible)
        Assert.Equal("   Reports", frmMain.Lblmain.Text)
        frmMain.cmdschedules.PerformClick()
        Assert.False(frmPrint.Visible)
        Assert.True(frmMain.Lblpage3.Visible)
        Assert.Equal("   Owner and Related Organization  [Pg 3]", frmMain.Lblmain.Text)
        Assert.True(clsCommonFunction.objPage3.Visible)
    End Sub

    <Fact>
    Public Sub EachMenuItemReachesItsForm()
        OpenNewReport("Menu Home")
        Dim lstForms As New List(Of String)
        Dim onForm As Action(Of Form) = Sub(frm)
                                            lstForms.Add(frm.GetType().Name & ":" & String.Join("|", frm.Controls.OfType(Of Label)().Select(Function(l) l.Text)))
                                            frm.Close()
                                        End Sub
        For Each mnu As MenuItem In New MenuItem() {frmMain.MnunewCR, frmMain.Mnudelcr, frmMain.Mnuimp, frmMain.MenuItem18, frmMain.MenuItem19, frmMain.MenuItem15, frmMain.RunValidationChecksMenuItem, frmMain.MenuItem5, frmMain.MenuItem6, frmMain.Mnuprint}
            Answer(AddressOf mnu.PerformClick, onForm:=onForm)
            For Each frm As Form In New ArrayList(Application.OpenForms)
                If Not frm Is frmMain And Not frm.Owner Is frmMain Then onForm(frm)
            Next
        Next
        Assert.Equal(New String() {"ICFMR_CreateNewProvider", "ICFMR_pageDeleteProvider", "ICFMR_ImpotGLPage", "ICFMR_Download", "ICFMR_pageRestore", "AboutDialog", "ICFMR_ReportViewer", "ICFMR_BringForward", "ICFMR_EmptyEntries"}, lstForms.Select(Function(s) s.Split(":"c)(0)))
        Assert.Contains(":LanraLor ICF/MR v12|ICFMR Version 12.87", lstForms(5))
        Assert.IsType(Of ICFMR_PrintPage)(clsCommonFunction.objfrm)
    End Sub

    <Fact>
    Public Sub ExitClosesTheReportAndRemovesItsLockFile()
        Dim strFolder As String = OpenNewReport("Exit Home")
        ClickLabel(frmMain.Lblpage3)
        Dim frmPage As Form = clsCommonFunction.objPage3
        File.WriteAllText(strData & strFolder & "/" & strFolder & ".ldb", "")
        frmMain.Mnuexit.PerformClick()
        Assert.False(File.Exists(strData & strFolder & "/" & strFolder & ".ldb"))
        Assert.Null(clsCommonFunction.con)
        Assert.True(frmPage.IsDisposed)
    End Sub

    Public Overrides Sub Dispose()
        ' The program's own clean-up closes the pages and the report; the shared objects are then made anew.
        clsCommonFunction.ReleaseObj()
        Application.DoEvents()
        Dim asm As Assembly = GetType(clsCommonFunction).Assembly
        clsCommonFunction.con = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"))
        clsCommonFunction.da = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"))
        clsCommonFunction.ObjReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        frmMain.Dispose()
        File.Delete(strData & "AccessDB.mdb")
        MyBase.Dispose()
    End Sub
End Class
