Imports System.IO
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip

Public Class ICFMR_Download

    Private strCurrentDataFolderName As String
    Private intMax As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ICFMR_Download_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the base directory is "C:\App\bin\", this becomes "C:\App\data\" followed by the
        ' folder name. A path with no "\bin\" gets "data\" appended, as in ICFMR_pageRestore.
        strCurrentDataFolderName = System.AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\") & IIf(System.AppDomain.CurrentDomain.BaseDirectory.IndexOf("\bin\") < 0, "data\", "") & clsCommonFunction.CurrentDataFolderName
        Call Sub_FillCombo()
    End Sub

    Public Sub Sub_FillCombo()
        Dim intRow As Integer
        Dim strDrives() As String
        strDrives = System.IO.Directory.GetLogicalDrives
        intRow = System.IO.Directory.GetLogicalDrives.Length - 1
        Do While intRow >= 0
            ' Walking from the last drive to the first while inserting at 0 keeps the order
            ' GetLogicalDrives returns.
            Cmb_Drive.Items.Insert(0, strDrives(intRow))
            intRow = intRow - 1
        Loop
        Cmb_Drive.SelectedIndex = 0
    End Sub

#Region "Zip File function"
    Public Shared Sub ZipFile(ByVal strFileToZip As String, ByVal strZippedFile As String, _
                              ByVal nCompressionLevel As Integer, ByVal nBlockSize As Integer)

        ' Depending on the directory this could be very large and would require More attention to the code to handle large file 

        If File.Exists(strFileToZip) = False Then
            Throw New FileNotFoundException("The specified file " & strFileToZip & "could not be found. Zipping aborted.")
        End If

        Dim objInStream As FileStream = New FileStream(strFileToZip, FileMode.Open, FileAccess.Read)
        Dim objOutStream As FileStream = File.Create(strZippedFile)
        Dim objZipOutStream As ZipOutputStream = New ZipOutputStream(objOutStream)

        ' Every archive holds one entry with this fixed name, whatever the source file is called.
        Dim objZipEntry As ZipEntry = New ZipEntry("ZippedFile")

        objZipOutStream.PutNextEntry(objZipEntry)
        objZipOutStream.SetLevel(nCompressionLevel)

        ' In VB the array bound is the upper index, so this holds nBlockSize + 1 bytes.
        Dim abyBuffer(nBlockSize) As Byte
        Dim nSizeRead As Integer = objInStream.Read(abyBuffer, 0, abyBuffer.Length)
        objZipOutStream.Write(abyBuffer, 0, nSizeRead)
        Try
            Do While (nSizeRead < objInStream.Length)
                Dim nChunkSize As Integer = objInStream.Read(abyBuffer, 0, abyBuffer.Length)
                objZipOutStream.Write(abyBuffer, 0, nChunkSize)
                nSizeRead += nChunkSize
            Loop
        Catch Excpt As Exception
            objInStream.Close()
            objOutStream.Close()
            Throw Excpt
        End Try
        objZipOutStream.Finish()
        objZipOutStream.Close()
        objInStream.Close()
    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FilesinFolder() As String = System.IO.Directory.GetFiles(strCurrentDataFolderName)
        Dim CurrentFile As String
        Dim i, j As Integer
        Dim crc As ICSharpCode.SharpZipLib.Checksum.Crc32 = New ICSharpCode.SharpZipLib.Checksum.Crc32()
        Dim s As String()
        Dim strDriveName As String = Cmb_Drive.Text
        Dim zStream As ZipOutputStream
        MessageBox.Show("Please insert and ready diskette for this provider in drive" & strDriveName)

        Try
            Dim NewDir As String
            j = 1
            intMax = 0
            s = Directory.GetDirectories(strDriveName)
            For i = 0 To s.Length - 1
                ' A length over the root's plus 6 keeps both Substring calls in range and leaves at
                ' least one character for the number.
                If s(i).Length > strDriveName.Length + 6 Then
                    ' The name "BACKUP" starts right after the drive root ("A:\" or "/") and the
                    ' number 6 characters later. For example, "E:\BACKUP12" gives 12.
                    If UCase(s(i).Substring(strDriveName.Length, 6)) = "BACKUP" Then
                        If IsNumeric(s(i).Substring(strDriveName.Length + 6)) Then
                            If intMax < CInt(s(i).Substring(strDriveName.Length + 6)) Then

                                intMax = CInt(s(i).Substring(strDriveName.Length + 6))
                            End If
                        End If
                        ' j stays 1 when no BACKUP folder is found.
                        j = intMax + 1
                    End If
                End If

            Next
            Dim response = System.Windows.Forms.MessageBox.Show("Creating directory BACKUP" & j & " on diskette for this provider from folder " & strCurrentDataFolderName, "Confirm", MessageBoxButtons.OKCancel)
            If response = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            ' Drive names from GetLogicalDrives end in a backslash, so this gives a path like
            ' "A:\BACKUP3".
            NewDir = strDriveName + "BACKUP" & j
            Directory.CreateDirectory(NewDir)

            ' The archive takes the provider folder's name, which the upload compares with the open
            ' provider's.
            Dim zipfilename As String = clsCommonFunction.CurrentDataFolderName
            zStream = New ZipOutputStream(System.IO.File.Create(NewDir & "\" & zipfilename & ".zip"))
            zStream.SetLevel(6)

            MessageBox.Show("New directory created for this provider. Copying provider data files into BACKUP" & j & "   next.")
            For Each CurrentFile In FilesinFolder
                '*** Copy flat files only
                If Path.GetExtension(CurrentFile) = ".mdb" Then
                    Dim oFileStream As FileStream = File.OpenRead(CurrentFile)
                    ' The whole file is read into memory. An upper bound of Length - 1 gives
                    ' exactly Length bytes, and an empty file gives an empty array.
                    Dim abyBuffer(CInt(oFileStream.Length - 1)) As Byte
                    oFileStream.Read(abyBuffer, 0, abyBuffer.Length)

                    ' The entry name is the full source path.
                    Dim objZipEntry As ZipEntry = New ZipEntry(CurrentFile)
                    objZipEntry.DateTime = DateTime.Now()
                    ' Size and CRC are set before PutNextEntry so the entry header carries them.
                    objZipEntry.Size = oFileStream.Length

                    oFileStream.Close()

                    crc.Reset()
                    crc.Update(abyBuffer)
                    objZipEntry.Crc = crc.Value

                    zStream.PutNextEntry(objZipEntry)
                    zStream.Write(abyBuffer, 0, abyBuffer.Length)

                End If
            Next
            zStream.Finish()
            zStream.Close()
            ' The marker ICFMR_pageRestore requires before it restores from this folder.
            File.WriteAllText(NewDir & "\ICFMR.ID", zipfilename)

            MessageBox.Show(" Download completed successfully!")

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Closing finishes the archive, which fails again on a full diskette.
            Try
                If Not zStream Is Nothing Then zStream.Close()
            Catch
            End Try
        End Try

    End Sub
   
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
