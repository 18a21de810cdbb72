Partial Class ICFMR_Page8
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents DgScheduleC As RalbeTia.SizableColumnHeaderDataGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_totalassets As System.Windows.Forms.TextBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DgScheduleC = New RalbeTia.SizableColumnHeaderDataGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_totalassets = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        CType(Me.DgScheduleC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgScheduleC
        '
        Me.DgScheduleC.AllowSorting = False
        Me.DgScheduleC.CaptionBackColor = System.Drawing.SystemColors.Control
        Me.DgScheduleC.ColumnHeaderHeight = 45
        Me.DgScheduleC.DataMember = ""
        Me.DgScheduleC.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DgScheduleC.Location = New System.Drawing.Point(0, 0)
        Me.DgScheduleC.Name = "DgScheduleC"
        Me.DgScheduleC.Size = New System.Drawing.Size(888, 531)
        Me.DgScheduleC.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Location = New System.Drawing.Point(0, 556)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(941, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Press Ctrl+F5 or Right+Click to change ""Other (Specify)""  in Lines 9, 28."
        '
        'txt_totalassets
        '
        Me.txt_totalassets.BackColor = System.Drawing.Color.Silver
        Me.txt_totalassets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_totalassets.Location = New System.Drawing.Point(281, 530)
        Me.txt_totalassets.Name = "txt_totalassets"
        Me.txt_totalassets.ReadOnly = True
        Me.txt_totalassets.Size = New System.Drawing.Size(104, 20)
        Me.txt_totalassets.TabIndex = 3
        Me.txt_totalassets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 534)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(184, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "TOTAL  ASSETS"
        '
        'ICFMR_Page8
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(942, 601)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_totalassets)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DgScheduleC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ICFMR_Page8"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.DgScheduleC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
