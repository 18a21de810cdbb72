Partial Public Class ICFMR_Page15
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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DgPage15 = New RalbeTia.SizableColumnHeaderDataGrid
        Me.DgMiscPage15 = New RalbeTia.SizableColumnHeaderDataGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        CType(Me.DgPage15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DgMiscPage15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgPage15
        '
        Me.DgPage15.AllowSorting = False
        Me.DgPage15.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DgPage15.CaptionVisible = False
        Me.DgPage15.ColumnHeaderHeight = 50
        Me.DgPage15.DataMember = ""
        Me.DgPage15.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DgPage15.Location = New System.Drawing.Point(0, 0)
        Me.DgPage15.Name = "DgPage15"
        Me.DgPage15.Size = New System.Drawing.Size(725, 380)
        Me.DgPage15.TabIndex = 1
        '
        'DgMiscPage15
        '
        Me.DgMiscPage15.AllowSorting = False
        Me.DgMiscPage15.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DgMiscPage15.CaptionVisible = False
        Me.DgMiscPage15.DataMember = ""
        Me.DgMiscPage15.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DgMiscPage15.Location = New System.Drawing.Point(0, 388)
        Me.DgMiscPage15.Name = "DgMiscPage15"
        Me.DgMiscPage15.PreferredRowHeight = 25
        Me.DgMiscPage15.Size = New System.Drawing.Size(725, 110)
        Me.DgMiscPage15.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 503)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 14)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "TOTAL  MISCELLANEOUS  EXPENSE"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Silver
        Me.TextBox2.Location = New System.Drawing.Point(323, 500)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(140, 20)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.Silver
        Me.TextBox3.Location = New System.Drawing.Point(463, 500)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(100, 20)
        Me.TextBox3.TabIndex = 5
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.Silver
        Me.TextBox4.Location = New System.Drawing.Point(563, 500)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(140, 20)
        Me.TextBox4.TabIndex = 6
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ICFMR_Page15
        '
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(942, 601)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DgMiscPage15)
        Me.Controls.Add(Me.DgPage15)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ICFMR_Page15"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.DgPage15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DgMiscPage15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
