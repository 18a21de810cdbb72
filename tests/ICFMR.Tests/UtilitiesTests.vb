Imports System.Linq
Imports System.Reflection

''' <summary>
''' Utilities (issue 11): bring forward, empty entries, general-ledger import, backup and restore, on
''' provider reports copied from the template under data/ beside the tests.
''' </summary>
Public Class UtilitiesTests
    Implements IDisposable

    ''' <summary>
    ''' The program's data folder is its base directory & "data\"; under the test runner the base
    ''' directory has no closing "/", so the reports go to tests-outdata/ beside tests-out/.
    ''' </summary>
    Private ReadOnly strBase As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly strTemplate As String = Path.Combine(strBase, "data", "AccessDB.mdb")
    Private ReadOnly lstFolders As New List(Of String)

    ''' <summary>
    ''' Makes data/F/F.mdb from the template and opens it as the program's current report.
    ''' </summary>
    Private Function OpenReport() As String
        Dim strFolder As String = "Util" & Guid.NewGuid().ToString("N").Substring(0, 8)
        lstFolders.Add(strBase & "data/" & strFolder)
        Directory.CreateDirectory(strBase & "data/" & strFolder)
        File.Copy(strTemplate, strBase & "data/" & strFolder & "/" & strFolder & ".mdb")
        clsCommonFunction.con.Close()
        clsCommonFunction.con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strBase & "data\" & strFolder & "\" & strFolder & ".mdb"
        clsCommonFunction.con.Open()
        clsCommonFunction.CurrentDataFolderName = strFolder
        clsCommonFunction.DataFileOpen = True
        Return strFolder
    End Function

    Private Function NewRoot() As String
        Dim strRoot As String = Path.GetTempPath() & Guid.NewGuid().ToString("N") & "/"
        lstFolders.Add(strRoot)
        Directory.CreateDirectory(strRoot)
        Return strRoot
    End Function

    ''' <summary>
    ''' Runs SQL on the open report through the program's OleDb command (late bound: the name is
    ''' also System.Data's).
    ''' </summary>
    Private Shared Function Sql(ByVal strText As String, ByVal ParamArray values() As Object) As Object
        Dim cmd As Object = Activator.CreateInstance(clsCommonFunction.con.GetType().Assembly.GetType("System.Data.OleDb.OleDbCommand"))
        cmd.CommandText = strText
        cmd.Connection = clsCommonFunction.con
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        Return cmd.ExecuteScalar()
    End Function

    Private Shared Function Amount(ByVal intPage As Integer, ByVal strLine As String) As Object
        Return Sql("SELECT Pg" & intPage & "_ExpensePerBooks FROM Page" & intPage & " WHERE Pg" & intPage & "_SrNo = ?", strLine)
    End Function

    Private Shared Sub SetAmount(ByVal intPage As Integer, ByVal strLine As String, ByVal dblAmount As Double)
        Sql("UPDATE Page" & intPage & " SET Pg" & intPage & "_ExpensePerBooks = ? WHERE Pg" & intPage & "_SrNo = ?", dblAmount, strLine)
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        Return CType(frm.Controls.Find(strName, True)(0), T)
    End Function

    ''' <summary>
    ''' Clicks the button, answering every message box it shows with OK or the given answer;
    ''' returns the texts of the message boxes.
    ''' </summary>
    Private Shared Function Click(ByVal btn As Button, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim lstTexts As New List(Of String)
        Dim tmr As New System.Windows.Forms.Timer
        tmr.Interval = 50
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In New ArrayList(Application.OpenForms)
                                     If frm.GetType().Name = "MessageBoxForm" Then
                                         lstTexts.Add(CStr(frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)))
                                         frm.DialogResult = answer
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        btn.PerformClick()
        tmr.Stop()
        Return lstTexts
    End Function

    <Fact>
    Public Sub BringForwardCopiesAnEarlierReportsEntries()
        Dim strEarlier As String = OpenReport()
        SetAmount(13, "2", 4200)
        Dim strOpen As String = OpenReport()
        Dim frm As New ICFMR_BringForward
        frm.Show()
        Dim cmb As ComboBox = Find(Of ComboBox)(frm, "Cmb_Folder")
        Assert.DoesNotContain(strOpen, cmb.Items.Cast(Of String)())
        cmb.SelectedItem = strEarlier
        Dim lstTexts As List(Of String) = Click(Find(Of Button)(frm, "BtnBringForward"))
        frm.Close()
        Assert.Equal(4200.0, Amount(13, "2"))
        Assert.Contains("brought forward from " & strEarlier, lstTexts.Last())
    End Sub

    <Fact>
    Public Sub BringForwardCancelledChangesNothing()
        Dim strEarlier As String = OpenReport()
        SetAmount(13, "2", 4200)
        OpenReport()
        Dim frm As New ICFMR_BringForward
        frm.Show()
        Find(Of ComboBox)(frm, "Cmb_Folder").SelectedItem = strEarlier
        Click(Find(Of Button)(frm, "BtnBringForward"), DialogResult.Cancel)
        frm.Close()
        Assert.Equal(DBNull.Value, Amount(13, "2"))
    End Sub

    <Fact>
    Public Sub EmptyEntriesListsABlankLineUntilItIsFilled()
        OpenReport()
        Dim frm As New ICFMR_EmptyEntries
        frm.Show()
        Dim lvw As ListView = Find(Of ListView)(frm, "LvwEmpty")
        Dim listed As Func(Of Boolean) = Function() lvw.Items.Cast(Of ListViewItem)().Any(Function(i) i.Text = "14" And i.SubItems(1).Text = "5")
        Assert.True(listed())
        SetAmount(14, "5", 12.5)
        Find(Of Button)(frm, "BtnRefresh").PerformClick()
        frm.Close()
        Assert.False(listed())
    End Sub

    ''' <summary>
    ''' Entries are the line's amounts, counts, dates and yes/no; its key, number and texts are not.
    ''' Null, zero and No are no entry; a page with nothing to fill has no empty lines.
    ''' </summary>
    <Fact>
    Public Sub AnEmptyLineHasOnlyNullOrZeroEntries()
        Dim dt As New DataTable
        dt.Columns.Add("Pg11_Page11_PK", GetType(Long))
        dt.Columns.Add("Pg11_SrNo", GetType(String))
        dt.Columns.Add("Pg11_Description", GetType(String))
        dt.Columns.Add("Pg11_ExpensePerBooks", GetType(Double))
        dt.Columns.Add("Pg11_YesNo", GetType(Boolean))
        dt.Columns.Add("Pg11_Date", GetType(DateTime))
        Assert.True(ICFMR_EmptyEntries.Func_IsEmptyLine(dt.Rows.Add(5, "4", "Nurses", DBNull.Value, DBNull.Value, DBNull.Value), 11))
        Assert.True(ICFMR_EmptyEntries.Func_IsEmptyLine(dt.Rows.Add(5, "4", "Nurses", 0.0, False, DBNull.Value), 11))
        Assert.False(ICFMR_EmptyEntries.Func_IsEmptyLine(dt.Rows.Add(5, "4", "Nurses", -3.0, False, DBNull.Value), 11))
        Assert.False(ICFMR_EmptyEntries.Func_IsEmptyLine(dt.Rows.Add(5, "4", "Nurses", DBNull.Value, True, DBNull.Value), 11))
        Assert.False(ICFMR_EmptyEntries.Func_IsEmptyLine(dt.Rows.Add(5, "4", "Nurses", DBNull.Value, False, Date.Today), 11))
        Dim dtComputed As New DataTable
        dtComputed.Columns.Add("Pg19_SrNo", GetType(String))
        dtComputed.Columns.Add("Pg19_Description", GetType(String))
        Assert.False(ICFMR_EmptyEntries.Func_IsEmptyLine(dtComputed.Rows.Add("A", "Direct care"), 19))
    End Sub

    ''' <summary>
    ''' A row is written only onto an existing line of a page that has expense-per-books amounts;
    ''' a missing line, a page without such amounts and an unreadable row are reported.
    ''' </summary>
    <Fact>
    Public Sub ImportWritesAmountsAndReportsMissingLines()
        OpenReport()
        Dim strFile As String = NewRoot() & "gl.csv"
        File.WriteAllLines(strFile, New String() {"Page,Line,Amount", "11,3,1500.25", """15"",""37a"",""80""", "11,99,7", "8,1,5", ""})
        Dim frm As New ICFMR_ImpotGLPage
        frm.Show()
        Find(Of TextBox)(frm, "TxtFileName").Text = strFile
        Dim strReport As String = Click(Find(Of Button)(frm, "BtnImport")).Last()
        Assert.Equal(1500.25, Amount(11, "3"))
        Assert.Equal(80.0, Amount(15, "37a"))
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
        Dim cmb As ComboBox = Find(Of ComboBox)(frm, "Cmb_Drive")
        cmb.SelectedIndex = cmb.Items.Add(strRoot)
        RunOnDrive = Click(Find(Of Button)(frm, "Button1"))
        frm.Close()
    End Function

    <Fact>
    Public Sub BackupThenRestoreBringsTheEarlierValuesBack()
        Dim strFolder As String = OpenReport()
        Dim strRoot As String = NewRoot()
        clsCommonFunction.ObjMainForm = New ICFMR_Mainpage
        clsCommonFunction.objfrmName = ""
        SetAmount(16, "38", 310)
        Assert.Equal(" Download completed successfully!", RunOnDrive(New ICFMR_Download, strRoot).Last())
        SetAmount(16, "38", 999)
        Assert.Equal("Upload Completed Successfully!", RunOnDrive(New ICFMR_pageRestore, strRoot).Last())
        Assert.Equal(310.0, Amount(16, "38"))
        Assert.Equal(strFolder, clsCommonFunction.CurrentDataFolderName)
    End Sub

    ''' <summary>
    ''' On a root ending in "/" (as Mono's drive list offers), a backup goes to the next number after
    ''' the highest BACKUPn there, and the restore takes that newest one.
    ''' </summary>
    <Fact>
    Public Sub BackupNumbersOnASlashRoot()
        Dim strFolder As String = OpenReport()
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
        Dim strFolder As String = OpenReport()
        Dim strRoot As String = NewRoot()
        Directory.CreateDirectory(strRoot & "BACKUP1")
        File.Copy(strTemplate, strRoot & "BACKUP1/" & strFolder & ".zip")
        SetAmount(16, "38", 5)
        Assert.StartsWith("This media can not be used for uploading data.", RunOnDrive(New ICFMR_pageRestore, strRoot).Last())
        Assert.Equal(5.0, Amount(16, "38"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        clsCommonFunction.con.Close()
        clsCommonFunction.DataFileOpen = False
        For Each strFolder As String In lstFolders
            Directory.Delete(strFolder, True)
        Next
        If Directory.Exists(strBase & "data") AndAlso Directory.GetFileSystemEntries(strBase & "data").Length = 0 Then
            Directory.Delete(strBase & "data")
        End If
    End Sub
End Class
