' Restores a provider database from the highest-numbered BACKUPn folder on a drive the user picks.
' Load fills the drive list and works out the local data root in strPath. Each click of Button1
' first runs GetLatestFolder, which fills the shared fields strSelectedDrive, strFullZipDataPath
' and strRestoreProviderFileName, or sets blnError. The click then checks for an ICFMR.ID marker,
' asks for confirmations, closes the shared connection in clsCommonFunction and extracts the first
' entry of the backup zip into a provider folder under strPath. Its Finally block closes the
' streams and decides whether to reopen the connection, on the restored database or on the
' previous one.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports ICFMR.clsCommonFunction

Public Class ICFMR_pageRestore

    ''' <summary>
    ''' Backup folder in use, e.g. "E:\BACKUP12", with no trailing backslash; set by
    ''' GetLatestFolder.
    ''' </summary>
    Dim strFullZipDataPath As String
    ''' <summary>
    ''' File name only, e.g. "Smith.zip"; with ".zip" removed it names both the restore folder and
    ''' the .mdb file.
    ''' </summary>
    Dim strRestoreProviderFileName As String
    Dim strDirectories() As String
    ''' <summary>
    ''' Local data root ending in a backslash, set on Load; restored provider folders are created
    ''' directly under it.
    ''' </summary>
    Dim strPath As String
    ''' <summary>
    ''' The highest BACKUPn number on the selected drive, found anew by GetLatestFolder on each click.
    ''' </summary>
    Dim intmax As Integer = 0
    Dim strSelectedDrive As String
    ''' <summary>
    ''' Set by GetLatestFolder when no backup can be used and cleared by the click handler before it
    ''' returns, so each click starts with it False.
    ''' </summary>
    Dim blnError As Boolean = False

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub ICFMR_pageRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sub_FillCombo()
        If System.AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            ' For example "C:\App\bin\" becomes "C:\App\data\"; a base such as "C:\App\" instead
            ' gets "data\" appended, giving the same result.
            strPath = System.AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\")
        Else
            strPath = System.AppDomain.CurrentDomain.BaseDirectory & "data\"
        End If
    End Sub

    Public Sub Sub_FillCombo()
        Dim strDriveNames() As String
        Dim intDrivenamecnt As Integer
        strDriveNames = System.IO.Directory.GetLogicalDrives
        intDrivenamecnt = System.IO.Directory.GetLogicalDrives.Length - 1
        ' Walking the drives from last to first and inserting each at index 0 leaves the list in
        ' the order GetLogicalDrives returns, e.g. A:\, C:\, E:\.
        While intDrivenamecnt >= 0
            Cmb_Drive.Items.Insert(0, strDriveNames(intDrivenamecnt))
            intDrivenamecnt -= 1
        End While
        ' The first drive is preselected, so Cmb_Drive.Text holds a drive root when
        ' GetLatestFolder reads it.
        Cmb_Drive.SelectedIndex = 0
    End Sub

    Public Sub GetLatestFolder()
        Dim strtempFileName As String
        Dim intFilesCount As Integer

        ' Reset on each call so a maximum found on a previously selected drive can't carry over.
        intmax = 0
        strSelectedDrive = Cmb_Drive.Text
        Try
            strDirectories = System.IO.Directory.GetDirectories(strSelectedDrive)
        Catch Exp As Exception
            MessageBox.Show(Exp.Message)
            blnError = True
            Exit Sub
        End Try

        ' Any error inside this loop stops the scan, and the highest number found so far is kept.
        Try
            For intFilesCount = 0 To strDirectories.Length - 1
                If strDirectories(intFilesCount).Length > strSelectedDrive.Length + 6 Then
                    ' "BACKUP" follows the drive root ("E:\" or "/"). For "E:\BACKUP12", characters
                    ' 3 to 8 give "BACKUP" and the rest gives 12. The length check above ensures
                    ' at least one character follows "BACKUP".
                    If UCase(strDirectories(intFilesCount).Substring(strSelectedDrive.Length, 6)) = "BACKUP" Then
                        If IsNumeric(strDirectories(intFilesCount).Substring(strSelectedDrive.Length + 6)) Then
                            If intmax < CInt(strDirectories(intFilesCount).Substring(strSelectedDrive.Length + 6)) Then
                                intmax = CInt(strDirectories(intFilesCount).Substring(strSelectedDrive.Length + 6))
                            End If

                        End If
                    End If
                End If
            Next
        Catch Exp As Exception

        End Try
        ' Covers both no matching folder and a folder numbered only 0.
        If intmax = 0 Then
            blnError = True
            MessageBox.Show("There is no backup folder on the selected media!", "Upload from diskette (or other media)", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' For example "E:\" & "BACKUP" & 12 gives "E:\BACKUP12".
        strFullZipDataPath = strSelectedDrive & "BACKUP" & intmax
        For intFilesCount = 0 To System.IO.Directory.GetFiles(strFullZipDataPath).Length - 1
            ' Matches ".zip" anywhere in the full path, case-sensitively, and the first match
            ' wins; if no file matches, strRestoreProviderFileName keeps its earlier value.
            If System.IO.Directory.GetFiles(strFullZipDataPath).GetValue(intFilesCount).indexof(".zip") <> -1 Then
                strtempFileName = CType(System.IO.Directory.GetFiles(strFullZipDataPath).GetValue(intFilesCount), String)
                If strtempFileName = "" Then
                    Exit For
                End If
                strRestoreProviderFileName = System.IO.Path.GetFileName(strtempFileName)
                Exit For
            End If
        Next
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strFileName As String
        Dim objZipEntry As ZipEntry
        Dim strDataFileName As String
        Dim objAnswer As Object
        Dim strUnZippedDataFileName As String
        Dim zipin As ZipInputStream
        Dim intReadSize As Integer
        Dim fileoutstream As System.IO.FileStream
        Dim buffer() As Byte
        Dim blnRestored As Boolean = False

        GetLatestFolder()
        If blnError = True Then
            blnError = False
            Exit Sub
        End If
        ' TrimEnd shows the drive as "E:" rather than "E:\".
        objAnswer = MessageBox.Show("Ready to begin upload (restore). If using diskette media," & vbCrLf & "please insert and ready diskette before proceeding. Based on" & vbCrLf & "drive selection, 'BACKUPx' folder will be used from drive " & strSelectedDrive.TrimEnd("\"c) & ".", "Information", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

        ' MessageBox.Show returns a DialogResult whose Cancel value equals MsgBoxResult.Cancel
        ' (2), so this late-bound comparison detects Cancel.
        If objAnswer = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' A folder without the ICFMR.ID marker file is refused before any data is touched.
        If Not File.Exists(strFullZipDataPath & "\ICFMR.ID") Then
            MessageBox.Show("This media can not be used for uploading data." & vbCrLf & "A properly created backup folder is not present." & vbCrLf & "This upload run has been terminated!", "Error", MessageBoxButtons.OK)
            Exit Sub
        End If

        Try
            Try
                ' Comparing the expected name (current folder plus ".zip") with the backup's zip
                ' name detects a backup of a different provider; the user may still go on.
                strFileName = clsCommonFunction.CurrentDataFolderName & ".zip"
                Dim FilesList() As String = Directory.GetFiles(strFullZipDataPath)
                Dim FilesList_Count As Integer
                Dim intAnswer As Integer
                ' Takes the first file whose name ends in lower-case ".zip". If none does, the
                ' counter ends at FilesList.Length, the next index throws, and the outer Catch
                ' shows the message before the connection has been closed.
                For FilesList_Count = 0 To FilesList.Length - 1
                    If FilesList(FilesList_Count).Substring(Len(FilesList(FilesList_Count)) - 4, 4) = ".zip" Then
                        Exit For
                    End If
                Next
                Dim strZipFileName As String = System.IO.Path.GetFileName(FilesList(FilesList_Count))

                If strFileName <> strZipFileName Then
                    intAnswer = MessageBox.Show("Provider files originated from a hard disk folder" & vbCrLf & "location other than the currently selected provider." & vbCrLf & vbCrLf & "Do you wish to attempt to restore to the original provider's" & vbCrLf & "folder?", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    If intAnswer = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If
                End If
                ' Substring drops the drive root, so "E:\BACKUP12" is shown as "BACKUP12".
                objAnswer = MessageBox.Show("Uploading (restoring) from media folder  " & strFullZipDataPath.Substring(strSelectedDrive.Length) & " for this provider." & vbCrLf & vbCrLf & "Restoring To: " & strPath & strRestoreProviderFileName.Replace(".zip", "") & vbCrLf & "Using: LanraLor Technologies, ICF/MR v12 " & clsCommonFunction.StrCreateDate & ".", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                If objAnswer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
                ' The database is closed before it is overwritten. The Finally block reopens it
                ' only when it is closed and a report is open, so cancelling before this point
                ' leaves the current connection alone, and with no report open nothing is reopened.
                clsCommonFunction.con.Close()
                zipin = New ZipInputStream(File.OpenRead(FilesList(FilesList_Count)))

            Catch Exp As Exception
                ' Rethrown so any failure up to here reaches the outer Catch and the Finally
                ' block.
                Throw Exp
            End Try

            ' Only the first entry is read; its own name is ignored, and the target names come
            ' from the zip file name.
            objZipEntry = zipin.GetNextEntry()
            If Not IsNothing(objZipEntry) Then

                ' For strPath "C:\App\data\" and "Smith.zip" this gives folder
                ' "C:\App\data\Smith", temporary file "\SmithTEMPXXX.mdb" and final file
                ' "\Smith.mdb".
                strFileName = strPath & strRestoreProviderFileName.Replace(".zip", "")
                strDataFileName = System.IO.Path.GetFileName(strFileName)
                strUnZippedDataFileName = "\" & strDataFileName & "TEMPXXX.mdb"
                strDataFileName = "\" & strDataFileName & ".mdb"
                If Not System.IO.Directory.Exists(strFileName) Then
                    System.IO.Directory.CreateDirectory(strFileName)
                Else
                    objAnswer = MessageBox.Show("Folder for this provider already exists on this drive" & vbCrLf & vbCrLf & "Select OK to overwrite the existing files in this folder" & vbCrLf & "or CANCEL to exit now.", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
                    If objAnswer = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If

                End If
                If strDataFileName <> String.Empty Then
                    ' Extracting to a temporary file first means the existing .mdb is overwritten
                    ' only after the whole entry has been read; a failure while reading leaves it
                    ' untouched.
                    fileoutstream = File.Create(strFileName & strUnZippedDataFileName)
                    intReadSize = 2049
                    ' ReDim with upper bound 2048 gives a 2049-byte buffer; Read returns 0 at the
                    ' end of the entry, which ends the loop.
                    ReDim buffer(2048)
                    While (True)
                        intReadSize = zipin.Read(buffer, 0, buffer.Length)
                        If intReadSize > 0 Then
                            fileoutstream.Write(buffer, 0, intReadSize)
                        Else
                            Exit While
                        End If
                    End While
                    fileoutstream.Close()
                    File.Copy(strFileName & strUnZippedDataFileName, strFileName & strDataFileName, True)
                    File.Delete(strFileName & strUnZippedDataFileName)
                    blnRestored = True
                End If
            Else
                ' An archive with no entries ends in the outer Catch, which shows this message.
                Throw New Exception("The backup file holds no data to restore.")
            End If

            ' A restore can make a provider folder anew: the Cost Reports menu is built again, as
            ' the delete does.
            clsCommonFunction.ObjMainForm.Sub_FormReportsMenu()
            ' Set only after a completed extraction.
            clsCommonFunction.blnRestoreFlag = True
            MessageBox.Show("Upload Completed Successfully!", "ICF/MR v12")


        Catch Exp As Exception
            MessageBox.Show(Exp.Message)
        Finally
            ' Both streams are still Nothing if the failure came before they were created, hence
            ' the checks.
            If Not zipin Is Nothing Then
                zipin.Close()
            End If
            If Not fileoutstream Is Nothing Then
                fileoutstream.Close()
            End If

            If clsCommonFunction.con.State = ConnectionState.Closed And clsCommonFunction.DataFileOpen And blnRestored Then
                ' For example data root "C:\App\data\" and "Smith.zip" give Data Source
                ' "C:\App\data\Smith\Smith.mdb"; the restored provider then becomes the current
                ' one.
                clsCommonFunction.con.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strPath & strRestoreProviderFileName.Replace(".zip", "") & "\" & strRestoreProviderFileName.Replace(".zip", ".mdb")
                clsCommonFunction.con.Open()
                clsCommonFunction.CurrentDataFolderName = strRestoreProviderFileName.Replace(".zip", "")
                clsCommonFunction.CurrentDataSelected = clsCommonFunction.CurrentDataFolderName
                clsCommonFunction.DataFileOpen = True
                clsCommonFunction.setFacilityDetails()
                clsCommonFunction.ObjMainForm.Sub_SetTopLabel()
                clsCommonFunction.Page_ShowGridData()
            ElseIf clsCommonFunction.con.State = ConnectionState.Closed And clsCommonFunction.DataFileOpen Then
                ' Cancelled or failed after the close: the report that was open is opened again.
                clsCommonFunction.con.Open()
            End If

        End Try
        ' Reached only after success or a caught error; every Exit Sub path above skips it and
        ' leaves the form open for another try.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash, e.g. "E:\BACKUP12\Smith.zip" gives "Smith.zip";
    ''' an empty string, or a path ending in a backslash, gives "". Only the last index assigns the
    ''' result.
    ''' </summary>
    Public Function GetFileName(ByVal strPath As String)
        Dim farray As Object = Split(strPath, "\")
        Dim strFileName As String
        Dim count As Object
        For count = 0 To UBound(farray)
            If count = UBound(farray) Then
                strFileName = farray(count)
            End If
        Next
        Return strFileName

    End Function

    ''' <summary>
    ''' Closes the form without touching the connection or any files.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
