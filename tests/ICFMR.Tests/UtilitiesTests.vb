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
    ''' Cancelled, nothing is copied; accepted, the earlier report's entries are.
    ''' </summary>
    <Fact>
    Public Sub BringForwardCopiesAnEarlierReportsEntries()
        Dim strEarlier As String = OpenNewProvider()
        SetAmount(13, "2", 4200)
        Dim strOpen As String = OpenNewProvider()
        Dim frm As New ICFMR_BringForward
        frm.Show()
        Assert.DoesNotContain(strOpen, frm.Cmb_Folder.Items.Cast(Of String)())
        frm.Cmb_Folder.SelectedItem = strEarlier
        Answer(AddressOf frm.BtnBringForward.PerformClick, DialogResult.Cancel)
        Assert.Equal(DBNull.Value, Amount(13, "2"))
        Dim lstTexts As List(Of String) = Answer(AddressOf frm.BtnBringForward.PerformClick)
        frm.Close()
        Assert.Equal(4200.0, Amount(13, "2"))
        Assert.Contains("brought forward from " & strEarlier, lstTexts.Last())
    End Sub

    ''' <summary>
    ''' A line is listed while its entries are empty or zero.
    ''' </summary>
    <Fact>
    Public Sub EmptyEntriesListsABlankLineUntilItIsFilled()
        OpenNewProvider()
        Dim frm As New ICFMR_EmptyEntries
        frm.Show()
        Dim listed As Func(Of Boolean) = Function() frm.LvwEmpty.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = "14" And i.SubItems(1).Text = "5")
        Assert.True(listed())
        SetAmount(14, "5", 0)
        frm.BtnRefresh.PerformClick()
        Assert.True(listed())
        SetAmount(14, "5", 12.5)
        frm.BtnRefresh.PerformClick()
        frm.Close()
        Assert.False(listed())
    End Sub

    ''' <summary>
    ''' A row is written only onto an existing line of a page that has expense-per-books amounts;
    ''' a missing line, a page without such amounts and an unreadable row are reported.
    ''' </summary>
    <Fact>
    Public Sub ImportWritesAmountsAndReportsMissingLines()
        OpenNewProvider()
        Dim strFile As String = NewRoot() & "gl.csv"
        File.WriteAllLines(strFile, New String() {"Page,Line,Amount", "11,3,1500.25", """15"",""36a"",""80""", "11,99,7", "8,1,5", ""})
        Dim frm As New ICFMR_ImpotGLPage
        frm.Show()
        frm.TxtFileName.Text = strFile
        Dim strReport As String = Answer(AddressOf frm.BtnImport.PerformClick).Last()
        Assert.Equal(1500.25, Amount(11, "3"))
        Assert.Equal(80.0, Amount(15, "36a"))
        Assert.StartsWith("2 line(s) imported", strReport)
        Assert.Contains("11,99,7", strReport)
        Assert.Contains("8,1,5", strReport)
        Assert.Contains("Page,Line,Amount", strReport)
    End Sub

    ''' <summary>
    ''' Runs the form's button on the given drive root, answering its message boxes with OK.
    ''' </summary>
    Private Shared Function RunOnDrive(ByVal frm As Form, ByVal strRoot As String) As List(Of String)
        frm.Show()
        Dim cmb As ComboBox = frm.Controls.Find("Cmb_Drive", True)(0)
        cmb.SelectedIndex = cmb.Items.Add(strRoot)
        RunOnDrive = Answer(AddressOf CType(frm.Controls.Find("Button1", True)(0), Button).PerformClick)
        frm.Close()
    End Function

    <Fact>
    Public Sub BackupThenRestoreBringsTheEarlierValuesBack()
        Dim strFolder As String = OpenNewProvider()
        Dim strRoot As String = NewRoot()
        clsCommonFunction.ObjMainForm = New ICFMR_Mainpage
        clsCommonFunction.objfrmName = ""
        SetAmount(16, "37", 310)
        Assert.Equal(" Download completed successfully!", RunOnDrive(New ICFMR_Download, strRoot).Last())
        SetAmount(16, "37", 999)
        Assert.Equal("Upload Completed Successfully!", RunOnDrive(New ICFMR_pageRestore, strRoot).Last())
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
    ''' A BACKUPn folder without ICFMR.ID is refused and the report is left as it is.
    ''' </summary>
    <Fact>
    Public Sub RestoreRefusesAFolderWithoutItsMarker()
        Dim strFolder As String = OpenNewProvider()
        Dim strRoot As String = NewRoot()
        Directory.CreateDirectory(strRoot & "BACKUP1")
        File.Copy(strTemplate, strRoot & "BACKUP1/" & strFolder & ".zip")
        SetAmount(16, "37", 5)
        Assert.StartsWith("This media can not be used for uploading data.", RunOnDrive(New ICFMR_pageRestore, strRoot).Last())
        Assert.Equal(5.0, Amount(16, "37"))
    End Sub

End Class
