Partial Class ICFMR_Page3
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
    Friend WithEvents tbown5 As System.Windows.Forms.TabPage
    Friend WithEvents Tbchangeinown As System.Windows.Forms.TabPage
    Friend WithEvents Tbleased As System.Windows.Forms.TabPage
    Friend WithEvents Dgown5 As New RalbeTia.SizableColumnHeaderDataGrid
    Friend WithEvents DgChOwn As New RalbeTia.SizableColumnHeaderDataGrid
    Friend WithEvents Dgleased As New RalbeTia.SizableColumnHeaderDataGrid
    Friend WithEvents Tbmain As System.Windows.Forms.TabControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents dtdate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbType As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Tbmain = New System.Windows.Forms.TabControl
        Me.tbown5 = New System.Windows.Forms.TabPage
        Me.Dgown5 = New RalbeTia.SizableColumnHeaderDataGrid
        Me.Tbchangeinown = New System.Windows.Forms.TabPage
        Me.CmbType = New System.Windows.Forms.ComboBox
        Me.dtdate1 = New System.Windows.Forms.DateTimePicker
        Me.DgChOwn = New RalbeTia.SizableColumnHeaderDataGrid
        Me.Tbleased = New System.Windows.Forms.TabPage
        Me.Dgleased = New RalbeTia.SizableColumnHeaderDataGrid
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Tbmain.SuspendLayout()
        Me.tbown5.SuspendLayout()
        CType(Me.Dgown5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tbchangeinown.SuspendLayout()
        CType(Me.DgChOwn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tbleased.SuspendLayout()
        CType(Me.Dgleased, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tbmain
        '
        Me.Tbmain.Controls.Add(Me.tbown5)
        Me.Tbmain.Controls.Add(Me.Tbchangeinown)
        Me.Tbmain.Controls.Add(Me.Tbleased)
        Me.Tbmain.Location = New System.Drawing.Point(0, 0)
        Me.Tbmain.Name = "Tbmain"
        Me.Tbmain.SelectedIndex = 0
        Me.Tbmain.Size = New System.Drawing.Size(768, 440)
        Me.Tbmain.TabIndex = 1
        '
        'tbown5
        '
        Me.tbown5.BackColor = System.Drawing.SystemColors.Control
        Me.tbown5.Controls.Add(Me.Dgown5)
        Me.tbown5.Location = New System.Drawing.Point(4, 22)
        Me.tbown5.Name = "tbown5"
        Me.tbown5.Size = New System.Drawing.Size(760, 414)
        Me.tbown5.TabIndex = 0
        Me.tbown5.Text = "All owners with 5 % interest or more"
        '
        'Dgown5
        '
        Me.Dgown5.AllowSorting = False
        Me.Dgown5.BackColor = System.Drawing.SystemColors.Control
        Me.Dgown5.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Dgown5.CaptionVisible = False
        Me.Dgown5.ColumnHeaderHeight = 45
        Me.Dgown5.DataMember = ""
        Me.Dgown5.HeaderForeColor = System.Drawing.Color.Brown
        Me.Dgown5.Location = New System.Drawing.Point(8, 8)
        Me.Dgown5.Name = "Dgown5"
        Me.Dgown5.PreferredRowHeight = 600
        Me.Dgown5.RowHeaderWidth = 600
        Me.Dgown5.Size = New System.Drawing.Size(728, 352)
        Me.Dgown5.TabIndex = 0
        '
        'Tbchangeinown
        '
        Me.Tbchangeinown.BackColor = System.Drawing.SystemColors.Control
        Me.Tbchangeinown.Controls.Add(Me.CmbType)
        Me.Tbchangeinown.Controls.Add(Me.dtdate1)
        Me.Tbchangeinown.Controls.Add(Me.DgChOwn)
        Me.Tbchangeinown.Location = New System.Drawing.Point(4, 22)
        Me.Tbchangeinown.Name = "Tbchangeinown"
        Me.Tbchangeinown.Size = New System.Drawing.Size(760, 414)
        Me.Tbchangeinown.TabIndex = 1
        Me.Tbchangeinown.Text = "Changes in Ownership,Licensure or Certification"
        '
        'CmbType
        '
        Me.CmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbType.Location = New System.Drawing.Point(192, 152)
        Me.CmbType.Name = "CmbType"
        Me.CmbType.Size = New System.Drawing.Size(144, 21)
        Me.CmbType.TabIndex = 3
        '
        'dtdate1
        '
        Me.dtdate1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtdate1.Location = New System.Drawing.Point(208, 104)
        Me.dtdate1.Name = "dtdate1"
        Me.dtdate1.Size = New System.Drawing.Size(112, 20)
        Me.dtdate1.TabIndex = 2
        '
        'DgChOwn
        '
        Me.DgChOwn.AllowSorting = False
        Me.DgChOwn.BackColor = System.Drawing.SystemColors.Control
        Me.DgChOwn.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DgChOwn.CaptionVisible = False
        Me.DgChOwn.ColumnHeaderHeight = 45
        Me.DgChOwn.DataMember = ""
        Me.DgChOwn.HeaderForeColor = System.Drawing.Color.Brown
        Me.DgChOwn.Location = New System.Drawing.Point(14, 16)
        Me.DgChOwn.Name = "DgChOwn"
        Me.DgChOwn.PreferredRowHeight = 600
        Me.DgChOwn.RowHeaderWidth = 600
        Me.DgChOwn.Size = New System.Drawing.Size(728, 368)
        Me.DgChOwn.TabIndex = 1
        '
        'Tbleased
        '
        Me.Tbleased.BackColor = System.Drawing.SystemColors.Control
        Me.Tbleased.Controls.Add(Me.Dgleased)
        Me.Tbleased.Location = New System.Drawing.Point(4, 22)
        Me.Tbleased.Name = "Tbleased"
        Me.Tbleased.Size = New System.Drawing.Size(760, 414)
        Me.Tbleased.TabIndex = 2
        Me.Tbleased.Text = "Leased facility or equipment"
        '
        'Dgleased
        '
        Me.Dgleased.AllowSorting = False
        Me.Dgleased.BackColor = System.Drawing.SystemColors.Control
        Me.Dgleased.BackgroundColor = System.Drawing.SystemColors.Control
        Me.Dgleased.CaptionVisible = False
        Me.Dgleased.ColumnHeaderHeight = 45
        Me.Dgleased.DataMember = ""
        Me.Dgleased.HeaderForeColor = System.Drawing.Color.Brown
        Me.Dgleased.Location = New System.Drawing.Point(16, 23)
        Me.Dgleased.Name = "Dgleased"
        Me.Dgleased.PreferredRowHeight = 600
        Me.Dgleased.RowHeaderWidth = 600
        Me.Dgleased.Size = New System.Drawing.Size(728, 368)
        Me.Dgleased.TabIndex = 2
        '
        'ICFMR_Page3
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(790, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tbmain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ICFMR_Page3"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tbmain.ResumeLayout(False)
        Me.tbown5.ResumeLayout(False)
        CType(Me.Dgown5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tbchangeinown.ResumeLayout(False)
        CType(Me.DgChOwn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tbleased.ResumeLayout(False)
        CType(Me.Dgleased, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
