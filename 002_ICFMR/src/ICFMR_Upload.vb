' Restores a provider's data from removable media. The form lists the logical drives and finds the
' highest-numbered BACKUP folder on the chosen drive. It then writes the first zipped entry of
' that folder's first file into the current provider's data folder as AccessDB.mdb. Button1_Click
' must call GetLatestFolder before it reads strSelectedDrive and strFullZipDataPath, since that
' method sets them or sets blnError instead. The load handler must already have built strPath and
' strCurrentDataFolderName, which the prompts and the target path use.
Imports System
Imports System.IO
Imports System.IO.Directory
Imports System.IO.File


Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core


Public Class ICFMR_Upload

    Dim strFullZipDataPath As String

    Dim strDirectories() As String
    Dim strPath As String
    Dim strCurrentDataFolderName As String
    ''' <summary>
    ''' Highest numeric suffix found after "BACKUP"; it is reset to 0 on each search.
    ''' </summary>
    Dim intmax As Integer = 0
    Dim strSelectedDrive As String
    ''' <summary>
    ''' Set when the drive cannot be listed; the click handler clears it again, so the next click
    ''' starts fresh.
    ''' </summary>
    Dim blnError As Boolean = False


    Private Sub ICFMR_Upload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sub_FillCombo()
        ' Maps the executable folder to its sibling data folder, e.g. "C:\App\bin\" becomes
        ' "C:\App\data\".
        strPath = System.AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\")
        strCurrentDataFolderName = strPath & clsCommonFunction.CurrentDataFolderName
    End Sub

    Sub Sub_FillCombo()
        Dim varDirectoriesNew() As String
        Dim intDrvCnt As Integer

        'populate diskette combo

        varDirectoriesNew = GetLogicalDrives()


        ' Walks the drives from last to first, inserting each at index 0, so the list ends in the
        ' order GetLogicalDrives returns.
        intDrvCnt = GetLogicalDrives.Length() - 1
        For intDrvCnt = intDrvCnt To 0 Step -1
            Cmb_Drive.Items.Insert(0, varDirectoriesNew(intDrvCnt))
        Next

        Cmb_Drive.SelectedIndex = 0

    End Sub

    Sub GetLatestFolder()

        Dim intDrvCnt As Integer
        intmax = 0
        strSelectedDrive = Cmb_Drive.Text

        Try
            ' Throws when the drive is not ready, e.g. with no diskette inserted; the message is
            ' shown and blnError tells the caller to stop.
            strDirectories = GetDirectories(strSelectedDrive)

        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
            blnError = True
            Exit Sub
        End Try

        Try

            For intDrvCnt = 0 To strDirectories.Length - 1

                ' The offsets assume a three-character root such as "A:\": characters 3 to 8 of
                ' "A:\BACKUP12" are "BACKUP", and the length check skips names with nothing after
                ' it.
                If strDirectories(intDrvCnt).Length > 9 AndAlso UCase(strDirectories(intDrvCnt).Substring(3, 6)) = "BACKUP" Then

                    ' Only a numeric suffix counts: "A:\BACKUP12" yields 12, while "A:\BACKUPOLD"
                    ' is skipped.
                    If (IsNumeric(strDirectories(intDrvCnt).Substring(9, strDirectories(intDrvCnt).Length - 9)) AndAlso intmax < (CInt(strDirectories(intDrvCnt).Substring(9, strDirectories(intDrvCnt).Length - 9)))) Then
                        intmax = CInt(strDirectories(intDrvCnt).Substring(9, strDirectories(intDrvCnt).Length - 9))
                    End If

                End If
            Next

        Catch ex As System.Exception

        End Try

        ' With no matching folder intmax stays 0, giving e.g. "A:\BACKUP0"; an error in the loop
        ' keeps the largest suffix found so far.
        strFullZipDataPath = strSelectedDrive & "BACKUP" & intmax

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim s As ZipInputStream
        Dim fs As FileStream


        GetLatestFolder()
        If blnError Then
            blnError = False
            Exit Sub
        End If
        Dim insertAnswer
        insertAnswer = MessageBox.Show("Please insert and ready diskette for this provider in drive" & strSelectedDrive, "Confirm", MessageBoxButtons.OKCancel)
        If insertAnswer = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Try

            Try
                Dim strDBFolderName As String
                strDBFolderName = clsCommonFunction.CurrentDataFolderName & ".zip"
                ' Only the first file listed is restored; an empty or missing folder throws here,
                ' and the error reaches the outer handler's message box.
                Dim strFiles() As String = Directory.GetFiles(strFullZipDataPath)
                MessageBox.Show(GetFileName(strFiles(0)))

                ' A name other than the current data folder name plus ".zip" only asks for one
                ' more confirmation; it does not stop the restore.
                If strDBFolderName <> GetFileName(strFiles(0)) Then

                    Dim otherFolderAnswer = MessageBox.Show("Diskette provider file originated from a hard disk directory location other than the currently selected provider directory as shown above. Do you wish to continue with the restore into the currently selected provider directory as shown above.", "Confirm", MessageBoxButtons.OKCancel)
                    If otherFolderAnswer = MsgBoxResult.Cancel Then
                        Exit Sub
                    End If

                End If


                Dim restoreAnswer
                ' Substring(3) drops the drive root, so "A:\BACKUP12" is shown as "BACKUP12".
                restoreAnswer = MessageBox.Show("Uploading from diskette directory  " & strFullZipDataPath.Substring(3, strFullZipDataPath.Length - 3) & " for this provider. Restoring into  " & strCurrentDataFolderName & " with backup from  " & strPath & GetFileName(strFiles(0)), "Confirm", MessageBoxButtons.OKCancel)
                If restoreAnswer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If


                Dim overwriteAnswer
                overwriteAnswer = MessageBox.Show("Directory for this provider already exists on this drive as                                                                                                         " & strCurrentDataFolderName & "                                                                        Select CANCEL to exit now , or  Select OK to overwrite the existing file.", "Confirm", MessageBoxButtons.OKCancel)
                If overwriteAnswer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If

                s = New ZipInputStream(System.IO.File.OpenRead(strFiles(0)))

            Catch ex As Exception


                ' Rethrown so the outer handler shows the message and the Finally block closes any
                ' open stream.
                Throw ex


            End Try

            Dim theEntry As ZipEntry = s.GetNextEntry()

            Do While Not IsNothing(theEntry)

                ' Every entry goes to the same fixed target, AccessDB.mdb in the current data
                ' folder, whatever name the zip stores.
                Dim directoryName As String = strCurrentDataFolderName
                Dim fileName As String = "\AccessDB.mdb"


                ' create directory
                Directory.CreateDirectory(directoryName)


                If fileName <> String.Empty Then

                    fs = File.Create(directoryName & fileName)


                    ' The buffer holds 2049 bytes (indices 0 to 2048); Read returns how many of
                    ' them were filled.
                    Dim size As Integer = 2049
                    Dim data(2048) As Byte
                    Do
                        size = s.Read(data, 0, data.Length)
                        If size > 0 Then
                            fs.Write(data, 0, size)
                        Else
                            ' Read returning 0 marks the end of the first entry: both streams are
                            ' closed and the method returns, so later entries are never read.
                            fs.Close()
                            s.Close()
                            MessageBox.Show("Update completed Successfully.!")
                            Exit Sub
                        End If

                    Loop

                End If

                ' close the zip
                s.Close()

            Loop

        Catch ex As Exception

            MessageBox.Show(ex.Message)

        Finally
            If Not fs Is Nothing Then fs.Close()
            If Not s Is Nothing Then s.Close()
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Returns the text after the last backslash, e.g. "A:\BACKUP12\prov.zip" gives "prov.zip"; a
    ''' path with no backslash comes back whole.
    ''' </summary>
    Function GetFileName(ByVal strPath As String) As Object
        Dim strFilename As String = ""
        Dim I1
        Dim arr1 As Object
        arr1 = Split(strPath, "\")
        For I1 = 0 To UBound(arr1)
            If I1 = UBound(arr1) Then
                strFilename = arr1(I1)
            End If
        Next


        Return strFilename

    End Function

End Class
