' Deletes the folder that holds one provider's cost report under the application's data directory.
' The folder is named from the provider number and the chosen fiscal year end date. The delete
' button checks the input and asks the user to confirm. If the folder is the report currently
' open, it asks a second time and closes the connection con first. It then deletes the folder, and
' if that report was open, resets the shared state to no open report.
Imports System.IO
Imports System
Imports System.Data
Imports System.Data.OleDb
Public Class ICFMR_pageDeleteProvider

    '--------------------------Exit Form-----------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Btn_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_delete.Click
        Dim strProNo As String
        Dim dataSource As String
        Dim dtDueDate As String
        Dim strYearEnd As String
        Environment.CurrentDirectory = System.AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data")

        ' Running from a path that contains "bin" maps \bin\ to \data\; any other location uses a
        ' data subfolder of the base directory.
        If System.AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            dataSource = System.AppDomain.CurrentDomain.BaseDirectory().Replace("\bin\", "\data\")
        Else
            dataSource = System.AppDomain.CurrentDomain.BaseDirectory + "data\"
        End If

        strProNo = Me.txt_prono.Text
        ' CDate raises an exception here if the picker text cannot be read as a date, before any
        ' check runs.
        dtDueDate = GetDateFormat(CDate(DateTimePicker1.Text))
        ' An empty provider number, or one over 15 characters, is rejected before any path is
        ' built.
        If strProNo.Length > 15 Or strProNo.Length = 0 Then
            MsgBox("The Provider number must be between 1 to 15  digits!...")
            Exit Sub
        ElseIf strProNo = "" Or dtDueDate = "" Then
            MsgBox("Provider Name, Number and provider's fiscal year end date must be entered. ")
            Exit Sub

        End If
        ' Each "/" becomes "-" because a slash would split the path, so the folder name is the
        ' provider number, an underscore, then the converted date.
        strYearEnd = Replace(dtDueDate, "/", "-")
        dataSource = dataSource + strProNo + "_" + strYearEnd
        Dim dirProvider As New DirectoryInfo(dataSource)
        If dirProvider.Exists Then
            ' A CurrentDataFolderName of eight spaces is treated as no provider selected.
            If CurrentDataFolderName = "        " Then
                MsgBox("Please select provider")
            Else
                Try
                    Dim myMsgBoxResult As Object = MessageBox.Show("Are you sure you want to delete this cost report?", "Confirm", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    ' Choosing No or Cancel leaves without deleting anything.
                    If (myMsgBoxResult = MsgBoxResult.Yes) Then

                        ' The folder name is the text after the last backslash, compared with the
                        ' report now in use.
                        If CurrentDataSelected = dataSource.Substring(dataSource.LastIndexOf("\") + 1) Then
                            Dim CheckDelete1 As Object = MessageBox.Show("You are deleting the Cost Report you are currently working on. Are you sure you want to delete this Cost Report?", "Confirm", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If (CheckDelete1 = MsgBoxResult.Yes) Then

                                If con.State = ConnectionState.Open Then
                                    con.Dispose()
                                    con.Close()
                                End If
                            Else : Exit Sub
                            End If
                        End If
                    Else : Exit Sub
                    End If
                    ' True deletes the folder with all its files and subfolders; any failure goes
                    ' to the handler below.
                    dirProvider.Delete(True)
                    ObjMainForm.Sub_FormReportsMenu()
                    ' Only when the deleted report was the open one are the data flag, connection
                    ' string and selection reset.
                    If CurrentDataSelected = dataSource.Substring(dataSource.LastIndexOf("\") + 1) Then
                        DataFileOpen = False
                        con.ConnectionString = ConnStringBlank()
                        CurrentDataSelected = "Data"
                        Page_ShowGridData()
                        ObjMainForm.Sub_SetTopLabel()
                        ' The menus that belong to an open report return to their state at start.
                        ObjMenuItem.Enabled = False
                        ObjMenuItemFile.MenuItems(7).Enabled = False
                    End If
                    MsgBox("Folder deleted successfuly !....")
                    Me.Close()
                Catch ex As Exception
                    ' On failure the form stays open, so the user can retry.
                    MsgBox(ex.ToString)
                End Try
            End If
        Else
            MsgBox("The following sub directory cannot be located !....")
        End If
    End Sub

    Private Sub ICFMR_pageDeleteProvider_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txt_prono.Select()
    End Sub

    Private Sub txt_prono_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_prono.KeyPress
        ' The shared validation marks unwanted keys as handled, so they never reach the box.
        ClsCommonValidation.Sub_NumKeyPress(e)
        If e.Handled = True Then
            txt_prono.Focus()
        End If
    End Sub

End Class
