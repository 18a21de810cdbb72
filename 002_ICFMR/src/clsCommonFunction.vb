Option Strict Off

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Diagnostics
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.IO
Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Windows.Forms

Public Class clsCommonFunction

    Public Shared ArrIndex As Object


    ''' <summary>
    ''' Running totals for the Page 16 report. getTotalPage14 and getTotalPage15 add onto the page 14 and
    ''' page 15 fields, so showTotals zeroes them before calling.
    ''' </summary>
    Public Shared g_ExpTxtEperbook As Double
    ''' <summary>
    ''' showTotals resets g_TotAdjustments and g_TotAllowabls to zero and then fills them.
    ''' g_TotAdjustments takes the Page18b-based sum from GetTotalsofAdjustments, and g_TotAllowabls
    ''' takes the allowable columns of Pages 14, 15 and 16.
    ''' </summary>
    Public Shared g_TotAdjustments As Double
    Public Shared g_TotAllowabls As Double
    Public Shared g_colnumber As Integer
    Public Shared g_rownumber As Integer
    Public Shared g_enterpressed As Integer
    ''' <summary>
    ''' Per-page adjustment sums written by GetTotalsofAdjustments, which zeroes g_TotAdjPage14,
    ''' g_TotAdjPage15 and g_TotAdjPage16 itself at the start of every call, so repeated calls do
    ''' not pile up.
    ''' </summary>
    Public Shared g_TotAdjPage14 As Double
    ''' <summary>
    ''' getTotalPage14 and getTotalPage15 add onto these and never reset them. With page 14 expenses
    ''' of 500 and 300, one call leaves g_totExpPage14 at 800, and a second call without a reset
    ''' leaves 1,600.
    ''' </summary>
    Public Shared g_totExpPage14 As Double
    Public Shared g_totAllowExpPage14 As Double
    Public Shared g_TotAdjPage15 As Double
    Public Shared g_totExpPage15 As Double
    Public Shared g_totAllowExpPage15 As Double
    Public Shared g_valueChanged As String
    Public Shared g_keydel As Integer 'g_keydel =1 then delete key is pressed
    Public Shared g_keyback As Integer 'g_keyback=1 then backspace key is pressed
    Public Shared g_TotAdjPage16 As Double
    ''' <summary>
    ''' Sum of the three page adjustment totals, the same value GetTotalsofAdjustments returns.
    ''' </summary>
    Public Shared g_TotalAdjustables As Double
    ''' <summary>
    ''' Set by showTotals to the number of Page16 rows, and used there as the loop bound.
    ''' </summary>
    Public Shared g_rowcount As Integer

    ''' <summary>
    ''' Report runners are built once, when the class is first used, and reused on every call.
    ''' Sub_BindReport takes the ReportDocument their Load returns for index 25, 17 and 22
    ''' respectively, and runs no query of its own for those indexes.
    ''' </summary>
    Public Shared ValidationEditsRunner As New ValidationEditsReportRunner
    Public Shared Page18Runner As New Page18ReportRunner
    Public Shared Page23Runner As New Page23ReportRunner
    ''' <summary>
    ''' Page forms opened by the main window. Page_ShowGridData and FetchAndLoadData reach the one
    ''' named by objfrmName through these fields, and ReleaseObj closes each one that is not
    ''' Nothing.
    ''' </summary>
    Public Shared objPage10 As ICFMR_Page10
    Public Shared objPage13 As ICFMR_Page13
    Public Shared objPage8 As ICFMR_Page8
    Public Shared objPage7 As ICFMR_Page7
    Public Shared objPage18b As ICFMR_Page18
    Public Shared objPage18a As ICFMR_AdjustmentsForIncome
    Public Shared objPage22 As ICFMR_Page22
    Public Shared objPage21 As ICFMR_Page21
    Public Shared objPage9 As ICFMR_Page9
    Public Shared objPage1 As ICFMR_Page1
    Public Shared objPage2 As ICFMR_Page2
    Public Shared objPage3 As ICFMR_Page3
    Public Shared objPage4 As ICFMR_Page4
    Public Shared objPage5 As ICFMR_page5
    Public Shared objPage6 As ICFMR_Page6
    Public Shared objPage11 As ICFMR_Page11
    Public Shared objPage12 As ICFMR_Page12
    Public Shared objPage14 As ICFMR_Page14
    Public Shared objPage15 As ICFMR_Page15
    Public Shared objPage16 As ICFMR_Page16
    Public Shared objPage17 As ICFMR_Page17
    Public Shared objPage19 As ICFMR_Page19
    Public Shared objPage20 As ICFMR_Page20
    Public Shared objPage23 As ICFMR_Page23
    Public Shared objPage24 As ICFMR_Page24
    Public Shared objPage25 As ICFMR_page25
    ''' <summary>
    ''' Column totals for the Page 16 report, written only by showTotals. Sub_BindReport index 15
    ''' prints them with the "#,#" format, which renders a zero total as empty text.
    ''' </summary>
    Public Shared totalpage16col1 As Double = 0
    Public Shared totalpage16col2 As Double = 0
    Public Shared totalpage16col3 As Double = 0
    ''' <summary>
    ''' Name of the open data folder. It is copied into each page form's LastDataSelected when that
    ''' page is refreshed.
    ''' </summary>
    Public Shared CurrentDataSelected As String
    ''' <summary>
    ''' Shared adapter that ReleaseObj disposes and clears. The query helpers here create local
    ''' adapters instead, and setFacilityDetails declares a local da that hides this one.
    ''' </summary>
    Public Shared da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' The single connection every query in this class goes through. OpenCostReportFromMenu points
    ''' it at the chosen folder's .mdb and opens it. ReleaseObj closes it and sets it to Nothing,
    ''' after which every helper here that touches con fails.
    ''' </summary>
    Public Shared con As OleDb.OleDbConnection = New OleDb.OleDbConnection
    ''' <summary>
    ''' Report currently being built or output. Sub_BindReport replaces it on every call, and each
    ''' output branch of Sub_ShowReport closes, disposes and clears it afterwards.
    ''' </summary>
    Public Shared ObjReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Public Shared blnRestoreFlag As Boolean
    ''' <summary>
    ''' When True, OpenCostReportFromMenu skips refreshing the current page form after opening a
    ''' database.
    ''' </summary>
    Public Shared mBlnReportPageLoaded As Boolean
    ''' <summary>
    ''' Product label placed at the start of every page footer built in Sub_BindReport.
    ''' </summary>
    Public Shared ProductName As String = "LanraLor ICF/MR v12"
    Public Shared VersionNumber As String = "ICFMR Version 12.87"
    ''' <summary>
    ''' Executable's last write date as MM/dd/yyyy text. SetBuildDate sets it, each Sub_BindReport
    ''' call sets it again, and report footers print it.
    ''' </summary>
    Public Shared StrCreateDate As String
    ''' <summary>
    ''' Blank mode for Sub_BindReport. When True the reports keep their designed header text, some
    ''' queries are capped with TOP, and computed totals are blanked instead of filled.
    ''' </summary>
    Public Shared BlnAccessBlankDB As Boolean
    ''' <summary>
    ''' Holds Form1 while it is shown after a database opens. ReleaseObj closes whatever form is
    ''' stored here, late bound.
    ''' </summary>
    Public Shared objfrm As Object
    ''' <summary>
    ''' Type name of the page form in view, such as "ICFMR_Page3". The Select Case blocks in
    ''' Page_ShowGridData and FetchAndLoadData match it exactly, and any other text makes them do
    ''' nothing.
    ''' </summary>
    Public Shared objfrmName As String
    Public Shared StrIndex As String  'Added on 8/12/08 for context menu proper functioning
    ''' <summary>
    ''' Report index last shown through Sub_ShowReport with "Show".
    ''' </summary>
    Public Shared IntLastIndexSelected As Integer
    Public Shared intdbsel As Integer
    ''' <summary>
    ''' True once OpenCostReportFromMenu has opened a database. Together with CurrentDataFolderName
    ''' it blocks reopening the same folder, and the Page 1 form loads data only when it is set.
    ''' </summary>
    Public Shared DataFileOpen As Boolean
    ''' <summary>
    ''' Read from the first row of ICFMR_DontShow when a database opens, and True suppresses the
    ''' Form1 dialog. When that table has no rows, or reading it fails, the previous value is kept.
    ''' </summary>
    Public Shared DontShowAgain As Boolean
    ''' <summary>
    ''' Folder under data that holds the open database; the .mdb and .ldb inside it share its name.
    ''' ConnStringBlank overwrites it with a prompt text instead of a folder name.
    ''' </summary>
    Public Shared CurrentDataFolderName As String
    ''' <summary>
    ''' Filled from the first Page1 row by setFacilityDetails.
    ''' </summary>
    Public Shared FacilityName As String
    ''' <summary>
    ''' Main window, late bound. The code here calls its Sub_SetTopLabel, focus, DisposePage1,
    ''' setheight, setwidth and setlocation members, and makes it the owner of the Page 1 form and
    ''' the report viewer.
    ''' </summary>
    Public Shared ObjMainForm As Object
    Public Shared StrSpecify As String
    Public Shared SpecifyCancelled As Boolean
    Public Shared StrSpecifyCaption As String
    Public Shared CurrentPageDisplayName As String
    ''' <summary>
    ''' Comma-separated list of the PDF paths exported by Sub_ShowReport with "Merge", in the order
    ''' they were written. An empty value starts a new list.
    ''' </summary>
    Public Shared mStrReportPath As String
    ''Declaration for CreateCostReport.vb
    Public Shared VendorNumber As String
    Public Shared ProvidersFiscalYearEnd As Date
    ''' <summary>
    ''' Both are enabled after a database opens successfully. On ObjMenuItemFile only the item at
    ''' index 7 is enabled.
    ''' </summary>
    Public Shared ObjMenuItem As MenuItem
    Public Shared ObjMenuItemFile As MenuItem
    '' Declarations for Page12Misc display
    Public Shared vendorNo As String
    Public Shared ProviderToDate As String
    ''' <summary>
    ''' Cached results of the Page 12 and Page 16 total functions. Each Get function overwrites its
    ''' own field every time it runs, so a field holds whatever the last call computed.
    ''' </summary>
    Public Shared TotExpPerBkPage12 As Double
    Public Shared TotAdjustmentsPage12 As Double
    Public Shared TotAllowableExpPage12 As Double
    Public Shared TotExpPerBkPage16 As Double
    Public Shared TotAdjustmentsPage16 As Double
    Public Shared TotAllowableExpPage16 As Double


    ' this method is used to determine if the app.path contains bin then from the bin path it will reach data folder wher elie the accesdb.mdb file
    Public Shared Function cnnstring() As String
        Dim path As String
        Dim conn As String

        ' IndexOf > 0 means "bin" occurs somewhere after the first character. Replace turns
        ' "<root>\bin\" into "<root>\data\AccessDB.mdb"; otherwise "data\AccessDB.mdb" is appended
        ' directly, which relies on BaseDirectory ending in a backslash.
        If AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            path = AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\AccessDB.mdb")
        Else
            path = AppDomain.CurrentDomain.BaseDirectory & "data\AccessDB.mdb"
        End If

        ' Only Provider and Data Source are set. Jet 4.0 opens the .mdb with its default user and
        ' no password.
        conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path
        Return conn
    End Function

    ''' <summary>
    ''' Connection string for the AccessDbBlank.mdb template. Calling it also sets
    ''' CurrentDataFolderName to a prompt text, so GetLdbFileName and the reopen check in
    ''' OpenCostReportFromMenu see that text until a real folder is opened.
    ''' </summary>
    Public Shared Function ConnStringBlank() As String
        CurrentDataFolderName = "Please add or select an existing cost report....."
        Dim path As String
        Dim conn As String
        path = AppDomain.CurrentDomain.BaseDirectory
        If path.IndexOf("bin") >= 0 Then
            ' Under a bin folder the template is the file that takes the place of "\bin\", so
            ' "<root>\bin\" becomes "<root>\AccessDbBlank.mdb". Without one, the file is looked
            ' for in the base directory itself.
            path = AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\AccessDbBlank.mdb")
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path & "\AccessDbBlank.mdb"
        End If
        Return conn
    End Function

    ''' <summary>
    ''' Selects the first item whose text equals PrinterName exactly. When no item matches, the
    ''' combo box keeps its current selection. Setting SelectedIndex raises SelectedIndexChanged,
    ''' which for cmbPrinters copies the name into m_pd.
    ''' </summary>
    Public Shared Sub SelectPrinter(ByVal ComboBox As System.Windows.Forms.ComboBox, ByVal PrinterName As String)
        Dim iIndex As Int32
        For iIndex = 0 To ComboBox.Items.Count - 1
            If ComboBox.Items(iIndex).ToString() = PrinterName Then
                ComboBox.SelectedIndex = iIndex
                Exit For
            End If
        Next iIndex

    End Sub

    ''' <summary>
    ''' Points every table of the main ObjReport at the database file con is using. Only the main
    ''' report's own tables are touched here; subreports get their data through SetDataSource in
    ''' Sub_BindReport. A table that rejects the logon info is skipped, so the remaining tables are
    ''' still updated.
    ''' </summary>
    Public Shared Sub setdatabaselogon()
        Dim crtable As CrystalDecisions.CrystalReports.Engine.table
        Dim reportTables As CrystalDecisions.CrystalReports.Engine.tables
        Dim tableLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        ' DatabaseName is the text after the last '=' in con's connection string, so "...;Data
        ' Source=<folder>\X.mdb" yields "<folder>\X.mdb". With no '=' at all, LastIndexOf returns
        ' -1 and the whole string is used.
        myConnectionInfo.DatabaseName = con.ConnectionString.Substring(con.ConnectionString.LastIndexOf("=") + 1)

        reportTables = ObjReport.Database.Tables
        For Each crtable In reportTables
            Try
                tableLogonInfo = crtable.LogOnInfo
                tableLogonInfo.ConnectionInfo = myConnectionInfo
                crtable.ApplyLogOnInfo(tableLogonInfo)
                ' Location is set as well as the logon info, so the table reads from this file
                ' rather than from the path stored in the report design.
                crtable.Location = myConnectionInfo.DatabaseName
            Catch ex As Exception
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Instance member, unlike the rest of the class: it works on this object's m_pd and
    ''' cmbPrinters. It fills a new combo box with the installed printers, shows a print dialog on
    ''' m_pd, and on OK selects the chosen printer in the combo box so the SelectedIndexChanged
    ''' handler copies its name into m_pd.
    ''' </summary>
    Public Sub Sub_PrinterSetup()

        Dim dlgPrint As New PrintDialog
        With dlgPrint
            Dim strPrinter As String

            ' Assigning a new box to the WithEvents field attaches
            ' cmbPrinters_SelectedIndexChanged to it. The SelectedIndex = 0 below therefore
            ' already sets m_pd to the first installed printer before the dialog opens.
            cmbPrinters = New System.Windows.Forms.ComboBox

            With cmbPrinters

                For Each strPrinter In PrinterSettings.InstalledPrinters
                    .Items.Add(strPrinter)
                Next

                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                Else
                    ' With no printers installed, a message is shown but the dialog still opens.
                    MessageBox.Show("No printers installed, quitting!", _
                            Application.ProductName, MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)

                End If

            End With

            .Document = m_pd
            ' The dialog edits m_pd's own settings object, so the chosen printer is read back from
            ' .PrinterSettings after OK.
            .PrinterSettings = m_pd.PrinterSettings
            .AllowPrintToFile = False

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                SelectPrinter(cmbPrinters, .PrinterSettings.PrinterName)
            End If

            ' The dialog is disposed whatever the outcome. cmbPrinters and m_pd stay on the
            ' instance and keep the chosen printer.
            .Dispose()

        End With

    End Sub

    Private m_pd As New PrintDocument

    Public WithEvents cmbPrinters As System.Windows.Forms.ComboBox

    Private Sub cmbPrinters_SelectedIndexChanged( _
            ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles cmbPrinters.SelectedIndexChanged

        ' SelectedIndex -1 means the box has no selection, and m_pd keeps its previous printer.
        If cmbPrinters.SelectedIndex <> -1 Then
            m_pd.PrinterSettings.PrinterName = cmbPrinters.Text
        End If

    End Sub

    ''' <summary>
    ''' Path of the Jet lock file for the current folder,
    ''' "&lt;data&gt;\&lt;folder&gt;\&lt;folder&gt;.ldb". Jet keeps this file beside an .mdb while
    ''' it is open, which is why OpenCostReportFromMenu checks for it before opening. The base path
    ''' follows the same bin rule as cnnstring.
    ''' </summary>
    Public Shared Function GetLdbFileName() As String
        Dim strDatabasePath As String = ""
        If AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            strDatabasePath = AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\" & CurrentDataFolderName)
        Else
            strDatabasePath = AppDomain.CurrentDomain.BaseDirectory & "data\" & CurrentDataFolderName
        End If

        Return strDatabasePath & "\" & CurrentDataFolderName & ".ldb"
    End Function

    ''' <summary>
    ''' Menu handler that opens a folder's database into con. It checks that the folder is not
    ''' already open here or locked elsewhere, swaps con to the new .mdb, reads the DontShow flag,
    ''' patches the schema, shows Form1 unless suppressed, loads Page1 details and refreshes the
    ''' current page. sender is read late bound through .text, so it must not be Nothing. Any
    ''' failure comes back as a new Exception carrying only the original message.
    ''' </summary>
    Public Shared Sub OpenCostReportFromMenu(ByVal sender As Object, ByVal e As EventArgs)

        Try
            Dim sCmd As OleDb.OleDbCommand
            Dim sd As OleDb.OleDbDataAdapter
            Dim strDatabasePath As String
            Dim dsFalse As DataSet
            Dim NumOfRecords As Integer
            Dim strTempDbName As String
            Dim strLdbFileName As String
            Dim strTempDatafolder As String
            ' Previous folder name, restored if the new folder turns out to be locked, so the
            ' application keeps pointing at the database it already had.
            strTempDatafolder = CurrentDataFolderName

            ' For "Add Provider" the folder name is left as the caller set it. For any other item
            ' the item's text becomes the folder name, unless its trimmed text equals the open
            ' folder while a file is open; that case ends here with a message.
            If CStr(sender.text).trim <> "Add Provider" Then
                If CStr(sender.text).trim = CurrentDataFolderName And DataFileOpen = True Then
                    MsgBox("Folder " & CStr(sender.text).trim & " is already open")
                    Exit Sub
                Else
                    CurrentDataFolderName = sender.text
                End If
            End If
            
            strTempDbName = CurrentDataFolderName

            ' Same bin rule as cnnstring, ending at the folder: "<root>\bin\" becomes
            ' "<root>\data\<folder>".
            If AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
                strDatabasePath = AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\" & CurrentDataFolderName)
            Else
                strDatabasePath = AppDomain.CurrentDomain.BaseDirectory & "data\" & CurrentDataFolderName
            End If
            ' GetLdbFileName reads the just-updated CurrentDataFolderName, so this is the lock
            ' file of the folder being opened, not of the one already open.
            strLdbFileName = GetLdbFileName()

            ' An existing lock file blocks the open unless LdbAccess reports it accessible and
            ' DeleteFile removes it. In either failing case the previous folder name is restored
            ' and the method returns without touching con.
            If LdbAccess.FileExists(strLdbFileName) Then
                If LdbAccess.FileAccessible(strLdbFileName) Then
                    If LdbAccess.DeleteFile(strLdbFileName) = False Then
                        CurrentDataFolderName = strTempDatafolder
                        MsgBox("Folder " & CStr(sender.text).trim & " is already open by another user")
                        Exit Sub
                    End If
                Else
                    CurrentDataFolderName = strTempDatafolder
                    MsgBox("Folder " & CStr(sender.text).trim & " is already open by another user")
                    Exit Sub
                End If

            End If


            ' CurrentDataSelected is updated only after the lock check passes, so a refused open
            ' leaves it naming the old folder.
            CurrentDataSelected = CurrentDataFolderName

            Dim strDb As String
            strDb = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabasePath
            CurrentDataFolderName = strTempDbName
            ' An open connection is closed, disposed and replaced rather than reused. A closed one
            ' keeps its object and only gets the new connection string.
            If con.State = ConnectionState.Open Then
                con.Close()
                con.Dispose()
                con = New OleDb.OleDbConnection
            End If
            ' The database file is "<data>\<folder>\<folder>.mdb", the same base name as the lock
            ' file checked above.
            con.ConnectionString = strDb & "\" & strTempDbName & ".mdb"
            con.Open()
            dsFalse = New DataSet
            sd = New OleDb.OleDbDataAdapter
            sCmd = New OleDb.OleDbCommand
            Try
                sCmd.CommandType = CommandType.Text

                sCmd.Connection = con


                sCmd.CommandText = "Select * from ICFMR_DontShow"
                sd.SelectCommand = sCmd
                sd.Fill(dsFalse)
                NumOfRecords = dsFalse.Tables(0).Rows.Count
                ' Only the first column of the first row counts: the value 1 sets DontShowAgain,
                ' any other value clears it, and an empty table leaves it as it was.
                If NumOfRecords > 0 Then
                    If dsFalse.Tables(0).Rows(0).Item(0) = 1 Then
                        DontShowAgain = True
                    Else
                        DontShowAgain = False
                    End If
                End If
            Catch ex As Exception


                ' A failure reading the flag is only reported in a message box. The open still
                ' goes ahead with DontShowAgain unchanged.
                MsgBox(ex.ToString)
            End Try

            ' DataFileOpen is set before UpdateDatabaseOnLoad and the page refresh, so the Page 1
            ' form built during this call loads data.
            DataFileOpen = True
            ' Schema patches run on every open, before any form or total function reads the
            ' tables.
            UpdateDatabaseOnLoad()
            Dim fInfo As New Form1
            ' Form1 is shown modally, so the rest of the open waits until it closes. objfrm keeps
            ' a reference to it for ReleaseObj.
            If DontShowAgain = False Then
                objfrm = fInfo
                fInfo.ShowDialog()
            End If
            ' Caches facility name, vendor number and period end from Page1 before the main
            ' window's top label is refreshed.
            setFacilityDetails()
            ObjMainForm.Sub_SetTopLabel()
            ' FetchAndLoadData refreshes the current page only when its form already exists.
            ' Page_ShowGridData then runs regardless, and for Page 1 that is what builds the form
            ' when there is none.
            If mBlnReportPageLoaded = False Then
                FetchAndLoadData()
                Page_ShowGridData()
            End If
            If CStr(sender.text).trim <> "Add Provider" Then
                
            End If
            ObjMenuItem.Enabled = True
            ObjMenuItemFile.MenuItems(7).Enabled = True
            ObjMainForm.focus()
        Catch ex As Exception
            ' Wrapping keeps only the message text, so callers see "Error occurred while opening
            ' database: " followed by the original message.
            Throw New Exception("Error occurred while opening database: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the page form named by objfrmName from con. Page 1 is rebuilt as a new form each
    ''' time; every other page reuses its existing form, calls its show method and stamps it with
    ''' CurrentDataSelected. A name that matches no case does nothing. The other branches need their
    ''' objPage field set, and a Nothing field fails and is rethrown with the message prefixed.
    ''' </summary>
    Public Shared Sub Page_ShowGridData()
        Try
            Select Case objfrmName
                Case "ICFMR_Page1"

                    ' The old Page 1 form is disposed through the main window before a new one is
                    ' sized and placed from setwidth, setheight and setlocation, so only one Page
                    ' 1 form exists at a time.
                    ObjMainForm.DisposePage1()
                    If Not objPage1 Is Nothing Then
                        objPage1 = Nothing
                    End If
                    Dim intPageHeight As Integer
                    Dim intPageWidth As Integer
                    intPageHeight = ObjMainForm.setheight() 'added formTop on 6/30/08
                    intPageWidth = ObjMainForm.setwidth() 'added formleft on 6/30/08
                    Dim obj As New ICFMR_Page1(intPageWidth, intPageHeight)
                    obj.Owner = ObjMainForm
                    Dim pt As New Point 'added formleft on 6/30/08
                    pt = ObjMainForm.setlocation() 'added formtop on 6/30/08
                    obj.Location = pt 'added formleft on 6/30/08
                    ' Without an open database the new Page 1 form is shown empty.
                    If DataFileOpen = True Then
                        obj.dataselected()
                    End If
                    ' objPage1 is reassigned before Show, so FetchAndLoadData's later dataselected
                    ' call reaches this new form.
                    objPage1 = obj
                    obj.Show()

                    'Configuration for ICF/MR Form 
                Case "ICFMR_Page2"

                    ' Pages 2, 5, 6 and 23 refresh through Show_FormData, Page 25 through ShowData
                    ' and the rest through Show_GridData. LastDataSelected is stamped only after
                    ' the refresh call returns.
                    objPage2.Show_FormData()
                    objPage2.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page3"
                    objPage3.Show_GridData()
                    objPage3.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page4"
                    objPage4.Show_GridData()
                    objPage4.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page5"
                    objPage5.Show_FormData()
                    objPage5.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page6"
                    objPage6.Show_FormData()
                    objPage6.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page10"
                    objPage10.Show_GridData()
                    objPage10.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page11"
                    objPage11.Show_GridData()
                    objPage11.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page12"
                    objPage12.Show_GridData()
                    objPage12.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page13"
                    objPage13.Show_GridData()
                    objPage13.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page14"
                    objPage14.Show_GridData()
                    objPage14.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page15"
                    objPage15.Show_GridData()
                    objPage15.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page16"
                    objPage16.Show_GridData()
                    objPage16.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page17"
                    objPage17.Show_GridData()
                    objPage17.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page8"
                    objPage8.Show_GridData()
                    objPage8.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page7"
                    objPage7.Show_GridData()
                    objPage7.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page18a"
                    objPage18a.Show_GridData()
                    objPage18a.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page18b"
                    objPage18b.Show_GridData()
                    objPage18b.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page19"
                    objPage19.Show_GridData()
                    objPage19.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page22"
                    objPage22.Show_GridData()
                    objPage22.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page21"
                    objPage21.Show_GridData()
                    objPage21.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page9"
                    objPage9.Show_GridData()
                    objPage9.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page20"
                    objPage20.Show_GridData()
                    objPage20.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page23"
                    ' blnRestoreFlag is one-shot: the text boxes are cleared once and the flag is
                    ' reset before the page reloads.
                    If blnRestoreFlag = True Then
                        objPage23.Clear_TextBox()
                        blnRestoreFlag = False
                    End If
                    objPage23.Show_FormData()
                    objPage23.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page24"
                    objPage24.Show_GridData()
                    objPage24.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page25"
                    objPage25.ShowData()
                    objPage25.LastDataSelected = CurrentDataSelected
                Case "ICFMR_Page17"
                    objPage17.Show_GridData()
                    objPage17.LastDataSelected = CurrentDataSelected
            End Select
        Catch ex As Exception
            Throw New Exception("Error Occurred while calling Page_ShowGridData" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the current page only when its form exists.
    ''' </summary>
    Public Shared Sub FetchAndLoadData()
        Try
            ' Every branch delegates to Page_ShowGridData, guarded by a Nothing test on the
            ' matching form field. Page 1 and Page 2 then also call dataselected on the form.
            Select Case objfrmName
                Case "ICFMR_Page1"

                    If Not objPage1 Is Nothing Then
                        Page_ShowGridData()
                        ' objPage1 is read after Page_ShowGridData has replaced it, so
                        ' dataselected goes to the new form.
                        objPage1.dataselected()
                    End If
                Case "ICFMR_Page2"
                    If Not objPage2 Is Nothing Then
                        Page_ShowGridData()
                        objPage2.dataselected()
                    End If
                Case "ICFMR_Page3"
                    If Not objPage3 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page4"
                    If Not objPage4 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page5"
                    If Not objPage5 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page6"
                    If Not objPage6 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page10"
                    If Not objPage10 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page11"
                    If Not objPage11 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page12"
                    If Not objPage12 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page13"
                    If Not objPage13 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page14"
                    If Not objPage14 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page15"
                    If Not objPage15 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page16"
                    If Not objPage16 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page17"
                    If Not objPage17 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page8"
                    If Not objPage8 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page7"
                    If Not objPage7 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page18a"
                    If Not objPage18a Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page18b"
                    If Not objPage18b Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page19"
                    If Not objPage19 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page22"
                    If Not objPage22 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page21"
                    If Not objPage21 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page9"
                    If Not objPage9 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page20"
                    If Not objPage20 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page23"
                    If Not objPage23 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page24"
                    If Not objPage24 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page25"
                    If Not objPage25 Is Nothing Then
                        Page_ShowGridData()
                    End If
                Case "ICFMR_Page17"
                    If Not objPage17 Is Nothing Then
                        Page_ShowGridData()
                    End If
            End Select
        Catch ex As Exception
            ' The rethrown text names Page_ShowGridData, the call every branch makes, and appends
            ' the original message with no separator.
            Throw New Exception("Error occurred while calling Page_ShowGridData" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies facility name, vendor number and period end from the first Page1 row into
    ''' FacilityName, vendorNo and ProviderToDate. A null column, or an empty table, leaves the
    ''' earlier value in place, so a value from a previously opened folder can survive. Query errors
    ''' are not caught here; OpenCostReportFromMenu wraps them.
    ''' </summary>
    Public Shared Sub setFacilityDetails()

        Dim ds As New DataSet
        Dim da As New OleDb.OleDbDataAdapter("select * from Page1", con)

        da.Fill(ds, "Page1")
        If ds.Tables(0).Rows.Count > 0 Then
            If IsDBNull(ds.Tables(0).Rows(0)("Pg1_FacilityName")) = False Then
                FacilityName = ds.Tables(0).Rows(0)("Pg1_FacilityName")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("Pg1_ICFMRVendorNo")) = False Then
                vendorNo = ds.Tables(0).Rows(0)("Pg1_ICFMRVendorNo")
            End If
            If IsDBNull(ds.Tables(0).Rows(0)("Pg1_PeriodTo")) = False Then
                ' ProviderToDate is a String, so the date goes through VB's default date-to-string
                ' conversion rather than GetDateFormat.
                ProviderToDate = ds.Tables(0).Rows(0)("Pg1_PeriodTo")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Formats a date as mm-dd-yyyy with zero-padded month and day, so day 7 of month 12 gives
    ''' "12-07-" followed by the year. No return type is declared, so callers receive the String as
    ''' an Object.
    ''' </summary>
    Public Shared Function GetDateFormat(ByVal mmddyy As Date)
        Dim d As String = mmddyy.Day, m As String = mmddyy.Month, y As String = mmddyy.Year
        If Len(d) = 1 Then d = "0" & d
        If Len(m) = 1 Then m = "0" & m
        Return m & "-" & d & "-" & y
    End Function

    ''' <summary>
    ''' Same path rule as ConnStringBlank, but for AccessBlankReportDB.mdb, and without changing
    ''' CurrentDataFolderName.
    ''' </summary>
    Public Shared Function Func_ConnStringBlankReport() As String
        Dim path As String
        Dim conn As String
        path = AppDomain.CurrentDomain.BaseDirectory
        If path.IndexOf("bin") >= 0 Then
            path = AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\AccessBlankReportDB.mdb")
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path
        Else
            conn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path & "\AccessBlankReportDB.mdb"
        End If
        Return conn
    End Function

    ''' <summary>
    ''' Builds ObjReport for one page index: 0 to 16 are pages 1 to 17, 18 to 21 are pages 19 to 22,
    ''' 23 and 24 are pages 24 and 25, 17 and 22 come from the page 18 and page 23 runners, and 25
    ''' is the validation edits report. Each case picks its queries, loads the report class, fills
    ''' header text in data mode and writes the footer. The shared tail then runs the queries on
    ''' con, binds the results and applies section suppression.
    ''' </summary>
    Public Shared Sub Sub_BindReport(ByVal IntPageIndex As Integer)

        Dim strSqlQuery As String = ""
        Dim sCmd As New OleDb.OleDbCommand
        Dim sd As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dsSub01 As New DataSet
        Dim dsSub02 As New DataSet
        Dim txtObj As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim objSubReport As CrystalDecisions.CrystalReports.Engine.SubreportObject
        Dim subRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The build date comes from the running assembly's last write time on each call, so
        ' footers show when the executable file was last written.
        Dim fileDate As FileInfo = New FileInfo(Assembly.GetExecutingAssembly.Location)
        Dim CreationDate As DateTime = fileDate.LastWriteTime
        StrCreateDate = CreationDate.Date.ToString("MM/dd/yyyy")
        ' Pages 4, 5, 6, 7, 11, 13 and 17 are set up on these separate instances, all created on
        ' every call. The tail swaps ObjReport to the matching instance before binding, so the
        ' header text, footer and suppression set on them are what gets output.
        Dim rpt4 As New ICFMRReports.ICFMR_Rpt_Page4
        Dim rpt5 As New ICFMRReports.ICFMR_Rpt_Page5
        Dim rpt6 As New ICFMRReports.ICFMR_Rpt_Page6
        Dim rpt7 As New ICFMRReports.ICFMR_Rpt_Page7

        Dim rpt11 As New ICFMRReports.ICFMR_Rpt_Page11
        Dim rpt13 As New ICFMRReports.ICFMR_Rpt_Page13
        Dim rpt17 As New ICFMRReports.ICFMR_Rpt_Page17

        ' Subreport queries and the names of the subreport objects they feed. An empty query skips
        ' that subreport.
        Dim strSubQuery01 As String = "", strSubQuery02 As String = ""
        Dim strLeftRptName01 As String = "", strLeftRptName02 As String = ""

        Select Case IntPageIndex
            Case 0
                strSqlQuery = "Select * From Page1"

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page1
                If BlnAccessBlankDB = True Then
                Else

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                ' Footer layout: product name, build date, "Page N" padded on both sides by
                ' literal runs of spaces inside the single text object, then "Printed: " followed
                ' by the current date and time in VB's default string form.
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 1                                                                    Printed: " & Now

            Case 1
                strSqlQuery = "Select * From Page2"

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page2
                If BlnAccessBlankDB = True Then
                Else

                    ' In data mode the four header fields come from Page1 through GetFacilityName,
                    ' GetPeriodFrom, GetPeriodTo and GetProviderNumber. Each runs its own query,
                    ' so Page1 is read four times per report. In blank mode the fields keep the
                    ' text designed into the report.
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 2                                                                    Printed: " & Now

            Case 2

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page3

                If BlnAccessBlankDB = True Then
                    ' Blank mode caps the rows read: 5 from Page3a and 4 each from Page3B and
                    ' Page3C.
                    strSqlQuery = "SELECT top 5 * FROM Page3a"
                    strSubQuery01 = "SELECT top 4 * FROM Page3B"
                    strSubQuery02 = "SELECT top 4 * FROM Page3C"
                Else
                    strSqlQuery = "SELECT * FROM Page3a"
                    strSubQuery01 = "SELECT * FROM Page3B"
                    strSubQuery02 = "SELECT * FROM Page3C"

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("txtFacilityName")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 3                                                                    Printed: " & Now

                'sub-report name
                strLeftRptName01 = "Page3b"
                strLeftRptName02 = "Page3c"

            Case 3
                ' For page 4 the header and footer text goes on rpt4, not on the ObjReport
                ' created just above. ObjReport is swapped to rpt4 further down, inside the Try,
                ' so a failed query leaves the unfilled instance in ObjReport.
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page4
                If BlnAccessBlankDB = True Then
                    ' Blank mode reads 8 rows of Page4 and Page4a and all of Page4b.
                    strSqlQuery = "SELECT TOP 8 * FROM Page4"
                    strSubQuery01 = "SELECT TOP 8 * FROM Page4a"
                    strSubQuery02 = "SELECT * FROM Page4b"

                Else
                    strSqlQuery = "SELECT * FROM Page4"
                    strSubQuery01 = "SELECT * FROM Page4a"
                    strSubQuery02 = "SELECT * FROM Page4b"

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = rpt4.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = rpt4.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = rpt4.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = rpt4.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = rpt4.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 4                                                                    Printed: " & Now

                'sub-report name
                strLeftRptName01 = "Page4a"
                strLeftRptName02 = "Page4b"

            Case 4

                strSqlQuery = "Select * From Page5"

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page5
                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = rpt5.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = rpt5.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = rpt5.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = rpt5.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = rpt5.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 5                                                                    Printed: " & Now


            Case 5

                strSqlQuery = "Select * From Page6"

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page6
                If BlnAccessBlankDB = True Then
                Else
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = rpt6.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = rpt6.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = rpt6.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = rpt6.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()
                End If

                txtObj = rpt6.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 6                                                                    Printed: " & Now


            Case 6

                strSqlQuery = "Select * From Page7"

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page7
                If BlnAccessBlankDB = True Then
                Else
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = rpt7.ReportDefinition.ReportObjects("txtFacilityName")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = rpt7.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = rpt7.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = rpt7.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = rpt7.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 7                                                                    Printed: " & Now


            Case 7

                ' Page 8 leaves out the row whose key is 1 and orders by key. Its header has a
                ' single period field, filled with the period end.
                strSqlQuery = "Select * from Page8 where Pg8_Page8_PK>1 order by Pg8_Page8_PK"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page8

                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("txtFacilityName")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtPeriod")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 8                                                                    Printed: " & Now


            Case 8

                strSqlQuery = "Select * From Page9"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page9

                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()


                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 9                                                                    Printed: " & Now

            Case 9
                strSqlQuery = "Select * from Page10 order by Pg10_Page10_PK"
                strSubQuery01 = "select *  FROM Page10Misc "
                ' The Page10Misc rows feed the subreport object named ICFMR_R_Page10Misc on this
                ' report.
                strLeftRptName01 = "ICFMR_R_Page10Misc"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page10

                If BlnAccessBlankDB = True Then
                Else
                    ' In data mode ICFMR_TablePage.Sub_StoreLines receives a new page 10 form
                    ' built with 0, 0 before the header text is set; Page 24 does the same with
                    ' its own form.
                    ICFMR_TablePage.Sub_StoreLines(New ICFMR_Page10(0, 0))

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()


                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 10                                                                    Printed: " & Now

            Case 10

                ' Pages 11, 13, 14 and 17 leave out the row whose key is 1.
                strSqlQuery = "Select * from Page11 where pg11_Page11_PK<>1"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page11
                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = rpt11.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = rpt11.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = rpt11.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = rpt11.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = rpt11.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 11                                                                    Printed: " & Now

            Case 11

                strSqlQuery = "Select * From Page12"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page12

                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()
                    Dim TextTotalExpPerBooks As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextTotalExpPerBooks = ObjReport.ReportDefinition.ReportObjects("txtTotExpPerBk")
                    ' Page 12 totals combine Page11 and Page12 rows. Negatives print as whole
                    ' numbers in parentheses: -1234.4 becomes "(1,234)" and 1234.4 becomes
                    ' "1,234". Each Get function runs its two queries again for the test and again
                    ' for the text.
                    If Val(GetExpensesPerBkPage12) < 0.0 Then
                        TextTotalExpPerBooks.Text = "(" & Math.Abs(Val(GetExpensesPerBkPage12)).ToString("#,0") & ")"
                    Else
                        TextTotalExpPerBooks.Text = Val(GetExpensesPerBkPage12).ToString("#,0")
                    End If
                    Dim TextTotalAdjustments As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextTotalAdjustments = ObjReport.ReportDefinition.ReportObjects("txtTotAdjustments")


                    If Val(GetAdjustmentsPage12) < 0.0 Then
                        TextTotalAdjustments.Text = "(" & Math.Abs(Val(GetAdjustmentsPage12)).ToString("#,0") & ")"
                    Else
                        TextTotalAdjustments.Text = Val(GetAdjustmentsPage12).ToString("#,0")
                    End If
                    Dim TextAllowableExpenses As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextAllowableExpenses = ObjReport.ReportDefinition.ReportObjects("txtTotAllowableExpenses")
                    If Val(GetAllowableExpensesPage12) < 0.0 Then
                        TextAllowableExpenses.Text = "(" & Math.Abs(Val(GetAllowableExpensesPage12)).ToString("#,0") & ")"
                    Else
                        TextAllowableExpenses.Text = Val(GetAllowableExpensesPage12).ToString("#,0")
                    End If

                End If


                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 12                                                                    Printed: " & Now

            Case 12

                strSqlQuery = "Select * from Page13 where Pg13_Page13_PK<>1"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page13
                ' In data mode Page 13 fills txtexpenseSum. In blank mode both the Adjust formula
                ' and that text object are set to a single space, so nothing prints there.
                If BlnAccessBlankDB = False Then

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = rpt13.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = rpt13.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = rpt13.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = rpt13.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()
                    Dim TextExpenseSum As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextExpenseSum = rpt13.ReportDefinition.ReportObjects("txtexpenseSum")
                    ' GetTotalPage13 sums Pg13_ExpensePerBooks over Page13 and returns the result
                    ' already formatted with thousands separators.
                    TextExpenseSum.Text = GetTotalPage13()
                Else
                    Dim objFormulaFields As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions
                    Dim objFormulaField As FormulaFieldDefinition
                    objFormulaFields = rpt13.DataDefinition.FormulaFields
                    objFormulaField = objFormulaFields.Item("Adjust")
                    objFormulaField.Text = " "
                    Dim TextexpensSum As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextexpensSum = rpt13.ReportDefinition.ReportObjects("txtexpenseSum")
                    TextexpensSum.Text = " "

                End If

                txtObj = rpt13.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 13                                                                    Printed: " & Now

            Case 13
                strSqlQuery = "Select * from Page14 where Pg14_Page14_Pk<>1"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page14
                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 14                                                                    Printed: " & Now

            Case 14

                ' Page 15 is split: every row except keys 1 and 23 feeds the main section, and the
                ' key 23 row is read on its own as strSubQuery01.
                strSqlQuery = "Select * from Page15 where pg15_page15_Pk<>1 and pg15_page15_Pk<>23"
                strSubQuery01 = "Select * from Page15 where pg15_page15_Pk=23"

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page15
                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 15                                                                    Printed: " & Now
            Case 15
                strSqlQuery = "Select * From Page16"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page16
                If BlnAccessBlankDB = False Then


                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()
                    Dim TextTotalExpPerBooks As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextTotalExpPerBooks = ObjReport.ReportDefinition.ReportObjects("txtTotExpPerBk")
                    ' Page 16 totals run over Pages 14, 15 and 16 and carry a dollar sign. A
                    ' negative adjustment total of -2000 prints as "$(2,000)", and a positive 2000
                    ' as "$2,000".
                    If Val(GetExpensesPerBkPage16) < 0.0 Then
                        TextTotalExpPerBooks.Text = "$(" & Math.Abs(Val(GetExpensesPerBkPage16)).ToString("#,0") & " )"
                    Else
                        TextTotalExpPerBooks.Text = "$" & Val(GetExpensesPerBkPage16).ToString("#,0")
                    End If
                    Dim TextTotalAdjustments As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextTotalAdjustments = ObjReport.ReportDefinition.ReportObjects("txtTotAdjustments")
                    If Val(GetAdjustmentsPage16) < 0.0 Then

                        TextTotalAdjustments.Text = "$(" & Math.Abs(Val(GetAdjustmentsPage16)).ToString("#,0") & ")"
                    Else
                        TextTotalAdjustments.Text = "$" & Val(GetAdjustmentsPage16).ToString("#,0")

                    End If
                    Dim TextAllowableExpenses As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextAllowableExpenses = ObjReport.ReportDefinition.ReportObjects("txtTotAllowableExpenses")
                    If Val(GetAllowableExpensesPage16) < 0.0 Then

                        TextAllowableExpenses.Text = "$(" & Math.Abs(Val(GetAllowableExpensesPage16)).ToString("#,0") & ")"
                    Else
                        TextAllowableExpenses.Text = "$" & Val(GetAllowableExpensesPage16).ToString("#,0")
                    End If
                    ' showTotals fills totalpage16col1 to totalpage16col3 just before they are
                    ' read here. Formatted with "#,#", 1234567 prints as "1,234,567" and a zero
                    ' total prints as empty text.
                    showTotals()
                    Dim testtextepb As CrystalDecisions.CrystalReports.Engine.TextObject
                    testtextepb = ObjReport.ReportDefinition.ReportObjects("Txteperbook")
                    testtextepb.Text = totalpage16col1.ToString("#,#")
                    Dim TestAdjTxt As CrystalDecisions.CrystalReports.Engine.TextObject
                    TestAdjTxt = ObjReport.ReportDefinition.ReportObjects("TxtAdjustment")
                    TestAdjTxt.Text = totalpage16col2.ToString("#,#")
                    Dim TestAljExp As CrystalDecisions.CrystalReports.Engine.TextObject
                    TestAljExp = ObjReport.ReportDefinition.ReportObjects("TxtAexpenses")
                    TestAljExp.Text = totalpage16col3.ToString("#,#")
                Else
                    Dim TextexpensSum As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextexpensSum = ObjReport.ReportDefinition.ReportObjects("Txteperbook")
                    TextexpensSum.Text = ""
                    Dim TestAdjTxt As CrystalDecisions.CrystalReports.Engine.TextObject
                    TestAdjTxt = ObjReport.ReportDefinition.ReportObjects("TxtAdjustment")
                    TestAdjTxt.Text = ""
                    Dim TestAljExp As CrystalDecisions.CrystalReports.Engine.TextObject
                    TestAljExp = ObjReport.ReportDefinition.ReportObjects("TxtAexpenses")
                    TestAljExp.Text = ""

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 16                                                                    Printed: " & Now

            Case 16
                strSqlQuery = "Select * from Page17 where pg17_Page17_PK<>1"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page17
                If BlnAccessBlankDB = True Then
                Else
                   
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = rpt17.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = rpt17.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = rpt17.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = rpt17.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()
                   
                End If

                txtObj = rpt17.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 17                                                                    Printed: " & Now
            Case 17
                ' Page 18 comes whole from its runner. The empty query makes the shared tail skip
                ' all querying and binding, so the runner's report is used as loaded; Page 23 and
                ' the validation edits below work the same way.
                ObjReport = Page18Runner.Load()
                strSqlQuery = ""
                strSubQuery01 = ""
            Case 18
                strSqlQuery = "Select * From Page19"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page19
                If BlnAccessBlankDB = True Then
                Else
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 19                                                                    Printed: " & Now
            Case 19
                strSqlQuery = "Select * From Page20"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page20
                If BlnAccessBlankDB = True Then
                Else
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextProviderNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    ' txtProvname receives the provider number, the same value txtVendorNo gets.
                    TextProviderNo = ObjReport.ReportDefinition.ReportObjects("txtProvname")
                    TextProviderNo.Text = GetProviderNumber()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 20                                                                    Printed: " & Now

            Case 20

                strSqlQuery = "Select * From Page21"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page21
                If BlnAccessBlankDB = True Then
                Else

                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextProviderNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextProviderNo = ObjReport.ReportDefinition.ReportObjects("txtProvname")
                    TextProviderNo.Text = GetProviderNumber()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 21                                                                    Printed: " & Now

            Case 21

                strSqlQuery = "Select * From Page22"

                ObjReport = New ICFMRReports.ICFMR_Rpt_Page22
                If BlnAccessBlankDB = True Then
                Else
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTFACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextProviderNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextProviderNo = ObjReport.ReportDefinition.ReportObjects("TXTFACILITYNUMBER")
                    TextProviderNo.Text = GetProviderNumber()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                ' The Page 22 footer uses longer runs of spaces than the other pages.
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                                                                  Page 22                                                                                                       Printed: " & Now

            Case 22
                ObjReport = Page23Runner.Load()
                strSqlQuery = ""
                strSubQuery01 = ""

            Case 23
                strSqlQuery = "Select * from Page24"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page24
                If BlnAccessBlankDB = True Then
                Else
                    ICFMR_TablePage.Sub_StoreLines(New ICFMR_Page24(0, 0))
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = GetPeriodTo()
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 24                                                                    Printed: " & Now

            Case 24
                strSqlQuery = "Select * From Page25"
                ObjReport = New ICFMRReports.ICFMR_Rpt_Page25
                If BlnAccessBlankDB = True Then
                Else
                    Dim TextFacilityName As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacilityName = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFacilityName.Text = GetFacilityName()
                    Dim TextFacility As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextFacility = ObjReport.ReportDefinition.ReportObjects("txtFacName")
                    TextFacility.Text = GetFacilityName()
                    Dim TextPeriodFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = GetPeriodFrom()
                    Dim DtFromDate1 As Date
                    ' An empty period start or end falls back to the current date and time, so the
                    ' text built below always holds a date.
                    If GetPeriodFrom() = String.Empty Then
                        DtFromDate1 = Now() 'DateFrom
                    Else
                        DtFromDate1 = CDate(GetPeriodFrom()) 'DateFrom
                    End If

                    Dim DtToDate1 As Date
                    If GetPeriodTo() = String.Empty Then
                        DtToDate1 = Now()
                    Else
                        DtToDate1 = CDate(GetPeriodTo())
                    End If
                    Dim FromtxtDate As String
                    ' Nine M's give the full month name, so a day of 07 yields "<Month>-07-<yyyy>"
                    ' and, after the replace, "<Month>, 07, <yyyy>". The split takes the month
                    ' before the first comma, " 07," up to the last comma of the rest and "
                    ' <yyyy>" after it. Rejoined with spaces, that gives "<Month>  07,  <yyyy>",
                    ' each join adding a space to the one the piece already carries.
                    FromtxtDate = Format(DtFromDate1, "MMMMMMMMM-dd-yyyy")
                    FromtxtDate = FromtxtDate.Replace("-", ", ")
                    Dim FromIndex As Integer = FromtxtDate.IndexOf(",")
                    Dim FromYear As String = FromtxtDate.Substring(FromIndex + 1)
                    Dim FromLastIndex As Integer = FromYear.LastIndexOf(",")
                    Dim FromWithoutYedar As String = FromYear.Substring(FromLastIndex + 1)
                    Dim FromLastField As String = FromYear.Substring(0, FromLastIndex + 1)
                    Dim FromFirstField As String = FromtxtDate.Substring(0, FromIndex)
                    FromtxtDate = FromFirstField & " " & FromLastField & " " & FromWithoutYedar

                    Dim ToDatetxtDate As String = Format(DtToDate1, "MMMMMMMMM-dd-yyyy")
                    ToDatetxtDate = ToDatetxtDate.Replace("-", ", ")
                    Dim ToDateIndex As Integer = ToDatetxtDate.IndexOf(",")
                    Dim ToDateYear As String = ToDatetxtDate.Substring(ToDateIndex + 1)
                    Dim ToDateLastIndex As Integer = ToDateYear.LastIndexOf(",")
                    Dim ToDateWithoutYedar As String = ToDateYear.Substring(ToDateLastIndex + 1)
                    Dim ToDateLastField As String = ToDateYear.Substring(0, ToDateLastIndex + 1)
                    Dim ToDateFirstField As String = ToDatetxtDate.Substring(0, ToDateIndex)
                    ToDatetxtDate = ToDateFirstField & " " & ToDateLastField & " " & ToDateWithoutYedar

                    Dim TextFrom As CrystalDecisions.CrystalReports.Engine.TextObject
                    ' txtFacName and TXTfACILITYNAME both get the facility name. txtFrom was first
                    ' set to the mm-dd-yyyy period start and is overwritten here with the long
                    ' form.
                    TextFrom = ObjReport.ReportDefinition.ReportObjects("TXTfACILITYNAME")
                    TextFrom.Text = GetFacilityName()
                    TextPeriodFrom = ObjReport.ReportDefinition.ReportObjects("txtFrom")
                    TextPeriodFrom.Text = FromtxtDate
                    Dim TextPeriodTO As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTO = ObjReport.ReportDefinition.ReportObjects("txtTo")
                    TextPeriodTO.Text = ToDatetxtDate
                    Dim TextPeriodFrom1 As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodFrom1 = ObjReport.ReportDefinition.ReportObjects("txtFrom1")
                    TextPeriodFrom1.Text = FromtxtDate
                    Dim TextPeriodTo1 As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextPeriodTo1 = ObjReport.ReportDefinition.ReportObjects("txtTo1")
                    TextPeriodTo1.Text = ToDatetxtDate
                    Dim TextVendorNo As CrystalDecisions.CrystalReports.Engine.TextObject
                    TextVendorNo = ObjReport.ReportDefinition.ReportObjects("txtVendorNo")
                    TextVendorNo.Text = GetProviderNumber()

                End If

                txtObj = ObjReport.ReportDefinition.ReportObjects("txtFooter")
                txtObj.Text = ProductName & " " & StrCreateDate & "                                                                     Page 25                                                                    Printed: " & Now


            Case 25
                strSqlQuery = String.Empty
                ' Validation edits come whole from their runner, with no query here.
                ObjReport = ValidationEditsRunner.Load
        End Select

        ' Everything below runs only when a case set a main query. The command object is reused
        ' for each query that follows, all on con.
        If strSqlQuery <> String.Empty Then
            sCmd.CommandText = strSqlQuery
            Try

                ds.Tables.Clear()
                sCmd.Connection = con
                sd.SelectCommand = sCmd
                sd.Fill(ds)
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count = 0 And IntPageIndex = 22 Then
                        For i As Integer = 0 To 3
                            Dim drw As DataRow = ds.Tables(0).NewRow()
                            If i = 0 Then
                                drw("Pg23_refGroupNo") = "1"
                            ElseIf i = 1 Then
                                drw("Pg23_refGroupNo") = "2"
                            ElseIf i = 2 Then
                                drw("Pg23_refGroupNo") = "3"
                            ElseIf i = 3 Then
                                drw("Pg23_refGroupNo") = "4"
                            End If

                            drw("Pg23_intermittent1") = "0"
                            drw("Pg23_intermittent2") = "0"
                            If i = 0 Then
                                drw("Pg23_intermittent3") = "77.79"
                            ElseIf i = 1 Then
                                drw("Pg23_intermittent3") = "73.9"
                            ElseIf i = 2 Then
                                drw("Pg23_intermittent3") = "70.2"
                            ElseIf i = 3 Then
                                drw("Pg23_intermittent3") = "57.03"
                            End If

                            drw("Pg23_intermittent4") = "0"
                            drw("Pg23_intermittent5") = "0"
                            drw("Pg23_intermittent6") = "0"
                            drw("Pg23_Limited1") = "0"
                            drw("Pg23_Limited2") = "0"
                            If i = 0 Then
                                drw("Pg23_Limited3") = "86.43"
                            ElseIf i = 1 Then
                                drw("Pg23_Limited3") = "82.11"
                            ElseIf i = 2 Then
                                drw("Pg23_Limited3") = "78.00"
                            ElseIf i = 3 Then
                                drw("Pg23_Limited3") = "65.37"
                            End If

                            drw("Pg23_Limited4") = "0"
                            drw("Pg23_Limited5") = "0"
                            drw("Pg23_Limited6") = "0"

                            drw("Pg23_Extensive1") = "0"
                            drw("Pg23_Extensive2") = "0"
                            If i = 0 Then
                                drw("Pg23_Extensive3") = "101.12"
                            ElseIf i = 1 Then
                                drw("Pg23_Extensive3") = "96.07"
                            ElseIf i = 2 Then
                                drw("Pg23_Extensive3") = "91.26"
                            ElseIf i = 3 Then
                                drw("Pg23_Extensive3") = "74.14"
                            End If

                            drw("Pg23_Extensive4") = "0"
                            drw("Pg23_Extensive5") = "0"
                            drw("Pg23_Extensive6") = "0"

                            drw("Pg23_Pervasive1") = "0"
                            drw("Pg23_Pervasive2") = "0"
                            If i = 0 Then
                                drw("Pg23_Pervasive3") = "116.68"
                            ElseIf i = 1 Then
                                drw("Pg23_Pervasive3") = "110.85"
                            ElseIf i = 2 Then
                                drw("Pg23_Pervasive3") = "105.30"
                            ElseIf i = 3 Then
                                drw("Pg23_Pervasive3") = "85.55"
                            End If

                            drw("Pg23_Pervasive4") = "0"
                            drw("Pg23_Pervasive5") = "0"
                            drw("Pg23_Pervasive6") = "0"

                            drw("Pg23_Total1") = "0"
                            drw("Pg23_Total2") = "0"
                            drw("Pg23_Total3") = "0"
                            drw("Pg23_Total4") = "0"
                            drw("Pg23_Total5") = "0"
                            drw("Pg23_Total6") = "0"
                            ds.Tables(0).Rows.Add(drw)
                        Next
                    End If
                End If
                ' Pg4_YesNo of the first Page4 row decides which header and detail sections of
                ' rpt4 are hidden, and blank mode hides a different set. An empty Page4 table
                ' throws at Rows(0); that lands in the Catch below, and nothing is bound.
                If IntPageIndex = 3 Then
                    If ds.Tables(0).Rows(0).Item("Pg4_YesNo") = True Then
                        If BlnAccessBlankDB = True Then

                            rpt4.ReportHeaderSection2.SectionFormat.EnableSuppress = True
                            rpt4.ReportHeaderSection4.SectionFormat.EnableSuppress = True

                        Else
                            rpt4.ReportHeaderSection2.SectionFormat.EnableSuppress = True
                            rpt4.ReportHeaderSection3.SectionFormat.EnableSuppress = True

                        End If
                    Else
                        rpt4.ReportHeaderSection4.SectionFormat.EnableSuppress = True
                        rpt4.Section2.SectionFormat.EnableSuppress = True
                        rpt4.DetailSection2.SectionFormat.EnableSuppress = True
                        rpt4.Section4.SectionFormat.EnableSuppress = True
                        If BlnAccessBlankDB = True Then
                            rpt4.ReportHeaderSection2.SectionFormat.EnableSuppress = True
                            rpt4.ReportHeaderSection4.SectionFormat.EnableSuppress = True

                        Else
                            rpt4.ReportHeaderSection3.SectionFormat.EnableSuppress = True
                            rpt4.ReportHeaderSection4.SectionFormat.EnableSuppress = True

                        End If
                    End If
                End If
                'sub report 01
                If strSubQuery01 <> "" Then
                    ' Subreport 01 is bound only when its query returns rows. An empty Page3B,
                    ' Page4a or Page10Misc leaves that subreport without a data source from here.
                    dsSub01.Tables.Clear()
                    sd = New OleDb.OleDbDataAdapter
                    sCmd.Connection = con
                    ' The command keeps its connection and gets new text, while sd is recreated
                    ' for each subreport query.
                    sCmd.CommandText = strSubQuery01
                    sd.SelectCommand = sCmd
                    sd.Fill(dsSub01)
                    If dsSub01.Tables.Count > 0 Then
                        If dsSub01.Tables(0).Rows.Count > 0 Then
                            If IntPageIndex = 14 Then
                                If BlnAccessBlankDB = True Then

                                Else
                                    If ds.Tables(0).Rows.Count > 0 Then
                                        Dim strExpensePerBook As String
                                        Dim strAdjustments As String
                                        strExpensePerBook = Val(dsSub01.Tables(0).Rows(0).Item("Pg15_ExpensePerBooks")).ToString("#,#")

                                        If Val(dsSub01.Tables(0).Rows(0).Item("Pg15_ExpensePerBooks")) < 0.0 Then
                                            strExpensePerBook = "(" & strExpensePerBook & ")"
                                            strExpensePerBook = Replace(strExpensePerBook, "-", "")
                                        End If
                                        If Not IsDBNull(dsSub01.Tables(0).Rows(0).Item("Pg15_Adjustments")) = True Then
                                            strAdjustments = Val(dsSub01.Tables(0).Rows(0).Item("Pg15_Adjustments")).ToString("#,#")
                                            If Val(dsSub01.Tables(0).Rows(0).Item("Pg15_Adjustments")) < 0.0 Then

                                                strAdjustments = "(" & strAdjustments & ")"
                                                strAdjustments = Replace(strAdjustments, "-", "")

                                            End If

                                        Else
                                            strAdjustments = 0

                                        End If
                                        Dim strAllowableExpenses As String
                                        If Not IsDBNull(dsSub01.Tables(0).Rows(0).Item("Pg15_AllowableExpenses")) = True Then
                                            strAllowableExpenses = Val(dsSub01.Tables(0).Rows(0).Item("Pg15_AllowableExpenses")).ToString("#,#")

                                            If Val(dsSub01.Tables(0).Rows(0).Item("Pg15_AllowableExpenses")) < 0.0 Then

                                                strAllowableExpenses = "(" & strAllowableExpenses & ")"
                                                strAllowableExpenses = Replace(strAllowableExpenses, "-", "")

                                            End If
                                        Else
                                            strAllowableExpenses = 0

                                        End If
                                    End If
                                End If
                            Else

                                ' Page 4's subreports, Page4a and Page4b, belong to rpt4, so they
                                ' are looked up there. For the other pages they are looked up on
                                ' ObjReport by the name set in the page's case above.
                                If IntPageIndex = 3 Then
                                    objSubReport = CType(rpt4.ReportDefinition.ReportObjects(strLeftRptName01), CrystalDecisions.CrystalReports.Engine.SubreportObject)
                                    subRpt = rpt4.OpenSubreport(objSubReport.SubreportName)
                                Else
                                    objSubReport = CType(ObjReport.ReportDefinition.ReportObjects(strLeftRptName01), CrystalDecisions.CrystalReports.Engine.SubreportObject)
                                    subRpt = ObjReport.OpenSubreport(objSubReport.SubreportName)
                                End If
                                subRpt.SetDataSource(dsSub01)
                            End If
                        End If
                    End If
                End If


                'sub report 02
                If strSubQuery02 <> "" Then
                    dsSub02.Tables.Clear()
                    sd = New OleDb.OleDbDataAdapter
                    sCmd.Connection = con
                    sCmd.CommandText = strSubQuery02
                    sd.SelectCommand = sCmd
                    sd.Fill(dsSub02)
                    If dsSub02.Tables.Count > 0 Then
                        If dsSub02.Tables(0).Rows.Count > 0 Then
                            If IntPageIndex = 3 Then
                                objSubReport = CType(rpt4.ReportDefinition.ReportObjects(strLeftRptName02), CrystalDecisions.CrystalReports.Engine.SubreportObject)
                                subRpt = rpt4.OpenSubreport(objSubReport.SubreportName)
                            Else
                                ' Subreport 02 follows the same rule as subreport 01: it is looked
                                ' up on rpt4 for Page 4 and on ObjReport otherwise, and bound only
                                ' when its query returned rows.
                                objSubReport = CType(ObjReport.ReportDefinition.ReportObjects(strLeftRptName02), CrystalDecisions.CrystalReports.Engine.SubreportObject)
                                subRpt = ObjReport.OpenSubreport(objSubReport.SubreportName)
                            End If
                            subRpt.SetDataSource(dsSub02)
                        End If
                    End If
                End If
                ' Binding: the page cases that set up a separate rpt instance swap it into
                ' ObjReport first, and every other index binds the first table to the report its
                ' case created. Index 18 is not bound to its query result; its per-day figures are
                ' written into text objects instead.
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count >= 0 Or BlnAccessBlankDB = True Then

                        If IntPageIndex <> 18 Then
                            If IntPageIndex = 3 Then
                                ObjReport = rpt4
                                ObjReport.SetDataSource(ds.Tables(0))

                            ElseIf IntPageIndex = 4 Then

                                ' Blank mode and data mode each hide a different section of the
                                ' same report. rpt5, rpt6 and rpt7 are then bound directly to
                                ' the first table.
                                If BlnAccessBlankDB = True Then
                                    rpt5.Section2.SectionFormat.EnableSuppress = True
                                Else
                                    rpt5.PageHeaderSection1.SectionFormat.EnableSuppress = True

                                End If
                                ObjReport = rpt5
                                ObjReport.SetDataSource(ds.Tables(0))

                            ElseIf IntPageIndex = 5 Then

                                If BlnAccessBlankDB = True Then
                                    rpt6.PageHeaderSection1.SectionFormat.EnableSuppress = True
                                Else
                                    rpt6.PageHeaderSection2.SectionFormat.EnableSuppress = True

                                End If
                                ObjReport = rpt6
                                ObjReport.SetDataSource(ds.Tables(0))
                            ElseIf IntPageIndex = 6 Then

                                If BlnAccessBlankDB = True Then
                                    rpt7.ReportFooterSection1.SectionFormat.EnableSuppress = True
                                Else
                                    rpt7.ReportFooterSection2.SectionFormat.EnableSuppress = True

                                End If
                                ObjReport = rpt7
                                ObjReport.SetDataSource(ds.Tables(0))

                            ElseIf IntPageIndex = 10 Then
                                ' In data mode the expense formula is replaced so that a null
                                ' Pg11_ExpensePerBooks evaluates to 0. Blank mode turns the
                                ' formula into a single space.
                                If BlnAccessBlankDB = False Then
                                    Dim objFormulaFields As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions
                                    Dim objFormulaField As FormulaFieldDefinition
                                    objFormulaFields = rpt11.DataDefinition.FormulaFields
                                    objFormulaField = objFormulaFields.Item("expense")
                                    objFormulaField.Text = "if isnull({Page11.Pg11_ExpensePerBooks}) then 0 Else  {Page11.Pg11_ExpensePerBooks}"
                                Else
                                    Dim Expression As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions
                                    Dim Msg As FormulaFieldDefinition
                                    Expression = rpt11.DataDefinition.FormulaFields
                                    Msg = Expression.Item("expense")
                                    Msg.Text = " "
                                End If
                                ' rpt11 carries both the header text and the formula change, so it
                                ' replaces ObjReport before binding.
                                ObjReport = rpt11
                                ObjReport.SetDataSource(ds.Tables(0))
                            ElseIf IntPageIndex = 12 Then
                                ' rpt13 carries either the expense sum or the blanked formula set
                                ' in its case.
                                ObjReport = rpt13
                                ObjReport.SetDataSource(ds.Tables(0))
                            ElseIf IntPageIndex = 16 Then
                                ' Blank mode hides all four detail sections of rpt17, while data
                                ' mode hides only the fourth.
                                If BlnAccessBlankDB = True Then
                                    rpt17.DetailSection1.SectionFormat.EnableSuppress = True
                                    rpt17.DetailSection2.SectionFormat.EnableSuppress = True
                                    rpt17.DetailSection3.SectionFormat.EnableSuppress = True
                                    rpt17.DetailSection4.SectionFormat.EnableSuppress = True

                                Else
                                    rpt17.DetailSection4.SectionFormat.EnableSuppress = True
                                End If
                                ObjReport = rpt17
                                ObjReport.SetDataSource(ds.Tables(0))
                            Else
                                ' All remaining indexes bind the first table to the report their
                                ' case created, with any subreports already bound above.
                                ObjReport.SetDataSource(ds.Tables(0))
                            End If


                        Else

                            ' Page 19 divides each cost group by Pg2_TotClientDaysPaidAndPayable
                            ' from the first Page2 row. A is the allowable sum of Page11 plus
                            ' Page12, B of Page13, C the Page 16 allowable total from
                            ' GetAllowableExpensesPage16, and D of Page17. A group total of zero
                            ' or a day count of zero gives 0 instead of dividing.
                            If BlnAccessBlankDB = False Then
                                Dim dsA1 As New DataSet
                                Dim dA1 As Double
                                Dim dsA2 As New DataSet
                                ' The day count is held as an Integer, so with Option Strict Off a
                                ' fractional value read from Page2 is rounded on assignment.
                                Dim dA2 As Integer
                                Dim dsA3 As New DataSet
                                Dim dA3 As Double
                                Dim dsB1 As New DataSet
                                Dim dB1 As Double
                                Dim dB3 As Double
                                Dim dC1 As Double
                                Dim dC3 As Double
                                Dim dsD1 As New DataSet
                                Dim dD1 As Double
                                Dim dD3 As Double


                                sCmd.CommandText = "Select sum(Pg11_AllowableExpenses) as A1 from Page11"

                                sCmd.Connection = con
                                sd.SelectCommand = sCmd
                                sd.Fill(dsA1)
                                ' SUM over an empty table or an all-null column comes back as a
                                ' null. That null, like a Fill that returns no row, leaves the
                                ' group at 0.
                                If dsA1.Tables(0).Rows.Count > 0 Then
                                    If IsDBNull(dsA1.Tables(0).Rows(0)("A1")) = False Then
                                        dA1 = dsA1.Tables(0).Rows(0)("A1")
                                    Else
                                        dA1 = 0
                                    End If
                                Else
                                    dA1 = 0
                                End If

                                sCmd.CommandText = "Select sum(Pg12_AllowableExpenses) as A1 from Page12"

                                sCmd.Connection = con
                                sd.SelectCommand = sCmd
                                sd.Fill(dsA3)
                                If dsA3.Tables(0).Rows.Count > 0 Then
                                    If IsDBNull(dsA3.Tables(0).Rows(0)("A1")) = False Then
                                        dA1 = dA1 + dsA3.Tables(0).Rows(0)("A1")
                                    Else
                                        dA1 = dA1 + 0

                                    End If
                                Else
                                    dA1 = dA1 + 0
                                End If

                                ' Only the first Page2 row's day count is used.
                                sCmd.CommandText = "Select Pg2_TotClientDaysPaidAndPayable from Page2"
                                sCmd.Connection = con
                                sd.SelectCommand = sCmd
                                sd.Fill(dsA2)
                                If dsA2.Tables(0).Rows.Count > 0 Then
                                    If IsDBNull(dsA2.Tables(0).Rows(0)("Pg2_TotClientDaysPaidAndPayable")) = False Then
                                        dA2 = dsA2.Tables(0).Rows(0)("Pg2_TotClientDaysPaidAndPayable")
                                    Else
                                        dA2 = 0
                                    End If
                                Else
                                    dA2 = 0
                                End If

                                If dA1 = 0.0 Then
                                    dA3 = 0.0
                                ElseIf dA2 = 0 Then
                                    dA3 = 0.0
                                Else
                                    ' For example, allowable expenses of 365,000 over 3,650 days
                                    ' give 100 a day.
                                    dA3 = dA1 / dA2
                                End If

                                ' FormatNumber returns text rounded to two places, which is
                                ' converted back to Double: 123456 over 1000 days is 123.456,
                                ' stored as 123.46 and shown as "$123.46".
                                dA3 = FormatNumber(dA3, 2)

                                Dim txtA1 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtA1 = ObjReport.ReportDefinition.ReportObjects("txtA1")
                                ' Dollar sums and the day count use "#,#", under which a zero
                                ' prints as empty text. The per-day figures use the plain
                                ' ToString, so 100.00 prints as "$100".
                                txtA1.Text = Val(dA1).ToString("#,#")
                                Dim txtA2 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtA2 = ObjReport.ReportDefinition.ReportObjects("txtA2")
                                txtA2.Text = Val(dA2).ToString("#,#")
                                Dim txtA3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtA3 = ObjReport.ReportDefinition.ReportObjects("txtA3")
                                txtA3.Text = "$" & Val(dA3).ToString

                                sCmd.CommandText = "Select sum(Pg13_AllowableExpenses) as A1 from Page13"
                                sCmd.Connection = con
                                sd.SelectCommand = sCmd
                                sd.Fill(dsB1)
                                If dsB1.Tables(0).Rows.Count > 0 Then
                                    If IsDBNull(dsB1.Tables(0).Rows(0)("A1")) = False Then
                                        dB1 = dsB1.Tables(0).Rows(0)("A1")
                                    Else
                                        dB1 = 0
                                    End If
                                Else
                                    dB1 = 0
                                End If


                                If dB1 = 0.0 Then
                                    dB3 = 0.0
                                ElseIf dA2 = 0 Then
                                    dB3 = 0.0
                                Else
                                    dB3 = dB1 / dA2
                                End If

                                dB3 = FormatNumber(dB3, 2)

                                Dim txtB1 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtB1 = ObjReport.ReportDefinition.ReportObjects("txtB1")
                                txtB1.Text = Val(dB1).ToString("#,#")
                                Dim txtB2 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtB2 = ObjReport.ReportDefinition.ReportObjects("txtB2")
                                txtB2.Text = Val(dA2).ToString("#,#")
                                Dim txtB3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtB3 = ObjReport.ReportDefinition.ReportObjects("txtB3")
                                txtB3.Text = "$" & Val(dB3).ToString


                                ' Group C reuses GetAllowableExpensesPage16, which also updates
                                ' TotAllowableExpPage16 as a side effect.
                                dC1 = GetAllowableExpensesPage16()


                                If dC1 = 0.0 Then
                                    dC3 = 0.0
                                ElseIf dA2 = 0 Then
                                    dC3 = 0.0
                                Else
                                    dC3 = dC1 / dA2
                                End If

                                dC3 = FormatNumber(dC3, 2)

                                Dim txtC1 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtC1 = ObjReport.ReportDefinition.ReportObjects("txtC1")
                                txtC1.Text = Val(dC1).ToString("#,#")
                                Dim txtC2 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtC2 = ObjReport.ReportDefinition.ReportObjects("txtC2")
                                txtC2.Text = Val(dA2).ToString("#,#")
                                Dim txtC3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtC3 = ObjReport.ReportDefinition.ReportObjects("txtC3")
                                txtC3.Text = "$" & Val(dC3).ToString

                                sCmd.CommandText = "Select sum(Pg17_AllowableExpenses) as A1 from Page17"

                                sCmd.Connection = con
                                sd.SelectCommand = sCmd
                                sd.Fill(dsD1)
                                If dsD1.Tables(0).Rows.Count > 0 Then
                                    If IsDBNull(dsD1.Tables(0).Rows(0)("A1")) = False Then
                                        dD1 = dsD1.Tables(0).Rows(0)("A1")
                                    Else
                                        dD1 = 0
                                    End If
                                Else
                                    dD1 = 0
                                End If

                                If dD1 = 0.0 Then
                                    dD3 = 0.0
                                ElseIf dA2 = 0 Then
                                    dD3 = 0.0
                                Else
                                    dD3 = dD1 / dA2
                                End If

                                dD3 = FormatNumber(dD3, 2)

                                Dim txtD1 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtD1 = ObjReport.ReportDefinition.ReportObjects("txtD1")
                                txtD1.Text = Val(dD1).ToString("#,#")
                                Dim txtD2 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtD2 = ObjReport.ReportDefinition.ReportObjects("txtD2")
                                txtD2.Text = Val(dA2).ToString("#,#")
                                Dim txtD3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtD3 = ObjReport.ReportDefinition.ReportObjects("txtD3")
                                txtD3.Text = "$" & Val(dD3).ToString

                                Dim dTotalA1 As Double

                                ' The total adds the four rounded per-day figures. "#.00" always
                                ' prints two decimals but no leading zero: 30.5 gives "$30.50",
                                ' 0.5 gives "$.50" and 0 gives "$.00".
                                dTotalA1 = dA3 + dB3 + dC3 + dD3

                                Dim txtTotal As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtTotal = ObjReport.ReportDefinition.ReportObjects("txtD4")
                                txtTotal.Text = "$" & Val(dTotalA1).ToString("#.00")

                            Else
                                ' Blank mode overwrites only the four per-day text objects with
                                ' spaces, and the other text objects keep their designed text.
                                Dim txtA3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtA3 = ObjReport.ReportDefinition.ReportObjects("txtA3")
                                txtA3.Text = "   "
                                Dim txtB3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtB3 = ObjReport.ReportDefinition.ReportObjects("txtB3")
                                txtB3.Text = "          "
                                Dim txtC3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtC3 = ObjReport.ReportDefinition.ReportObjects("txtC3")
                                txtC3.Text = "  "
                                Dim txtD3 As CrystalDecisions.CrystalReports.Engine.TextObject
                                txtD3 = ObjReport.ReportDefinition.ReportObjects("txtD3")
                                txtD3.Text = "         "


                            End If

                        End If
                    End If
                End If

            Catch ex As Exception

                ' A failure anywhere in querying or binding is reported in a message box.
                ' ObjReport keeps whatever instance was assigned last, possibly unbound.
                System.Windows.Forms.MessageBox.Show(ex.Message, "Error Occurred in database operation")
            End Try
        End If
       
    End Sub

    ''' <summary>
    ''' Builds the report for IntIndex, then outputs it according to StrType. "Merge" exports a PDF,
    ''' "PrintDialog" asks for a printer, "Print" prints to the report's printer and "Show" opens
    ''' the viewer, IntIndex kept as the one shown. Any other value only builds ObjReport. Every output branch calls
    ''' setdatabaselogon first, so the report tables read from the open provider file.
    ''' </summary>
    Public Shared Sub Sub_ShowReport(ByVal IntIndex As Integer, ByVal StrType As String)

        Sub_BindReport(IntIndex)
        If StrType = "Merge" Then

            Dim strFileName As String
            ' The export name is one more than the index, so index 3 gives "Page4.pdf". It is
            ' written under Reports\Temp beside bin, or under the base directory.
            strFileName = "Page" & IntIndex + 1 & ".pdf"
            Dim str As String
            If AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
                str = AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\Reports\Temp\" & strFileName)
            Else
                str = AppDomain.CurrentDomain.BaseDirectory() & "Reports\Temp\" & strFileName
            End If

            setdatabaselogon()
            ObjReport.ExportToDisk(ExportFormatType.PortableDocFormat, str)
            ' Paths accumulate across calls: after indexes 0 and 1 the list is
            ' "<temp>\Page1.pdf,<temp>\Page2.pdf".
            If mStrReportPath <> "" Then
                mStrReportPath = mStrReportPath + "," + str
            Else
                mStrReportPath = str
            End If
            ' Each output branch closes and releases the report after use, so another output needs
            ' a fresh Sub_ShowReport call.
            ObjReport.Close()
            ObjReport.Dispose()
            ObjReport = Nothing

        End If
        If StrType = "PrintDialog" Then

            Dim doc As PrintDocument = New PrintDocument()
            Dim printdialogue As PrintDialog = New PrintDialog()
            printdialogue.Document = doc
            ' When the dialog is cancelled nothing prints, and ObjReport stays built and open.
            If printdialogue.ShowDialog = DialogResult.OK Then
                ObjReport.PrintOptions.PrinterName = doc.PrinterSettings.PrinterName
                setdatabaselogon()
                ' One copy, uncollated, pages 1 to 99999.
                ObjReport.PrintToPrinter(1, False, 1, 99999)
                ObjReport.Close()
                ObjReport.Dispose()
                ObjReport = Nothing

            End If


        End If

        If StrType = "Print" Then

            setdatabaselogon()
            ObjReport.PrintToPrinter(1, False, 1, 99999)
            ObjReport.Close()
            ObjReport.Dispose()
            ObjReport = Nothing
        End If
        If StrType = "Show" Then

            IntLastIndexSelected = IntIndex
            setdatabaselogon()

            Dim obj As ICFMR_ReportViewer
            obj = New ICFMR_ReportViewer(0, 0)
            ' The viewer runs modally with the main window as owner, and errors from it are
            ' swallowed. When it returns, the viewer and the report are closed and released.
            Try
                obj.ShowInTaskbar = False
                obj.Owner = ObjMainForm
                obj.ShowDialog()
            Catch ex As Exception
            Finally
                If Not obj Is Nothing Then
                    obj.Close()
                    obj.Dispose()
                    obj = Nothing
                    If ObjReport IsNot Nothing Then
                        ObjReport.Close()
                        ObjReport.Dispose()
                        ObjReport = Nothing
                    End If
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns the facility name from the first Page1 row, or an empty string when the value is
    ''' null. With no rows, Rows(0) throws, a message box reports it and the empty string is
    ''' returned. No return type is declared, so the result is an Object.
    ''' </summary>
    Public Shared Function GetFacilityName()

        Dim sCmd As New OleDb.OleDbCommand
        Dim sd As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim strFacName As Object = ""
        sCmd.CommandText = "Select * from Page1"

        Try

            sCmd.Connection = con
            sd.SelectCommand = sCmd
            sd.Fill(ds)

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg1_FacilityName")) = False Then
                strFacName = ds.Tables(0).Rows(0).Item("Pg1_FacilityName")
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Occurred in database operation")
        End Try
        Return strFacName
    End Function

    ''' <summary>
    ''' Same pattern as GetFacilityName, for Pg1_ICFMRVendorNo.
    ''' </summary>
    Public Shared Function GetProviderNumber()

        Dim sCmd As New OleDb.OleDbCommand
        Dim sd As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim strProvNo As Object = ""
        sCmd.CommandText = "Select * from Page1"

        Try
            sCmd.Connection = con
            sd.SelectCommand = sCmd
            sd.Fill(ds)

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg1_ICFMRVendorNo")) = False Then
                strProvNo = ds.Tables(0).Rows(0).Item("Pg1_ICFMRVendorNo")
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Occurred in database operation")
        End Try
        Return strProvNo
    End Function

    ''' <summary>
    ''' Sums Pg13_ExpensePerBooks over every Page13 row with ExecuteScalar. Unlike Fill, which opens
    ''' a closed connection for the call, ExecuteScalar needs con already open. The scalar query
    ''' runs again for each test it reaches. A null sum and a zero sum both return the number 0,
    ''' since "#,#" formats zero as empty text; any other sum returns text such as "1,234,567".
    ''' </summary>
    Public Shared Function GetTotalPage13()

        Dim sCmd As New OleDb.OleDbCommand
        Dim Pg13Total As Object = ""

        sCmd.CommandText = "select sum(Pg13_ExpensePerBooks) from Page13"

        Try
            sCmd.Connection = con

            If sCmd.ExecuteScalar Is Convert.DBNull Then
                Pg13Total = 0
            ElseIf Val(sCmd.ExecuteScalar).ToString("#,#") = "" Then
                Pg13Total = 0
            Else
                Pg13Total = Val(sCmd.ExecuteScalar).ToString("#,#")
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Occurred in database operation")
        End Try
        Return Pg13Total
    End Function
    ''' <summary>
    ''' Returns the period start from the first Page1 row as mm-dd-yyyy text through GetDateFormat,
    ''' or an empty string when the value is null. Errors, including an empty table, show a message
    ''' box and also return the empty string, which Page 25 treats as "use today".
    ''' </summary>
    Public Shared Function GetPeriodFrom()

        Dim sCmd As New OleDb.OleDbCommand
        Dim sd As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dPeriodFrom As Object = ""
        sCmd.CommandText = "Select * from Page1"

        Try
            sCmd.Connection = con
            sd.SelectCommand = sCmd
            sd.Fill(ds)

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg1_PeriodForm")) = False Then
                dPeriodFrom = GetDateFormat(ds.Tables(0).Rows(0).Item("Pg1_PeriodForm"))
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Occurred in database operation")
        End Try
        Return (dPeriodFrom)
    End Function

    ''' <summary>
    ''' Same pattern as GetPeriodFrom, for Pg1_PeriodTo.
    ''' </summary>
    Public Shared Function GetPeriodTo()

        Dim sCmd As New OleDb.OleDbCommand
        Dim sd As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dPeriodTo As Object = ""
        sCmd.CommandText = "Select * from Page1"

        Try
            sCmd.Connection = con
            sd.SelectCommand = sCmd
            sd.Fill(ds)

            If IsDBNull(ds.Tables(0).Rows(0).Item("Pg1_PeriodTo")) = False Then
                dPeriodTo = GetDateFormat(ds.Tables(0).Rows(0).Item("Pg1_PeriodTo"))
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error Occurred in database operation")
        End Try
        Return dPeriodTo
    End Function

    ''' <summary>
    ''' returnDSPage11, returnDSPage12 and the Page14 to Page16 readers each load one table into a
    ''' new DataSet with no error handling, so a query failure reaches the total routines that call
    ''' them.
    ''' </summary>
    Public Shared Function returnDSPage12() As DataSet
        Dim ds As New DataSet
        Dim myCmd As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        myCmd.CommandType = CommandType.Text
        myCmd.Connection = con
        myCmd.CommandText = "Select * from Page12"
        da.SelectCommand = myCmd
        da.Fill(ds)

        Return ds

    End Function

    Public Shared Function returnDSPage11() As DataSet
        Dim ds As New DataSet
        Dim myCmd As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        myCmd.CommandType = CommandType.Text
        myCmd.Connection = con
        myCmd.CommandText = "Select * from Page11"
        da.SelectCommand = myCmd
        da.Fill(ds)

        Return ds

    End Function

    ''' <summary>
    ''' Fills the three Page 12 cache fields at once from the Page11 and Page12 rows, skipping
    ''' nulls.
    ''' </summary>
    Public Shared Sub GetTotalofPage12()
        TotExpPerBkPage12 = 0.0
        TotAllowableExpPage12 = 0.0
        TotAdjustmentsPage12 = 0.0

        Dim rowIndex As Integer
        ' These running sums are Integers, and with Option Strict Off each += converts the result
        ' back, rounding half to even: adding 2.5 to 0 stores 2, then adding 1.5 stores 4. The Get
        ' functions below sum in Double, so their totals can differ from these by the rounding.
        Dim TotExpPerBk11 As Integer
        Dim TotAdjustments11 As Integer
        Dim TotAllowableExp11 As Integer
        Dim TotAdjustments12 As Integer
        Dim TotExpPerBk12 As Integer
        Dim TotAllowableExp12 As Integer
        Dim ds As New DataSet
        Dim ds12 As New DataSet

        'dgPage11 has page 11 data in Page12Misc display table
        'dgPage12 has page 12 data in Page12Misc display table

        ds = returnDSPage11()
        ds12 = returnDSPage12()

        For rowIndex = 0 To ds.Tables(0).Rows.Count - 1
            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg11_ExpensePerBooks")) = False Then
                TotExpPerBk11 += ds.Tables(0).Rows(rowIndex).Item("Pg11_ExpensePerBooks")
            End If

            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg11_Adjustments")) = False Then
                TotAdjustments11 += ds.Tables(0).Rows(rowIndex).Item("Pg11_Adjustments")
            End If

            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg11_AllowableExpenses")) = False Then
                TotAllowableExp11 += ds.Tables(0).Rows(rowIndex).Item("Pg11_AllowableExpenses")
            End If
        Next

        For rowIndex = 0 To ds12.Tables(0).Rows.Count - 1

            If IsDBNull(ds12.Tables(0).Rows(rowIndex).Item("Pg12_ExpensePerBooks")) = False Then
                TotExpPerBk12 += ds12.Tables(0).Rows(rowIndex).Item("Pg12_ExpensePerBooks")
            End If

            If IsDBNull(ds12.Tables(0).Rows(rowIndex).Item("Pg12_Adjustments")) = False Then
                TotAdjustments12 += ds12.Tables(0).Rows(rowIndex).Item("Pg12_Adjustments")
            End If
            If IsDBNull(ds12.Tables(0).Rows(rowIndex).Item("Pg12_AllowableExpenses")) = False Then
                TotAllowableExp12 += ds12.Tables(0).Rows(rowIndex).Item("Pg12_AllowableExpenses")
            End If
        Next

        ' Results replace the cached fields. If a query throws before this point, the fields stay
        ' at the zero set at the top.
        TotExpPerBkPage12 = TotExpPerBk11 + TotExpPerBk12
        TotAllowableExpPage12 = TotAllowableExp11 + TotAllowableExp12
        TotAdjustmentsPage12 = TotAdjustments11 + TotAdjustments12
        Return
    End Sub

    ''' <summary>
    ''' Expense-per-books total of Page11 plus Page12, nulls skipped, stored in TotExpPerBkPage12
    ''' and returned. Rows of 500 and null in Page11 and 250 in Page12 give 750.
    ''' </summary>
    Public Shared Function GetExpensesPerBkPage12() As Double
        Dim rowIndex As Integer
        Dim TotExpPerBk11 As Double
        Dim TotExpPerBk12 As Double
        Dim ds As New DataSet
        Dim ds12 As New DataSet

        'dgPage11 has page 11 data in Page12Misc display table
        'dgPage12 has page 12 data in Page12Misc display table

        ds = returnDSPage11()
        ds12 = returnDSPage12()

        For rowIndex = 0 To ds.Tables(0).Rows.Count - 1
            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg11_ExpensePerBooks")) = False Then
                TotExpPerBk11 += ds.Tables(0).Rows(rowIndex).Item("Pg11_ExpensePerBooks")
            End If

        Next

        For rowIndex = 0 To ds12.Tables(0).Rows.Count - 1

            If IsDBNull(ds12.Tables(0).Rows(rowIndex).Item("Pg12_ExpensePerBooks")) = False Then
                TotExpPerBk12 += ds12.Tables(0).Rows(rowIndex).Item("Pg12_ExpensePerBooks")
            End If

        Next

        TotExpPerBkPage12 = TotExpPerBk11 + TotExpPerBk12
        Return TotExpPerBkPage12
    End Function

    ''' <summary>
    ''' Same as GetExpensesPerBkPage12, for the stored Adjustments columns, cached in
    ''' TotAdjustmentsPage12.
    ''' </summary>
    Public Shared Function GetAdjustmentsPage12() As Double

        Dim TotAdjustments11 As Double
        Dim TotAdjustments12 As Double
        Dim rowIndex As Integer
        Dim ds As New DataSet
        Dim ds12 As New DataSet
        ' this function basically calculates the above amounts in code insted of putting the values in the datagrid

        ds = returnDSPage11()

        ds12 = returnDSPage12()

        'dgPage11 has page 11 data in Page12Misc display table
        'dgPage12 has page 12 data in Page12Misc display table


        For rowIndex = 0 To ds.Tables(0).Rows.Count - 1

            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg11_Adjustments")) = False Then
                TotAdjustments11 += ds.Tables(0).Rows(rowIndex).Item("Pg11_Adjustments")
            End If

        Next

        For rowIndex = 0 To ds12.Tables(0).Rows.Count - 1

            If IsDBNull(ds12.Tables(0).Rows(rowIndex).Item("Pg12_Adjustments")) = False Then
                TotAdjustments12 += ds12.Tables(0).Rows(rowIndex).Item("Pg12_Adjustments")
            End If

        Next

        'added code to set total

        TotAdjustmentsPage12 = TotAdjustments11 + TotAdjustments12

        Return TotAdjustmentsPage12

    End Function

    Public Shared Function GetAllowableExpensesPage12() As Double

        ' Zeroed before querying, so if a query throws, TotAllowableExpPage12 is left at 0. The
        ' other two Page 12 functions leave their fields unchanged on failure.
        TotAllowableExpPage12 = 0.0

        Dim TotalAllowableExp11 As Double
        Dim TotalAllowableExp12 As Double

        Dim rowIndex As Integer
        Dim ds As New DataSet
        Dim ds12 As New DataSet
        ' this function basically calculates the total in dataset and display totals in form
        'dgPage11 has page 11 data in Page12Misc display table
        'dgPage12 has page 12 data in Page12Misc display table

        ds = returnDSPage11()
        ds12 = returnDSPage12()


        For rowIndex = 0 To ds.Tables(0).Rows.Count - 1

            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg11_AllowableExpenses")) = False Then
                TotalAllowableExp11 += ds.Tables(0).Rows(rowIndex).Item("Pg11_AllowableExpenses")
            End If

        Next

        For rowIndex = 0 To ds12.Tables(0).Rows.Count - 1

            If IsDBNull(ds12.Tables(0).Rows(rowIndex).Item("Pg12_AllowableExpenses")) = False Then
                TotalAllowableExp12 += ds12.Tables(0).Rows(rowIndex).Item("Pg12_AllowableExpenses")
            End If

        Next

        'added code to set total
        TotAllowableExpPage12 = TotalAllowableExp11 + TotalAllowableExp12

        Return TotAllowableExpPage12
    End Function
    Public Shared Function returnDSPage14() As DataSet
        Dim ds As New DataSet
        Dim myCmd As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        myCmd.CommandType = CommandType.Text
        myCmd.Connection = con
        myCmd.CommandText = "Select * from Page14"
        da.SelectCommand = myCmd
        da.Fill(ds)

        Return ds

    End Function

    ''' <summary>
    ''' Leaves out the row with key 23, so the Page 16 total functions below never include it.
    ''' </summary>
    Public Shared Function returnDSPage15() As DataSet
        Dim ds As New DataSet
        Dim myCmd As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        myCmd.CommandType = CommandType.Text
        myCmd.Connection = con
        myCmd.CommandText = "Select * from Page15 where Pg15_Page15_PK <>23"
        da.SelectCommand = myCmd
        da.Fill(ds)

        Return ds

    End Function

    Public Shared Function returnDSPage16() As DataSet
        Dim ds As New DataSet
        Dim myCmd As New OleDb.OleDbCommand
        Dim da As New OleDb.OleDbDataAdapter
        myCmd.CommandType = CommandType.Text
        myCmd.Connection = con
        myCmd.CommandText = "Select * from Page16"
        da.SelectCommand = myCmd
        da.Fill(ds)

        Return ds
    End Function

    ''' <summary>
    ''' Expense-per-books total over every Page14 and Page16 row and every Page15 row except key 23,
    ''' cached in TotExpPerBkPage16 and printed in the Page 16 report header.
    ''' </summary>
    Public Shared Function GetExpensesPerBkPage16() As Double
        Dim rowIndex As Integer
        Dim TotExpPerBk14 As Double
        Dim TotExpPerBk15 As Double

        Dim TotExpPerBk16 As Double
        Dim ds As New DataSet
        Dim ds15 As New DataSet
        Dim ds16 As New DataSet
        ds = returnDSPage14()
        ds15 = returnDSPage15()
        ds16 = returnDSPage16()

        For rowIndex = 0 To ds.Tables(0).Rows.Count - 1
            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg14_ExpensePerBooks")) = False Then
                TotExpPerBk14 += ds.Tables(0).Rows(rowIndex).Item("Pg14_ExpensePerBooks")
            End If

        Next

        For rowIndex = 0 To ds15.Tables(0).Rows.Count - 1
            If IsDBNull(ds15.Tables(0).Rows(rowIndex).Item("Pg15_ExpensePerBooks")) = False Then
                TotExpPerBk15 += ds15.Tables(0).Rows(rowIndex).Item("Pg15_ExpensePerBooks")
            End If

        Next

        For rowIndex = 0 To ds16.Tables(0).Rows.Count - 1
            If IsDBNull(ds16.Tables(0).Rows(rowIndex).Item("Pg16_ExpensePerBooks")) = False Then
                TotExpPerBk16 += ds16.Tables(0).Rows(rowIndex).Item("Pg16_ExpensePerBooks")
            End If

        Next

        TotExpPerBkPage16 = TotExpPerBk14 + TotExpPerBk15 + TotExpPerBk16
        Return TotExpPerBkPage16

    End Function

    ''' <summary>
    ''' Sums the stored Adjustments columns of the same three tables for the report header. The Page
    ''' 16 column total from showTotals uses Page18b amounts instead.
    ''' </summary>
    Public Shared Function GetAdjustmentsPage16() As Double
        Dim rowIndex As Integer
        Dim TotalAdjustments14 As Double
        Dim TotalAdjustments15 As Double

        Dim TotalAdjustments16 As Double

        Dim ds As New DataSet
        Dim ds15 As New DataSet
        Dim ds16 As New DataSet
        ' this function basically calculates the above amounts in code insted of putting the values in the datagrid


        ds = returnDSPage14()
        ds15 = returnDSPage15()
        ds16 = returnDSPage16()

        For rowIndex = 0 To ds.Tables(0).Rows.Count - 1

            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg14_Adjustments")) = False Then
                TotalAdjustments14 += ds.Tables(0).Rows(rowIndex).Item("Pg14_Adjustments")
            End If

        Next

        For rowIndex = 0 To ds15.Tables(0).Rows.Count - 1

            If IsDBNull(ds15.Tables(0).Rows(rowIndex).Item("Pg15_Adjustments")) = False Then
                TotalAdjustments15 += ds15.Tables(0).Rows(rowIndex).Item("Pg15_Adjustments")
            End If

        Next

        For rowIndex = 0 To ds16.Tables(0).Rows.Count - 1

            If IsDBNull(ds16.Tables(0).Rows(rowIndex).Item("Pg16_Adjustments")) = False Then
                TotalAdjustments16 += ds16.Tables(0).Rows(rowIndex).Item("Pg16_Adjustments")
            End If

        Next


        'added code to set total

        TotAdjustmentsPage16 = TotalAdjustments14 + TotalAdjustments15 + TotalAdjustments16

        Return TotAdjustmentsPage16

    End Function

    Public Shared Function GetAllowableExpensesPage16() As Double
        ' Allowable total for Pages 14, 15 and 16, used by the Page 19 report as group C. Zeroed
        ' before querying, so a query failure leaves 0 cached.
        TotAllowableExpPage16 = 0.0
        Dim rowIndex As Integer
        Dim TotalAllowableExp14 As Double
        Dim TotalAllowableExp15 As Double

        Dim TotalAllowableExp16 As Double
        Dim ds As New DataSet
        Dim ds15 As New DataSet
        Dim ds16 As New DataSet

        ds = returnDSPage14()
        ds15 = returnDSPage15()
        ds16 = returnDSPage16()

        For rowIndex = 0 To ds.Tables(0).Rows.Count - 1

            If IsDBNull(ds.Tables(0).Rows(rowIndex).Item("Pg14_AllowableExpenses")) = False Then
                TotalAllowableExp14 += ds.Tables(0).Rows(rowIndex).Item("Pg14_AllowableExpenses")
            End If

        Next
        'Bug 4081 'pk changed fro 0 to 1
        For rowIndex = 1 To ds15.Tables(0).Rows.Count - 1

            If IsDBNull(ds15.Tables(0).Rows(rowIndex).Item("Pg15_AllowableExpenses")) = False Then
                TotalAllowableExp15 += ds15.Tables(0).Rows(rowIndex).Item("Pg15_AllowableExpenses")
            End If

        Next

        For rowIndex = 0 To ds16.Tables(0).Rows.Count - 1

            If IsDBNull(ds16.Tables(0).Rows(rowIndex).Item("Pg16_AllowableExpenses")) = False Then
                TotalAllowableExp16 += ds16.Tables(0).Rows(rowIndex).Item("Pg16_AllowableExpenses")
            End If

        Next


        'added code to set total
        TotAllowableExpPage16 = TotalAllowableExp14 + TotalAllowableExp15 + TotalAllowableExp16

        Return TotAllowableExpPage16

    End Function


    ''' <summary>
    ''' Totals for the Page 16 report. The page 14 and page 15 accumulators are zeroed first,
    ''' because getTotalPage14 and getTotalPage15 add onto them. Expense and allowable amounts come from
    ''' the stored columns of Page14, Page15 and Page16. Adjustments come from
    ''' GetTotalsofAdjustments, which means from Page18b rather than from the stored Adjustments
    ''' columns.
    ''' </summary>
    Public Shared Sub showTotals()

        Dim ds As System.Data.DataSet = New System.Data.DataSet
        Dim da As New OleDb.OleDbDataAdapter
        Dim sCmd As New OleDb.OleDbCommand
        sCmd.CommandText = "Select * from Page16"
        ds.Tables.Clear()
        sCmd.Connection = con
        da.SelectCommand = sCmd
        da.Fill(ds, "Page16")
        Dim i As Integer = 0
        g_ExpTxtEperbook = 0
        g_TotAllowabls = 0
        g_TotAdjustments = 0
        g_totExpPage14 = 0
        g_totExpPage15 = 0
        g_totAllowExpPage14 = 0
        g_TotAdjPage14 = 0
        g_TotAdjPage15 = 0
        g_totAllowExpPage15 = 0
        getTotalPage14()
        getTotalPage15()
        ' The Page 14 and Page 15 sums seed the totals, and the Page16 rows are added on top in
        ' the loop below. For example, 1,000 from Page14, 500 from Page15 and Page16 rows of 200
        ' and null give 1,700 in totalpage16col1.
        g_ExpTxtEperbook = g_totExpPage14 + g_totExpPage15
        g_TotAllowabls = g_totAllowExpPage14 + g_totAllowExpPage15
        g_TotAdjustments = GetTotalsofAdjustments()
        g_rowcount = ds.Tables(0).Rows.Count
        For i = 0 To g_rowcount - 1
            If IsDBNull(ds.Tables(0).Rows(i).Item("Pg16_ExpensePerBooks")) = False Then
                ' Val parses the value's text, so a non-numeric entry counts as 0 and "12abc"
                ' counts as 12.
                g_ExpTxtEperbook = g_ExpTxtEperbook + Val(ds.Tables(0).Rows(i).Item("Pg16_ExpensePerBooks"))
            End If
            If IsDBNull(ds.Tables(0).Rows(i).Item("Pg16_AllowableExpenses")) = False Then
                g_TotAllowabls = g_TotAllowabls + Val(ds.Tables(0).Rows(i).Item("Pg16_AllowableExpenses"))
            End If

        Next
        totalpage16col1 = g_ExpTxtEperbook
        totalpage16col2 = g_TotAdjustments
        totalpage16col3 = g_TotAllowabls

    End Sub

    ''' <summary>
    ''' Adds every Page14 row's expense and allowable amounts onto the page 14 accumulators,
    ''' skipping nulls and reading each value's text through Val. Errors are rethrown to the caller.
    ''' </summary>
    Public Shared Sub getTotalPage14()
        Try
            Dim da As New OleDb.OleDbDataAdapter
            Dim ds As New DataSet
            Dim i As Integer
            Dim sCmd As New OleDb.OleDbCommand
            sCmd.CommandText = "Select * from Page14"
            sCmd.Connection = con
            da.SelectCommand = sCmd
            da.Fill(ds)
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If IsDBNull(ds.Tables(0).Rows(i).Item("Pg14_ExpensePerBooks")) = False Then
                    g_totExpPage14 = g_totExpPage14 + Val(ds.Tables(0).Rows(i).Item("Pg14_ExpensePerBooks"))
                End If

                If IsDBNull(ds.Tables(0).Rows(i).Item("Pg14_AllowableExpenses")) = False Then
                    g_totAllowExpPage14 = g_totAllowExpPage14 + Val(ds.Tables(0).Rows(i).Item("Pg14_AllowableExpenses"))
                End If

            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Like getTotalPage14, for Page15, but it leaves out keys 23, 1 and 8, more rows than the Page
    ''' 16 total functions drop. Values go through CDbl, so a non-numeric entry throws instead of
    ''' counting as 0. The query runs outside the Try, so its failures propagate directly.
    ''' </summary>
    Public Shared Sub getTotalPage15()
        Dim da As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim i As Integer
        Dim sCmd As New OleDb.OleDbCommand
        sCmd.CommandText = "Select * from Page15 where pg15_page15_pk not in (23,1,8)"
        sCmd.Connection = con
        da.SelectCommand = sCmd
        da.Fill(ds)
        Try
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If IsDBNull(ds.Tables(0).Rows(i).Item("Pg15_ExpensePerBooks")) = False Then
                    g_totExpPage15 = g_totExpPage15 + CDbl(ds.Tables(0).Rows(i).Item("Pg15_ExpensePerBooks"))
                End If
                If IsDBNull(ds.Tables(0).Rows(i).Item("Pg15_AllowableExpenses")) = False Then
                    g_totAllowExpPage15 = g_totAllowExpPage15 + CDbl(ds.Tables(0).Rows(i).Item("Pg15_AllowableExpenses"))
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adjustment totals for Pages 14, 15 and 16, taken from Page18b rather than from the pages'
    ''' own Adjustments columns. Each query left-joins a page table to the Page18b rows whose PageNo
    ''' is that page and whose ScheduleID is the line's key, and sums the amounts per line. Lines
    ''' with no Page18b rows get a null sum and add nothing, and Page 15's key 23 line is excluded.
    ''' </summary>
    Public Shared Function GetTotalsofAdjustments() As Double
        g_TotAdjPage16 = 0.0
        g_TotAdjPage15 = 0.0
        g_TotAdjPage14 = 0.0

        Dim da16 As New OleDb.OleDbDataAdapter
        Dim sCmd16 As New OleDb.OleDbCommand
        Dim ds16 As New DataSet
        Dim i As Integer

        sCmd16.CommandText = "SELECT b.Pg16_Page16_PK, b.Pg16_SrNo, b.Pg16_Description, b.Pg16_ExpensePerBooks, Sum(a.Pg18b_Amount) AS Pg16_Adjustments, b.Pg16_AllowableExpenses, a.Pg18b_PageNo FROM page16 AS b LEFT JOIN page18b AS a ON (b.Pg16_Page16_PK = a.Pg18b_ScheduleID and a.Pg18b_PageNo=16) GROUP BY a.Pg18b_PageNo,b.Pg16_Page16_PK, b.Pg16_SrNo, b.Pg16_Description, b.Pg16_ExpensePerBooks, b.Pg16_AllowableExpenses, b.Pg16_Adjustments, a.Pg18b_ScheduleID Order By b.Pg16_Page16_PK"
        sCmd16.Connection = con
        da16.SelectCommand = sCmd16
        da16.Fill(ds16)

        For i = 0 To ds16.Tables(0).Rows.Count - 1
            If IsDBNull(ds16.Tables(0).Rows(i).Item("Pg16_Adjustments")) = False Then
                g_TotAdjPage16 = g_TotAdjPage16 + CDbl(ds16.Tables(0).Rows(i).Item("Pg16_Adjustments"))
            End If
        Next

        Dim da15 As New OleDb.OleDbDataAdapter
        Dim sCmd15 As New OleDb.OleDbCommand
        Dim ds15 As New DataSet
        
        sCmd15.CommandText = "SELECT b.Pg15_Page15_PK, b.Pg15_SrNo, b.Pg15_Description, b.Pg15_ExpensePerBooks, Sum(a.Pg18b_Amount) AS Pg15_Adjustments, b.Pg15_AllowableExpenses, a.Pg18b_PageNo FROM page15 AS b LEFT JOIN page18b AS a ON (b.Pg15_Page15_PK = a.Pg18b_ScheduleID and a.Pg18b_PageNo=15)  where  b.pg15_page15_pk not in(23) GROUP BY a.Pg18b_PageNo,b.Pg15_Page15_PK, b.Pg15_SrNo, b.Pg15_Description, b.Pg15_ExpensePerBooks, b.Pg15_AllowableExpenses, b.Pg15_Adjustments, a.Pg18b_ScheduleID Order By b.Pg15_Page15_PK"
        sCmd15.Connection = con
        da15.SelectCommand = sCmd15
        da15.Fill(ds15)

        For i = 0 To ds15.Tables(0).Rows.Count - 1
            If IsDBNull(ds15.Tables(0).Rows(i).Item("Pg15_Adjustments")) = False Then
                g_TotAdjPage15 = g_TotAdjPage15 + CDbl(ds15.Tables(0).Rows(i).Item("Pg15_Adjustments"))
            End If
        Next

        Dim da14 As New OleDb.OleDbDataAdapter
        Dim sCmd14 As New OleDb.OleDbCommand
        Dim ds14 As New DataSet
        sCmd14.CommandText = "SELECT b.Pg14_Page14_PK, b.Pg14_SrNo, b.Pg14_Description, b.Pg14_ExpensePerBooks, Sum(a.Pg18b_Amount) AS Pg14_Adjustments, b.Pg14_AllowableExpenses, a.Pg18b_PageNo FROM page14 AS b LEFT JOIN page18b AS a ON (b.Pg14_Page14_PK = a.Pg18b_ScheduleID and a.Pg18b_PageNo=14) GROUP BY a.Pg18b_PageNo,b.Pg14_Page14_PK, b.Pg14_SrNo, b.Pg14_Description, b.Pg14_ExpensePerBooks, b.Pg14_AllowableExpenses, b.Pg14_Adjustments, a.Pg18b_ScheduleID Order By b.Pg14_Page14_PK"
        sCmd14.Connection = con
        da14.SelectCommand = sCmd14
        da14.Fill(ds14)

        For i = 0 To ds14.Tables(0).Rows.Count - 1
            If IsDBNull(ds14.Tables(0).Rows(i).Item("Pg14_Adjustments")) = False Then
                g_TotAdjPage14 = g_TotAdjPage14 + CDbl(ds14.Tables(0).Rows(i).Item("Pg14_Adjustments"))
            End If
        Next

        g_TotalAdjustables = g_TotAdjPage14 + g_TotAdjPage15 + g_TotAdjPage16
        Return g_TotalAdjustables

    End Function

    ''' <summary>
    ''' Brings an opened database up to the layout the rest of the code reads. Each statement runs
    ''' in its own Try, so one failure does not stop the rest. An OleDbException, which Jet raises
    ''' for failures such as an existing table or column, is ignored silently, and any other
    ''' exception is shown in a message box.
    ''' </summary>
    Public Shared Sub UpdateDatabaseOnLoad()
        Dim UpdateMaxDatabase As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim sqlstr As String
        Dim sCreateQuery As String
        Dim sAlterQuery As String
        Dim bPage18DescCreated As Boolean

        ' Rewrites the Page10 description of key 25 on every open.
        sqlstr = "UPDATE page10 SET Pg10_Description='Beauty or Barber Shop' where Pg10_Page10_PK=25"
        sCreateQuery = "create table Page18Desc ( Pg18b_PageNo Varchar(50),Pg18b_Explanation varchar(225),Pg18b_ScheduleID varchar(20) ,Pg18b_Schedule varchar(20) ,Pg11_Description varchar(225), Pg18b_SchedLineRef varchar(225), Pg18b_Amount number ) "
        sAlterQuery = "ALTER TABLE Page18Desc ADD COLUMN Pg18b_Amount number"
        ' The three Page6 interest-rate columns, named with the Pg5_ prefix, are altered to
        ' Number, and Page25 gains a two-character Pg25_State column.
        Dim strAlterFMIntRate As String = "ALTER TABLE Page6 ALTER COLUMN Pg5_FMIntRate Number"
        Dim strAlterSMIntRate As String = "ALTER TABLE Page6 ALTER COLUMN Pg5_SMIntRate Number"
        Dim strAlterTMIntRate As String = "ALTER TABLE Page6 ALTER COLUMN Pg5_TMIntRate Number"
        Dim strAlterTablePg25 As String = "ALTER TABLE Page25 ADD COLUMN Pg25_State Varchar(2)"

        bPage18DescCreated = False
        Try

            ' The connection is opened if needed and left open afterwards for the calls that
            ' follow in OpenCostReportFromMenu.
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If

            UpdateMaxDatabase.Connection = con

            Try
                ' The Page10 update runs before any schema change, and a failure here does not
                ' stop the others.
                UpdateMaxDatabase.CommandText = sqlstr
                UpdateMaxDatabase.ExecuteNonQuery()
            Catch ex1 As OleDb.OleDbException

            Catch ex2 As Exception
                MessageBox.Show(ex2.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Try

                UpdateMaxDatabase.CommandText = sCreateQuery
                UpdateMaxDatabase.ExecuteNonQuery()
                bPage18DescCreated = True

            Catch ex1 As OleDb.OleDbException

            Catch ex2 As Exception
                MessageBox.Show(ex2.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Page18Desc is created with Pg18b_Amount. When creation fails, for instance because
            ' the table already exists, the column is added instead, which covers tables made
            ' without it.
            If bPage18DescCreated = False Then

                Try
                    UpdateMaxDatabase.CommandText = sAlterQuery
                    UpdateMaxDatabase.ExecuteNonQuery()
                Catch ex1 As OleDb.OleDbException
                Catch ex2 As Exception
                    MessageBox.Show(ex2.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If


            '-----------------Is Num-----------------------------------

            Try

                UpdateMaxDatabase.CommandText = strAlterFMIntRate
                UpdateMaxDatabase.ExecuteNonQuery()

            Catch ex1 As OleDb.OleDbException
            Catch ex2 As Exception
                MessageBox.Show(ex2.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Try

                UpdateMaxDatabase.CommandText = strAlterSMIntRate
                UpdateMaxDatabase.ExecuteNonQuery()


            Catch ex1 As OleDb.OleDbException
            Catch ex2 As Exception
                MessageBox.Show(ex2.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Try

                UpdateMaxDatabase.CommandText = strAlterTMIntRate
                UpdateMaxDatabase.ExecuteNonQuery()


            Catch ex1 As OleDb.OleDbException
            Catch ex2 As Exception
                MessageBox.Show(ex2.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Try

                UpdateMaxDatabase.CommandText = strAlterTablePg25
                UpdateMaxDatabase.ExecuteNonQuery()


            Catch ex1 As OleDb.OleDbException
            Catch ex2 As Exception
                MessageBox.Show(ex2.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As OleDb.OleDbException

            MessageBox.Show(ex.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "Database Update Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If Not UpdateMaxDatabase Is Nothing Then
                UpdateMaxDatabase = Nothing
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Sets StrCreateDate to the executable's last write date. In the "MM/dd/yyyy" pattern the
    ''' slash is the current culture's date separator. Failures are rethrown carrying only the
    ''' message.
    ''' </summary>
    Public Shared Sub SetBuildDate()
        Try
            Dim fileDate As FileInfo = New FileInfo(Assembly.GetExecutingAssembly.Location)
            Dim CreationDate As DateTime = fileDate.LastWriteTime
            StrCreateDate = CreationDate.Date.ToString("MM/dd/yyyy")
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Teardown: closes Form1 if stored, the shared connection, every page form still referenced,
    ''' the shared adapter and the current report, setting each field to Nothing. After it runs con
    ''' is Nothing, so OpenCostReportFromMenu and every query helper here would fail on it.
    ''' </summary>
    Public Shared Sub ReleaseObj()
        If Not objfrm Is Nothing Then
            ' objfrm is late bound, so close is resolved at run time on whatever form is stored.
            objfrm.close()
            objfrm = Nothing
        End If
        If Not con Is Nothing Then
            con.Close()
            con = Nothing

        End If

        If Not objPage10 Is Nothing Then
            objPage10.Close()
            objPage10 = Nothing
        End If
        If Not objPage11 Is Nothing Then
            objPage11.Close()
            objPage11 = Nothing
        End If
        If Not objPage13 Is Nothing Then
            objPage13.Close()
            objPage13 = Nothing
        End If
        If Not objPage8 Is Nothing Then
            objPage8.Close()
            objPage8 = Nothing
        End If
        If Not objPage7 Is Nothing Then
            objPage7.Close()
            objPage7 = Nothing
        End If
        If Not objPage18b Is Nothing Then
            objPage18b.Close()
            objPage18b = Nothing
        End If

        If Not objPage18a Is Nothing Then
            objPage18a.Close()
            objPage18a = Nothing
        End If

        If Not objPage22 Is Nothing Then
            objPage22.Close()
            objPage22 = Nothing
        End If
        If Not objPage21 Is Nothing Then
            objPage21.Close()
            objPage21 = Nothing
        End If
        If Not objPage9 Is Nothing Then
            objPage9.Close()
            objPage9 = Nothing
        End If
        If Not objPage1 Is Nothing Then
            objPage1.Close()
            objPage1 = Nothing
        End If
        If Not objPage2 Is Nothing Then
            objPage2.Close()
            objPage2 = Nothing
        End If
        If Not objPage3 Is Nothing Then
            objPage3.Close()
            objPage3 = Nothing
        End If
        If Not objPage4 Is Nothing Then
            objPage4.Close()
            objPage4 = Nothing
        End If
        If Not objPage5 Is Nothing Then
            objPage5.Close()
            objPage5 = Nothing
        End If
        If Not objPage6 Is Nothing Then
            objPage6.Close()
            objPage6 = Nothing
        End If

        If Not objPage12 Is Nothing Then
            objPage12.Close()
            objPage12 = Nothing
        End If

        If Not objPage14 Is Nothing Then
            objPage14.Close()
            objPage14 = Nothing
        End If
        If Not objPage15 Is Nothing Then
            objPage15.Close()
            objPage15 = Nothing
        End If
        If Not objPage16 Is Nothing Then
            objPage16.Close()
            objPage16 = Nothing
        End If
        If Not objPage17 Is Nothing Then
            objPage17.Close()
            objPage17 = Nothing
        End If
        If Not objPage19 Is Nothing Then
            objPage19.Close()
            objPage19 = Nothing
        End If
        If Not objPage20 Is Nothing Then
            objPage20.Close()
            objPage20 = Nothing
        End If
        If Not objPage23 Is Nothing Then
            objPage23.Close()
            objPage23 = Nothing
        End If
        If Not objPage24 Is Nothing Then
            objPage24.Close()
            objPage24 = Nothing
        End If
        If Not objPage25 Is Nothing Then
            objPage25.Close()
            objPage25 = Nothing
        End If

        If Not da Is Nothing Then
            da.Dispose()
            da = Nothing
        End If

        ' The current report is closed and released last.
        If Not ObjReport Is Nothing Then
            ObjReport.Close()
            ObjReport = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Ends every other process whose name is exactly "ICFMR", comparing Ids so the current process
    ''' is spared; Process.ProcessName carries no .exe extension. A process whose name cannot be
    ''' read gets an empty name and is left alone. An exception from Kill is not caught here and
    ''' ends the loop.
    ''' </summary>
    Public Shared Sub CheckExistingProcess()
        Dim pID As Integer
        Dim p As Process
        Dim n As Integer
        Dim pName As String
        Dim ProcessArray() As Process
        ProcessArray = Process.GetProcesses
        p = System.Diagnostics.Process.GetCurrentProcess
        pID = p.Id
        For n = 0 To ProcessArray.Length - 1
            Try
                pName = ProcessArray(n).ProcessName
            Catch ex As InvalidOperationException
                ' Under Mono the name is read only now, and a process that has ended since has none.
                pName = ""
            End Try
            Dim Proc_Id As Integer
            Proc_Id = ProcessArray(n).Id
            If pName = "ICFMR" Then
                If Proc_Id <> pID Then
                    ProcessArray(n).Kill()
                End If

            End If

        Next
    End Sub

    ''' <summary>
    ''' Deletes every file ending in .rpt directly inside the TEMP folder, or inside TMP when TEMP
    ''' is unset or empty; subfolders are not searched. When neither variable yields a folder,
    ''' nothing is deleted.
    ''' </summary>
    Public Shared Sub DeleteCrystalTempFiles()
        Dim astrFiles() As String
        Dim sEntry As String
        Dim sTemp As String

        sTemp = Environment.GetEnvironmentVariable("TEMP")

        If sTemp = String.Empty Then
            sTemp = Environment.GetEnvironmentVariable("TMP")
        End If

        If sTemp <> String.Empty Then

            astrFiles = Directory.GetFiles(sTemp)

            ' A file that cannot be deleted, for example one still in use, is skipped silently and
            ' the loop goes on.
            For Each sEntry In astrFiles
                Try
                    If sEntry Like "*.rpt" Then
                        File.Delete(sEntry)
                    End If
                Catch ex As Exception

                End Try
            Next
        End If
    End Sub

End Class
