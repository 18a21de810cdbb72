Imports System.Data.OleDb

''' <summary>
''' Utilities > Bring Forward: copies the entries of an earlier cost report of the same provider
''' (another folder under data) into the open one, every page whole.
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

    ''' <summary>
    ''' The columns of page 1 that stay the open report's own: its name, number and period.
    ''' </summary>
    Private Shared ReadOnly mStrOwnColumns() As String = {"Pg1_FacilityName", "Pg1_ICFMRVendorNo", "Pg1_PeriodForm", "Pg1_PeriodTo"}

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
        ' The provider's earlier reports: the folders named, as New Cost Report names them, by the
        ' open report's number and a fiscal year end before its own.
        For Each strFolder In System.IO.Directory.GetDirectories(strDataPath)
            strFolder = System.IO.Path.GetFileName(strFolder)
            If strFolder.StartsWith(Split(clsCommonFunction.CurrentDataFolderName, "_")(0) & "_") AndAlso Func_YearEnd(strFolder) < Func_YearEnd(clsCommonFunction.CurrentDataFolderName) Then
                Cmb_Folder.Items.Add(strFolder)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The fiscal year end in a provider folder's name, number_MM-dd-yyyy; the latest date when the
    ''' name holds none.
    ''' </summary>
    Private Shared Function Func_YearEnd(ByVal strFolder As String) As Date
        Dim dtmEnd As Date
        If Date.TryParseExact(Mid(strFolder, InStr(strFolder, "_") + 1), "MM-dd-yyyy", Nothing, Globalization.DateTimeStyles.None, dtmEnd) Then Return dtmEnd
        Return Date.MaxValue
    End Function

    ''' <summary>
    ''' Replaces the rows of every page of the open report (ICFMR_EmptyEntries.mStrTables: Schedule E
    ''' and the adjustments for income with the adjustments and allowable expenses they made
    ''' included) with those of strFolder's report, under the same keys, in the columns both reports
    ''' have; page 1 keeps the open report's own name, number and period. Returns the number of rows
    ''' copied.
    ''' </summary>
    Public Function Func_BringForward(ByVal strFolder As String) As Integer
        Dim conFrom As New OleDbConnection
        Dim intCopied As Integer
        Dim dtFrom, dtTo As DataTable
        Dim drLine As DataRow
        Dim dcColumn As DataColumn
        Dim strTable, strColumn As String
        Dim lstColumns As List(Of String)
        Dim cmdCopy As OleDbCommand
        conFrom.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDataPath & strFolder & "\" & strFolder & ".mdb"
        conFrom.Open()
        Try
            For Each strTable In ICFMR_EmptyEntries.mStrTables
                dtFrom = ICFMR_EmptyEntries.Func_GetTable(conFrom, strTable)
                dtTo = ICFMR_EmptyEntries.Func_GetTable(clsCommonFunction.con, strTable)
                If dtFrom Is Nothing Or dtTo Is Nothing Then Continue For
                lstColumns = New List(Of String)
                For Each dcColumn In dtTo.Columns
                    If dtFrom.Columns.Contains(dcColumn.ColumnName) Then lstColumns.Add(dcColumn.ColumnName)
                Next
                cmdCopy = New OleDbCommand
                cmdCopy.Connection = clsCommonFunction.con
                cmdCopy.CommandText = "DELETE FROM " & strTable
                cmdCopy.ExecuteNonQuery()
                cmdCopy.CommandText = "INSERT INTO " & strTable & " (" & String.Join(", ", lstColumns.ToArray()) & ") VALUES (" & _
                    String.Join(", ", lstColumns.ConvertAll(Function(s) "?").ToArray()) & ")"
                For Each drLine In dtFrom.Rows
                    cmdCopy.Parameters.Clear()
                    For Each strColumn In lstColumns
                        If strTable = "Page1" And Array.IndexOf(mStrOwnColumns, strColumn) >= 0 And dtTo.Rows.Count > 0 Then
                            cmdCopy.Parameters.AddWithValue("?", dtTo.Rows(0)(strColumn))
                        Else
                            cmdCopy.Parameters.AddWithValue("?", drLine(strColumn))
                        End If
                    Next
                    intCopied = intCopied + cmdCopy.ExecuteNonQuery()
                Next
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
            "replacing its entries; its own name, number and period stay.", "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
            Exit Sub
        End If
        Try
            LblResult.Text = Func_BringForward(strFolder) & " row(s) brought forward from " & strFolder & "."
        Catch ex As Exception
            LblResult.Text = "Bring forward stopped: " & ex.Message
        End Try
        MessageBox.Show(LblResult.Text, "Bring Forward")
        ' The form closes, as the import's does, and the schedule page on screen is shown again as its
        ' label shows it (made anew if it was closed as this form opened) with the entries now in the
        ' report; with objfrmName cleared, calldeactivate does not first save what it held over them.
        Me.Close()
        If Not clsCommonFunction.mBlnReportPageLoaded Then
            clsCommonFunction.objfrmName = ""
            clsCommonFunction.ObjMainForm.pagedisplay()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
