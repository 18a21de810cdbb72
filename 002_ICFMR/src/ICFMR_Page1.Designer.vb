Partial Class ICFMR_Page1
    Inherits System.Windows.Forms.Form

    Friend WithEvents lbltypefacility As System.Windows.Forms.Label
    Friend WithEvents Txtemailid As System.Windows.Forms.TextBox
    Friend WithEvents Lblemail As System.Windows.Forms.Label
    Friend WithEvents Txtfaxext As System.Windows.Forms.TextBox
    Friend WithEvents Lblfaxext As System.Windows.Forms.Label
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents Lblfax As System.Windows.Forms.Label
    Friend WithEvents txtext As System.Windows.Forms.TextBox
    Friend WithEvents Lblext As System.Windows.Forms.Label
    Friend WithEvents Lblphone As System.Windows.Forms.Label
    Friend WithEvents TxtContactPerson As System.Windows.Forms.TextBox
    Friend WithEvents Lblcontactperson As System.Windows.Forms.Label
    Friend WithEvents Txtzip As System.Windows.Forms.TextBox
    Friend WithEvents Lblzip As System.Windows.Forms.Label
    Friend WithEvents Lblstate As System.Windows.Forms.Label
    Friend WithEvents Txtcity As System.Windows.Forms.TextBox
    Friend WithEvents Lblcity As System.Windows.Forms.Label
    Friend WithEvents Txtstaddress As System.Windows.Forms.TextBox
    Friend WithEvents Lblstaddress As System.Windows.Forms.Label
    Friend WithEvents Txtfacilityname As System.Windows.Forms.TextBox
    Friend WithEvents Lblfacilityname As System.Windows.Forms.Label
    Friend WithEvents Txtcpname As System.Windows.Forms.TextBox
    Friend WithEvents LblCorporateName As System.Windows.Forms.Label
    Friend WithEvents LblDateCompleted As System.Windows.Forms.Label
    Friend WithEvents Dtpto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Lblto As System.Windows.Forms.Label
    Friend WithEvents Lblfrom As System.Windows.Forms.Label
    Friend WithEvents LblCstReport As System.Windows.Forms.Label
    Friend WithEvents txtnonprofitother As System.Windows.Forms.TextBox
    Friend WithEvents txtgovother As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents mskPhone As AxMSMask.AxMaskEdBox
    Friend WithEvents mskFax As AxMSMask.AxMaskEdBox
    Friend WithEvents mskZip As AxMSMask.AxMaskEdBox
    Friend WithEvents Dtpdatecmp As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Dtpfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtToDate As System.Windows.Forms.TextBox
    Friend WithEvents txtFromDate As System.Windows.Forms.TextBox
    Friend WithEvents txtDateCmp As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblCstReport = New System.Windows.Forms.Label
        Me.Lblfrom = New System.Windows.Forms.Label
        Me.Chkdatefrom = New System.Windows.Forms.CheckBox
        Me.txtFromDate = New System.Windows.Forms.TextBox
        Me.Dtpfrom = New System.Windows.Forms.DateTimePicker
        Me.Lblto = New System.Windows.Forms.Label
        Me.txtToDate = New System.Windows.Forms.TextBox
        Me.Dtpto = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.LblDateCompleted = New System.Windows.Forms.Label
        Me.Chkdate2 = New System.Windows.Forms.CheckBox
        Me.txtDateCmp = New System.Windows.Forms.TextBox
        Me.Dtpdatecmp = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.LblCorporateName = New System.Windows.Forms.Label
        Me.Txtcpname = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Lblfacilityname = New System.Windows.Forms.Label
        Me.Txtfacilityname = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Lblstaddress = New System.Windows.Forms.Label
        Me.Txtstaddress = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Lblcity = New System.Windows.Forms.Label
        Me.Txtcity = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Lblstate = New System.Windows.Forms.Label
        Me.Txtstate2 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Lblzip = New System.Windows.Forms.Label
        Me.mskZip = New AxMSMask.AxMaskEdBox
        Me.Txtzip = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Lblcontactperson = New System.Windows.Forms.Label
        Me.TxtContactPerson = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Lblphone = New System.Windows.Forms.Label
        Me.mskPhone = New AxMSMask.AxMaskEdBox
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Lblext = New System.Windows.Forms.Label
        Me.txtext = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Lblfax = New System.Windows.Forms.Label
        Me.mskFax = New AxMSMask.AxMaskEdBox
        Me.txtfax = New System.Windows.Forms.TextBox
        Me.Lblfaxext = New System.Windows.Forms.Label
        Me.Txtfaxext = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Lblemail = New System.Windows.Forms.Label
        Me.Txtemailid = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.lbltypefacility = New System.Windows.Forms.Label
        Me.Grpnonprofit = New System.Windows.Forms.GroupBox
        Me.Chkchurchrelated = New System.Windows.Forms.CheckBox
        Me.Chkprivate = New System.Windows.Forms.CheckBox
        Me.Chkother = New System.Windows.Forms.CheckBox
        Me.txtnonprofitother = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Grpproprietary = New System.Windows.Forms.GroupBox
        Me.Chkindividual = New System.Windows.Forms.CheckBox
        Me.Chkpartnership = New System.Windows.Forms.CheckBox
        Me.ChkCorporation = New System.Windows.Forms.CheckBox
        Me.Grpgovernmental = New System.Windows.Forms.GroupBox
        Me.Chkstate = New System.Windows.Forms.CheckBox
        Me.Chkparish = New System.Windows.Forms.CheckBox
        Me.Chkcity = New System.Windows.Forms.CheckBox
        Me.Chkcityparish = New System.Windows.Forms.CheckBox
        Me.Chkgother = New System.Windows.Forms.CheckBox
        Me.txtgovother = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.LblICFVN = New System.Windows.Forms.Label
        Me.TxtICFVN = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.LblotherID = New System.Windows.Forms.Label
        Me.TxtOtherID = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Lblother = New System.Windows.Forms.Label
        Me.Txtother = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.LblVN = New System.Windows.Forms.Label
        Me.TxtVN = New System.Windows.Forms.TextBox
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Grpnonprofit.SuspendLayout()
        Me.Grpproprietary.SuspendLayout()
        Me.Grpgovernmental.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 20)
        Me.Label3.Text = "1."
        '
        'LblCstReport
        '
        Me.LblCstReport.Location = New System.Drawing.Point(44, 16)
        Me.LblCstReport.Name = "LblCstReport"
        Me.LblCstReport.Size = New System.Drawing.Size(128, 20)
        Me.LblCstReport.Text = "Cost report period"
        '
        'Lblfrom
        '
        Me.Lblfrom.Location = New System.Drawing.Point(176, 16)
        Me.Lblfrom.Name = "Lblfrom"
        Me.Lblfrom.Size = New System.Drawing.Size(36, 20)
        Me.Lblfrom.Text = "From"
        '
        'Chkdatefrom
        '
        Me.Chkdatefrom.Enabled = False
        Me.Chkdatefrom.Location = New System.Drawing.Point(216, 16)
        Me.Chkdatefrom.Name = "Chkdatefrom"
        Me.Chkdatefrom.Size = New System.Drawing.Size(16, 20)
        Me.Chkdatefrom.TabIndex = 0
        '
        'txtFromDate
        '
        Me.txtFromDate.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtFromDate.Location = New System.Drawing.Point(236, 16)
        Me.txtFromDate.Name = "txtFromDate"
        Me.txtFromDate.ReadOnly = True
        Me.txtFromDate.Size = New System.Drawing.Size(112, 20)
        Me.txtFromDate.TabIndex = 1
        '
        'Dtpfrom
        '
        Me.Dtpfrom.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Dtpfrom.Enabled = False
        Me.Dtpfrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtpfrom.Location = New System.Drawing.Point(236, 16)
        Me.Dtpfrom.Name = "Dtpfrom"
        Me.Dtpfrom.Size = New System.Drawing.Size(112, 20)
        Me.Dtpfrom.TabIndex = 2
        '
        'Lblto
        '
        Me.Lblto.Location = New System.Drawing.Point(364, 16)
        Me.Lblto.Name = "Lblto"
        Me.Lblto.Size = New System.Drawing.Size(24, 20)
        Me.Lblto.Text = "To"
        '
        'txtToDate
        '
        Me.txtToDate.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtToDate.Location = New System.Drawing.Point(392, 16)
        Me.txtToDate.Name = "txtToDate"
        Me.txtToDate.ReadOnly = True
        Me.txtToDate.Size = New System.Drawing.Size(112, 20)
        Me.txtToDate.TabIndex = 3
        '
        'Dtpto
        '
        Me.Dtpto.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Dtpto.Enabled = False
        Me.Dtpto.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtpto.Location = New System.Drawing.Point(392, 16)
        Me.Dtpto.Name = "Dtpto"
        Me.Dtpto.Size = New System.Drawing.Size(112, 20)
        Me.Dtpto.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 20)
        Me.Label4.Text = "2."
        '
        'LblDateCompleted
        '
        Me.LblDateCompleted.Location = New System.Drawing.Point(44, 44)
        Me.LblDateCompleted.Name = "LblDateCompleted"
        Me.LblDateCompleted.Size = New System.Drawing.Size(128, 20)
        Me.LblDateCompleted.Text = "Date completed"
        '
        'Chkdate2
        '
        Me.Chkdate2.Enabled = False
        Me.Chkdate2.Location = New System.Drawing.Point(216, 44)
        Me.Chkdate2.Name = "Chkdate2"
        Me.Chkdate2.Size = New System.Drawing.Size(16, 20)
        Me.Chkdate2.TabIndex = 5
        '
        'txtDateCmp
        '
        Me.txtDateCmp.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtDateCmp.Location = New System.Drawing.Point(236, 44)
        Me.txtDateCmp.Name = "txtDateCmp"
        Me.txtDateCmp.ReadOnly = True
        Me.txtDateCmp.Size = New System.Drawing.Size(112, 20)
        Me.txtDateCmp.TabIndex = 6
        '
        'Dtpdatecmp
        '
        Me.Dtpdatecmp.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Dtpdatecmp.Enabled = False
        Me.Dtpdatecmp.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtpdatecmp.Location = New System.Drawing.Point(236, 44)
        Me.Dtpdatecmp.Name = "Dtpdatecmp"
        Me.Dtpdatecmp.Size = New System.Drawing.Size(112, 20)
        Me.Dtpdatecmp.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 20)
        Me.Label5.Text = "3."
        '
        'LblCorporateName
        '
        Me.LblCorporateName.Location = New System.Drawing.Point(44, 72)
        Me.LblCorporateName.Name = "LblCorporateName"
        Me.LblCorporateName.Size = New System.Drawing.Size(128, 20)
        Me.LblCorporateName.Text = "Corporate name"
        '
        'Txtcpname
        '
        Me.Txtcpname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtcpname.Enabled = False
        Me.Txtcpname.Location = New System.Drawing.Point(176, 72)
        Me.Txtcpname.MaxLength = 100
        Me.Txtcpname.Name = "Txtcpname"
        Me.Txtcpname.Size = New System.Drawing.Size(444, 20)
        Me.Txtcpname.TabIndex = 8
        Me.Txtcpname.Tag = "Pg1_CorporateName"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 20)
        Me.Label6.Text = "4."
        '
        'Lblfacilityname
        '
        Me.Lblfacilityname.Location = New System.Drawing.Point(44, 100)
        Me.Lblfacilityname.Name = "Lblfacilityname"
        Me.Lblfacilityname.Size = New System.Drawing.Size(128, 20)
        Me.Lblfacilityname.Text = "Facility name"
        '
        'Txtfacilityname
        '
        Me.Txtfacilityname.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtfacilityname.Enabled = False
        Me.Txtfacilityname.Location = New System.Drawing.Point(176, 100)
        Me.Txtfacilityname.MaxLength = 100
        Me.Txtfacilityname.Name = "Txtfacilityname"
        Me.Txtfacilityname.Size = New System.Drawing.Size(444, 20)
        Me.Txtfacilityname.TabIndex = 9
        Me.Txtfacilityname.Tag = "Pg1_FacilityName"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 20)
        Me.Label7.Text = "5."
        '
        'Lblstaddress
        '
        Me.Lblstaddress.Location = New System.Drawing.Point(44, 128)
        Me.Lblstaddress.Name = "Lblstaddress"
        Me.Lblstaddress.Size = New System.Drawing.Size(128, 20)
        Me.Lblstaddress.Text = "Street address"
        '
        'Txtstaddress
        '
        Me.Txtstaddress.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtstaddress.Enabled = False
        Me.Txtstaddress.Location = New System.Drawing.Point(176, 128)
        Me.Txtstaddress.MaxLength = 100
        Me.Txtstaddress.Name = "Txtstaddress"
        Me.Txtstaddress.Size = New System.Drawing.Size(444, 20)
        Me.Txtstaddress.TabIndex = 10
        Me.Txtstaddress.Tag = "Pg1_StreetAddress"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 20)
        Me.Label8.Text = "6."
        '
        'Lblcity
        '
        Me.Lblcity.Location = New System.Drawing.Point(44, 156)
        Me.Lblcity.Name = "Lblcity"
        Me.Lblcity.Size = New System.Drawing.Size(128, 20)
        Me.Lblcity.Text = "City"
        '
        'Txtcity
        '
        Me.Txtcity.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtcity.Enabled = False
        Me.Txtcity.Location = New System.Drawing.Point(176, 156)
        Me.Txtcity.MaxLength = 50
        Me.Txtcity.Name = "Txtcity"
        Me.Txtcity.Size = New System.Drawing.Size(160, 20)
        Me.Txtcity.TabIndex = 11
        Me.Txtcity.Tag = "Pg1_City"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(348, 156)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 20)
        Me.Label9.Text = "7."
        '
        'Lblstate
        '
        Me.Lblstate.Location = New System.Drawing.Point(372, 156)
        Me.Lblstate.Name = "Lblstate"
        Me.Lblstate.Size = New System.Drawing.Size(36, 20)
        Me.Lblstate.Text = "State"
        '
        'Txtstate2
        '
        Me.Txtstate2.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtstate2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Txtstate2.Enabled = False
        Me.Txtstate2.Location = New System.Drawing.Point(412, 156)
        Me.Txtstate2.MaxLength = 2
        Me.Txtstate2.Name = "Txtstate2"
        Me.Txtstate2.Size = New System.Drawing.Size(32, 20)
        Me.Txtstate2.TabIndex = 12
        Me.Txtstate2.Tag = "Pg1_State"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(456, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 20)
        Me.Label10.Text = "8."
        '
        'Lblzip
        '
        Me.Lblzip.Location = New System.Drawing.Point(480, 156)
        Me.Lblzip.Name = "Lblzip"
        Me.Lblzip.Size = New System.Drawing.Size(56, 20)
        Me.Lblzip.Text = "Zip code"
        '
        'mskZip
        '
        Me.mskZip.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mskZip.Enabled = False
        Me.mskZip.Location = New System.Drawing.Point(540, 156)
        Me.mskZip.Mask = "00000-9999"
        Me.mskZip.Name = "mskZip"
        Me.mskZip.Size = New System.Drawing.Size(80, 20)
        Me.mskZip.TabIndex = 13
        Me.mskZip.Tag = "Pg1_ZipCode"
        '
        'Txtzip
        '
        Me.Txtzip.Location = New System.Drawing.Point(540, 156)
        Me.Txtzip.MaxLength = 5
        Me.Txtzip.Name = "Txtzip"
        Me.Txtzip.Size = New System.Drawing.Size(80, 20)
        Me.Txtzip.TabIndex = 30
        Me.Txtzip.Tag = "Pg1_ZipCode"
        Me.Txtzip.Visible = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 20)
        Me.Label11.Text = "9."
        '
        'Lblcontactperson
        '
        Me.Lblcontactperson.Location = New System.Drawing.Point(44, 184)
        Me.Lblcontactperson.Name = "Lblcontactperson"
        Me.Lblcontactperson.Size = New System.Drawing.Size(128, 20)
        Me.Lblcontactperson.Text = "Contact person"
        '
        'TxtContactPerson
        '
        Me.TxtContactPerson.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtContactPerson.Enabled = False
        Me.TxtContactPerson.Location = New System.Drawing.Point(176, 184)
        Me.TxtContactPerson.MaxLength = 100
        Me.TxtContactPerson.Name = "TxtContactPerson"
        Me.TxtContactPerson.Size = New System.Drawing.Size(444, 20)
        Me.TxtContactPerson.TabIndex = 14
        Me.TxtContactPerson.Tag = "Pg1_ContactPerson"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 212)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 20)
        Me.Label12.Text = "10."
        '
        'Lblphone
        '
        Me.Lblphone.Location = New System.Drawing.Point(44, 212)
        Me.Lblphone.Name = "Lblphone"
        Me.Lblphone.Size = New System.Drawing.Size(128, 20)
        Me.Lblphone.Text = "Telephone"
        '
        'mskPhone
        '
        Me.mskPhone.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mskPhone.Enabled = False
        Me.mskPhone.Location = New System.Drawing.Point(176, 212)
        Me.mskPhone.Mask = "(000) 000-0000"
        Me.mskPhone.Name = "mskPhone"
        Me.mskPhone.Size = New System.Drawing.Size(100, 20)
        Me.mskPhone.TabIndex = 15
        Me.mskPhone.Tag = "Pg1_Phone"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(176, 212)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone.TabIndex = 31
        Me.txtPhone.Visible = False
        '
        'Lblext
        '
        Me.Lblext.Location = New System.Drawing.Point(284, 212)
        Me.Lblext.Name = "Lblext"
        Me.Lblext.Size = New System.Drawing.Size(28, 20)
        Me.Lblext.Text = "Ext."
        '
        'txtext
        '
        Me.txtext.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtext.Enabled = False
        Me.txtext.Location = New System.Drawing.Point(316, 212)
        Me.txtext.MaxLength = 5
        Me.txtext.Name = "txtext"
        Me.txtext.Size = New System.Drawing.Size(44, 20)
        Me.txtext.TabIndex = 16
        Me.txtext.Tag = "Pg1_Phone_Ext"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(372, 212)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 20)
        Me.Label13.Text = "11."
        '
        'Lblfax
        '
        Me.Lblfax.Location = New System.Drawing.Point(396, 212)
        Me.Lblfax.Name = "Lblfax"
        Me.Lblfax.Size = New System.Drawing.Size(32, 20)
        Me.Lblfax.Text = "Fax"
        '
        'mskFax
        '
        Me.mskFax.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.mskFax.Enabled = False
        Me.mskFax.Location = New System.Drawing.Point(432, 212)
        Me.mskFax.Mask = "(000) 000-0000"
        Me.mskFax.Name = "mskFax"
        Me.mskFax.Size = New System.Drawing.Size(100, 20)
        Me.mskFax.TabIndex = 17
        Me.mskFax.Tag = "Pg1_Fax"
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(432, 212)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(100, 20)
        Me.txtfax.TabIndex = 32
        Me.txtfax.Tag = "Pg1_Fax"
        Me.txtfax.Visible = False
        '
        'Lblfaxext
        '
        Me.Lblfaxext.Location = New System.Drawing.Point(540, 212)
        Me.Lblfaxext.Name = "Lblfaxext"
        Me.Lblfaxext.Size = New System.Drawing.Size(28, 20)
        Me.Lblfaxext.Text = "Ext."
        '
        'Txtfaxext
        '
        Me.Txtfaxext.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtfaxext.Enabled = False
        Me.Txtfaxext.Location = New System.Drawing.Point(572, 212)
        Me.Txtfaxext.MaxLength = 5
        Me.Txtfaxext.Name = "Txtfaxext"
        Me.Txtfaxext.Size = New System.Drawing.Size(44, 20)
        Me.Txtfaxext.TabIndex = 18
        Me.Txtfaxext.Tag = "Pg1_Fax_Ext"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 240)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 20)
        Me.Label14.Text = "12."
        '
        'Lblemail
        '
        Me.Lblemail.Location = New System.Drawing.Point(44, 240)
        Me.Lblemail.Name = "Lblemail"
        Me.Lblemail.Size = New System.Drawing.Size(128, 20)
        Me.Lblemail.Text = "E-mail"
        '
        'Txtemailid
        '
        Me.Txtemailid.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtemailid.Enabled = False
        Me.Txtemailid.Location = New System.Drawing.Point(176, 240)
        Me.Txtemailid.MaxLength = 100
        Me.Txtemailid.Name = "Txtemailid"
        Me.Txtemailid.Size = New System.Drawing.Size(444, 20)
        Me.Txtemailid.TabIndex = 19
        Me.Txtemailid.Tag = "Pg1_Email"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(16, 272)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 20)
        Me.Label15.Text = "13."
        '
        'lbltypefacility
        '
        Me.lbltypefacility.Location = New System.Drawing.Point(44, 272)
        Me.lbltypefacility.Name = "lbltypefacility"
        Me.lbltypefacility.Size = New System.Drawing.Size(300, 20)
        Me.lbltypefacility.Text = "Type of control (check one)"
        '
        'Grpnonprofit
        '
        Me.Grpnonprofit.Controls.Add(Me.Chkchurchrelated)
        Me.Grpnonprofit.Controls.Add(Me.Chkprivate)
        Me.Grpnonprofit.Controls.Add(Me.Chkother)
        Me.Grpnonprofit.Controls.Add(Me.txtnonprofitother)
        Me.Grpnonprofit.Controls.Add(Me.Label20)
        Me.Grpnonprofit.Location = New System.Drawing.Point(44, 296)
        Me.Grpnonprofit.Name = "Grpnonprofit"
        Me.Grpnonprofit.Size = New System.Drawing.Size(208, 112)
        Me.Grpnonprofit.TabIndex = 20
        Me.Grpnonprofit.Text = "Non-profit"
        '
        'Chkchurchrelated
        '
        Me.Chkchurchrelated.Enabled = False
        Me.Chkchurchrelated.Location = New System.Drawing.Point(12, 20)
        Me.Chkchurchrelated.Name = "Chkchurchrelated"
        Me.Chkchurchrelated.Size = New System.Drawing.Size(120, 20)
        Me.Chkchurchrelated.TabIndex = 0
        Me.Chkchurchrelated.Tag = "Church related"
        Me.Chkchurchrelated.Text = "Church related"
        '
        'Chkprivate
        '
        Me.Chkprivate.Enabled = False
        Me.Chkprivate.Location = New System.Drawing.Point(12, 44)
        Me.Chkprivate.Name = "Chkprivate"
        Me.Chkprivate.Size = New System.Drawing.Size(120, 20)
        Me.Chkprivate.TabIndex = 1
        Me.Chkprivate.Tag = "Private"
        Me.Chkprivate.Text = "Private"
        '
        'Chkother
        '
        Me.Chkother.Enabled = False
        Me.Chkother.Location = New System.Drawing.Point(12, 68)
        Me.Chkother.Name = "Chkother"
        Me.Chkother.Size = New System.Drawing.Size(60, 20)
        Me.Chkother.TabIndex = 2
        Me.Chkother.Tag = "Other non-profit"
        Me.Chkother.Text = "Other"
        '
        'txtnonprofitother
        '
        Me.txtnonprofitother.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtnonprofitother.Enabled = False
        Me.txtnonprofitother.Location = New System.Drawing.Point(72, 68)
        Me.txtnonprofitother.MaxLength = 50
        Me.txtnonprofitother.Name = "txtnonprofitother"
        Me.txtnonprofitother.Size = New System.Drawing.Size(124, 20)
        Me.txtnonprofitother.TabIndex = 3
        Me.txtnonprofitother.Tag = "Pg1_NonProfitOther"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(72, 90)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(124, 16)
        Me.Label20.Text = "(specify)"
        '
        'Grpproprietary
        '
        Me.Grpproprietary.Controls.Add(Me.Chkindividual)
        Me.Grpproprietary.Controls.Add(Me.Chkpartnership)
        Me.Grpproprietary.Controls.Add(Me.ChkCorporation)
        Me.Grpproprietary.Location = New System.Drawing.Point(264, 296)
        Me.Grpproprietary.Name = "Grpproprietary"
        Me.Grpproprietary.Size = New System.Drawing.Size(140, 112)
        Me.Grpproprietary.TabIndex = 21
        Me.Grpproprietary.Text = "Proprietary"
        '
        'Chkindividual
        '
        Me.Chkindividual.Enabled = False
        Me.Chkindividual.Location = New System.Drawing.Point(12, 20)
        Me.Chkindividual.Name = "Chkindividual"
        Me.Chkindividual.Size = New System.Drawing.Size(116, 20)
        Me.Chkindividual.TabIndex = 0
        Me.Chkindividual.Tag = "Individual"
        Me.Chkindividual.Text = "Individual"
        '
        'Chkpartnership
        '
        Me.Chkpartnership.Enabled = False
        Me.Chkpartnership.Location = New System.Drawing.Point(12, 44)
        Me.Chkpartnership.Name = "Chkpartnership"
        Me.Chkpartnership.Size = New System.Drawing.Size(116, 20)
        Me.Chkpartnership.TabIndex = 1
        Me.Chkpartnership.Tag = "Partnership"
        Me.Chkpartnership.Text = "Partnership"
        '
        'ChkCorporation
        '
        Me.ChkCorporation.Enabled = False
        Me.ChkCorporation.Location = New System.Drawing.Point(12, 68)
        Me.ChkCorporation.Name = "ChkCorporation"
        Me.ChkCorporation.Size = New System.Drawing.Size(116, 20)
        Me.ChkCorporation.TabIndex = 2
        Me.ChkCorporation.Tag = "Corporation"
        Me.ChkCorporation.Text = "Corporation"
        '
        'Grpgovernmental
        '
        Me.Grpgovernmental.Controls.Add(Me.Chkstate)
        Me.Grpgovernmental.Controls.Add(Me.Chkparish)
        Me.Grpgovernmental.Controls.Add(Me.Chkcity)
        Me.Grpgovernmental.Controls.Add(Me.Chkcityparish)
        Me.Grpgovernmental.Controls.Add(Me.Chkgother)
        Me.Grpgovernmental.Controls.Add(Me.txtgovother)
        Me.Grpgovernmental.Controls.Add(Me.Label21)
        Me.Grpgovernmental.Location = New System.Drawing.Point(416, 296)
        Me.Grpgovernmental.Name = "Grpgovernmental"
        Me.Grpgovernmental.Size = New System.Drawing.Size(204, 112)
        Me.Grpgovernmental.TabIndex = 22
        Me.Grpgovernmental.Text = "Governmental"
        '
        'Chkstate
        '
        Me.Chkstate.Enabled = False
        Me.Chkstate.Location = New System.Drawing.Point(12, 20)
        Me.Chkstate.Name = "Chkstate"
        Me.Chkstate.Size = New System.Drawing.Size(80, 20)
        Me.Chkstate.TabIndex = 0
        Me.Chkstate.Tag = "State"
        Me.Chkstate.Text = "State"
        '
        'Chkparish
        '
        Me.Chkparish.Enabled = False
        Me.Chkparish.Location = New System.Drawing.Point(12, 44)
        Me.Chkparish.Name = "Chkparish"
        Me.Chkparish.Size = New System.Drawing.Size(80, 20)
        Me.Chkparish.TabIndex = 1
        Me.Chkparish.Tag = "Parish"
        Me.Chkparish.Text = "Parish"
        '
        'Chkcity
        '
        Me.Chkcity.Enabled = False
        Me.Chkcity.Location = New System.Drawing.Point(12, 68)
        Me.Chkcity.Name = "Chkcity"
        Me.Chkcity.Size = New System.Drawing.Size(80, 20)
        Me.Chkcity.TabIndex = 2
        Me.Chkcity.Tag = "City"
        Me.Chkcity.Text = "City"
        '
        'Chkcityparish
        '
        Me.Chkcityparish.Enabled = False
        Me.Chkcityparish.Location = New System.Drawing.Point(100, 20)
        Me.Chkcityparish.Name = "Chkcityparish"
        Me.Chkcityparish.Size = New System.Drawing.Size(96, 20)
        Me.Chkcityparish.TabIndex = 3
        Me.Chkcityparish.Tag = "City-parish"
        Me.Chkcityparish.Text = "City-parish"
        '
        'Chkgother
        '
        Me.Chkgother.Enabled = False
        Me.Chkgother.Location = New System.Drawing.Point(100, 44)
        Me.Chkgother.Name = "Chkgother"
        Me.Chkgother.Size = New System.Drawing.Size(96, 20)
        Me.Chkgother.TabIndex = 4
        Me.Chkgother.Tag = "Other governmental"
        Me.Chkgother.Text = "Other"
        '
        'txtgovother
        '
        Me.txtgovother.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.txtgovother.Enabled = False
        Me.txtgovother.Location = New System.Drawing.Point(100, 68)
        Me.txtgovother.MaxLength = 50
        Me.txtgovother.Name = "txtgovother"
        Me.txtgovother.Size = New System.Drawing.Size(92, 20)
        Me.txtgovother.TabIndex = 5
        Me.txtgovother.Tag = "Pg1_GovOther"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(100, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(92, 16)
        Me.Label21.Text = "(specify)"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 424)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 20)
        Me.Label1.Text = "Vendor and identification numbers"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(16, 448)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 20)
        Me.Label16.Text = "14."
        '
        'LblICFVN
        '
        Me.LblICFVN.Location = New System.Drawing.Point(44, 448)
        Me.LblICFVN.Name = "LblICFVN"
        Me.LblICFVN.Size = New System.Drawing.Size(130, 20)
        Me.LblICFVN.Text = "ICF/MR vendor number"
        '
        'TxtICFVN
        '
        Me.TxtICFVN.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtICFVN.Enabled = False
        Me.TxtICFVN.Location = New System.Drawing.Point(176, 448)
        Me.TxtICFVN.MaxLength = 20
        Me.TxtICFVN.Name = "TxtICFVN"
        Me.TxtICFVN.Size = New System.Drawing.Size(120, 20)
        Me.TxtICFVN.TabIndex = 23
        Me.TxtICFVN.Tag = "Pg1_ICFMRVendorNo"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(336, 448)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 20)
        Me.Label17.Text = "15."
        '
        'LblotherID
        '
        Me.LblotherID.Location = New System.Drawing.Point(360, 448)
        Me.LblotherID.Name = "LblotherID"
        Me.LblotherID.Size = New System.Drawing.Size(120, 20)
        Me.LblotherID.Text = "Other ID number"
        '
        'TxtOtherID
        '
        Me.TxtOtherID.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtOtherID.Enabled = False
        Me.TxtOtherID.Location = New System.Drawing.Point(500, 448)
        Me.TxtOtherID.MaxLength = 20
        Me.TxtOtherID.Name = "TxtOtherID"
        Me.TxtOtherID.Size = New System.Drawing.Size(120, 20)
        Me.TxtOtherID.TabIndex = 24
        Me.TxtOtherID.Tag = "Pg1_OtherID"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(16, 476)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 20)
        Me.Label18.Text = "16."
        '
        'Lblother
        '
        Me.Lblother.Location = New System.Drawing.Point(44, 476)
        Me.Lblother.Name = "Lblother"
        Me.Lblother.Size = New System.Drawing.Size(130, 20)
        Me.Lblother.Text = "Other program"
        '
        'Txtother
        '
        Me.Txtother.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Txtother.Enabled = False
        Me.Txtother.Location = New System.Drawing.Point(176, 476)
        Me.Txtother.MaxLength = 50
        Me.Txtother.Name = "Txtother"
        Me.Txtother.Size = New System.Drawing.Size(120, 20)
        Me.Txtother.TabIndex = 25
        Me.Txtother.Tag = "Pg1_Other"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(336, 476)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(24, 20)
        Me.Label19.Text = "17."
        '
        'LblVN
        '
        Me.LblVN.Location = New System.Drawing.Point(360, 476)
        Me.LblVN.Name = "LblVN"
        Me.LblVN.Size = New System.Drawing.Size(120, 20)
        Me.LblVN.Text = "Vendor number"
        '
        'TxtVN
        '
        Me.TxtVN.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.TxtVN.Enabled = False
        Me.TxtVN.Location = New System.Drawing.Point(500, 476)
        Me.TxtVN.MaxLength = 20
        Me.TxtVN.Name = "TxtVN"
        Me.TxtVN.Size = New System.Drawing.Size(120, 20)
        Me.TxtVN.TabIndex = 26
        Me.TxtVN.Tag = "Pg1_VN"
        '
        'ICFMR_Page1
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(640, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblCstReport)
        Me.Controls.Add(Me.Lblfrom)
        Me.Controls.Add(Me.Chkdatefrom)
        Me.Controls.Add(Me.txtFromDate)
        Me.Controls.Add(Me.Dtpfrom)
        Me.Controls.Add(Me.Lblto)
        Me.Controls.Add(Me.txtToDate)
        Me.Controls.Add(Me.Dtpto)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LblDateCompleted)
        Me.Controls.Add(Me.Chkdate2)
        Me.Controls.Add(Me.txtDateCmp)
        Me.Controls.Add(Me.Dtpdatecmp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblCorporateName)
        Me.Controls.Add(Me.Txtcpname)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Lblfacilityname)
        Me.Controls.Add(Me.Txtfacilityname)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Lblstaddress)
        Me.Controls.Add(Me.Txtstaddress)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Lblcity)
        Me.Controls.Add(Me.Txtcity)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Lblstate)
        Me.Controls.Add(Me.Txtstate2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Lblzip)
        Me.Controls.Add(Me.mskZip)
        Me.Controls.Add(Me.Txtzip)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Lblcontactperson)
        Me.Controls.Add(Me.TxtContactPerson)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Lblphone)
        Me.Controls.Add(Me.mskPhone)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.Lblext)
        Me.Controls.Add(Me.txtext)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Lblfax)
        Me.Controls.Add(Me.mskFax)
        Me.Controls.Add(Me.txtfax)
        Me.Controls.Add(Me.Lblfaxext)
        Me.Controls.Add(Me.Txtfaxext)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Lblemail)
        Me.Controls.Add(Me.Txtemailid)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lbltypefacility)
        Me.Controls.Add(Me.Grpnonprofit)
        Me.Controls.Add(Me.Grpproprietary)
        Me.Controls.Add(Me.Grpgovernmental)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LblICFVN)
        Me.Controls.Add(Me.TxtICFVN)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LblotherID)
        Me.Controls.Add(Me.TxtOtherID)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Lblother)
        Me.Controls.Add(Me.Txtother)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.LblVN)
        Me.Controls.Add(Me.TxtVN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ICFMR_Page1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Grpnonprofit.ResumeLayout(False)
        Me.Grpnonprofit.PerformLayout()
        Me.Grpproprietary.ResumeLayout(False)
        Me.Grpproprietary.PerformLayout()
        Me.Grpgovernmental.ResumeLayout(False)
        Me.Grpgovernmental.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
