Partial Class ICFMR_Page23
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LblBeds1To8 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtPervInt = New System.Windows.Forms.TextBox
        Me.txtPervLimited = New System.Windows.Forms.TextBox
        Me.txtPervExt = New System.Windows.Forms.TextBox
        Me.txtPervPerv = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtDirectRatePerv = New System.Windows.Forms.TextBox
        Me.txtDirectRateExt = New System.Windows.Forms.TextBox
        Me.txtDirectRateLim = New System.Windows.Forms.TextBox
        Me.txtDirectRateInt = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtMedPerv = New System.Windows.Forms.TextBox
        Me.txtMedExt = New System.Windows.Forms.TextBox
        Me.txtMedLimited = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPervPerv1 = New System.Windows.Forms.TextBox
        Me.txtPervExt1 = New System.Windows.Forms.TextBox
        Me.txtPervLimited1 = New System.Windows.Forms.TextBox
        Me.txtPervInt1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtDirectRatePerv1 = New System.Windows.Forms.TextBox
        Me.txtDirectRateExt1 = New System.Windows.Forms.TextBox
        Me.txtDirectRateLim1 = New System.Windows.Forms.TextBox
        Me.txtDirectRateInt1 = New System.Windows.Forms.TextBox
        Me.txtMedPerv1 = New System.Windows.Forms.TextBox
        Me.txtMedExt1 = New System.Windows.Forms.TextBox
        Me.txtMedLimited1 = New System.Windows.Forms.TextBox
        Me.txtMedInt1 = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtPervPerv2 = New System.Windows.Forms.TextBox
        Me.txtPervExt2 = New System.Windows.Forms.TextBox
        Me.txtPervLimited2 = New System.Windows.Forms.TextBox
        Me.txtPervInt2 = New System.Windows.Forms.TextBox
        Me.txtDirectRatePerv2 = New System.Windows.Forms.TextBox
        Me.txtDirectRateExt2 = New System.Windows.Forms.TextBox
        Me.txtDirectRateLim2 = New System.Windows.Forms.TextBox
        Me.txtDirectRateInt2 = New System.Windows.Forms.TextBox
        Me.txtMedPerv2 = New System.Windows.Forms.TextBox
        Me.txtMedExt2 = New System.Windows.Forms.TextBox
        Me.txtMedLimited2 = New System.Windows.Forms.TextBox
        Me.txtMedInt2 = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.txtMedPerv3 = New System.Windows.Forms.TextBox
        Me.txtMedExt3 = New System.Windows.Forms.TextBox
        Me.txtMedLimited3 = New System.Windows.Forms.TextBox
        Me.txtMedInt3 = New System.Windows.Forms.TextBox
        Me.txtDirectRatePerv3 = New System.Windows.Forms.TextBox
        Me.txtDirectRateExt3 = New System.Windows.Forms.TextBox
        Me.txtDirectRateLim3 = New System.Windows.Forms.TextBox
        Me.txtDirectRateInt3 = New System.Windows.Forms.TextBox
        Me.txtPervPerv3 = New System.Windows.Forms.TextBox
        Me.txtPervExt3 = New System.Windows.Forms.TextBox
        Me.txtPervLimited3 = New System.Windows.Forms.TextBox
        Me.txtPervInt3 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateTotal = New System.Windows.Forms.TextBox
        Me.txtPervPlusrevenue = New System.Windows.Forms.TextBox
        Me.txtTotalMedicaid = New System.Windows.Forms.TextBox
        Me.txtTotalMedicaid1 = New System.Windows.Forms.TextBox
        Me.txtPervPlusrevenue1 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateTotal1 = New System.Windows.Forms.TextBox
        Me.txtTotalMedicaid2 = New System.Windows.Forms.TextBox
        Me.txtPervPlusrevenue2 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateTotal2 = New System.Windows.Forms.TextBox
        Me.txtTotalMedicaid3 = New System.Windows.Forms.TextBox
        Me.txtPervPlusrevenue3 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateTotal3 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRatePerv = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateExt = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateLimited = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateInt = New System.Windows.Forms.TextBox
        Me.txtTotDirectRatePerv1 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateExt1 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateLimited1 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateInt1 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRatePerv2 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateExt2 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateLimited2 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateInt2 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRatePerv3 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateExt3 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateLimited3 = New System.Windows.Forms.TextBox
        Me.txtTotDirectRateInt3 = New System.Windows.Forms.TextBox
        Me.txtDirectRateTotal = New System.Windows.Forms.TextBox
        Me.txtMedTotal = New System.Windows.Forms.TextBox
        Me.txtPervTotal = New System.Windows.Forms.TextBox
        Me.txtDirectRateTotal1 = New System.Windows.Forms.TextBox
        Me.txtMedTotal1 = New System.Windows.Forms.TextBox
        Me.txtPervTotal1 = New System.Windows.Forms.TextBox
        Me.txtDirectRateTotal2 = New System.Windows.Forms.TextBox
        Me.txtMedTotal2 = New System.Windows.Forms.TextBox
        Me.txtPervTotal2 = New System.Windows.Forms.TextBox
        Me.txtMedTotal3 = New System.Windows.Forms.TextBox
        Me.txtPervTotal3 = New System.Windows.Forms.TextBox
        Me.txtDirectRateTotal3 = New System.Windows.Forms.TextBox
        Me.txtMedInt = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'LblBeds1To8
        '
        Me.LblBeds1To8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblBeds1To8.ForeColor = System.Drawing.Color.Black
        Me.LblBeds1To8.Location = New System.Drawing.Point(8, 8)
        Me.LblBeds1To8.Name = "LblBeds1To8"
        Me.LblBeds1To8.Size = New System.Drawing.Size(104, 16)
        Me.LblBeds1To8.TabIndex = 89
        Me.LblBeds1To8.Text = "1-8 Beds"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Census"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Brown
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 16)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "1.  Pervasive Plus Days"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Brown
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 16)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "2.  Total Medicaid Days by Level (including PP days)"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Brown
        Me.Label5.Location = New System.Drawing.Point(16, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(232, 16)
        Me.Label5.TabIndex = 94
        Me.Label5.Text = "4.  Total Direct Care Revenue"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Brown
        Me.Label6.Location = New System.Drawing.Point(16, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(232, 16)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "5.  Pervasive Plus Revenue"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Brown
        Me.Label7.Location = New System.Drawing.Point(16, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(232, 16)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "6.  Total Medicaid Direct Care Revenue"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(408, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 97
        Me.Label8.Text = "Limited"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(296, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 16)
        Me.Label9.TabIndex = 98
        Me.Label9.Text = "Intermittent"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(504, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 16)
        Me.Label10.TabIndex = 99
        Me.Label10.Text = "Extensive"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(616, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 16)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "Pervasive"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(720, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 16)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "Total"
        '
        'txtPervInt
        '
        Me.txtPervInt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervInt.Location = New System.Drawing.Point(296, 56)
        Me.txtPervInt.MaxLength = 50
        Me.txtPervInt.Name = "txtPervInt"
        Me.txtPervInt.Size = New System.Drawing.Size(96, 20)
        Me.txtPervInt.TabIndex = 0
        Me.txtPervInt.Tag = "Pg23_Intermittent#1"
        Me.txtPervInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervLimited
        '
        Me.txtPervLimited.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervLimited.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervLimited.Location = New System.Drawing.Point(400, 56)
        Me.txtPervLimited.MaxLength = 50
        Me.txtPervLimited.Name = "txtPervLimited"
        Me.txtPervLimited.Size = New System.Drawing.Size(96, 20)
        Me.txtPervLimited.TabIndex = 1
        Me.txtPervLimited.Tag = "Pg23_Limited#1"
        Me.txtPervLimited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervExt
        '
        Me.txtPervExt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervExt.Location = New System.Drawing.Point(504, 56)
        Me.txtPervExt.MaxLength = 50
        Me.txtPervExt.Name = "txtPervExt"
        Me.txtPervExt.Size = New System.Drawing.Size(96, 20)
        Me.txtPervExt.TabIndex = 2
        Me.txtPervExt.Tag = "Pg23_Extensive#1"
        Me.txtPervExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervPerv
        '
        Me.txtPervPerv.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPerv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPerv.Location = New System.Drawing.Point(608, 56)
        Me.txtPervPerv.MaxLength = 50
        Me.txtPervPerv.Name = "txtPervPerv"
        Me.txtPervPerv.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPerv.TabIndex = 3
        Me.txtPervPerv.Tag = "Pg23_Pervasive#1"
        Me.txtPervPerv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(712, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 16)
        Me.Label13.TabIndex = 107
        '
        'txtDirectRatePerv
        '
        Me.txtDirectRatePerv.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRatePerv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRatePerv.Location = New System.Drawing.Point(608, 104)
        Me.txtDirectRatePerv.MaxLength = 50
        Me.txtDirectRatePerv.Name = "txtDirectRatePerv"
        Me.txtDirectRatePerv.ReadOnly = True
        Me.txtDirectRatePerv.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRatePerv.TabIndex = 111
        Me.txtDirectRatePerv.TabStop = False
        Me.txtDirectRatePerv.Tag = "Pg23_Pervasive#3"
        Me.txtDirectRatePerv.Text = "116.68"
        Me.txtDirectRatePerv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateExt
        '
        Me.txtDirectRateExt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateExt.Location = New System.Drawing.Point(504, 104)
        Me.txtDirectRateExt.MaxLength = 50
        Me.txtDirectRateExt.Name = "txtDirectRateExt"
        Me.txtDirectRateExt.ReadOnly = True
        Me.txtDirectRateExt.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateExt.TabIndex = 110
        Me.txtDirectRateExt.TabStop = False
        Me.txtDirectRateExt.Tag = "Pg23_Extensive#3"
        Me.txtDirectRateExt.Text = "101.12"
        Me.txtDirectRateExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateLim
        '
        Me.txtDirectRateLim.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateLim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateLim.Location = New System.Drawing.Point(400, 104)
        Me.txtDirectRateLim.MaxLength = 50
        Me.txtDirectRateLim.Name = "txtDirectRateLim"
        Me.txtDirectRateLim.ReadOnly = True
        Me.txtDirectRateLim.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateLim.TabIndex = 109
        Me.txtDirectRateLim.TabStop = False
        Me.txtDirectRateLim.Tag = "Pg23_Limited#3"
        Me.txtDirectRateLim.Text = "86.43"
        Me.txtDirectRateLim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateInt
        '
        Me.txtDirectRateInt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateInt.Location = New System.Drawing.Point(296, 104)
        Me.txtDirectRateInt.MaxLength = 50
        Me.txtDirectRateInt.Name = "txtDirectRateInt"
        Me.txtDirectRateInt.ReadOnly = True
        Me.txtDirectRateInt.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateInt.TabIndex = 108
        Me.txtDirectRateInt.TabStop = False
        Me.txtDirectRateInt.Tag = "Pg23_Intermittent#3"
        Me.txtDirectRateInt.Text = "77.79"
        Me.txtDirectRateInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(712, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 16)
        Me.Label14.TabIndex = 116
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(712, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 16)
        Me.Label15.TabIndex = 117
        '
        'txtMedPerv
        '
        Me.txtMedPerv.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedPerv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedPerv.Location = New System.Drawing.Point(608, 80)
        Me.txtMedPerv.MaxLength = 50
        Me.txtMedPerv.Name = "txtMedPerv"
        Me.txtMedPerv.Size = New System.Drawing.Size(96, 20)
        Me.txtMedPerv.TabIndex = 7
        Me.txtMedPerv.Tag = "Pg23_Pervasive#2"
        Me.txtMedPerv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedExt
        '
        Me.txtMedExt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedExt.Location = New System.Drawing.Point(504, 80)
        Me.txtMedExt.MaxLength = 50
        Me.txtMedExt.Name = "txtMedExt"
        Me.txtMedExt.Size = New System.Drawing.Size(96, 20)
        Me.txtMedExt.TabIndex = 6
        Me.txtMedExt.Tag = "Pg23_Extensive#2"
        Me.txtMedExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedLimited
        '
        Me.txtMedLimited.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedLimited.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedLimited.Location = New System.Drawing.Point(400, 80)
        Me.txtMedLimited.MaxLength = 50
        Me.txtMedLimited.Name = "txtMedLimited"
        Me.txtMedLimited.Size = New System.Drawing.Size(96, 20)
        Me.txtMedLimited.TabIndex = 5
        Me.txtMedLimited.Tag = "Pg23_Limited#2"
        Me.txtMedLimited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(272, 16)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "3.  Direct care rate component"
        '
        'txtPervPerv1
        '
        Me.txtPervPerv1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPerv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPerv1.ForeColor = System.Drawing.Color.Black
        Me.txtPervPerv1.Location = New System.Drawing.Point(608, 240)
        Me.txtPervPerv1.MaxLength = 50
        Me.txtPervPerv1.Name = "txtPervPerv1"
        Me.txtPervPerv1.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPerv1.TabIndex = 16
        Me.txtPervPerv1.Tag = "Pg23_Pervasive#1"
        Me.txtPervPerv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervExt1
        '
        Me.txtPervExt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervExt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervExt1.ForeColor = System.Drawing.Color.Black
        Me.txtPervExt1.Location = New System.Drawing.Point(504, 240)
        Me.txtPervExt1.MaxLength = 50
        Me.txtPervExt1.Name = "txtPervExt1"
        Me.txtPervExt1.Size = New System.Drawing.Size(96, 20)
        Me.txtPervExt1.TabIndex = 15
        Me.txtPervExt1.Tag = "Pg23_Extensive#1"
        Me.txtPervExt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervLimited1
        '
        Me.txtPervLimited1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervLimited1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervLimited1.ForeColor = System.Drawing.Color.Black
        Me.txtPervLimited1.Location = New System.Drawing.Point(400, 240)
        Me.txtPervLimited1.MaxLength = 50
        Me.txtPervLimited1.Name = "txtPervLimited1"
        Me.txtPervLimited1.Size = New System.Drawing.Size(96, 20)
        Me.txtPervLimited1.TabIndex = 14
        Me.txtPervLimited1.Tag = "Pg23_Limited#1"
        Me.txtPervLimited1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervInt1
        '
        Me.txtPervInt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervInt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervInt1.ForeColor = System.Drawing.Color.Black
        Me.txtPervInt1.Location = New System.Drawing.Point(296, 240)
        Me.txtPervInt1.MaxLength = 50
        Me.txtPervInt1.Name = "txtPervInt1"
        Me.txtPervInt1.Size = New System.Drawing.Size(96, 20)
        Me.txtPervInt1.TabIndex = 13
        Me.txtPervInt1.Tag = "Pg23_Intermittent#1"
        Me.txtPervInt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Brown
        Me.Label19.Location = New System.Drawing.Point(16, 296)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(272, 16)
        Me.Label19.TabIndex = 135
        Me.Label19.Text = "3.  Direct care rate component"
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Brown
        Me.Label20.Location = New System.Drawing.Point(16, 368)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(232, 16)
        Me.Label20.TabIndex = 134
        Me.Label20.Text = "6.  Total Medicaid Direct Care Revenue"
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Brown
        Me.Label21.Location = New System.Drawing.Point(16, 344)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(232, 16)
        Me.Label21.TabIndex = 133
        Me.Label21.Text = "5.  Pervasive Plus Revenue"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Brown
        Me.Label22.Location = New System.Drawing.Point(16, 320)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(232, 16)
        Me.Label22.TabIndex = 132
        Me.Label22.Text = "4.  Total Direct Care Revenue"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Brown
        Me.Label23.Location = New System.Drawing.Point(16, 272)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(272, 16)
        Me.Label23.TabIndex = 131
        Me.Label23.Text = "2.  Total Medicaid Days by Level "
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Brown
        Me.Label24.Location = New System.Drawing.Point(16, 248)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(232, 16)
        Me.Label24.TabIndex = 130
        Me.Label24.Text = "1.  Pervasive Plus Days"
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.Brown
        Me.Label25.Location = New System.Drawing.Point(16, 488)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(272, 16)
        Me.Label25.TabIndex = 141
        Me.Label25.Text = "3.  Direct care rate component"
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.Brown
        Me.Label26.Location = New System.Drawing.Point(16, 560)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(232, 16)
        Me.Label26.TabIndex = 140
        Me.Label26.Text = "6.  Total Medicaid Direct Care Revenue"
        '
        'Label27
        '
        Me.Label27.ForeColor = System.Drawing.Color.Brown
        Me.Label27.Location = New System.Drawing.Point(16, 536)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(232, 16)
        Me.Label27.TabIndex = 139
        Me.Label27.Text = "5.  Pervasive Plus Revenue"
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Brown
        Me.Label28.Location = New System.Drawing.Point(16, 512)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(232, 16)
        Me.Label28.TabIndex = 138
        Me.Label28.Text = "4.  Total Direct Care Revenue"
        '
        'Label29
        '
        Me.Label29.ForeColor = System.Drawing.Color.Brown
        Me.Label29.Location = New System.Drawing.Point(16, 464)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(272, 16)
        Me.Label29.TabIndex = 137
        Me.Label29.Text = "2.  Total Medicaid Days by Level "
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.Brown
        Me.Label30.Location = New System.Drawing.Point(16, 440)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(232, 16)
        Me.Label30.TabIndex = 136
        Me.Label30.Text = "1.  Pervasive Plus Days"
        '
        'txtDirectRatePerv1
        '
        Me.txtDirectRatePerv1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRatePerv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRatePerv1.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRatePerv1.Location = New System.Drawing.Point(608, 288)
        Me.txtDirectRatePerv1.MaxLength = 50
        Me.txtDirectRatePerv1.Name = "txtDirectRatePerv1"
        Me.txtDirectRatePerv1.ReadOnly = True
        Me.txtDirectRatePerv1.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRatePerv1.TabIndex = 145
        Me.txtDirectRatePerv1.TabStop = False
        Me.txtDirectRatePerv1.Tag = "Pg23_Pervasive#3"
        Me.txtDirectRatePerv1.Text = "110.85"
        Me.txtDirectRatePerv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateExt1
        '
        Me.txtDirectRateExt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateExt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateExt1.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRateExt1.Location = New System.Drawing.Point(504, 288)
        Me.txtDirectRateExt1.MaxLength = 50
        Me.txtDirectRateExt1.Name = "txtDirectRateExt1"
        Me.txtDirectRateExt1.ReadOnly = True
        Me.txtDirectRateExt1.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateExt1.TabIndex = 144
        Me.txtDirectRateExt1.TabStop = False
        Me.txtDirectRateExt1.Tag = "Pg23_Extensive#3"
        Me.txtDirectRateExt1.Text = "96.07"
        Me.txtDirectRateExt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateLim1
        '
        Me.txtDirectRateLim1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateLim1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateLim1.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRateLim1.Location = New System.Drawing.Point(400, 288)
        Me.txtDirectRateLim1.MaxLength = 50
        Me.txtDirectRateLim1.Name = "txtDirectRateLim1"
        Me.txtDirectRateLim1.ReadOnly = True
        Me.txtDirectRateLim1.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateLim1.TabIndex = 143
        Me.txtDirectRateLim1.TabStop = False
        Me.txtDirectRateLim1.Tag = "Pg23_Limited#3"
        Me.txtDirectRateLim1.Text = "82.11"
        Me.txtDirectRateLim1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateInt1
        '
        Me.txtDirectRateInt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateInt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateInt1.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRateInt1.Location = New System.Drawing.Point(296, 288)
        Me.txtDirectRateInt1.MaxLength = 50
        Me.txtDirectRateInt1.Name = "txtDirectRateInt1"
        Me.txtDirectRateInt1.ReadOnly = True
        Me.txtDirectRateInt1.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateInt1.TabIndex = 142
        Me.txtDirectRateInt1.TabStop = False
        Me.txtDirectRateInt1.Tag = "Pg23_Intermittent#3"
        Me.txtDirectRateInt1.Text = "73.90"
        Me.txtDirectRateInt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedPerv1
        '
        Me.txtMedPerv1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedPerv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedPerv1.ForeColor = System.Drawing.Color.Black
        Me.txtMedPerv1.Location = New System.Drawing.Point(608, 264)
        Me.txtMedPerv1.MaxLength = 50
        Me.txtMedPerv1.Name = "txtMedPerv1"
        Me.txtMedPerv1.Size = New System.Drawing.Size(96, 20)
        Me.txtMedPerv1.TabIndex = 20
        Me.txtMedPerv1.Tag = "Pg23_Pervasive#2"
        Me.txtMedPerv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedExt1
        '
        Me.txtMedExt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedExt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedExt1.ForeColor = System.Drawing.Color.Black
        Me.txtMedExt1.Location = New System.Drawing.Point(504, 264)
        Me.txtMedExt1.MaxLength = 50
        Me.txtMedExt1.Name = "txtMedExt1"
        Me.txtMedExt1.Size = New System.Drawing.Size(96, 20)
        Me.txtMedExt1.TabIndex = 19
        Me.txtMedExt1.Tag = "Pg23_Extensive#2"
        Me.txtMedExt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedLimited1
        '
        Me.txtMedLimited1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedLimited1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedLimited1.ForeColor = System.Drawing.Color.Black
        Me.txtMedLimited1.Location = New System.Drawing.Point(400, 264)
        Me.txtMedLimited1.MaxLength = 50
        Me.txtMedLimited1.Name = "txtMedLimited1"
        Me.txtMedLimited1.Size = New System.Drawing.Size(96, 20)
        Me.txtMedLimited1.TabIndex = 18
        Me.txtMedLimited1.Tag = "Pg23_Limited#2"
        Me.txtMedLimited1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedInt1
        '
        Me.txtMedInt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedInt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedInt1.ForeColor = System.Drawing.Color.Black
        Me.txtMedInt1.Location = New System.Drawing.Point(296, 264)
        Me.txtMedInt1.MaxLength = 50
        Me.txtMedInt1.Name = "txtMedInt1"
        Me.txtMedInt1.Size = New System.Drawing.Size(96, 20)
        Me.txtMedInt1.TabIndex = 17
        Me.txtMedInt1.Tag = "Pg23_Intermittent#2"
        Me.txtMedInt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(712, 288)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(77, 16)
        Me.Label34.TabIndex = 152
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(712, 272)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(77, 16)
        Me.Label35.TabIndex = 151
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(712, 248)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(77, 16)
        Me.Label36.TabIndex = 150
        '
        'txtPervPerv2
        '
        Me.txtPervPerv2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPerv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPerv2.ForeColor = System.Drawing.Color.Black
        Me.txtPervPerv2.Location = New System.Drawing.Point(608, 440)
        Me.txtPervPerv2.MaxLength = 50
        Me.txtPervPerv2.Name = "txtPervPerv2"
        Me.txtPervPerv2.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPerv2.TabIndex = 29
        Me.txtPervPerv2.Tag = "Pg23_Pervasive#1"
        Me.txtPervPerv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervExt2
        '
        Me.txtPervExt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervExt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervExt2.ForeColor = System.Drawing.Color.Black
        Me.txtPervExt2.Location = New System.Drawing.Point(504, 440)
        Me.txtPervExt2.MaxLength = 50
        Me.txtPervExt2.Name = "txtPervExt2"
        Me.txtPervExt2.Size = New System.Drawing.Size(96, 20)
        Me.txtPervExt2.TabIndex = 28
        Me.txtPervExt2.Tag = "Pg23_Extensive#1"
        Me.txtPervExt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervLimited2
        '
        Me.txtPervLimited2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervLimited2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervLimited2.ForeColor = System.Drawing.Color.Black
        Me.txtPervLimited2.Location = New System.Drawing.Point(400, 440)
        Me.txtPervLimited2.MaxLength = 50
        Me.txtPervLimited2.Name = "txtPervLimited2"
        Me.txtPervLimited2.Size = New System.Drawing.Size(96, 20)
        Me.txtPervLimited2.TabIndex = 27
        Me.txtPervLimited2.Tag = "Pg23_Limited#1"
        Me.txtPervLimited2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervInt2
        '
        Me.txtPervInt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervInt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervInt2.ForeColor = System.Drawing.Color.Black
        Me.txtPervInt2.Location = New System.Drawing.Point(296, 440)
        Me.txtPervInt2.MaxLength = 50
        Me.txtPervInt2.Name = "txtPervInt2"
        Me.txtPervInt2.Size = New System.Drawing.Size(96, 20)
        Me.txtPervInt2.TabIndex = 26
        Me.txtPervInt2.Tag = "Pg23_Intermittent#1"
        Me.txtPervInt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRatePerv2
        '
        Me.txtDirectRatePerv2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRatePerv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRatePerv2.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRatePerv2.Location = New System.Drawing.Point(608, 488)
        Me.txtDirectRatePerv2.MaxLength = 50
        Me.txtDirectRatePerv2.Name = "txtDirectRatePerv2"
        Me.txtDirectRatePerv2.ReadOnly = True
        Me.txtDirectRatePerv2.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRatePerv2.TabIndex = 163
        Me.txtDirectRatePerv2.TabStop = False
        Me.txtDirectRatePerv2.Tag = "Pg23_Pervasive#3"
        Me.txtDirectRatePerv2.Text = "105.30"
        Me.txtDirectRatePerv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateExt2
        '
        Me.txtDirectRateExt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateExt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateExt2.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRateExt2.Location = New System.Drawing.Point(504, 488)
        Me.txtDirectRateExt2.MaxLength = 50
        Me.txtDirectRateExt2.Name = "txtDirectRateExt2"
        Me.txtDirectRateExt2.ReadOnly = True
        Me.txtDirectRateExt2.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateExt2.TabIndex = 162
        Me.txtDirectRateExt2.TabStop = False
        Me.txtDirectRateExt2.Tag = "Pg23_Extensive#3"
        Me.txtDirectRateExt2.Text = "91.26"
        Me.txtDirectRateExt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateLim2
        '
        Me.txtDirectRateLim2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateLim2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateLim2.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRateLim2.Location = New System.Drawing.Point(400, 488)
        Me.txtDirectRateLim2.MaxLength = 50
        Me.txtDirectRateLim2.Name = "txtDirectRateLim2"
        Me.txtDirectRateLim2.ReadOnly = True
        Me.txtDirectRateLim2.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateLim2.TabIndex = 161
        Me.txtDirectRateLim2.TabStop = False
        Me.txtDirectRateLim2.Tag = "Pg23_Limited#3"
        Me.txtDirectRateLim2.Text = "78.00"
        Me.txtDirectRateLim2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateInt2
        '
        Me.txtDirectRateInt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateInt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateInt2.ForeColor = System.Drawing.Color.Black
        Me.txtDirectRateInt2.Location = New System.Drawing.Point(296, 488)
        Me.txtDirectRateInt2.MaxLength = 50
        Me.txtDirectRateInt2.Name = "txtDirectRateInt2"
        Me.txtDirectRateInt2.ReadOnly = True
        Me.txtDirectRateInt2.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateInt2.TabIndex = 160
        Me.txtDirectRateInt2.TabStop = False
        Me.txtDirectRateInt2.Tag = "Pg23_Intermittent#3"
        Me.txtDirectRateInt2.Text = "70.20"
        Me.txtDirectRateInt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedPerv2
        '
        Me.txtMedPerv2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedPerv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedPerv2.ForeColor = System.Drawing.Color.Black
        Me.txtMedPerv2.Location = New System.Drawing.Point(608, 464)
        Me.txtMedPerv2.MaxLength = 50
        Me.txtMedPerv2.Name = "txtMedPerv2"
        Me.txtMedPerv2.Size = New System.Drawing.Size(96, 20)
        Me.txtMedPerv2.TabIndex = 33
        Me.txtMedPerv2.Tag = "Pg23_Pervasive#2"
        Me.txtMedPerv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedExt2
        '
        Me.txtMedExt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedExt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedExt2.ForeColor = System.Drawing.Color.Black
        Me.txtMedExt2.Location = New System.Drawing.Point(504, 464)
        Me.txtMedExt2.MaxLength = 50
        Me.txtMedExt2.Name = "txtMedExt2"
        Me.txtMedExt2.Size = New System.Drawing.Size(96, 20)
        Me.txtMedExt2.TabIndex = 32
        Me.txtMedExt2.Tag = "Pg23_Extensive#2"
        Me.txtMedExt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedLimited2
        '
        Me.txtMedLimited2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedLimited2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedLimited2.ForeColor = System.Drawing.Color.Black
        Me.txtMedLimited2.Location = New System.Drawing.Point(400, 464)
        Me.txtMedLimited2.MaxLength = 50
        Me.txtMedLimited2.Name = "txtMedLimited2"
        Me.txtMedLimited2.Size = New System.Drawing.Size(96, 20)
        Me.txtMedLimited2.TabIndex = 31
        Me.txtMedLimited2.Tag = "Pg23_Limited#2"
        Me.txtMedLimited2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedInt2
        '
        Me.txtMedInt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedInt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedInt2.ForeColor = System.Drawing.Color.Black
        Me.txtMedInt2.Location = New System.Drawing.Point(296, 464)
        Me.txtMedInt2.MaxLength = 50
        Me.txtMedInt2.Name = "txtMedInt2"
        Me.txtMedInt2.Size = New System.Drawing.Size(96, 20)
        Me.txtMedInt2.TabIndex = 30
        Me.txtMedInt2.Tag = "Pg23_Intermittent#2"
        Me.txtMedInt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(712, 488)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 16)
        Me.Label40.TabIndex = 170
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(712, 464)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(77, 16)
        Me.Label41.TabIndex = 169
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(712, 440)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(77, 16)
        Me.Label42.TabIndex = 168
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(16, 224)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(104, 16)
        Me.Label43.TabIndex = 175
        Me.Label43.Text = "Census"
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(8, 200)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(104, 16)
        Me.Label44.TabIndex = 174
        Me.Label44.Text = "9-15 Beds"
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(16, 416)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(104, 16)
        Me.Label45.TabIndex = 177
        Me.Label45.Text = "Census"
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(8, 392)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(104, 16)
        Me.Label46.TabIndex = 176
        Me.Label46.Text = "16-32 Beds"
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(16, 608)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(104, 16)
        Me.Label47.TabIndex = 185
        Me.Label47.Text = "Census"
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(8, 584)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(104, 16)
        Me.Label48.TabIndex = 184
        Me.Label48.Text = "33+ Beds"
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.Brown
        Me.Label49.Location = New System.Drawing.Point(16, 680)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(272, 16)
        Me.Label49.TabIndex = 183
        Me.Label49.Text = "3.  Direct care rate component"
        '
        'Label50
        '
        Me.Label50.ForeColor = System.Drawing.Color.Brown
        Me.Label50.Location = New System.Drawing.Point(16, 752)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(232, 16)
        Me.Label50.TabIndex = 182
        Me.Label50.Text = "6.  Total Medicaid Direct Care Revenue"
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.Brown
        Me.Label51.Location = New System.Drawing.Point(16, 728)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(232, 16)
        Me.Label51.TabIndex = 181
        Me.Label51.Text = "5.  Pervasive Plus Revenue"
        '
        'Label52
        '
        Me.Label52.ForeColor = System.Drawing.Color.Brown
        Me.Label52.Location = New System.Drawing.Point(16, 704)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(232, 16)
        Me.Label52.TabIndex = 180
        Me.Label52.Text = "4.  Total Direct Care Revenue"
        '
        'Label53
        '
        Me.Label53.ForeColor = System.Drawing.Color.Brown
        Me.Label53.Location = New System.Drawing.Point(16, 656)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(272, 16)
        Me.Label53.TabIndex = 179
        Me.Label53.Text = "2.  Total Medicaid Days by Level "
        '
        'Label54
        '
        Me.Label54.ForeColor = System.Drawing.Color.Brown
        Me.Label54.Location = New System.Drawing.Point(16, 632)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(232, 16)
        Me.Label54.TabIndex = 178
        Me.Label54.Text = "1.  Pervasive Plus Days"
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(720, 672)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(77, 16)
        Me.Label58.TabIndex = 200
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(712, 648)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(77, 16)
        Me.Label59.TabIndex = 199
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(712, 624)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(77, 16)
        Me.Label60.TabIndex = 198
        '
        'txtMedPerv3
        '
        Me.txtMedPerv3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedPerv3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedPerv3.Location = New System.Drawing.Point(608, 648)
        Me.txtMedPerv3.MaxLength = 50
        Me.txtMedPerv3.Name = "txtMedPerv3"
        Me.txtMedPerv3.Size = New System.Drawing.Size(96, 20)
        Me.txtMedPerv3.TabIndex = 46
        Me.txtMedPerv3.Tag = "Pg23_Pervasive#2"
        Me.txtMedPerv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedExt3
        '
        Me.txtMedExt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedExt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedExt3.Location = New System.Drawing.Point(504, 648)
        Me.txtMedExt3.MaxLength = 50
        Me.txtMedExt3.Name = "txtMedExt3"
        Me.txtMedExt3.Size = New System.Drawing.Size(96, 20)
        Me.txtMedExt3.TabIndex = 45
        Me.txtMedExt3.Tag = "Pg23_Extensive#2"
        Me.txtMedExt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedLimited3
        '
        Me.txtMedLimited3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedLimited3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedLimited3.Location = New System.Drawing.Point(400, 648)
        Me.txtMedLimited3.MaxLength = 50
        Me.txtMedLimited3.Name = "txtMedLimited3"
        Me.txtMedLimited3.Size = New System.Drawing.Size(96, 20)
        Me.txtMedLimited3.TabIndex = 44
        Me.txtMedLimited3.Tag = "Pg23_Limited#2"
        Me.txtMedLimited3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedInt3
        '
        Me.txtMedInt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedInt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedInt3.Location = New System.Drawing.Point(296, 648)
        Me.txtMedInt3.MaxLength = 50
        Me.txtMedInt3.Name = "txtMedInt3"
        Me.txtMedInt3.Size = New System.Drawing.Size(96, 20)
        Me.txtMedInt3.TabIndex = 43
        Me.txtMedInt3.Tag = "Pg23_Intermittent#2"
        Me.txtMedInt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRatePerv3
        '
        Me.txtDirectRatePerv3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRatePerv3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRatePerv3.Location = New System.Drawing.Point(608, 672)
        Me.txtDirectRatePerv3.MaxLength = 50
        Me.txtDirectRatePerv3.Name = "txtDirectRatePerv3"
        Me.txtDirectRatePerv3.ReadOnly = True
        Me.txtDirectRatePerv3.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRatePerv3.TabIndex = 193
        Me.txtDirectRatePerv3.TabStop = False
        Me.txtDirectRatePerv3.Tag = "Pg23_Pervasive#3"
        Me.txtDirectRatePerv3.Text = "85.55"
        Me.txtDirectRatePerv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateExt3
        '
        Me.txtDirectRateExt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateExt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateExt3.Location = New System.Drawing.Point(504, 672)
        Me.txtDirectRateExt3.MaxLength = 50
        Me.txtDirectRateExt3.Name = "txtDirectRateExt3"
        Me.txtDirectRateExt3.ReadOnly = True
        Me.txtDirectRateExt3.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateExt3.TabIndex = 192
        Me.txtDirectRateExt3.TabStop = False
        Me.txtDirectRateExt3.Tag = "Pg23_Extensive#3"
        Me.txtDirectRateExt3.Text = "74.14"
        Me.txtDirectRateExt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateLim3
        '
        Me.txtDirectRateLim3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateLim3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateLim3.Location = New System.Drawing.Point(400, 672)
        Me.txtDirectRateLim3.MaxLength = 50
        Me.txtDirectRateLim3.Name = "txtDirectRateLim3"
        Me.txtDirectRateLim3.ReadOnly = True
        Me.txtDirectRateLim3.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateLim3.TabIndex = 191
        Me.txtDirectRateLim3.TabStop = False
        Me.txtDirectRateLim3.Tag = "Pg23_Limited#3"
        Me.txtDirectRateLim3.Text = "65.37"
        Me.txtDirectRateLim3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateInt3
        '
        Me.txtDirectRateInt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateInt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateInt3.Location = New System.Drawing.Point(296, 672)
        Me.txtDirectRateInt3.MaxLength = 50
        Me.txtDirectRateInt3.Name = "txtDirectRateInt3"
        Me.txtDirectRateInt3.ReadOnly = True
        Me.txtDirectRateInt3.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateInt3.TabIndex = 190
        Me.txtDirectRateInt3.TabStop = False
        Me.txtDirectRateInt3.Tag = "Pg23_Intermittent#3"
        Me.txtDirectRateInt3.Text = "57.03"
        Me.txtDirectRateInt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervPerv3
        '
        Me.txtPervPerv3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPerv3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPerv3.Location = New System.Drawing.Point(608, 624)
        Me.txtPervPerv3.MaxLength = 50
        Me.txtPervPerv3.Name = "txtPervPerv3"
        Me.txtPervPerv3.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPerv3.TabIndex = 42
        Me.txtPervPerv3.Tag = "Pg23_Pervasive#1"
        Me.txtPervPerv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervExt3
        '
        Me.txtPervExt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervExt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervExt3.Location = New System.Drawing.Point(504, 624)
        Me.txtPervExt3.MaxLength = 50
        Me.txtPervExt3.Name = "txtPervExt3"
        Me.txtPervExt3.Size = New System.Drawing.Size(96, 20)
        Me.txtPervExt3.TabIndex = 41
        Me.txtPervExt3.Tag = "Pg23_Extensive#1"
        Me.txtPervExt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervLimited3
        '
        Me.txtPervLimited3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervLimited3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervLimited3.Location = New System.Drawing.Point(400, 624)
        Me.txtPervLimited3.MaxLength = 50
        Me.txtPervLimited3.Name = "txtPervLimited3"
        Me.txtPervLimited3.Size = New System.Drawing.Size(96, 20)
        Me.txtPervLimited3.TabIndex = 40
        Me.txtPervLimited3.Tag = "Pg23_Limited#1"
        Me.txtPervLimited3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervInt3
        '
        Me.txtPervInt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervInt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervInt3.Location = New System.Drawing.Point(296, 624)
        Me.txtPervInt3.MaxLength = 50
        Me.txtPervInt3.Name = "txtPervInt3"
        Me.txtPervInt3.Size = New System.Drawing.Size(96, 20)
        Me.txtPervInt3.TabIndex = 39
        Me.txtPervInt3.Tag = "Pg23_Intermittent#1"
        Me.txtPervInt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateTotal
        '
        Me.txtTotDirectRateTotal.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateTotal.Location = New System.Drawing.Point(712, 128)
        Me.txtTotDirectRateTotal.MaxLength = 50
        Me.txtTotDirectRateTotal.Name = "txtTotDirectRateTotal"
        Me.txtTotDirectRateTotal.ReadOnly = True
        Me.txtTotDirectRateTotal.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateTotal.TabIndex = 201
        Me.txtTotDirectRateTotal.TabStop = False
        Me.txtTotDirectRateTotal.Tag = "Pg23_Total#4"
        Me.txtTotDirectRateTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervPlusrevenue
        '
        Me.txtPervPlusrevenue.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPlusrevenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPlusrevenue.Location = New System.Drawing.Point(712, 152)
        Me.txtPervPlusrevenue.MaxLength = 50
        Me.txtPervPlusrevenue.Name = "txtPervPlusrevenue"
        Me.txtPervPlusrevenue.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPlusrevenue.TabIndex = 12
        Me.txtPervPlusrevenue.Tag = "Pg23_Total#5"
        Me.txtPervPlusrevenue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalMedicaid
        '
        Me.txtTotalMedicaid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotalMedicaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalMedicaid.Location = New System.Drawing.Point(712, 176)
        Me.txtTotalMedicaid.MaxLength = 50
        Me.txtTotalMedicaid.Name = "txtTotalMedicaid"
        Me.txtTotalMedicaid.ReadOnly = True
        Me.txtTotalMedicaid.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalMedicaid.TabIndex = 203
        Me.txtTotalMedicaid.TabStop = False
        Me.txtTotalMedicaid.Tag = "Pg23_Total#6"
        Me.txtTotalMedicaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalMedicaid1
        '
        Me.txtTotalMedicaid1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotalMedicaid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalMedicaid1.Location = New System.Drawing.Point(712, 360)
        Me.txtTotalMedicaid1.MaxLength = 50
        Me.txtTotalMedicaid1.Name = "txtTotalMedicaid1"
        Me.txtTotalMedicaid1.ReadOnly = True
        Me.txtTotalMedicaid1.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalMedicaid1.TabIndex = 206
        Me.txtTotalMedicaid1.TabStop = False
        Me.txtTotalMedicaid1.Tag = "Pg23_Total#6"
        Me.txtTotalMedicaid1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervPlusrevenue1
        '
        Me.txtPervPlusrevenue1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPlusrevenue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPlusrevenue1.Location = New System.Drawing.Point(712, 336)
        Me.txtPervPlusrevenue1.MaxLength = 50
        Me.txtPervPlusrevenue1.Name = "txtPervPlusrevenue1"
        Me.txtPervPlusrevenue1.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPlusrevenue1.TabIndex = 25
        Me.txtPervPlusrevenue1.Tag = "Pg23_Total#5"
        Me.txtPervPlusrevenue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateTotal1
        '
        Me.txtTotDirectRateTotal1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateTotal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateTotal1.Location = New System.Drawing.Point(712, 312)
        Me.txtTotDirectRateTotal1.MaxLength = 50
        Me.txtTotDirectRateTotal1.Name = "txtTotDirectRateTotal1"
        Me.txtTotDirectRateTotal1.ReadOnly = True
        Me.txtTotDirectRateTotal1.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateTotal1.TabIndex = 204
        Me.txtTotDirectRateTotal1.TabStop = False
        Me.txtTotDirectRateTotal1.Tag = "Pg23_Total#4"
        Me.txtTotDirectRateTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalMedicaid2
        '
        Me.txtTotalMedicaid2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotalMedicaid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalMedicaid2.Location = New System.Drawing.Point(712, 560)
        Me.txtTotalMedicaid2.MaxLength = 50
        Me.txtTotalMedicaid2.Name = "txtTotalMedicaid2"
        Me.txtTotalMedicaid2.ReadOnly = True
        Me.txtTotalMedicaid2.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalMedicaid2.TabIndex = 209
        Me.txtTotalMedicaid2.TabStop = False
        Me.txtTotalMedicaid2.Tag = "Pg23_Total#6"
        Me.txtTotalMedicaid2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervPlusrevenue2
        '
        Me.txtPervPlusrevenue2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPlusrevenue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPlusrevenue2.Location = New System.Drawing.Point(712, 536)
        Me.txtPervPlusrevenue2.MaxLength = 50
        Me.txtPervPlusrevenue2.Name = "txtPervPlusrevenue2"
        Me.txtPervPlusrevenue2.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPlusrevenue2.TabIndex = 38
        Me.txtPervPlusrevenue2.Tag = "Pg23_Total#5"
        Me.txtPervPlusrevenue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateTotal2
        '
        Me.txtTotDirectRateTotal2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateTotal2.Location = New System.Drawing.Point(712, 512)
        Me.txtTotDirectRateTotal2.MaxLength = 50
        Me.txtTotDirectRateTotal2.Name = "txtTotDirectRateTotal2"
        Me.txtTotDirectRateTotal2.ReadOnly = True
        Me.txtTotDirectRateTotal2.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateTotal2.TabIndex = 207
        Me.txtTotDirectRateTotal2.TabStop = False
        Me.txtTotDirectRateTotal2.Tag = "Pg23_Total#4"
        Me.txtTotDirectRateTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalMedicaid3
        '
        Me.txtTotalMedicaid3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotalMedicaid3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalMedicaid3.Location = New System.Drawing.Point(712, 744)
        Me.txtTotalMedicaid3.MaxLength = 50
        Me.txtTotalMedicaid3.Name = "txtTotalMedicaid3"
        Me.txtTotalMedicaid3.ReadOnly = True
        Me.txtTotalMedicaid3.Size = New System.Drawing.Size(96, 20)
        Me.txtTotalMedicaid3.TabIndex = 212
        Me.txtTotalMedicaid3.TabStop = False
        Me.txtTotalMedicaid3.Tag = "Pg23_Total#6"
        Me.txtTotalMedicaid3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervPlusrevenue3
        '
        Me.txtPervPlusrevenue3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervPlusrevenue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervPlusrevenue3.Location = New System.Drawing.Point(712, 720)
        Me.txtPervPlusrevenue3.MaxLength = 50
        Me.txtPervPlusrevenue3.Name = "txtPervPlusrevenue3"
        Me.txtPervPlusrevenue3.Size = New System.Drawing.Size(96, 20)
        Me.txtPervPlusrevenue3.TabIndex = 51
        Me.txtPervPlusrevenue3.Tag = "Pg23_Total#5"
        Me.txtPervPlusrevenue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateTotal3
        '
        Me.txtTotDirectRateTotal3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateTotal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateTotal3.Location = New System.Drawing.Point(712, 696)
        Me.txtTotDirectRateTotal3.MaxLength = 50
        Me.txtTotDirectRateTotal3.Name = "txtTotDirectRateTotal3"
        Me.txtTotDirectRateTotal3.ReadOnly = True
        Me.txtTotDirectRateTotal3.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateTotal3.TabIndex = 210
        Me.txtTotDirectRateTotal3.TabStop = False
        Me.txtTotDirectRateTotal3.Tag = "Pg23_Total#4"
        Me.txtTotDirectRateTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRatePerv
        '
        Me.txtTotDirectRatePerv.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRatePerv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRatePerv.Location = New System.Drawing.Point(608, 128)
        Me.txtTotDirectRatePerv.MaxLength = 50
        Me.txtTotDirectRatePerv.Name = "txtTotDirectRatePerv"
        Me.txtTotDirectRatePerv.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRatePerv.TabIndex = 11
        Me.txtTotDirectRatePerv.TabStop = False
        Me.txtTotDirectRatePerv.Tag = "Pg23_Pervasive#4"
        Me.txtTotDirectRatePerv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateExt
        '
        Me.txtTotDirectRateExt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateExt.Location = New System.Drawing.Point(504, 128)
        Me.txtTotDirectRateExt.MaxLength = 50
        Me.txtTotDirectRateExt.Name = "txtTotDirectRateExt"
        Me.txtTotDirectRateExt.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateExt.TabIndex = 10
        Me.txtTotDirectRateExt.TabStop = False
        Me.txtTotDirectRateExt.Tag = "Pg23_Extensive#4"
        Me.txtTotDirectRateExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateLimited
        '
        Me.txtTotDirectRateLimited.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateLimited.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateLimited.Location = New System.Drawing.Point(400, 128)
        Me.txtTotDirectRateLimited.MaxLength = 50
        Me.txtTotDirectRateLimited.Name = "txtTotDirectRateLimited"
        Me.txtTotDirectRateLimited.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateLimited.TabIndex = 9
        Me.txtTotDirectRateLimited.TabStop = False
        Me.txtTotDirectRateLimited.Tag = "Pg23_Limited#4"
        Me.txtTotDirectRateLimited.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateInt
        '
        Me.txtTotDirectRateInt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateInt.Location = New System.Drawing.Point(296, 128)
        Me.txtTotDirectRateInt.MaxLength = 50
        Me.txtTotDirectRateInt.Name = "txtTotDirectRateInt"
        Me.txtTotDirectRateInt.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateInt.TabIndex = 8
        Me.txtTotDirectRateInt.TabStop = False
        Me.txtTotDirectRateInt.Tag = "Pg23_Intermittent#4"
        Me.txtTotDirectRateInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRatePerv1
        '
        Me.txtTotDirectRatePerv1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRatePerv1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRatePerv1.Location = New System.Drawing.Point(608, 312)
        Me.txtTotDirectRatePerv1.MaxLength = 50
        Me.txtTotDirectRatePerv1.Name = "txtTotDirectRatePerv1"
        Me.txtTotDirectRatePerv1.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRatePerv1.TabIndex = 24
        Me.txtTotDirectRatePerv1.TabStop = False
        Me.txtTotDirectRatePerv1.Tag = "Pg23_Pervasive#4"
        Me.txtTotDirectRatePerv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateExt1
        '
        Me.txtTotDirectRateExt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateExt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateExt1.Location = New System.Drawing.Point(504, 312)
        Me.txtTotDirectRateExt1.MaxLength = 50
        Me.txtTotDirectRateExt1.Name = "txtTotDirectRateExt1"
        Me.txtTotDirectRateExt1.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateExt1.TabIndex = 23
        Me.txtTotDirectRateExt1.TabStop = False
        Me.txtTotDirectRateExt1.Tag = "Pg23_Extensive#4"
        Me.txtTotDirectRateExt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateLimited1
        '
        Me.txtTotDirectRateLimited1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateLimited1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateLimited1.Location = New System.Drawing.Point(400, 312)
        Me.txtTotDirectRateLimited1.MaxLength = 50
        Me.txtTotDirectRateLimited1.Name = "txtTotDirectRateLimited1"
        Me.txtTotDirectRateLimited1.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateLimited1.TabIndex = 22
        Me.txtTotDirectRateLimited1.TabStop = False
        Me.txtTotDirectRateLimited1.Tag = "Pg23_Limited#4"
        Me.txtTotDirectRateLimited1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateInt1
        '
        Me.txtTotDirectRateInt1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateInt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateInt1.Location = New System.Drawing.Point(296, 312)
        Me.txtTotDirectRateInt1.MaxLength = 50
        Me.txtTotDirectRateInt1.Name = "txtTotDirectRateInt1"
        Me.txtTotDirectRateInt1.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateInt1.TabIndex = 21
        Me.txtTotDirectRateInt1.TabStop = False
        Me.txtTotDirectRateInt1.Tag = "Pg23_Intermittent#4"
        Me.txtTotDirectRateInt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRatePerv2
        '
        Me.txtTotDirectRatePerv2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRatePerv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRatePerv2.Location = New System.Drawing.Point(608, 512)
        Me.txtTotDirectRatePerv2.MaxLength = 50
        Me.txtTotDirectRatePerv2.Name = "txtTotDirectRatePerv2"
        Me.txtTotDirectRatePerv2.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRatePerv2.TabIndex = 37
        Me.txtTotDirectRatePerv2.TabStop = False
        Me.txtTotDirectRatePerv2.Tag = "Pg23_Pervasive#4"
        Me.txtTotDirectRatePerv2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateExt2
        '
        Me.txtTotDirectRateExt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateExt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateExt2.Location = New System.Drawing.Point(504, 512)
        Me.txtTotDirectRateExt2.MaxLength = 50
        Me.txtTotDirectRateExt2.Name = "txtTotDirectRateExt2"
        Me.txtTotDirectRateExt2.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateExt2.TabIndex = 36
        Me.txtTotDirectRateExt2.TabStop = False
        Me.txtTotDirectRateExt2.Tag = "Pg23_Extensive#4"
        Me.txtTotDirectRateExt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateLimited2
        '
        Me.txtTotDirectRateLimited2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateLimited2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateLimited2.Location = New System.Drawing.Point(400, 512)
        Me.txtTotDirectRateLimited2.MaxLength = 50
        Me.txtTotDirectRateLimited2.Name = "txtTotDirectRateLimited2"
        Me.txtTotDirectRateLimited2.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateLimited2.TabIndex = 35
        Me.txtTotDirectRateLimited2.TabStop = False
        Me.txtTotDirectRateLimited2.Tag = "Pg23_Limited#4"
        Me.txtTotDirectRateLimited2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateInt2
        '
        Me.txtTotDirectRateInt2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateInt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateInt2.Location = New System.Drawing.Point(296, 512)
        Me.txtTotDirectRateInt2.MaxLength = 50
        Me.txtTotDirectRateInt2.Name = "txtTotDirectRateInt2"
        Me.txtTotDirectRateInt2.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateInt2.TabIndex = 34
        Me.txtTotDirectRateInt2.TabStop = False
        Me.txtTotDirectRateInt2.Tag = "Pg23_Intermittent#4"
        Me.txtTotDirectRateInt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRatePerv3
        '
        Me.txtTotDirectRatePerv3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRatePerv3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRatePerv3.Location = New System.Drawing.Point(608, 696)
        Me.txtTotDirectRatePerv3.MaxLength = 50
        Me.txtTotDirectRatePerv3.Name = "txtTotDirectRatePerv3"
        Me.txtTotDirectRatePerv3.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRatePerv3.TabIndex = 50
        Me.txtTotDirectRatePerv3.TabStop = False
        Me.txtTotDirectRatePerv3.Tag = "Pg23_Pervasive#4"
        Me.txtTotDirectRatePerv3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateExt3
        '
        Me.txtTotDirectRateExt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateExt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateExt3.Location = New System.Drawing.Point(504, 696)
        Me.txtTotDirectRateExt3.MaxLength = 50
        Me.txtTotDirectRateExt3.Name = "txtTotDirectRateExt3"
        Me.txtTotDirectRateExt3.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateExt3.TabIndex = 49
        Me.txtTotDirectRateExt3.TabStop = False
        Me.txtTotDirectRateExt3.Tag = "Pg23_Extensive#4"
        Me.txtTotDirectRateExt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateLimited3
        '
        Me.txtTotDirectRateLimited3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateLimited3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateLimited3.Location = New System.Drawing.Point(400, 696)
        Me.txtTotDirectRateLimited3.MaxLength = 50
        Me.txtTotDirectRateLimited3.Name = "txtTotDirectRateLimited3"
        Me.txtTotDirectRateLimited3.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateLimited3.TabIndex = 48
        Me.txtTotDirectRateLimited3.TabStop = False
        Me.txtTotDirectRateLimited3.Tag = "Pg23_Limited#4"
        Me.txtTotDirectRateLimited3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDirectRateInt3
        '
        Me.txtTotDirectRateInt3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtTotDirectRateInt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDirectRateInt3.Location = New System.Drawing.Point(296, 696)
        Me.txtTotDirectRateInt3.MaxLength = 50
        Me.txtTotDirectRateInt3.Name = "txtTotDirectRateInt3"
        Me.txtTotDirectRateInt3.Size = New System.Drawing.Size(96, 20)
        Me.txtTotDirectRateInt3.TabIndex = 47
        Me.txtTotDirectRateInt3.TabStop = False
        Me.txtTotDirectRateInt3.Tag = "Pg23_Intermittent#4"
        Me.txtTotDirectRateInt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateTotal
        '
        Me.txtDirectRateTotal.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateTotal.Location = New System.Drawing.Point(712, 104)
        Me.txtDirectRateTotal.MaxLength = 50
        Me.txtDirectRateTotal.Name = "txtDirectRateTotal"
        Me.txtDirectRateTotal.ReadOnly = True
        Me.txtDirectRateTotal.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateTotal.TabIndex = 231
        Me.txtDirectRateTotal.TabStop = False
        Me.txtDirectRateTotal.Tag = "Pg23_Total#3"
        Me.txtDirectRateTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedTotal
        '
        Me.txtMedTotal.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedTotal.Location = New System.Drawing.Point(712, 80)
        Me.txtMedTotal.MaxLength = 50
        Me.txtMedTotal.Name = "txtMedTotal"
        Me.txtMedTotal.ReadOnly = True
        Me.txtMedTotal.Size = New System.Drawing.Size(96, 20)
        Me.txtMedTotal.TabIndex = 230
        Me.txtMedTotal.TabStop = False
        Me.txtMedTotal.Tag = "Pg23_Total#2"
        Me.txtMedTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervTotal
        '
        Me.txtPervTotal.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervTotal.Location = New System.Drawing.Point(712, 56)
        Me.txtPervTotal.MaxLength = 50
        Me.txtPervTotal.Name = "txtPervTotal"
        Me.txtPervTotal.ReadOnly = True
        Me.txtPervTotal.Size = New System.Drawing.Size(96, 20)
        Me.txtPervTotal.TabIndex = 229
        Me.txtPervTotal.TabStop = False
        Me.txtPervTotal.Tag = "Pg23_Total#1"
        Me.txtPervTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateTotal1
        '
        Me.txtDirectRateTotal1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateTotal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateTotal1.Location = New System.Drawing.Point(712, 288)
        Me.txtDirectRateTotal1.MaxLength = 50
        Me.txtDirectRateTotal1.Name = "txtDirectRateTotal1"
        Me.txtDirectRateTotal1.ReadOnly = True
        Me.txtDirectRateTotal1.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateTotal1.TabIndex = 234
        Me.txtDirectRateTotal1.TabStop = False
        Me.txtDirectRateTotal1.Tag = "Pg23_Total#3"
        Me.txtDirectRateTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedTotal1
        '
        Me.txtMedTotal1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedTotal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedTotal1.Location = New System.Drawing.Point(712, 264)
        Me.txtMedTotal1.MaxLength = 50
        Me.txtMedTotal1.Name = "txtMedTotal1"
        Me.txtMedTotal1.ReadOnly = True
        Me.txtMedTotal1.Size = New System.Drawing.Size(96, 20)
        Me.txtMedTotal1.TabIndex = 233
        Me.txtMedTotal1.TabStop = False
        Me.txtMedTotal1.Tag = "Pg23_Total#2"
        Me.txtMedTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervTotal1
        '
        Me.txtPervTotal1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervTotal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervTotal1.Location = New System.Drawing.Point(712, 240)
        Me.txtPervTotal1.MaxLength = 50
        Me.txtPervTotal1.Name = "txtPervTotal1"
        Me.txtPervTotal1.ReadOnly = True
        Me.txtPervTotal1.Size = New System.Drawing.Size(96, 20)
        Me.txtPervTotal1.TabIndex = 232
        Me.txtPervTotal1.TabStop = False
        Me.txtPervTotal1.Tag = "Pg23_Total#1"
        Me.txtPervTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateTotal2
        '
        Me.txtDirectRateTotal2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateTotal2.Location = New System.Drawing.Point(712, 488)
        Me.txtDirectRateTotal2.MaxLength = 50
        Me.txtDirectRateTotal2.Name = "txtDirectRateTotal2"
        Me.txtDirectRateTotal2.ReadOnly = True
        Me.txtDirectRateTotal2.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateTotal2.TabIndex = 237
        Me.txtDirectRateTotal2.TabStop = False
        Me.txtDirectRateTotal2.Tag = "Pg23_Total#3"
        Me.txtDirectRateTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedTotal2
        '
        Me.txtMedTotal2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedTotal2.Location = New System.Drawing.Point(712, 464)
        Me.txtMedTotal2.MaxLength = 50
        Me.txtMedTotal2.Name = "txtMedTotal2"
        Me.txtMedTotal2.ReadOnly = True
        Me.txtMedTotal2.Size = New System.Drawing.Size(96, 20)
        Me.txtMedTotal2.TabIndex = 236
        Me.txtMedTotal2.TabStop = False
        Me.txtMedTotal2.Tag = "Pg23_Total#2"
        Me.txtMedTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervTotal2
        '
        Me.txtPervTotal2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervTotal2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervTotal2.Location = New System.Drawing.Point(712, 440)
        Me.txtPervTotal2.MaxLength = 50
        Me.txtPervTotal2.Name = "txtPervTotal2"
        Me.txtPervTotal2.ReadOnly = True
        Me.txtPervTotal2.Size = New System.Drawing.Size(96, 20)
        Me.txtPervTotal2.TabIndex = 235
        Me.txtPervTotal2.TabStop = False
        Me.txtPervTotal2.Tag = "Pg23_Total#1"
        Me.txtPervTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedTotal3
        '
        Me.txtMedTotal3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedTotal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedTotal3.Location = New System.Drawing.Point(712, 648)
        Me.txtMedTotal3.MaxLength = 50
        Me.txtMedTotal3.Name = "txtMedTotal3"
        Me.txtMedTotal3.ReadOnly = True
        Me.txtMedTotal3.Size = New System.Drawing.Size(96, 20)
        Me.txtMedTotal3.TabIndex = 239
        Me.txtMedTotal3.TabStop = False
        Me.txtMedTotal3.Tag = "Pg23_Total#2"
        Me.txtMedTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPervTotal3
        '
        Me.txtPervTotal3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPervTotal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPervTotal3.Location = New System.Drawing.Point(712, 624)
        Me.txtPervTotal3.MaxLength = 50
        Me.txtPervTotal3.Name = "txtPervTotal3"
        Me.txtPervTotal3.ReadOnly = True
        Me.txtPervTotal3.Size = New System.Drawing.Size(96, 20)
        Me.txtPervTotal3.TabIndex = 238
        Me.txtPervTotal3.TabStop = False
        Me.txtPervTotal3.Tag = "Pg23_Total#1"
        Me.txtPervTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDirectRateTotal3
        '
        Me.txtDirectRateTotal3.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDirectRateTotal3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectRateTotal3.Location = New System.Drawing.Point(712, 672)
        Me.txtDirectRateTotal3.MaxLength = 50
        Me.txtDirectRateTotal3.Name = "txtDirectRateTotal3"
        Me.txtDirectRateTotal3.ReadOnly = True
        Me.txtDirectRateTotal3.Size = New System.Drawing.Size(96, 20)
        Me.txtDirectRateTotal3.TabIndex = 240
        Me.txtDirectRateTotal3.TabStop = False
        Me.txtDirectRateTotal3.Tag = "Pg23_Total#3"
        Me.txtDirectRateTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMedInt
        '
        Me.txtMedInt.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtMedInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMedInt.Location = New System.Drawing.Point(296, 80)
        Me.txtMedInt.MaxLength = 50
        Me.txtMedInt.Name = "txtMedInt"
        Me.txtMedInt.Size = New System.Drawing.Size(96, 20)
        Me.txtMedInt.TabIndex = 4
        Me.txtMedInt.Tag = "Pg23_Intermittent#2"
        Me.txtMedInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ICFMR_Page23
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(822, 602)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDirectRateTotal3)
        Me.Controls.Add(Me.txtMedTotal3)
        Me.Controls.Add(Me.txtPervTotal3)
        Me.Controls.Add(Me.txtDirectRateTotal2)
        Me.Controls.Add(Me.txtMedTotal2)
        Me.Controls.Add(Me.txtPervTotal2)
        Me.Controls.Add(Me.txtDirectRateTotal1)
        Me.Controls.Add(Me.txtMedTotal1)
        Me.Controls.Add(Me.txtPervTotal1)
        Me.Controls.Add(Me.txtDirectRateTotal)
        Me.Controls.Add(Me.txtMedTotal)
        Me.Controls.Add(Me.txtPervTotal)
        Me.Controls.Add(Me.txtTotDirectRatePerv3)
        Me.Controls.Add(Me.txtTotDirectRateExt3)
        Me.Controls.Add(Me.txtTotDirectRateLimited3)
        Me.Controls.Add(Me.txtTotDirectRateInt3)
        Me.Controls.Add(Me.txtTotDirectRatePerv2)
        Me.Controls.Add(Me.txtTotDirectRateExt2)
        Me.Controls.Add(Me.txtTotDirectRateLimited2)
        Me.Controls.Add(Me.txtTotDirectRateInt2)
        Me.Controls.Add(Me.txtTotDirectRatePerv1)
        Me.Controls.Add(Me.txtTotDirectRateExt1)
        Me.Controls.Add(Me.txtTotDirectRateLimited1)
        Me.Controls.Add(Me.txtTotDirectRateInt1)
        Me.Controls.Add(Me.txtTotDirectRatePerv)
        Me.Controls.Add(Me.txtTotDirectRateExt)
        Me.Controls.Add(Me.txtTotDirectRateLimited)
        Me.Controls.Add(Me.txtTotDirectRateInt)
        Me.Controls.Add(Me.txtTotalMedicaid3)
        Me.Controls.Add(Me.txtPervPlusrevenue3)
        Me.Controls.Add(Me.txtTotDirectRateTotal3)
        Me.Controls.Add(Me.txtTotalMedicaid2)
        Me.Controls.Add(Me.txtPervPlusrevenue2)
        Me.Controls.Add(Me.txtTotDirectRateTotal2)
        Me.Controls.Add(Me.txtTotalMedicaid1)
        Me.Controls.Add(Me.txtPervPlusrevenue1)
        Me.Controls.Add(Me.txtTotDirectRateTotal1)
        Me.Controls.Add(Me.txtTotalMedicaid)
        Me.Controls.Add(Me.txtPervPlusrevenue)
        Me.Controls.Add(Me.txtTotDirectRateTotal)
        Me.Controls.Add(Me.txtMedPerv3)
        Me.Controls.Add(Me.txtMedExt3)
        Me.Controls.Add(Me.txtMedLimited3)
        Me.Controls.Add(Me.txtMedInt3)
        Me.Controls.Add(Me.txtDirectRatePerv3)
        Me.Controls.Add(Me.txtDirectRateExt3)
        Me.Controls.Add(Me.txtDirectRateLim3)
        Me.Controls.Add(Me.txtDirectRateInt3)
        Me.Controls.Add(Me.txtPervPerv3)
        Me.Controls.Add(Me.txtPervExt3)
        Me.Controls.Add(Me.txtPervLimited3)
        Me.Controls.Add(Me.txtPervInt3)
        Me.Controls.Add(Me.txtMedPerv2)
        Me.Controls.Add(Me.txtMedExt2)
        Me.Controls.Add(Me.txtMedLimited2)
        Me.Controls.Add(Me.txtMedInt2)
        Me.Controls.Add(Me.txtDirectRatePerv2)
        Me.Controls.Add(Me.txtDirectRateExt2)
        Me.Controls.Add(Me.txtDirectRateLim2)
        Me.Controls.Add(Me.txtDirectRateInt2)
        Me.Controls.Add(Me.txtPervPerv2)
        Me.Controls.Add(Me.txtPervExt2)
        Me.Controls.Add(Me.txtPervLimited2)
        Me.Controls.Add(Me.txtPervInt2)
        Me.Controls.Add(Me.txtMedPerv1)
        Me.Controls.Add(Me.txtMedExt1)
        Me.Controls.Add(Me.txtMedLimited1)
        Me.Controls.Add(Me.txtMedInt1)
        Me.Controls.Add(Me.txtDirectRatePerv1)
        Me.Controls.Add(Me.txtDirectRateExt1)
        Me.Controls.Add(Me.txtDirectRateLim1)
        Me.Controls.Add(Me.txtDirectRateInt1)
        Me.Controls.Add(Me.txtPervPerv1)
        Me.Controls.Add(Me.txtPervExt1)
        Me.Controls.Add(Me.txtPervLimited1)
        Me.Controls.Add(Me.txtPervInt1)
        Me.Controls.Add(Me.txtMedPerv)
        Me.Controls.Add(Me.txtMedExt)
        Me.Controls.Add(Me.txtMedLimited)
        Me.Controls.Add(Me.txtMedInt)
        Me.Controls.Add(Me.txtDirectRatePerv)
        Me.Controls.Add(Me.txtDirectRateExt)
        Me.Controls.Add(Me.txtDirectRateLim)
        Me.Controls.Add(Me.txtDirectRateInt)
        Me.Controls.Add(Me.txtPervPerv)
        Me.Controls.Add(Me.txtPervExt)
        Me.Controls.Add(Me.txtPervLimited)
        Me.Controls.Add(Me.txtPervInt)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblBeds1To8)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(8, 8)
        Me.Name = "ICFMR_Page23"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region


End Class
