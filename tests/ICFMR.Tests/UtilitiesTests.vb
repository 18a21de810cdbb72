Imports System.Linq

''' <summary>
''' Utilities (issue 11): bring forward, empty entries, general-ledger import, backup and restore, on
''' provider reports copied from the template under data/ beside the tests.
''' </summary>
Public Class UtilitiesTests
    Inherits TestSupport

    Private Function NewRoot() As String
        Dim strRoot As String = Path.GetTempPath() & Guid.NewGuid().ToString("N") & "/"
        lstFolders.Add(strRoot)
        Directory.CreateDirectory(strRoot)
        Return strRoot
    End Function

    Private Shared Function Amount(ByVal intPage As Integer, ByVal strLine As String) As Object
        Return Sql("SELECT Pg" & intPage & "_ExpensePerBooks FROM Page" & intPage & " WHERE Pg" & intPage & "_SrNo = ?", strLine)
    End Function

    Private Shared Sub SetAmount(ByVal intPage As Integer, ByVal strLine As String, ByVal dblAmount As Double)
        Sql("UPDATE Page" & intPage & " SET Pg" & intPage & "_ExpensePerBooks = ? WHERE Pg" & intPage & "_SrNo = ?", dblAmount, strLine)
    End Sub

    ''' <summary>
    ''' The list offers the provider's earlier reports only. Cancelled, nothing is copied; accepted,
    ''' every page of the earlier report comes whole (boxes, answers, added rows in place of the open
    ''' report's, Schedule E with the adjustment it makes, the adjustments for income), but page 1
    ''' keeps the open report's own name and period; opening Schedule E and then the schedule page
    ''' keeps the adjustment.
    ''' </summary>
    <Fact>
    Public Sub BringForwardCopiesAnEarlierReportWhole()
        Dim strEarlier As String = OpenNewProvider()
        Dim strNumber As String = Split(strEarlier, "_")(0)
        Sql("UPDATE Page1 SET Pg1_FacilityName = 'Old Name', Pg1_City = 'Baton Rouge'")
        Sql("UPDATE Page2 SET Pg2_MedicaidClientDays = 5000")
        Sql("UPDATE Page4 SET Pg4_YesNo = 1 WHERE Pg4_Page4_PK = 1")
        Sql("INSERT INTO Page3a (Pg3a_Name) VALUES ('Ann Owner')")
        Sql("UPDATE Page18a SET Pg18a_Amount = 75 WHERE Pg18a_Page18a_PK = 1")
        Sql("INSERT INTO Page18b (Pg18b_PageNo, Pg18b_ScheduleID, Pg18b_Schedule, Pg18b_SchedLineRef, Pg18b_Amount) VALUES (11, 3, 'A', '2', -40)")
        SetAmount(11, "2", 1000)
        ICFMR_TablePage.Sub_PostAdjustments(11)
        NewProvider(strNumber & "_06-30-2008")
        NewProvider("9" & strNumber & "_06-30-2005")
        OpenReport(NewProvider(strNumber & "_06-30-2007"))
        Sql("UPDATE Page1 SET Pg1_FacilityName = 'New Name', Pg1_PeriodTo = '2007-06-30'")
        Sql("INSERT INTO Page3a (Pg3a_Name) VALUES ('Later Owner')")
        ' Once done, Bring Forward shows the page on screen again through the main window.
        clsCommonFunction.ObjMainForm = New ICFMR_Mainpage
        Dim frm As ICFMR_BringForward = Show(New ICFMR_BringForward)
        Assert.Equal(New String() {strEarlier}, frm.Cmb_Folder.Items.Cast(Of String)().ToArray())
        frm.Cmb_Folder.SelectedItem = strEarlier
        Answer(AddressOf frm.BtnBringForward.PerformClick, DialogResult.Cancel)
        Assert.Equal(DBNull.Value, Sql("SELECT Pg1_City FROM Page1"))
        Answer(AddressOf frm.BtnBringForward.PerformClick)
        Assert.Equal("New Name Baton Rouge", Sql("SELECT Pg1_FacilityName || ' ' || Pg1_City FROM Page1"))
        Assert.Equal(#6/30/2007#, CDate(Sql("SELECT Pg1_PeriodTo FROM Page1")))
        Assert.Equal(5000L, Sql("SELECT Pg2_MedicaidClientDays FROM Page2"))
        Assert.True(CBool(Sql("SELECT Pg4_YesNo FROM Page4 WHERE Pg4_Page4_PK = 1")))
        Assert.Equal("Ann Owner", Sql("SELECT group_concat(Pg3a_Name) FROM Page3a"))
        Assert.Equal(75.0, Sql("SELECT Pg18a_Amount FROM Page18a WHERE Pg18a_Page18a_PK = 1"))
        Show(New ICFMR_Page18(800, 600))
        Show(New ICFMR_Page11(800, 600))
        Assert.Equal(-40.0, Sql("SELECT Pg11_Adjustments FROM Page11 WHERE Pg11_SrNo = '2'"))
        Assert.Equal(960.0, Sql("SELECT Pg11_AllowableExpenses FROM Page11 WHERE Pg11_SrNo = '2'"))
    End Sub

    ''' <summary>
    ''' Listed: a typed line while its entries are empty or zero, a question not answered, and a box
    ''' left empty on the pages kept in boxes, even on one whose row is not made yet (page 6). Not
    ''' listed: a question answered No, and the lines nobody types (page 8's and page 9's totals, page 15's
    ''' miscellaneous total).
    ''' </summary>
    <Fact>
    Public Sub EmptyEntriesListsTheEntriesLeftEmpty()
        OpenNewProvider()
        Dim frm As ICFMR_EmptyEntries = Show(New ICFMR_EmptyEntries)
        Dim listed As Func(Of String, String, Boolean) = Function(strPage, strEntry) frm.LvwEmpty.Items.Cast(Of ListViewItem)().Any( _
            Function(i) i.Text = strPage And (i.SubItems(1).Text = strEntry Or i.SubItems(2).Text = strEntry))
        Assert.True(listed("14", "5") And listed("5", "Administrator Name") And listed("6", "No Of Vehicles Owned Or Leased") And listed("8", "1") And listed("15", "36a"))
        Assert.False(listed("4", "1") Or listed("8", "10") Or listed("8", "30") Or listed("9", "47") Or listed("15", "36"))
        SetAmount(14, "5", 0)
        Sql("UPDATE Page4 SET Pg4_YesNo = NULL WHERE Pg4_Page4_PK = 2")
        frm.BtnRefresh.PerformClick()
        Assert.True(listed("14", "5") And listed("4", "2"))
        SetAmount(14, "5", 12.5)
        Sql("UPDATE Page5 SET Pg5_AdministratorName = 'Jo Smith'")
        frm.BtnRefresh.PerformClick()
        Assert.False(listed("14", "5") Or listed("5", "Administrator Name"))
    End Sub

    ''' <summary>
    ''' A row is written only onto an existing line of a page that has expense-per-books amounts,
    ''' with its allowable expenses (expenses plus page 18's adjustments), and the page on screen
    ''' shows it; an amount that is not a number is reported as such, a missing line, a page without
    ''' such amounts and an unreadable row as no such line.
    ''' </summary>
    <Fact>
    Public Sub ImportWritesAmountsAndReportsMissingLines()
        OpenNewProvider()
        Sql("INSERT INTO Page18b (Pg18b_PageNo, Pg18b_ScheduleID, Pg18b_SchedLineRef, Pg18b_Amount) VALUES (11, 4, '3', -500)")
        clsCommonFunction.objPage11 = Show(New ICFMR_Page11(800, 600))
        clsCommonFunction.objfrmName = "ICFMR_Page11"
        Dim strFile As String = NewRoot() & "gl.csv"
        File.WriteAllLines(strFile, New String() {"Page,Line,Amount", "11,3,1500.25", """15"",""36a"",""80""", "11,4,n/a", "11,99,7", "8,1,5", "11;5", ""})
        Dim frm As New ICFMR_ImpotGLPage
        frm.Show()
        frm.TxtFileName.Text = strFile
        Dim strReport As String = Answer(AddressOf frm.BtnImport.PerformClick).Last()
        Dim strShown As String = clsCommonFunction.objPage11.Controls.Find("txtTotAllowableExpenses", True)(0).Text
        clsCommonFunction.objPage11 = Nothing
        clsCommonFunction.objfrmName = ""
        Assert.Equal(1500.25, Amount(11, "3"))
        Assert.Equal(1000.25, Sql("SELECT Pg11_AllowableExpenses FROM Page11 WHERE Pg11_SrNo = '3'"))
        Assert.Equal("1,000", strShown)
        Assert.Equal(80.0, Amount(15, "36a"))
        Assert.StartsWith("2 line(s) imported", strReport)
        Assert.Contains("the amount is not a number:" & vbCrLf & "   Page,Line,Amount" & vbCrLf & "   11,4,n/a" & vbCrLf, strReport)
        Assert.EndsWith("no such schedule line:" & vbCrLf & "   11,99,7" & vbCrLf & "   8,1,5" & vbCrLf & "   11;5", strReport)
    End Sub

    ''' <summary>
    ''' Runs the form's button on the given drive root, added to the drive list and selected or else
    ''' typed into the box, answering its message boxes with result; the form stays open for another run.
    ''' </summary>
    Private Function RunOnDrive(ByVal frm As Form, ByVal strRoot As String, Optional ByVal result As DialogResult = DialogResult.OK, Optional ByVal blnTyped As Boolean = False) As List(Of String)
        Show(frm)
        Dim cmb As ComboBox = frm.Controls.Find("Cmb_Drive", True)(0)
        If blnTyped Then
            ' Typing into the box leaves no item selected.
            cmb.SelectedIndex = -1
            cmb.Text = strRoot
        Else
            cmb.SelectedIndex = cmb.Items.Add(strRoot)
        End If
        Return Answer(AddressOf CType(frm.Controls.Find("Button1", True)(0), Button).PerformClick, result)
    End Function

    ''' <summary>
    ''' Run again from the same form on a drive typed into the box, after a run cancelled on a drive with
    ''' a higher BACKUP number, the backup and the restore go by the typed drive's own numbers.
    ''' </summary>
    <Fact>
    Public Sub BackupThenRestoreBringsTheEarlierValuesBack()
        Dim strFolder As String = OpenNewProvider()
        Dim strRoot As String = NewRoot()
        Dim strOther As String = NewRoot()
        Directory.CreateDirectory(strRoot & "BACKUP2")
        Directory.CreateDirectory(strOther & "BACKUP10")
        clsCommonFunction.ObjMainForm = New ICFMR_Mainpage
        clsCommonFunction.objfrmName = ""
        SetAmount(16, "37", 310)
        Dim frm As Form = New ICFMR_Download
        RunOnDrive(frm, strOther, DialogResult.Cancel)
        Dim lstTexts As List(Of String) = RunOnDrive(frm, strRoot, blnTyped:=True)
        Assert.StartsWith("Creating directory BACKUP3 ", lstTexts(1))
        Assert.Equal(" Download completed successfully!", lstTexts.Last())
        SetAmount(16, "37", 999)
        frm = New ICFMR_pageRestore
        RunOnDrive(frm, strOther, DialogResult.Cancel)
        Assert.Equal("Upload Completed Successfully!", RunOnDrive(frm, strRoot, blnTyped:=True).Last())
        Assert.Equal(310.0, Amount(16, "37"))
        Assert.Equal(strFolder, clsCommonFunction.CurrentDataFolderName)
    End Sub

    ''' <summary>
    ''' On a root ending in "/" (as Mono's drive list offers), a backup goes to the next number after
    ''' the highest BACKUPn there, and the restore takes that newest one.
    ''' </summary>
    <Fact>
    Public Sub BackupNumbersOnASlashRoot()
        Dim strFolder As String = OpenNewProvider()
        Dim strRoot As String = NewRoot()
        Directory.CreateDirectory(strRoot & "BACKUP2")
        Directory.CreateDirectory(strRoot & "BACKUP10")
        Directory.CreateDirectory(strRoot & "BACKUPX")
        Dim lstTexts As List(Of String) = RunOnDrive(New ICFMR_Download, strRoot)
        Assert.Contains("Creating directory BACKUP11 ", lstTexts(1))
        Assert.True(File.Exists(strRoot & "BACKUP11/" & strFolder & ".zip"))
        Assert.True(File.Exists(strRoot & "BACKUP11/ICFMR.ID"))
    End Sub

    ''' <summary>
    ''' A BACKUPn folder without ICFMR.ID is refused, and one whose backup of another provider can't be
    ''' read is reported; either way the open report is left as it is, and stays the open one.
    ''' </summary>
    <Fact>
    Public Sub RestoreRefusesAFolderWithoutItsMarker()
        Dim strFolder As String = OpenNewProvider()
        Dim strRoot As String = NewRoot()
        Directory.CreateDirectory(strRoot & "BACKUP1")
        File.Copy(strTemplate, strRoot & "BACKUP1/Other_06-30-2006.zip")
        SetAmount(16, "37", 5)
        Assert.StartsWith("This media can not be used for uploading data.", RunOnDrive(New ICFMR_pageRestore, strRoot).Last())
        File.WriteAllText(strRoot & "BACKUP1/ICFMR.ID", "")
        Assert.Equal("EOF in header", RunOnDrive(New ICFMR_pageRestore, strRoot).Last())
        Assert.Equal(strFolder, clsCommonFunction.CurrentDataFolderName)
        Assert.Equal(5.0, Amount(16, "37"))
    End Sub

End Class
