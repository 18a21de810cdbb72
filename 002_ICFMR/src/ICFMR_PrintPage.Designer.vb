Partial Class ICFMR_PrintPage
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

    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents r2 As System.Windows.Forms.RadioButton
    Friend WithEvents r1 As System.Windows.Forms.RadioButton
    Friend WithEvents r5 As System.Windows.Forms.RadioButton
    Friend WithEvents c1 As System.Windows.Forms.CheckBox
    Friend WithEvents r4 As System.Windows.Forms.RadioButton
    Friend WithEvents r3 As System.Windows.Forms.RadioButton
    Friend WithEvents c2 As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ICFMR_PrintPage))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.r2 = New System.Windows.Forms.RadioButton
        Me.r1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.r5 = New System.Windows.Forms.RadioButton
        Me.c1 = New System.Windows.Forms.CheckBox
        Me.r4 = New System.Windows.Forms.RadioButton
        Me.r3 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.c2 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(701, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Report Options: Select by highlighting one, multiple (Ctrl+Click or Shift+Click)" & _
            " or all entries (Select All)"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(679, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "by using the mouse,  then select Print Option for where to send the output, and " & _
            "Print Schedule(s)."
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.LightYellow
        Me.ListBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Items.AddRange(New Object() {"Facility Data  [Pg 1]", "Statistical Data  [Pg 2]", "Owner and Related Organization  [Pg 3]", "Ownership (Cont'd)   [Pg 4]", "Staff and Other Information  [Pg 5]", "Staff and Other Information (Cont'd)  [Pg 6]", "Staffing Pattern  [Pg 7]", "Balance Sheet - Assets  [Pg 8]", "Balance Sheet - Liabilities and Capital  [Pg 9]", "Income Statement  [Pg 10]", "Schedule A - Direct Care Expenses  [Pg 11]  Lines 1-18b", "Schedule A - Direct Care Expenses (Cont'd)  [Pg 12]  Lines 19a - 34 ", "Schedule B - Care Related Costs  [Pg 13]", "Schedule C - Administrative and Operating Costs  [Pg 14]  Lines 1-21", "Schedule C - Administrative and Operating Costs (Cont'd)  [Pg 15]  Lines 22-36d", "Schedule C - Administrative and Operating Costs (Cont'd)  [Pg 16]  Lines 37-52b" & _
            "", "Schedule D - Capital Assets Costs  [Pg 17]", "Schedule E - Income and Expense Adjustments to Schedules A-D  [Pg 18]", "Schedule F - Calculation of Costs Per Day By Category  [Pg 19]", "Schedule G - Central Office Allocation Method  [Pg 20]", "Schedule H - Habilitation Program Allocation Method  [Pg 21]", "Schedule I -  Depreciation Schedule for Client Care Related Assets  [Pg 22]", "Schedule J - Medicaid Direct Care Revenue Calculation  [Pg 23]", "Schedule K - Direct Care Floor Limitation Calculation  [Pg 24]", "Schedule L - Certification Statement  [Pg 25]", "Validation Edits [Pg 26]"})
        Me.ListBox1.Location = New System.Drawing.Point(48, 29)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox1.Size = New System.Drawing.Size(568, 404)
        Me.ListBox1.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.GroupBox1.Controls.Add(Me.r2)
        Me.GroupBox1.Controls.Add(Me.r1)
        Me.GroupBox1.Location = New System.Drawing.Point(48, 432)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 31)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'r2
        '
        Me.r2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.r2.Location = New System.Drawing.Point(312, 9)
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(104, 15)
        Me.r2.TabIndex = 5
        Me.r2.Text = "Select None"
        '
        'r1
        '
        Me.r1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.r1.Location = New System.Drawing.Point(176, 9)
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(104, 15)
        Me.r1.TabIndex = 4
        Me.r1.Text = "Select All"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.r5)
        Me.GroupBox2.Controls.Add(Me.c1)
        Me.GroupBox2.Controls.Add(Me.r4)
        Me.GroupBox2.Controls.Add(Me.r3)
        Me.GroupBox2.Location = New System.Drawing.Point(48, 463)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(296, 123)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Print Option"
        '
        'r5
        '
        Me.r5.Location = New System.Drawing.Point(32, 96)
        Me.r5.Name = "r5"
        Me.r5.Size = New System.Drawing.Size(128, 16)
        Me.r5.TabIndex = 8
        Me.r5.Text = "Generate .PDF File"
        '
        'c1
        '
        Me.c1.Enabled = False
        Me.c1.Location = New System.Drawing.Point(56, 72)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(232, 16)
        Me.c1.TabIndex = 7
        Me.c1.Text = "Show Print Dialog for Each Form"
        '
        'r4
        '
        Me.r4.Location = New System.Drawing.Point(32, 48)
        Me.r4.Name = "r4"
        Me.r4.Size = New System.Drawing.Size(200, 16)
        Me.r4.TabIndex = 6
        Me.r4.Text = "Send Report Directly to Printer"
        '
        'r3
        '
        Me.r3.Checked = True
        Me.r3.Location = New System.Drawing.Point(32, 24)
        Me.r3.Name = "r3"
        Me.r3.Size = New System.Drawing.Size(256, 16)
        Me.r3.TabIndex = 5
        Me.r3.TabStop = True
        Me.r3.Text = "Screen Preview (with Printer option)"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.c2)
        Me.GroupBox3.Location = New System.Drawing.Point(360, 463)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(256, 85)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Other Option"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(168, 32)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "&Change Printer Property"
        '
        'c2
        '
        Me.c2.Enabled = True
        Me.c2.Location = New System.Drawing.Point(32, 24)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(192, 16)
        Me.c2.TabIndex = 8
        Me.c2.Text = "Print Blank Report Schedule(s)"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(416, 554)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 32)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "&Print Schedule(s)"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(553, 559)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(100, 23)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 11
        '
        'ICFMR_PrintPage
        '
        Me.AutoSize = False
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(927, 590)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ICFMR_PrintPage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ICF/MR Print Menu"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
