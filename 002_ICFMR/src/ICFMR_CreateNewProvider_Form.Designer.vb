<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ICFMR_CreateNewProvider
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNewProvName As System.Windows.Forms.TextBox
    Friend WithEvents lblNewProvNo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNewProvNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnAddProv As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents DtpNewProvFisYrEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DtFrom As System.Windows.Forms.DateTimePicker
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtNewProvName = New System.Windows.Forms.TextBox
        Me.lblNewProvNo = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNewProvNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.BtnAddProv = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.DtpNewProvFisYrEnd = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.DtFrom = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Brown
        Me.Label1.Location = New System.Drawing.Point(96, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Enter New Provider's Name:"
        '
        'txtNewProvName
        '
        Me.txtNewProvName.BackColor = System.Drawing.Color.LightYellow
        Me.txtNewProvName.Location = New System.Drawing.Point(16, 48)
        Me.txtNewProvName.MaxLength = 50
        Me.txtNewProvName.Name = "txtNewProvName"
        Me.txtNewProvName.Size = New System.Drawing.Size(336, 20)
        Me.txtNewProvName.TabIndex = 2
        Me.txtNewProvName.Text = ""
        '
        'lblNewProvNo
        '
        Me.lblNewProvNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewProvNo.ForeColor = System.Drawing.Color.Brown
        Me.lblNewProvNo.Location = New System.Drawing.Point(88, 104)
        Me.lblNewProvNo.Name = "lblNewProvNo"
        Me.lblNewProvNo.Size = New System.Drawing.Size(200, 23)
        Me.lblNewProvNo.TabIndex = 3
        Me.lblNewProvNo.Text = "Enter New Provider's Number:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(128, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "(Numbers Only)"
        '
        'txtNewProvNo
        '
        Me.txtNewProvNo.BackColor = System.Drawing.Color.LightYellow
        Me.txtNewProvNo.Location = New System.Drawing.Point(104, 128)
        Me.txtNewProvNo.MaxLength = 15
        Me.txtNewProvNo.Name = "txtNewProvNo"
        Me.txtNewProvNo.Size = New System.Drawing.Size(136, 20)
        Me.txtNewProvNo.TabIndex = 5
        Me.txtNewProvNo.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(112, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "(Up To 50 Characters)"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(72, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 23)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Enter New Provider's Fiscal Year End:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(136, 232)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 23)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "(mm/dd/ccyy)"
        '
        'BtnAddProv
        '
        Me.BtnAddProv.Location = New System.Drawing.Point(72, 272)
        Me.BtnAddProv.Name = "BtnAddProv"
        Me.BtnAddProv.Size = New System.Drawing.Size(96, 23)
        Me.BtnAddProv.TabIndex = 10
        Me.BtnAddProv.Text = "Add Provider"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(200, 272)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(48, 23)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "Exit"
        '
        'DtpNewProvFisYrEnd
        '
        Me.DtpNewProvFisYrEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpNewProvFisYrEnd.Location = New System.Drawing.Point(128, 208)
        Me.DtpNewProvFisYrEnd.Name = "DtpNewProvFisYrEnd"
        Me.DtpNewProvFisYrEnd.Size = New System.Drawing.Size(104, 20)
        Me.DtpNewProvFisYrEnd.TabIndex = 12
        Me.DtpNewProvFisYrEnd.Value = New Date(2006, 6, 30, 14, 30, 0, 0)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNewProvName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblNewProvNo)
        Me.GroupBox1.Controls.Add(Me.txtNewProvNo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.DtpNewProvFisYrEnd)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(-8, -8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 264)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(96, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "To"
        Me.Label8.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(168, 328)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "From"
        Me.Label7.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(240, 352)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 23)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "mm/dd/ccyy"
        Me.Label6.Visible = False
        '
        'DtFrom
        '
        Me.DtFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtFrom.Location = New System.Drawing.Point(216, 328)
        Me.DtFrom.Name = "DtFrom"
        Me.DtFrom.Size = New System.Drawing.Size(104, 20)
        Me.DtFrom.TabIndex = 13
        Me.DtFrom.Visible = False
        '
        'ICFMR_CreateNewProvider
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(352, 309)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtnAddProv)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DtFrom)
        Me.Name = "ICFMR_CreateNewProvider"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Create a New Provider Folder"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
