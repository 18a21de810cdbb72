Imports System.Data.OleDb

''' <summary>
''' Utilities > Bring Forward: copies the entries of an earlier cost report (another provider folder
''' under data) into the open one, line by line on the same schedule lines.
''' </summary>
Public Class ICFMR_BringForward
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cmb_Folder As System.Windows.Forms.ComboBox
    Friend WithEvents LblResult As System.Windows.Forms.Label
    Friend WithEvents BtnBringForward As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Cmb_Folder = New System.Windows.Forms.ComboBox
        Me.LblResult = New System.Windows.Forms.Label
        Me.BtnBringForward = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Brown
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the earlier cost report whose entries are brought forward:"
        '
        'Cmb_Folder
        '
        Me.Cmb_Folder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_Folder.Location = New System.Drawing.Point(16, 44)
        Me.Cmb_Folder.Name = "Cmb_Folder"
        Me.Cmb_Folder.Size = New System.Drawing.Size(400, 21)
        Me.Cmb_Folder.TabIndex = 1
        '
        'LblResult
        '
        Me.LblResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblResult.ForeColor = System.Drawing.Color.Brown
        Me.LblResult.Location = New System.Drawing.Point(16, 76)
        Me.LblResult.Name = "LblResult"
        Me.LblResult.Size = New System.Drawing.Size(400, 40)
        Me.LblResult.TabIndex = 2
        '
        'BtnBringForward
        '
        Me.BtnBringForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnBringForward.ForeColor = System.Drawing.Color.Brown
        Me.BtnBringForward.Location = New System.Drawing.Point(112, 124)
        Me.BtnBringForward.Name = "BtnBringForward"
        Me.BtnBringForward.Size = New System.Drawing.Size(112, 23)
        Me.BtnBringForward.TabIndex = 3
        Me.BtnBringForward.Text = "&Bring Forward"
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Brown
        Me.btnCancel.Location = New System.Drawing.Point(232, 124)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'ICFMR_BringForward
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(432, 161)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.BtnBringForward)
        Me.Controls.Add(Me.LblResult)
        Me.Controls.Add(Me.Cmb_Folder)
        Me.Controls.Add(Me.Label1)
        Me.Location = New System.Drawing.Point(220, 220)
        Me.Name = "ICFMR_BringForward"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Bring Forward"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private strDataPath As String

    Private Sub ICFMR_BringForward_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strFolder As String
        If System.AppDomain.CurrentDomain.BaseDirectory.IndexOf("bin") > 0 Then
            strDataPath = System.AppDomain.CurrentDomain.BaseDirectory.Replace("\bin\", "\data\")
        Else
            strDataPath = System.AppDomain.CurrentDomain.BaseDirectory & "data\"
        End If
        If clsCommonFunction.DataFileOpen = False Then
            LblResult.Text = "No cost report is open."
            BtnBringForward.Enabled = False
            Exit Sub
        End If
        ' Every provider folder but the open one.
        For Each strFolder In System.IO.Directory.GetDirectories(strDataPath)
            strFolder = System.IO.Path.GetFileName(strFolder)
            If strFolder <> clsCommonFunction.CurrentDataFolderName Then
                Cmb_Folder.Items.Add(strFolder)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies every line that has an entry in strFolder's report onto the line with the same key in
    ''' the open report (the entry columns both reports have). Returns the number of lines copied.
    ''' </summary>
    Public Function Func_BringForward(ByVal strFolder As String) As Integer
        Dim conFrom As New OleDbConnection
        Dim intPage, intCopied As Integer
        Dim dtFrom, dtTo As DataTable
        Dim drLine As DataRow
        Dim dcColumn As DataColumn
        Dim strKey, strColumn As String
        Dim lstColumns As List(Of String)
        Dim cmdUpdate As OleDbCommand
        conFrom.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDataPath & strFolder & "\" & strFolder & ".mdb"
        conFrom.Open()
        Try
            For intPage = 1 To 25
                dtFrom = ICFMR_EmptyEntries.Func_GetScheduleLines(conFrom, intPage)
                dtTo = ICFMR_EmptyEntries.Func_GetScheduleLines(clsCommonFunction.con, intPage)
                If Not dtFrom Is Nothing And Not dtTo Is Nothing Then
                    strKey = ""
                    lstColumns = New List(Of String)
                    For Each dcColumn In dtTo.Columns
                        If UCase(dcColumn.ColumnName).EndsWith("_PK") Then
                            strKey = dcColumn.ColumnName
                        ElseIf ICFMR_EmptyEntries.Func_IsEntryColumn(dcColumn, intPage) And dtFrom.Columns.Contains(dcColumn.ColumnName) Then
                            lstColumns.Add(dcColumn.ColumnName)
                        End If
                    Next
                    If strKey <> "" And lstColumns.Count > 0 Then
                        For Each drLine In dtFrom.Rows
                            If Not ICFMR_EmptyEntries.Func_IsEmptyLine(drLine, intPage) Then
                                cmdUpdate = New OleDbCommand
                                cmdUpdate.CommandText = "UPDATE Page" & intPage & " SET " & String.Join(" = ?, ", lstColumns.ToArray()) & " = ? WHERE " & strKey & " = ?"
                                cmdUpdate.Connection = clsCommonFunction.con
                                For Each strColumn In lstColumns
                                    cmdUpdate.Parameters.AddWithValue("?", drLine(strColumn))
                                Next
                                cmdUpdate.Parameters.AddWithValue("?", drLine(strKey))
                                intCopied = intCopied + cmdUpdate.ExecuteNonQuery()
                            End If
                        Next
                    End If
                End If
            Next
        Finally
            conFrom.Close()
        End Try
        Return intCopied
    End Function

    Private Sub BtnBringForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBringForward.Click
        Dim strFolder As String
        If Cmb_Folder.SelectedIndex = -1 Then
            MessageBox.Show("Please select the cost report to bring forward from.", "Bring Forward")
            Exit Sub
        End If
        strFolder = Cmb_Folder.SelectedItem.ToString()
        If MessageBox.Show("The entries of " & strFolder & " will be copied into " & clsCommonFunction.CurrentDataFolderName & "," & vbCrLf & _
            "replacing its entries on the same lines.", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
            Exit Sub
        End If
        Try
            LblResult.Text = Func_BringForward(strFolder) & " line(s) brought forward from " & strFolder & "."
        Catch ex As Exception
            LblResult.Text = "Bring forward stopped: " & ex.Message
        End Try
        MessageBox.Show(LblResult.Text, "Bring Forward")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
