Partial Public Class ICFMR_Mainpage

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MnuFile = New System.Windows.Forms.MenuItem
        Me.MnuexistCR = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MnunewCR = New System.Windows.Forms.MenuItem
        Me.Mnudelcr = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Mnuimp = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Mnuprint = New System.Windows.Forms.MenuItem
        Me.Mnuprintersetup = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Mnuexit = New System.Windows.Forms.MenuItem
        Me.MnuCostReports = New System.Windows.Forms.MenuItem
        Me.MnuUtilities = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.RunValidationChecksMenuItem = New System.Windows.Forms.MenuItem
        Me.MnuHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Lblschedule = New System.Windows.Forms.Label
        Me.Lblpage1 = New System.Windows.Forms.Label
        Me.Lblpage2 = New System.Windows.Forms.Label
        Me.Lblpage3 = New System.Windows.Forms.Label
        Me.lblpage4 = New System.Windows.Forms.Label
        Me.Lblpage5 = New System.Windows.Forms.Label
        Me.lblpage6 = New System.Windows.Forms.Label
        Me.Lblpage7 = New System.Windows.Forms.Label
        Me.Lblpage8 = New System.Windows.Forms.Label
        Me.Lblpage9 = New System.Windows.Forms.Label
        Me.Lblpage10 = New System.Windows.Forms.Label
        Me.Lblpage11 = New System.Windows.Forms.Label
        Me.Lblpage12 = New System.Windows.Forms.Label
        Me.Lblpage13 = New System.Windows.Forms.Label
        Me.Lblpage14 = New System.Windows.Forms.Label
        Me.Lblpage15 = New System.Windows.Forms.Label
        Me.Lblpage16 = New System.Windows.Forms.Label
        Me.Lblpage17 = New System.Windows.Forms.Label
        Me.LblAdjustments = New System.Windows.Forms.Label
        Me.Lblpage18 = New System.Windows.Forms.Label
        Me.Lblpage19 = New System.Windows.Forms.Label
        Me.Lblpage20 = New System.Windows.Forms.Label
        Me.Lblpage21 = New System.Windows.Forms.Label
        Me.Lblpage22 = New System.Windows.Forms.Label
        Me.Lblpage23 = New System.Windows.Forms.Label
        Me.Lblpage24 = New System.Windows.Forms.Label
        Me.Lblpage25 = New System.Windows.Forms.Label
        Me.LblReports = New System.Windows.Forms.Label
        Me.cmdReports = New System.Windows.Forms.Button
        Me.cmdschedules = New System.Windows.Forms.Button
        Me.cmdUp = New System.Windows.Forms.Button
        Me.cmddown = New System.Windows.Forms.Button
        Me.cmdpage20 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Lblmain = New System.Windows.Forms.Label
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.diaopenfile = New System.Windows.Forms.OpenFileDialog
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuFile, Me.MnuCostReports, Me.MnuUtilities, Me.MnuHelp})
        '
        'MnuFile
        '
        ' Item 7 (Print) is the one that needs an open report: opening a report enables
        ' ObjMenuItemFile.MenuItems(7).
        Me.MnuFile.Index = 0
        Me.MnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuexistCR, Me.MenuItem1, Me.MnunewCR, Me.Mnudelcr, Me.MenuItem2, Me.Mnuimp, Me.MenuItem3, Me.Mnuprint, Me.Mnuprintersetup, Me.MenuItem4, Me.Mnuexit})
        Me.MnuFile.Text = "&File"
        '
        'MnuexistCR
        '
        Me.MnuexistCR.Index = 0
        Me.MnuexistCR.Text = "&Open Existing Cost Report..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'MnunewCR
        '
        Me.MnunewCR.Index = 2
        Me.MnunewCR.Text = "&New Cost Report..."
        '
        'Mnudelcr
        '
        Me.Mnudelcr.Index = 3
        Me.Mnudelcr.Text = "&Delete Cost Report..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.Text = "-"
        '
        'Mnuimp
        '
        Me.Mnuimp.Index = 5
        Me.Mnuimp.Text = "&Import General Ledger..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 6
        Me.MenuItem3.Text = "-"
        '
        'Mnuprint
        '
        Me.Mnuprint.Enabled = False
        Me.Mnuprint.Index = 7
        Me.Mnuprint.Text = "&Print..."
        '
        'Mnuprintersetup
        '
        Me.Mnuprintersetup.Index = 8
        Me.Mnuprintersetup.Text = "Printer &Setup..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 9
        Me.MenuItem4.Text = "-"
        '
        'Mnuexit
        '
        Me.Mnuexit.Index = 10
        Me.Mnuexit.Text = "E&xit"
        '
        'MnuCostReports
        '
        Me.MnuCostReports.Index = 1
        Me.MnuCostReports.Text = "&Cost Reports"
        '
        'MnuUtilities
        '
        Me.MnuUtilities.Enabled = False
        Me.MnuUtilities.Index = 2
        Me.MnuUtilities.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem18, Me.MenuItem19, Me.MenuItem8, Me.RunValidationChecksMenuItem})
        Me.MnuUtilities.Text = "&Utilities"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "&Bring Forward..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "&Empty Entries..."
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 2
        Me.MenuItem7.Text = "-"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 3
        Me.MenuItem18.Text = "Back&up to Diskette..."
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 4
        Me.MenuItem19.Text = "U&pload from Diskette..."
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 5
        Me.MenuItem8.Text = "-"
        '
        'RunValidationChecksMenuItem
        '
        Me.RunValidationChecksMenuItem.Index = 6
        Me.RunValidationChecksMenuItem.Text = "Run &Validation Checks"
        '
        'MnuHelp
        '
        Me.MnuHelp.Index = 3
        Me.MnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem11, Me.MenuItem12, Me.MenuItem16, Me.MenuItem15})
        Me.MnuHelp.Text = "&Help"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 0
        Me.MenuItem11.Text = "&Contents"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "&Index"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.Text = "-"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 3
        Me.MenuItem15.Text = "&About..."
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(1016, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 0
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 0
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 0
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.ImageIndex = 0
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 0
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 0
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 0
        '
        'ImageList
        '
        ' Every toolbar button shows this one blank image.
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1016, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmdReports)
        Me.Panel1.Controls.Add(Me.cmdschedules)
        Me.Panel1.Controls.Add(Me.cmdUp)
        Me.Panel1.Controls.Add(Me.cmddown)
        Me.Panel1.Controls.Add(Me.Lblschedule)
        Me.Panel1.Controls.Add(Me.Lblpage1)
        Me.Panel1.Controls.Add(Me.Lblpage2)
        Me.Panel1.Controls.Add(Me.Lblpage3)
        Me.Panel1.Controls.Add(Me.lblpage4)
        Me.Panel1.Controls.Add(Me.Lblpage5)
        Me.Panel1.Controls.Add(Me.lblpage6)
        Me.Panel1.Controls.Add(Me.Lblpage7)
        Me.Panel1.Controls.Add(Me.Lblpage8)
        Me.Panel1.Controls.Add(Me.Lblpage9)
        Me.Panel1.Controls.Add(Me.Lblpage10)
        Me.Panel1.Controls.Add(Me.Lblpage11)
        Me.Panel1.Controls.Add(Me.Lblpage12)
        Me.Panel1.Controls.Add(Me.Lblpage13)
        Me.Panel1.Controls.Add(Me.Lblpage14)
        Me.Panel1.Controls.Add(Me.Lblpage15)
        Me.Panel1.Controls.Add(Me.Lblpage16)
        Me.Panel1.Controls.Add(Me.Lblpage17)
        Me.Panel1.Controls.Add(Me.LblAdjustments)
        Me.Panel1.Controls.Add(Me.Lblpage18)
        Me.Panel1.Controls.Add(Me.Lblpage19)
        Me.Panel1.Controls.Add(Me.Lblpage20)
        Me.Panel1.Controls.Add(Me.Lblpage21)
        Me.Panel1.Controls.Add(Me.Lblpage22)
        Me.Panel1.Controls.Add(Me.Lblpage23)
        Me.Panel1.Controls.Add(Me.Lblpage24)
        Me.Panel1.Controls.Add(Me.Lblpage25)
        Me.Panel1.Controls.Add(Me.LblReports)
        Me.Panel1.Controls.Add(Me.cmdpage20)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(262, 640)
        Me.Panel1.TabIndex = 2
        '
        'Lblschedule
        '
        Me.Lblschedule.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Lblschedule.ForeColor = System.Drawing.Color.White
        Me.Lblschedule.Location = New System.Drawing.Point(0, 4)
        Me.Lblschedule.Name = "Lblschedule"
        Me.Lblschedule.Size = New System.Drawing.Size(225, 23)
        Me.Lblschedule.TabIndex = 0
        Me.Lblschedule.Text = "Schedules"
        '
        'Lblpage1
        '
        Me.Lblpage1.Name = "Lblpage1"
        Me.Lblpage1.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage1.TabIndex = 1
        Me.Lblpage1.Text = "Facility Data  [Pg 1]"
        '
        'Lblpage2
        '
        Me.Lblpage2.Name = "Lblpage2"
        Me.Lblpage2.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage2.TabIndex = 2
        Me.Lblpage2.Text = "Statistical Data  [Pg 2]"
        '
        'Lblpage3
        '
        Me.Lblpage3.Name = "Lblpage3"
        Me.Lblpage3.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage3.TabIndex = 3
        Me.Lblpage3.Text = "Owner and Related Org.  [Pg 3]"
        '
        'lblpage4
        '
        Me.lblpage4.Name = "lblpage4"
        Me.lblpage4.Size = New System.Drawing.Size(225, 23)
        Me.lblpage4.TabIndex = 4
        Me.lblpage4.Text = "Ownership (Cont'd)  [Pg 4]"
        '
        'Lblpage5
        '
        Me.Lblpage5.Name = "Lblpage5"
        Me.Lblpage5.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage5.TabIndex = 5
        Me.Lblpage5.Text = "Staff and Other Info.  [Pg 5]"
        '
        'lblpage6
        '
        Me.lblpage6.Name = "lblpage6"
        Me.lblpage6.Size = New System.Drawing.Size(225, 23)
        Me.lblpage6.TabIndex = 6
        Me.lblpage6.Text = "Staff and Other Info. (Cont'd) [Pg 6]"
        '
        'Lblpage7
        '
        Me.Lblpage7.Name = "Lblpage7"
        Me.Lblpage7.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage7.TabIndex = 7
        Me.Lblpage7.Text = "Staffing Pattern  [Pg 7]"
        '
        'Lblpage8
        '
        Me.Lblpage8.Name = "Lblpage8"
        Me.Lblpage8.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage8.TabIndex = 8
        Me.Lblpage8.Text = "Balance Sheet - Assets  [Pg 8]"
        '
        'Lblpage9
        '
        Me.Lblpage9.Name = "Lblpage9"
        Me.Lblpage9.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage9.TabIndex = 9
        Me.Lblpage9.Text = "Balance Sheet - Liabilities  [Pg 9]"
        '
        'Lblpage10
        '
        Me.Lblpage10.Name = "Lblpage10"
        Me.Lblpage10.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage10.TabIndex = 10
        Me.Lblpage10.Text = "Income Statement  [Pg 10]"
        '
        'Lblpage11
        '
        Me.Lblpage11.Name = "Lblpage11"
        Me.Lblpage11.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage11.TabIndex = 11
        Me.Lblpage11.Text = "Sch. A - Direct Care  [Pg 11]"
        '
        'Lblpage12
        '
        Me.Lblpage12.Name = "Lblpage12"
        Me.Lblpage12.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage12.TabIndex = 12
        Me.Lblpage12.Text = "Sch. A - (Cont'd)  [Pg 12]"
        '
        'Lblpage13
        '
        Me.Lblpage13.Name = "Lblpage13"
        Me.Lblpage13.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage13.TabIndex = 13
        Me.Lblpage13.Text = "Sch. B - Care Related  [Pg 13]"
        '
        'Lblpage14
        '
        Me.Lblpage14.Name = "Lblpage14"
        Me.Lblpage14.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage14.TabIndex = 14
        Me.Lblpage14.Text = "Sch. C - Admin. and Oper.  [Pg 14]"
        '
        'Lblpage15
        '
        Me.Lblpage15.Name = "Lblpage15"
        Me.Lblpage15.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage15.TabIndex = 15
        Me.Lblpage15.Text = "Sch. C - (Cont'd)  [Pg 15]"
        '
        'Lblpage16
        '
        Me.Lblpage16.Name = "Lblpage16"
        Me.Lblpage16.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage16.TabIndex = 16
        Me.Lblpage16.Text = "Sch. C - (Cont'd)  [Pg 16]"
        '
        'Lblpage17
        '
        Me.Lblpage17.Name = "Lblpage17"
        Me.Lblpage17.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage17.TabIndex = 17
        Me.Lblpage17.Text = "Sch. D - Capital Assets  [Pg 17]"
        '
        'LblAdjustments
        '
        Me.LblAdjustments.Name = "LblAdjustments"
        Me.LblAdjustments.Size = New System.Drawing.Size(225, 23)
        Me.LblAdjustments.TabIndex = 18
        Me.LblAdjustments.Text = "Adjustments for Income"
        '
        'Lblpage18
        '
        Me.Lblpage18.Name = "Lblpage18"
        Me.Lblpage18.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage18.TabIndex = 19
        Me.Lblpage18.Text = "Sch. E - Adjustments  [Pg 18]"
        '
        'Lblpage19
        '
        Me.Lblpage19.Name = "Lblpage19"
        Me.Lblpage19.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage19.TabIndex = 20
        Me.Lblpage19.Text = "Sch. F - Costs Per Day  [Pg 19]"
        '
        'Lblpage20
        '
        Me.Lblpage20.Name = "Lblpage20"
        Me.Lblpage20.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage20.TabIndex = 21
        Me.Lblpage20.Text = "Sch. G - Central Office  [Pg 20]"
        '
        'Lblpage21
        '
        Me.Lblpage21.Name = "Lblpage21"
        Me.Lblpage21.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage21.TabIndex = 22
        Me.Lblpage21.Text = "Sch. H - Habilitation  [Pg 21]"
        '
        'Lblpage22
        '
        Me.Lblpage22.Name = "Lblpage22"
        Me.Lblpage22.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage22.TabIndex = 23
        Me.Lblpage22.Text = "Sch. I - Depreciation  [Pg 22]"
        '
        'Lblpage23
        '
        Me.Lblpage23.Name = "Lblpage23"
        Me.Lblpage23.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage23.TabIndex = 24
        Me.Lblpage23.Text = "Sch. J - Medicaid Revenue  [Pg 23]"
        '
        'Lblpage24
        '
        Me.Lblpage24.Name = "Lblpage24"
        Me.Lblpage24.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage24.TabIndex = 25
        Me.Lblpage24.Text = "Sch. K - Floor Limitation  [Pg 24]"
        '
        'Lblpage25
        '
        Me.Lblpage25.Name = "Lblpage25"
        Me.Lblpage25.Size = New System.Drawing.Size(225, 23)
        Me.Lblpage25.TabIndex = 26
        Me.Lblpage25.Text = "Sch. L - Certification  [Pg 25]"
        '
        'LblReports
        '
        Me.LblReports.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.LblReports.ForeColor = System.Drawing.Color.White
        Me.LblReports.Name = "LblReports"
        Me.LblReports.Size = New System.Drawing.Size(225, 23)
        Me.LblReports.TabIndex = 27
        Me.LblReports.Text = "Reports"
        Me.LblReports.Visible = False
        '
        'cmdReports
        '
        Me.cmdReports.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReports.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.cmdReports.Name = "cmdReports"
        Me.cmdReports.Size = New System.Drawing.Size(225, 23)
        Me.cmdReports.TabIndex = 28
        Me.cmdReports.Text = "&Reports"
        Me.cmdReports.UseVisualStyleBackColor = False
        '
        'cmdschedules
        '
        Me.cmdschedules.BackColor = System.Drawing.SystemColors.Control
        Me.cmdschedules.Location = New System.Drawing.Point(0, 4)
        Me.cmdschedules.Name = "cmdschedules"
        Me.cmdschedules.Size = New System.Drawing.Size(225, 23)
        Me.cmdschedules.TabIndex = 29
        Me.cmdschedules.Text = "&Schedules"
        Me.cmdschedules.UseVisualStyleBackColor = False
        Me.cmdschedules.Visible = False
        '
        'cmdUp
        '
        Me.cmdUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(20, 20)
        Me.cmdUp.TabIndex = 30
        Me.cmdUp.Text = "▲"
        Me.cmdUp.Visible = False
        '
        'cmddown
        '
        Me.cmddown.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmddown.Name = "cmddown"
        Me.cmddown.Size = New System.Drawing.Size(20, 20)
        Me.cmddown.TabIndex = 31
        Me.cmddown.Text = "▼"
        Me.cmddown.Visible = False
        '
        'cmdpage20
        '
        Me.cmdpage20.Name = "cmdpage20"
        Me.cmdpage20.TabIndex = 32
        Me.cmdpage20.Visible = False
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 33
        Me.Button1.Visible = False
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 34
        Me.Label5.Visible = False
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Visible = False
        '
        'Lblmain
        '
        Me.Lblmain.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Lblmain.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lblmain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblmain.ForeColor = System.Drawing.Color.White
        Me.Lblmain.Name = "Lblmain"
        Me.Lblmain.Size = New System.Drawing.Size(754, 24)
        Me.Lblmain.TabIndex = 3
        Me.Lblmain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusBar1
        '
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(1016, 22)
        Me.StatusBar1.TabIndex = 4
        Me.StatusBar1.Visible = False
        '
        'diaopenfile
        '
        ' The user opens a provider folder and accepts the proposed name, so no file need exist.
        Me.diaopenfile.CheckFileExists = False
        '
        'ICFMR_Mainpage
        '
        Me.ClientSize = New System.Drawing.Size(1016, 712)
        Me.Controls.Add(Me.Lblmain)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Menu = Me.MainMenu1
        Me.Name = "ICFMR_Mainpage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ICF/MR Cost Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
