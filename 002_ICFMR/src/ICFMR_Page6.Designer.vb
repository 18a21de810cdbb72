<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ICFMR_Page6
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
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtAmtFirstMort As System.Windows.Forms.TextBox
    Friend WithEvents txtAmtSecMort As System.Windows.Forms.TextBox
    Friend WithEvents txtAmtThirdMort As System.Windows.Forms.TextBox
    Friend WithEvents txtIntRateFirstMort As System.Windows.Forms.TextBox
    Friend WithEvents txtIntRateThirdMort As System.Windows.Forms.TextBox
    Friend WithEvents txtIntRateSecMort As System.Windows.Forms.TextBox
    Friend WithEvents txtAmortPerFirstMort As System.Windows.Forms.TextBox
    Friend WithEvents txtPrivateClRate As System.Windows.Forms.TextBox
    Friend WithEvents txtAmortPerThirdMort As System.Windows.Forms.TextBox
    Friend WithEvents txtAmortPerSecMort As System.Windows.Forms.TextBox
    Friend WithEvents txtOtherStateFed As System.Windows.Forms.TextBox
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents lbla As System.Windows.Forms.Label
    Friend WithEvents lblb As System.Windows.Forms.Label
    Friend WithEvents lblc As System.Windows.Forms.Label
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents lbl7a As System.Windows.Forms.Label
    Friend WithEvents lbl7b As System.Windows.Forms.Label
    Friend WithEvents lbl7c As System.Windows.Forms.Label
    Friend WithEvents txtNoVehiclesOwnedLeased As System.Windows.Forms.TextBox
    Friend WithEvents txtNoMortFixAssets As System.Windows.Forms.TextBox
    Friend WithEvents DtpOrigDateFirMort As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpOrigDateSecMort As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtpOrigDateThirdMort As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtOther1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOther2 As System.Windows.Forms.TextBox
    Friend WithEvents lblFacName As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl8 As System.Windows.Forms.Label
    Friend WithEvents lbl9 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents txtSecDt As System.Windows.Forms.TextBox
    Friend WithEvents txtThirdDt As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstDt As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lbl5 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl6 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl11 = New System.Windows.Forms.Label
        Me.lbl8 = New System.Windows.Forms.Label
        Me.lbl9 = New System.Windows.Forms.Label
        Me.lbla = New System.Windows.Forms.Label
        Me.lblb = New System.Windows.Forms.Label
        Me.lbl10 = New System.Windows.Forms.Label
        Me.lblc = New System.Windows.Forms.Label
        Me.lbl12 = New System.Windows.Forms.Label
        Me.lbl7 = New System.Windows.Forms.Label
        Me.txtAmtFirstMort = New System.Windows.Forms.TextBox
        Me.txtAmtSecMort = New System.Windows.Forms.TextBox
        Me.txtAmtThirdMort = New System.Windows.Forms.TextBox
        Me.txtIntRateFirstMort = New System.Windows.Forms.TextBox
        Me.DtpOrigDateFirMort = New System.Windows.Forms.DateTimePicker
        Me.DtpOrigDateSecMort = New System.Windows.Forms.DateTimePicker
        Me.DtpOrigDateThirdMort = New System.Windows.Forms.DateTimePicker
        Me.txtIntRateThirdMort = New System.Windows.Forms.TextBox
        Me.txtIntRateSecMort = New System.Windows.Forms.TextBox
        Me.txtAmortPerFirstMort = New System.Windows.Forms.TextBox
        Me.lbl13 = New System.Windows.Forms.Label
        Me.lbl7a = New System.Windows.Forms.Label
        Me.lbl14 = New System.Windows.Forms.Label
        Me.txtPrivateClRate = New System.Windows.Forms.TextBox
        Me.txtAmortPerThirdMort = New System.Windows.Forms.TextBox
        Me.txtAmortPerSecMort = New System.Windows.Forms.TextBox
        Me.lbl7b = New System.Windows.Forms.Label
        Me.lbl15 = New System.Windows.Forms.Label
        Me.lbl16 = New System.Windows.Forms.Label
        Me.lbl7c = New System.Windows.Forms.Label
        Me.txtOther1 = New System.Windows.Forms.TextBox
        Me.txtOtherStateFed = New System.Windows.Forms.TextBox
        Me.txtNoVehiclesOwnedLeased = New System.Windows.Forms.TextBox
        Me.txtNoMortFixAssets = New System.Windows.Forms.TextBox
        Me.txtOther2 = New System.Windows.Forms.TextBox
        Me.lblFacName = New System.Windows.Forms.Label
        Me.txtSecDt = New System.Windows.Forms.TextBox
        Me.txtThirdDt = New System.Windows.Forms.TextBox
        Me.txtFirstDt = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.SuspendLayout()
        '
        'lbl5
        '
        Me.lbl5.ForeColor = System.Drawing.Color.Brown
        Me.lbl5.Location = New System.Drawing.Point(16, 40)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(24, 23)
        Me.lbl5.TabIndex = 22
        Me.lbl5.Text = "5."
        '
        'lbl1
        '
        Me.lbl1.ForeColor = System.Drawing.Color.Brown
        Me.lbl1.Location = New System.Drawing.Point(40, 40)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(256, 23)
        Me.lbl1.TabIndex = 23
        Me.lbl1.Text = "Number of vehicles owned or leased by facility"
        '
        'lbl2
        '
        Me.lbl2.ForeColor = System.Drawing.Color.Brown
        Me.lbl2.Location = New System.Drawing.Point(40, 72)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(256, 23)
        Me.lbl2.TabIndex = 24
        Me.lbl2.Text = "Number of mortgages on fixed assets"
        '
        'lbl6
        '
        Me.lbl6.ForeColor = System.Drawing.Color.Brown
        Me.lbl6.Location = New System.Drawing.Point(16, 72)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(24, 23)
        Me.lbl6.TabIndex = 25
        Me.lbl6.Text = "6."
        '
        'lbl3
        '
        Me.lbl3.ForeColor = System.Drawing.Color.Brown
        Me.lbl3.Location = New System.Drawing.Point(176, 104)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(120, 23)
        Me.lbl3.TabIndex = 27
        Me.lbl3.Text = "Original Date"
        '
        'lbl4
        '
        Me.lbl4.ForeColor = System.Drawing.Color.Brown
        Me.lbl4.Location = New System.Drawing.Point(360, 104)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(88, 23)
        Me.lbl4.TabIndex = 28
        Me.lbl4.Text = "Amount"
        '
        'lbl11
        '
        Me.lbl11.ForeColor = System.Drawing.Color.Brown
        Me.lbl11.Location = New System.Drawing.Point(496, 104)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(120, 23)
        Me.lbl11.TabIndex = 29
        Me.lbl11.Text = "Interest Rate"
        '
        'lbl8
        '
        Me.lbl8.ForeColor = System.Drawing.Color.Brown
        Me.lbl8.Location = New System.Drawing.Point(648, 104)
        Me.lbl8.Name = "lbl8"
        Me.lbl8.Size = New System.Drawing.Size(104, 23)
        Me.lbl8.TabIndex = 30
        Me.lbl8.Text = "Amortization Period"
        '
        'lbl9
        '
        Me.lbl9.ForeColor = System.Drawing.Color.Brown
        Me.lbl9.Location = New System.Drawing.Point(40, 136)
        Me.lbl9.Name = "lbl9"
        Me.lbl9.Size = New System.Drawing.Size(96, 23)
        Me.lbl9.TabIndex = 31
        Me.lbl9.Text = "First Mortgage"
        '
        'lbla
        '
        Me.lbla.ForeColor = System.Drawing.Color.Brown
        Me.lbla.Location = New System.Drawing.Point(16, 136)
        Me.lbla.Name = "lbla"
        Me.lbla.Size = New System.Drawing.Size(24, 23)
        Me.lbla.TabIndex = 32
        Me.lbla.Text = "a."
        '
        'lblb
        '
        Me.lblb.ForeColor = System.Drawing.Color.Brown
        Me.lblb.Location = New System.Drawing.Point(16, 168)
        Me.lblb.Name = "lblb"
        Me.lblb.Size = New System.Drawing.Size(24, 23)
        Me.lblb.TabIndex = 34
        Me.lblb.Text = "b."
        '
        'lbl10
        '
        Me.lbl10.ForeColor = System.Drawing.Color.Brown
        Me.lbl10.Location = New System.Drawing.Point(40, 168)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(96, 23)
        Me.lbl10.TabIndex = 35
        Me.lbl10.Text = "Second Mortgage"
        '
        'lblc
        '
        Me.lblc.ForeColor = System.Drawing.Color.Brown
        Me.lblc.Location = New System.Drawing.Point(16, 200)
        Me.lblc.Name = "lblc"
        Me.lblc.Size = New System.Drawing.Size(24, 23)
        Me.lblc.TabIndex = 36
        Me.lblc.Text = "c."
        '
        'lbl12
        '
        Me.lbl12.ForeColor = System.Drawing.Color.Brown
        Me.lbl12.Location = New System.Drawing.Point(40, 200)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(96, 23)
        Me.lbl12.TabIndex = 37
        Me.lbl12.Text = "Third Mortgage"
        '
        'lbl7
        '
        Me.lbl7.ForeColor = System.Drawing.Color.Brown
        Me.lbl7.Location = New System.Drawing.Point(16, 240)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(24, 23)
        Me.lbl7.TabIndex = 40
        Me.lbl7.Text = "7."
        '
        'txtAmtFirstMort
        '
        Me.txtAmtFirstMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtAmtFirstMort.Enabled = False
        Me.txtAmtFirstMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtFirstMort.Location = New System.Drawing.Point(360, 136)
        Me.txtAmtFirstMort.MaxLength = 9
        Me.txtAmtFirstMort.Name = "txtAmtFirstMort"
        Me.txtAmtFirstMort.Size = New System.Drawing.Size(96, 20)
        Me.txtAmtFirstMort.TabIndex = 5
        Me.txtAmtFirstMort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtSecMort
        '
        Me.txtAmtSecMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtAmtSecMort.Enabled = False
        Me.txtAmtSecMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtSecMort.Location = New System.Drawing.Point(360, 168)
        Me.txtAmtSecMort.MaxLength = 9
        Me.txtAmtSecMort.Name = "txtAmtSecMort"
        Me.txtAmtSecMort.Size = New System.Drawing.Size(96, 20)
        Me.txtAmtSecMort.TabIndex = 10
        Me.txtAmtSecMort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmtThirdMort
        '
        Me.txtAmtThirdMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtAmtThirdMort.Enabled = False
        Me.txtAmtThirdMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmtThirdMort.Location = New System.Drawing.Point(360, 200)
        Me.txtAmtThirdMort.MaxLength = 9
        Me.txtAmtThirdMort.Name = "txtAmtThirdMort"
        Me.txtAmtThirdMort.Size = New System.Drawing.Size(96, 20)
        Me.txtAmtThirdMort.TabIndex = 15
        Me.txtAmtThirdMort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIntRateFirstMort
        '
        Me.txtIntRateFirstMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtIntRateFirstMort.Enabled = False
        Me.txtIntRateFirstMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntRateFirstMort.Location = New System.Drawing.Point(496, 136)
        Me.txtIntRateFirstMort.MaxLength = 9
        Me.txtIntRateFirstMort.Name = "txtIntRateFirstMort"
        Me.txtIntRateFirstMort.Size = New System.Drawing.Size(112, 20)
        Me.txtIntRateFirstMort.TabIndex = 6
        Me.txtIntRateFirstMort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtpOrigDateFirMort
        '
        Me.DtpOrigDateFirMort.Enabled = False
        Me.DtpOrigDateFirMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpOrigDateFirMort.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpOrigDateFirMort.Location = New System.Drawing.Point(168, 136)
        Me.DtpOrigDateFirMort.Name = "DtpOrigDateFirMort"
        Me.DtpOrigDateFirMort.Size = New System.Drawing.Size(152, 20)
        Me.DtpOrigDateFirMort.TabIndex = 4
        '
        'DtpOrigDateSecMort
        '
        Me.DtpOrigDateSecMort.Enabled = False
        Me.DtpOrigDateSecMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpOrigDateSecMort.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpOrigDateSecMort.Location = New System.Drawing.Point(168, 168)
        Me.DtpOrigDateSecMort.Name = "DtpOrigDateSecMort"
        Me.DtpOrigDateSecMort.Size = New System.Drawing.Size(152, 20)
        Me.DtpOrigDateSecMort.TabIndex = 9
        '
        'DtpOrigDateThirdMort
        '
        Me.DtpOrigDateThirdMort.Enabled = False
        Me.DtpOrigDateThirdMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpOrigDateThirdMort.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpOrigDateThirdMort.Location = New System.Drawing.Point(168, 200)
        Me.DtpOrigDateThirdMort.Name = "DtpOrigDateThirdMort"
        Me.DtpOrigDateThirdMort.Size = New System.Drawing.Size(152, 20)
        Me.DtpOrigDateThirdMort.TabIndex = 14
        '
        'txtIntRateThirdMort
        '
        Me.txtIntRateThirdMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtIntRateThirdMort.Enabled = False
        Me.txtIntRateThirdMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntRateThirdMort.Location = New System.Drawing.Point(496, 200)
        Me.txtIntRateThirdMort.MaxLength = 9
        Me.txtIntRateThirdMort.Name = "txtIntRateThirdMort"
        Me.txtIntRateThirdMort.Size = New System.Drawing.Size(112, 20)
        Me.txtIntRateThirdMort.TabIndex = 16
        Me.txtIntRateThirdMort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIntRateSecMort
        '
        Me.txtIntRateSecMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtIntRateSecMort.Enabled = False
        Me.txtIntRateSecMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIntRateSecMort.Location = New System.Drawing.Point(496, 168)
        Me.txtIntRateSecMort.MaxLength = 9
        Me.txtIntRateSecMort.Name = "txtIntRateSecMort"
        Me.txtIntRateSecMort.Size = New System.Drawing.Size(112, 20)
        Me.txtIntRateSecMort.TabIndex = 11
        Me.txtIntRateSecMort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmortPerFirstMort
        '
        Me.txtAmortPerFirstMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtAmortPerFirstMort.Enabled = False
        Me.txtAmortPerFirstMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmortPerFirstMort.Location = New System.Drawing.Point(640, 136)
        Me.txtAmortPerFirstMort.MaxLength = 20
        Me.txtAmortPerFirstMort.Name = "txtAmortPerFirstMort"
        Me.txtAmortPerFirstMort.Size = New System.Drawing.Size(112, 20)
        Me.txtAmortPerFirstMort.TabIndex = 7
        '
        'lbl13
        '
        Me.lbl13.ForeColor = System.Drawing.Color.Brown
        Me.lbl13.Location = New System.Drawing.Point(40, 240)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(184, 23)
        Me.lbl13.TabIndex = 51
        Me.lbl13.Text = "Other rates received"
        '
        'lbl7a
        '
        Me.lbl7a.ForeColor = System.Drawing.Color.Brown
        Me.lbl7a.Location = New System.Drawing.Point(112, 272)
        Me.lbl7a.Name = "lbl7a"
        Me.lbl7a.Size = New System.Drawing.Size(24, 23)
        Me.lbl7a.TabIndex = 52
        Me.lbl7a.Text = "a."
        '
        'lbl14
        '
        Me.lbl14.ForeColor = System.Drawing.Color.Brown
        Me.lbl14.Location = New System.Drawing.Point(136, 272)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(152, 23)
        Me.lbl14.TabIndex = 53
        Me.lbl14.Text = "Private client rate"
        '
        'txtPrivateClRate
        '
        Me.txtPrivateClRate.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtPrivateClRate.Enabled = False
        Me.txtPrivateClRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrivateClRate.Location = New System.Drawing.Point(360, 264)
        Me.txtPrivateClRate.MaxLength = 9
        Me.txtPrivateClRate.Name = "txtPrivateClRate"
        Me.txtPrivateClRate.Size = New System.Drawing.Size(112, 20)
        Me.txtPrivateClRate.TabIndex = 18
        Me.txtPrivateClRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmortPerThirdMort
        '
        Me.txtAmortPerThirdMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtAmortPerThirdMort.Enabled = False
        Me.txtAmortPerThirdMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmortPerThirdMort.Location = New System.Drawing.Point(640, 200)
        Me.txtAmortPerThirdMort.MaxLength = 20
        Me.txtAmortPerThirdMort.Name = "txtAmortPerThirdMort"
        Me.txtAmortPerThirdMort.Size = New System.Drawing.Size(112, 20)
        Me.txtAmortPerThirdMort.TabIndex = 17
        '
        'txtAmortPerSecMort
        '
        Me.txtAmortPerSecMort.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtAmortPerSecMort.Enabled = False
        Me.txtAmortPerSecMort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmortPerSecMort.Location = New System.Drawing.Point(640, 168)
        Me.txtAmortPerSecMort.MaxLength = 20
        Me.txtAmortPerSecMort.Name = "txtAmortPerSecMort"
        Me.txtAmortPerSecMort.Size = New System.Drawing.Size(112, 20)
        Me.txtAmortPerSecMort.TabIndex = 12
        '
        'lbl7b
        '
        Me.lbl7b.ForeColor = System.Drawing.Color.Brown
        Me.lbl7b.Location = New System.Drawing.Point(112, 296)
        Me.lbl7b.Name = "lbl7b"
        Me.lbl7b.Size = New System.Drawing.Size(24, 23)
        Me.lbl7b.TabIndex = 57
        Me.lbl7b.Text = "b."
        '
        'lbl15
        '
        Me.lbl15.ForeColor = System.Drawing.Color.Brown
        Me.lbl15.Location = New System.Drawing.Point(136, 296)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(152, 23)
        Me.lbl15.TabIndex = 58
        Me.lbl15.Text = "Other state or federal rates"
        '
        'lbl16
        '
        Me.lbl16.ForeColor = System.Drawing.Color.Brown
        Me.lbl16.Location = New System.Drawing.Point(136, 320)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(152, 23)
        Me.lbl16.TabIndex = 59
        Me.lbl16.Text = "Other (specify)"
        '
        'lbl7c
        '
        Me.lbl7c.ForeColor = System.Drawing.Color.Brown
        Me.lbl7c.Location = New System.Drawing.Point(112, 320)
        Me.lbl7c.Name = "lbl7c"
        Me.lbl7c.Size = New System.Drawing.Size(24, 23)
        Me.lbl7c.TabIndex = 60
        Me.lbl7c.Text = "c."
        '
        'txtOther1
        '
        Me.txtOther1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtOther1.Enabled = False
        Me.txtOther1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOther1.Location = New System.Drawing.Point(360, 312)
        Me.txtOther1.MaxLength = 9
        Me.txtOther1.Name = "txtOther1"
        Me.txtOther1.Size = New System.Drawing.Size(112, 20)
        Me.txtOther1.TabIndex = 20
        Me.txtOther1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOtherStateFed
        '
        Me.txtOtherStateFed.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtOtherStateFed.Enabled = False
        Me.txtOtherStateFed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherStateFed.Location = New System.Drawing.Point(360, 288)
        Me.txtOtherStateFed.MaxLength = 9
        Me.txtOtherStateFed.Name = "txtOtherStateFed"
        Me.txtOtherStateFed.Size = New System.Drawing.Size(112, 20)
        Me.txtOtherStateFed.TabIndex = 19
        Me.txtOtherStateFed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNoVehiclesOwnedLeased
        '
        Me.txtNoVehiclesOwnedLeased.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtNoVehiclesOwnedLeased.Enabled = False
        Me.txtNoVehiclesOwnedLeased.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoVehiclesOwnedLeased.Location = New System.Drawing.Point(360, 40)
        Me.txtNoVehiclesOwnedLeased.MaxLength = 9
        Me.txtNoVehiclesOwnedLeased.Name = "txtNoVehiclesOwnedLeased"
        Me.txtNoVehiclesOwnedLeased.Size = New System.Drawing.Size(100, 20)
        Me.txtNoVehiclesOwnedLeased.TabIndex = 1
        Me.txtNoVehiclesOwnedLeased.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNoMortFixAssets
        '
        Me.txtNoMortFixAssets.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtNoMortFixAssets.Enabled = False
        Me.txtNoMortFixAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoMortFixAssets.Location = New System.Drawing.Point(360, 72)
        Me.txtNoMortFixAssets.MaxLength = 9
        Me.txtNoMortFixAssets.Name = "txtNoMortFixAssets"
        Me.txtNoMortFixAssets.Size = New System.Drawing.Size(100, 20)
        Me.txtNoMortFixAssets.TabIndex = 2
        Me.txtNoMortFixAssets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOther2
        '
        Me.txtOther2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtOther2.Enabled = False
        Me.txtOther2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOther2.Location = New System.Drawing.Point(488, 312)
        Me.txtOther2.MaxLength = 50
        Me.txtOther2.Name = "txtOther2"
        Me.txtOther2.Size = New System.Drawing.Size(200, 20)
        Me.txtOther2.TabIndex = 21
        '
        'lblFacName
        '
        Me.lblFacName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFacName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFacName.Location = New System.Drawing.Point(40, 8)
        Me.lblFacName.Name = "lblFacName"
        Me.lblFacName.Size = New System.Drawing.Size(104, 24)
        Me.lblFacName.TabIndex = 66
        Me.lblFacName.Text = "FACILITY NAME:"
        Me.lblFacName.Visible = False
        '
        'txtSecDt
        '
        Me.txtSecDt.Location = New System.Drawing.Point(168, 168)
        Me.txtSecDt.Name = "txtSecDt"
        Me.txtSecDt.ReadOnly = True
        Me.txtSecDt.Size = New System.Drawing.Size(136, 20)
        Me.txtSecDt.TabIndex = 8
        '
        'txtThirdDt
        '
        Me.txtThirdDt.Location = New System.Drawing.Point(168, 200)
        Me.txtThirdDt.Name = "txtThirdDt"
        Me.txtThirdDt.ReadOnly = True
        Me.txtThirdDt.Size = New System.Drawing.Size(136, 20)
        Me.txtThirdDt.TabIndex = 13
        '
        'txtFirstDt
        '
        Me.txtFirstDt.Location = New System.Drawing.Point(168, 136)
        Me.txtFirstDt.Name = "txtFirstDt"
        Me.txtFirstDt.ReadOnly = True
        Me.txtFirstDt.Size = New System.Drawing.Size(136, 20)
        Me.txtFirstDt.TabIndex = 3
        '
        'ICFMR_Page6
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(766, 430)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtFirstDt)
        Me.Controls.Add(Me.txtThirdDt)
        Me.Controls.Add(Me.txtSecDt)
        Me.Controls.Add(Me.txtOther2)
        Me.Controls.Add(Me.txtNoMortFixAssets)
        Me.Controls.Add(Me.txtNoVehiclesOwnedLeased)
        Me.Controls.Add(Me.txtOtherStateFed)
        Me.Controls.Add(Me.txtOther1)
        Me.Controls.Add(Me.txtAmortPerSecMort)
        Me.Controls.Add(Me.txtAmortPerThirdMort)
        Me.Controls.Add(Me.txtPrivateClRate)
        Me.Controls.Add(Me.txtAmortPerFirstMort)
        Me.Controls.Add(Me.txtIntRateSecMort)
        Me.Controls.Add(Me.txtIntRateThirdMort)
        Me.Controls.Add(Me.txtIntRateFirstMort)
        Me.Controls.Add(Me.txtAmtThirdMort)
        Me.Controls.Add(Me.txtAmtSecMort)
        Me.Controls.Add(Me.txtAmtFirstMort)
        Me.Controls.Add(Me.lblFacName)
        Me.Controls.Add(Me.lbl7c)
        Me.Controls.Add(Me.lbl16)
        Me.Controls.Add(Me.lbl15)
        Me.Controls.Add(Me.lbl7b)
        Me.Controls.Add(Me.lbl14)
        Me.Controls.Add(Me.lbl7a)
        Me.Controls.Add(Me.lbl13)
        Me.Controls.Add(Me.DtpOrigDateThirdMort)
        Me.Controls.Add(Me.DtpOrigDateSecMort)
        Me.Controls.Add(Me.DtpOrigDateFirMort)
        Me.Controls.Add(Me.lbl7)
        Me.Controls.Add(Me.lbl12)
        Me.Controls.Add(Me.lblc)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.lblb)
        Me.Controls.Add(Me.lbla)
        Me.Controls.Add(Me.lbl9)
        Me.Controls.Add(Me.lbl8)
        Me.Controls.Add(Me.lbl11)
        Me.Controls.Add(Me.lbl4)
        Me.Controls.Add(Me.lbl3)
        Me.Controls.Add(Me.lbl6)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.lbl1)
        Me.Controls.Add(Me.lbl5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ICFMR_Page6"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
