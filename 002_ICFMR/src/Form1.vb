''' <summary>
''' The notice shown when a cost report opens. Its check box keeps the choice not to show it again
''' in the report's ICFMR_DontShow table, whose first column 1 means don't show.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Friend WithEvents lblNotice As System.Windows.Forms.Label
    Friend WithEvents chkDontShow As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblNotice = New System.Windows.Forms.Label
        Me.chkDontShow = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNotice
        '
        Me.lblNotice.Location = New System.Drawing.Point(16, 16)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(384, 96)
        Me.lblNotice.TabIndex = 0
        '
        'chkDontShow
        '
        Me.chkDontShow.Location = New System.Drawing.Point(16, 120)
        Me.chkDontShow.Name = "chkDontShow"
        Me.chkDontShow.Size = New System.Drawing.Size(280, 20)
        Me.chkDontShow.TabIndex = 1
        Me.chkDontShow.Text = "Don't show this message again"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(325, 118)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'Form1
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(416, 156)
        Me.Controls.Add(Me.lblNotice)
        Me.Controls.Add(Me.chkDontShow)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ICF/MR Cost Report"
        Me.ResumeLayout(False)

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblNotice.Text = "Cost report " & CurrentDataFolderName & " is open." & vbCrLf & vbCrLf & _
            "Choose a schedule in the list on the left to enter its data; each entry is saved as you" & _
            " leave it. Reports previews, prints or saves the schedules as a PDF file."
    End Sub

    ''' <summary>
    ''' With the box checked, sets the report's ICFMR_DontShow row to 1, through the connection the
    ''' opening left open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If chkDontShow.Checked Then
            Dim objCmd As New OleDb.OleDbCommand
            objCmd.Connection = con
            objCmd.CommandText = "UPDATE ICFMR_DontShow SET DontShowAgain = ?"
            objCmd.Parameters.AddWithValue("?", 1)
            objCmd.ExecuteNonQuery()
        End If
        Me.Close()
    End Sub

End Class
