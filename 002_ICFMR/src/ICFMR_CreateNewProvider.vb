' Collects a provider name, number and fiscal year end, checks them, and sets up that provider's
' data on disk. One subfolder name, made from the trimmed number and the dash-formatted date,
' names both the new folder and the blank database copied into it. Once the copy succeeds, the
' shared provider values are set before the main form, cost report and database update are called.
' A failure before the database is in place removes the empty folder so the name can be retried.
Imports System.IO

Public Class ICFMR_CreateNewProvider
    Private Sub ICFMR_CreateNewProvider_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '--- set the cursor to name textbox
        txtNewProvName.Select()
    End Sub

    Private Sub BtnAddProv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddProv.Click
        Dim DB_Path As String
        ' Running from a bin folder puts data in a sibling Data folder, so "...\App\bin\" becomes
        ' "...\App\Data\"; otherwise data sits under the base folder.
        If System.AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            DB_Path = System.AppDomain.CurrentDomain.BaseDirectory.Replace("\bin", "\Data")
        Else
            DB_Path = System.AppDomain.CurrentDomain.BaseDirectory & "data\"
        End If
        Dim NewSubFolder As String
        ' The name is built before any check, but it is never used unless the checks below pass.
        ' For example, number " 123 " and a formatted date of "a/b/c" give "123_a-b-c".
        NewSubFolder = txtNewProvNo.Text.Trim + "_" + Replace(GetDateFormat(DtpNewProvFisYrEnd.Text), "/", "-")
        Dim Path As String
        Path = DB_Path & NewSubFolder

        If txtNewProvName.Text.Trim = "" Then
            MsgBox("Please enter Provider Name.", MsgBoxStyle.Critical, "Error")
            txtNewProvName.Select()

        ElseIf txtNewProvNo.Text.Trim = "" Or DtpNewProvFisYrEnd.Text.Trim = "" Then
            MsgBox("Provider number and provider's fiscal year end date must be entered", MsgBoxStyle.Critical, "Error")
            txtNewProvNo.Select()
        ElseIf DtpNewProvFisYrEnd.Value <= #07/01/2005# Or DtpNewProvFisYrEnd.Value >= #06/29/2007# Then
            MsgBox("Provider's Fiscal Year End should be between 07/01/2005 and 06/29/2007." + vbCrLf + vbCrLf + _
            "For additional information, please visit Contoso Solutions at" + vbCrLf + _
            "www.contoso.example or e-mail John Doe at john.doe@contoso.example.", MsgBoxStyle.Information, "Information")
            DtpNewProvFisYrEnd.Select()
        Else
            ' Refusing an existing folder leaves an earlier provider's database untouched.
            If Directory.Exists(Path) Then
                MsgBox("Provider directory already exists." + vbCrLf + "Please enter other provider number and provider's fiscal year end date.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            Else
                ' Choosing Cancel leaves the form open with nothing created.
                If MsgBox("Add Provider as ' " + txtNewProvName.Text + " ' ? " + vbCrLf + vbCrLf + _
               " A new sub-directory will be created for this Provider by responding OK." + vbCrLf + _
               "The sub-directory will be created as ..." + vbCrLf + vbCrLf _
               + Path, MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Confirm") = MsgBoxResult.Ok Then
                    Try
                        Directory.CreateDirectory(Path)
                        ' The blank database is taken from the folder above Data (from data itself
                        ' without bin) and renamed after the new subfolder.
                        File.Copy(Replace(DB_Path, "\Data", "") + "AccessDB.mdb", Path + "\" + NewSubFolder + ".mdb")
                        ' These shared values are in place before the main form and cost-report
                        ' calls below run.
                        CurrentDataFolderName = NewSubFolder
                        FacilityName = txtNewProvName.Text
                        VendorNumber = txtNewProvNo.Text
                        ProvidersFiscalYearEnd = DtpNewProvFisYrEnd.Value
                        ObjMainForm.Sub_FacilityName()
                        ObjMainForm.Sub_AddSubMenu(NewSubFolder)
                        OpenCostReportFromMenu(sender, e)
                        DataFileOpen = True
                        Call UpdateDatabaseOnLoad()
                        MsgBox("New provider directory created.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
                        Me.Close()
                    Catch ex As Exception
                        ' A folder left without its database would refuse every retry as existing.
                        If Directory.Exists(Path) And Not File.Exists(Path + "\" + NewSubFolder + ".mdb") Then Directory.Delete(Path)
                        MessageBox.Show("Err Msg: " + ex.Message)
                        If ex.InnerException IsNot Nothing Then
                            MessageBox.Show("Inner Exc: " + ex.InnerException.ToString())
                        End If
                        ' The error text appears a second time here, as the caption of the last
                        ' box.
                        MessageBox.Show("Error Occurred while creating New Provider", ex.Message)
                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub txtNewProvNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewProvNo.KeyPress
        ClsCommonValidation.Sub_NumKeyPress(e)
        ' When the shared key check marks the key as handled, focus goes back to the number box.
        If e.Handled = True Then
            txtNewProvNo.Focus()
        End If
    End Sub
End Class
