Imports System.Linq
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' The main window (issue 4) and the cost-report folders (issue 5): start-up, schedule list, pages, Reports,
''' menus, and new, open, browse, delete and exit, on provider folders in the program's data folder (under
''' the test runner, tests-outdata/ beside tests-out/).
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly strData As String = AppDomain.CurrentDomain.BaseDirectory & "data/"
    Private ReadOnly lstFolders As New List(Of String)
    Private ReadOnly frmMain As New ICFMR_Mainpage
    Private blnDontShow As Boolean
    Private intNotices As Integer

    Public Sub New()
        Directory.CreateDirectory(strData)
        ' CreateNewProvider copies its template from the data folder itself.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "AccessDB.mdb"), strData & "AccessDB.mdb", True)
        clsCommonFunction.ObjMainForm = frmMain
        clsCommonFunction.objfrmName = ""
        clsCommonFunction.mBlnReportPageLoaded = False
    End Sub

    ''' <summary>
    ''' A provider folder number_06-30-2006 copied from the template, with the facility name in Page1.
    ''' </summary>
    Private Function NewFolder(ByVal strFacility As String) As String
        Dim strFolder As String = New Random().Next(100000, 999999) & "_06-30-2006"
        lstFolders.Add(strFolder)
        Directory.CreateDirectory(strData & strFolder)
        File.Copy(strData & "AccessDB.mdb", strData & strFolder & "/" & strFolder & ".mdb")
        Using c As New SqliteConnection("Data Source=" & strData & strFolder & "/" & strFolder & ".mdb")
            c.Open()
            Dim cmd As SqliteCommand = c.CreateCommand()
            cmd.CommandText = "UPDATE Page1 SET Pg1_FacilityName = '" & strFacility & "'"
            cmd.ExecuteNonQuery()
        End Using
        Return strFolder
    End Function

    Private Function Sql(ByVal strFolder As String, ByVal strQuery As String) As Object
        Using c As New SqliteConnection("Data Source=" & strData & strFolder & "/" & strFolder & ".mdb")
            c.Open()
            Dim cmd As SqliteCommand = c.CreateCommand()
            cmd.CommandText = strQuery
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' A control or menu item of a form by its field name (the fields are Friend).
    ''' </summary>
    Private Shared Function Field(Of T)(ByVal frm As Form, ByVal strName As String) As T
        Return CType(frm.GetType().GetProperty(strName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase).GetValue(frm, Nothing), T)
    End Function

    Private Function Main(Of T)(ByVal strName As String) As T
        Return Field(Of T)(frmMain, strName)
    End Function

    Private Sub ClickLabel(ByVal strName As String)
        Answer(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main(Of Label)(strName), New Object() {EventArgs.Empty}))
    End Sub

    ''' <summary>
    ''' Runs the action while a timer answers the message boxes it shows (returning their texts), clicks OK on
    ''' the opening notice (ticking its box if blnDontShow), fills the folder dialog with strBrowse, and hands
    ''' any other form to onForm.
    ''' </summary>
    Private Function Answer(ByVal act As Action, Optional ByVal result As DialogResult = DialogResult.OK, Optional ByVal strBrowse As String = "", Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim lstTexts As New List(Of String)
        Dim tmr As New System.Windows.Forms.Timer
        tmr.Interval = 50
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In New ArrayList(Application.OpenForms)
                                     Select Case frm.GetType().Name
                                         Case "MessageBoxForm"
                                             lstTexts.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                                             frm.DialogResult = result
                                         Case "Form1"
                                             intNotices += 1
                                             Field(Of CheckBox)(frm, "chkDontShow").Checked = blnDontShow
                                             Field(Of Button)(frm, "btnOK").PerformClick()
                                         Case "DialogForm"
                                             frm.Controls.OfType(Of ComboBox)().First(Function(c) c.Text = "Info").Text = strBrowse
                                             frm.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                         Case Else
                                             If Not onForm Is Nothing And Not frm Is frmMain Then onForm(frm)
                                     End Select
                                 Next
                             End Sub
        tmr.Start()
        act()
        tmr.Stop()
        Return lstTexts
    End Function

    Private Function ReportsMenu() As IEnumerable(Of MenuItem)
        Return Main(Of MenuItem)("MnuCostReports").MenuItems.Cast(Of MenuItem)()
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

    Private Function DataSource() As String
        Return clsCommonFunction.con.ConnectionString.Replace("\", "/")
    End Function

    <Fact>
    Public Sub StartsWithNoReportOpenAndTheProviderFoldersListed()
        Dim strFolder As String = NewFolder("Start Home")
        frmMain.Show()
        Assert.EndsWith("/AccessDbBlank.mdb", DataSource())
        Assert.False(clsCommonFunction.DataFileOpen)
        Assert.StartsWith("   Please add or select", Main(Of Label)("Label1").Text)
        Assert.False(Main(Of MenuItem)("MnuUtilities").Enabled)
        Assert.Same(Main(Of MenuItem)("Mnuprint"), clsCommonFunction.ObjMenuItemFile.MenuItems(7))
        Assert.False(clsCommonFunction.ObjMenuItemFile.MenuItems(7).Enabled)
        Assert.Contains(strFolder, ReportsMenu().Select(Function(m) m.Text))
        Assert.Equal(Main(Of Label)("Lblschedule").Bottom + 2, Main(Of Label)("Lblpage1").Top)
        Assert.Equal(Main(Of Label)("Lblpage17").Bottom + 2, Main(Of Label)("LblAdjustments").Top)
        Assert.True(Main(Of Button)("cmddown").Visible)
    End Sub

    <Fact>
    Public Sub DownAndUpScrollTheScheduleList()
        frmMain.Show()
        frmMain.ClientSize = New System.Drawing.Size(frmMain.ClientSize.Width, 560)
        Main(Of Button)("cmddown").PerformClick()
        Assert.Equal(Main(Of Button)("cmdReports").Top - 2, Main(Of Label)("Lblpage25").Bottom)
        Assert.False(Main(Of Label)("Lblpage1").Visible)
        Assert.True(Main(Of Button)("cmdUp").Visible)
        Main(Of Button)("cmdUp").PerformClick()
        Assert.True(Main(Of Label)("Lblpage1").Visible)
        Assert.Equal(Main(Of Label)("Lblschedule").Bottom + 2, Main(Of Label)("Lblpage1").Top)
    End Sub

    <Fact>
    Public Sub NewCostReportIsMadeListedAndOpenedWithItsFacilityName()
        frmMain.Show()
        Dim frm As New ICFMR_CreateNewProvider
        frm.Show()
        Dim strNo As String = CStr(New Random().Next(100000, 999999))
        Dim strFolder As String = strNo & "_06-30-2006"
        lstFolders.Add(strFolder)
        Field(Of TextBox)(frm, "txtNewProvName").Text = "Maple House"
        Field(Of TextBox)(frm, "txtNewProvNo").Text = strNo
        Dim lstTexts As List(Of String) = Answer(Sub() Field(Of Button)(frm, "BtnAddProv").PerformClick())
        Assert.Equal("New provider directory created.", lstTexts.Last())
        Assert.True(File.Exists(strData & strFolder & "/" & strFolder & ".mdb"))
        Assert.Contains(strFolder, ReportsMenu().Select(Function(m) m.Text))
        Assert.EndsWith("data/" & strFolder & "/" & strFolder & ".mdb", DataSource())
        Assert.Equal("Maple House", Sql(strFolder, "SELECT Pg1_FacilityName FROM Page1"))
        Assert.Equal(strNo, Sql(strFolder, "SELECT Pg1_ICFMRVendorNo FROM Page1"))
        Assert.Contains("Maple House", Main(Of Label)("Label1").Text)
        Assert.True(Main(Of MenuItem)("MnuUtilities").Enabled)
        Assert.True(clsCommonFunction.ObjMenuItemFile.MenuItems(7).Enabled)
    End Sub

    <Fact>
    Public Sub NewCostReportRefusesAMissingNameOrNumberAndAnExistingFolder()
        frmMain.Show()
        Dim strFolder As String = NewFolder("Oak House")
        Dim frm As New ICFMR_CreateNewProvider
        frm.Show()
        Dim btn As Button = Field(Of Button)(frm, "BtnAddProv")
        Field(Of TextBox)(frm, "txtNewProvNo").Text = strFolder.Split("_"c)(0)
        Assert.Equal("Please enter Provider Name.", Answer(Sub() btn.PerformClick()).Single())
        Field(Of TextBox)(frm, "txtNewProvName").Text = "Oak House"
        Assert.StartsWith("Provider directory already exists.", Answer(Sub() btn.PerformClick()).Single())
        Field(Of TextBox)(frm, "txtNewProvNo").Text = ""
        Assert.Equal("Provider number and provider's fiscal year end date must be entered", Answer(Sub() btn.PerformClick()).Single())
        frm.Close()
        Assert.Equal(1, Directory.GetDirectories(strData, "*" & strFolder.Split("_"c)(0) & "*").Length)
    End Sub

    <Fact>
    Public Sub OpeningFromTheMenuSwitchesReportsAndRefusesTheOpenOne()
        Dim strFirst As String = NewFolder("First Home")
        Dim strSecond As String = NewFolder("Second Home")
        frmMain.Show()
        OpenFromMenu(strFirst)
        Assert.EndsWith(strFirst & ".mdb", DataSource())
        Assert.Contains("First Home", Main(Of Label)("Label1").Text)
        OpenFromMenu(strSecond)
        Assert.EndsWith(strSecond & ".mdb", DataSource())
        Assert.Contains("Second Home", Main(Of Label)("Label1").Text)
        Assert.Equal("Folder " & strSecond & " is already open", OpenFromMenu(strSecond).Single())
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
        Assert.Equal(1L, Sql(strFirst, "SELECT DontShowAgain FROM ICFMR_DontShow"))
        blnDontShow = False
        OpenFromMenu(strSecond)
        OpenFromMenu(strFirst)
        Assert.Equal(2, intNotices)
    End Sub

    ''' <summary>
    ''' The folder dialog returns "/" paths here; the report opens under its bare folder name. A folder that
    ''' is not directly under data is refused.
    ''' </summary>
    <Fact>
    Public Sub BrowsingOpensTheChosenFolder()
        Dim strFolder As String = NewFolder("Browse Home")
        frmMain.Show()
        Dim mnu As MenuItem = Main(Of MenuItem)("MnuexistCR")
        Assert.Empty(Answer(Sub() mnu.PerformClick(), strBrowse:=strData & strFolder & "/Info"))
        Application.OpenForms.OfType(Of Form1)().Single().Close()
        Assert.EndsWith("data/" & strFolder & "/" & strFolder & ".mdb", DataSource())
        Assert.Equal(strFolder, clsCommonFunction.CurrentDataFolderName)
        Assert.Equal(strFolder, clsCommonFunction.CurrentDataSelected)
        Assert.Contains("Browse Home", Main(Of Label)("Label1").Text)
        Assert.True(clsCommonFunction.ObjMenuItemFile.MenuItems(7).Enabled)
        Directory.CreateDirectory(strData & strFolder & "/inner")
        Assert.Equal("Invalid cost report folder! ", Answer(Sub() mnu.PerformClick(), strBrowse:=strData & strFolder & "/inner/Info").Single())
    End Sub

    <Fact>
    Public Sub DeletingRemovesTheFolderAndLeavesTheBlankReportWhenItWasOpen()
        Dim strOther As String = NewFolder("Other Home")
        Dim strOpen As String = NewFolder("Open Home")
        frmMain.Show()
        OpenFromMenu(strOpen)
        For Each strFolder As String In New String() {strOther, strOpen}
            Dim frm As New ICFMR_pageDeleteProvider
            frm.Show()
            Field(Of TextBox)(frm, "txt_prono").Text = strFolder.Split("_"c)(0)
            Field(Of DateTimePicker)(frm, "DateTimePicker1").Value = New Date(2006, 6, 30)
            Assert.Equal("Folder deleted successfuly !....", Answer(Sub() Field(Of Button)(frm, "Btn_delete").PerformClick(), DialogResult.Yes).Last())
            Assert.False(Directory.Exists(strData & strFolder))
            Assert.DoesNotContain(strFolder, ReportsMenu().Select(Function(m) m.Text))
            Assert.Equal(strFolder = strOther, clsCommonFunction.DataFileOpen)
        Next
        Assert.EndsWith("/AccessDbBlank.mdb", DataSource())
        Assert.StartsWith("   Please add or select", Main(Of Label)("Label1").Text)
    End Sub

    <Fact>
    Public Sub ASchedulePageOpensBesideThePanelAndIsReused()
        OpenNewReport("Page Home")
        ClickLabel("Lblpage3")
        Dim frmPage As Form = clsCommonFunction.objPage3
        Assert.True(frmPage.Visible)
        Assert.Equal("ICFMR_Page3", clsCommonFunction.objfrmName)
        Assert.Equal("   Owner and Related Organization  [Pg 3]", Main(Of Label)("Lblmain").Text)
        Assert.Equal(frmMain.PointToScreen(New System.Drawing.Point(Main(Of Panel)("Panel1").Right, Main(Of Label)("Lblmain").Bottom)), frmPage.Location)
        Assert.Equal(frmMain.ClientSize.Width - Main(Of Panel)("Panel1").Right, frmPage.Width)
        ClickLabel("Lblpage3")
        Assert.Same(frmPage, clsCommonFunction.objPage3)
        ClickLabel("LblAdjustments")
        Assert.Equal("ICFMR_Page18a", clsCommonFunction.objfrmName)
        Assert.NotNull(clsCommonFunction.objPage18a)
        ClickLabel("Lblpage18")
        Assert.Equal("ICFMR_Page18b", clsCommonFunction.objfrmName)
        Assert.NotNull(clsCommonFunction.objPage18b)
        ClickLabel("Lblpage1")
        Assert.True(clsCommonFunction.objPage1.Visible)
    End Sub

    ''' <summary>
    ''' Bring Forward closes the current page; its label then makes it anew.
    ''' </summary>
    <Fact>
    Public Sub APageClosedByBringForwardOpensAgain()
        OpenNewReport("Again Home")
        ClickLabel("Lblpage3")
        Dim frmPage As Form = clsCommonFunction.objPage3
        Main(Of MenuItem)("MenuItem5").PerformClick()
        CType(clsCommonFunction.objfrm, Form).Close()
        Assert.True(frmPage.IsDisposed)
        ClickLabel("Lblpage3")
        Assert.NotSame(frmPage, clsCommonFunction.objPage3)
        Assert.True(clsCommonFunction.objPage3.Visible)
    End Sub

    <Fact>
    Public Sub ReportsAndBackToSchedules()
        OpenNewReport("Report Home")
        ClickLabel("Lblpage3")
        Main(Of Button)("cmdReports").PerformClick()
        Dim frmPrint As Form = CType(clsCommonFunction.objfrm, Form)
        Assert.IsType(Of ICFMR_PrintPage)(frmPrint)
        Assert.False(Main(Of Label)("Lblpage3").Visible)
        Assert.Equal("   Reports", Main(Of Label)("Lblmain").Text)
        Main(Of Button)("cmdschedules").PerformClick()
        Assert.False(frmPrint.Visible)
        Assert.True(Main(Of Label)("Lblpage3").Visible)
        Assert.Equal("   Owner and Related Organization  [Pg 3]", Main(Of Label)("Lblmain").Text)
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
        For Each strItem As String In New String() {"MnunewCR", "Mnudelcr", "Mnuimp", "MenuItem18", "MenuItem19", "MenuItem15", "RunValidationChecksMenuItem", "MenuItem5", "MenuItem6", "Mnuprint"}
            Answer(AddressOf Main(Of MenuItem)(strItem).PerformClick, onForm:=onForm)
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
        ClickLabel("Lblpage3")
        Dim frmPage As Form = clsCommonFunction.objPage3
        File.WriteAllText(strData & strFolder & "/" & strFolder & ".ldb", "")
        Main(Of MenuItem)("Mnuexit").PerformClick()
        Assert.False(File.Exists(strData & strFolder & "/" & strFolder & ".ldb"))
        Assert.Null(clsCommonFunction.con)
        Assert.True(frmPage.IsDisposed)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The program's own clean-up closes the pages and the report; the shared objects are then made anew.
        clsCommonFunction.ReleaseObj()
        Application.DoEvents()
        Dim asm As Assembly = GetType(clsCommonFunction).Assembly
        clsCommonFunction.con = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection"))
        clsCommonFunction.da = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter"))
        clsCommonFunction.ObjReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        clsCommonFunction.DataFileOpen = False
        frmMain.Dispose()
        For Each strFolder As String In lstFolders
            If Directory.Exists(strData & strFolder) Then Directory.Delete(strData & strFolder, True)
        Next
        File.Delete(strData & "AccessDB.mdb")
        If Directory.GetFileSystemEntries(strData).Length = 0 Then Directory.Delete(strData)
    End Sub
End Class
