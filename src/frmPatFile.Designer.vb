<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPatFile
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPatFile))
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.txtoccupation = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.pbPatient = New System.Windows.Forms.PictureBox
        Me.cmdClearPh = New System.Windows.Forms.Button
        Me.cmdUpload = New System.Windows.Forms.Button
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtemployeer = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.cmbmarital = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.cmbNationality = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.clbDisease = New System.Windows.Forms.CheckedListBox
        Me.cmbGenitic = New System.Windows.Forms.ComboBox
        Me.cmbGroup = New System.Windows.Forms.ComboBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtMI = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.cmbCountry = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtState = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtMedication = New System.Windows.Forms.TextBox
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbReferral = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbSex = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFirstname = New System.Windows.Forms.TextBox
        Me.cmbTitle = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpBirth = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtLastName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtInsurance = New System.Windows.Forms.TextBox
        Me.cmbInsurance = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.pPoss = New System.Windows.Forms.Panel
        Me.cmbrec = New System.Windows.Forms.ComboBox
        Me.cmbpn = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.gridResult = New System.Windows.Forms.DataGridView
        Me.Label29 = New System.Windows.Forms.Label
        Me.dtpEntry = New System.Windows.Forms.DateTimePicker
        Me.cmdEmail = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.GrpSearch = New System.Windows.Forms.GroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.PatLastName = New System.Windows.Forms.TextBox
        Me.cmdPriList = New System.Windows.Forms.Button
        Me.cmbGroupBy = New System.Windows.Forms.ComboBox
        Me.cmdPriPatient = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbSeSex = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmbSeCountry = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmbSeInsuCo = New System.Windows.Forms.ComboBox
        Me.cmbSeGroup = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cmbSeDoctor = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.cmbSePatient = New System.Windows.Forms.ComboBox
        Me.txtSePatient = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.gridPatient = New System.Windows.Forms.DataGridView
        Me.ofdPatientPhoto = New System.Windows.Forms.OpenFileDialog
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmdgr = New System.Windows.Forms.Button
        Me.Cmbgraph = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Dtto = New System.Windows.Forms.DateTimePicker
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Dtfrom = New System.Windows.Forms.DateTimePicker
        Me.lb1 = New System.Windows.Forms.Label
        Me.cmbgrpat = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pbPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pPoss.SuspendLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSearch.SuspendLayout()
        CType(Me.gridPatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbDoctor
        '
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(171, 101)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(178, 25)
        Me.cmbDoctor.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(97, 108)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 17)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Provider"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox3)
        Me.GroupBox2.Controls.Add(Me.Label47)
        Me.GroupBox2.Controls.Add(Me.PictureBox4)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.txtoccupation)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.txtemployeer)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.cmbmarital)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.cmbNationality)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.Label40)
        Me.GroupBox2.Controls.Add(Me.clbDisease)
        Me.GroupBox2.Controls.Add(Me.cmbGenitic)
        Me.GroupBox2.Controls.Add(Me.cmbGroup)
        Me.GroupBox2.Controls.Add(Me.txtAddress2)
        Me.GroupBox2.Controls.Add(Me.txtMI)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.cmbCountry)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtState)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtMedication)
        Me.GroupBox2.Controls.Add(Me.txtCity)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtAddress1)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.cmbReferral)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.cmbSex)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtEmail)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.txtZip)
        Me.GroupBox2.Controls.Add(Me.cmbDoctor)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtFile)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txtMobile)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.txtFax)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtPhone)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtFirstname)
        Me.GroupBox2.Controls.Add(Me.cmbTitle)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.dtpBirth)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtLastName)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtInsurance)
        Me.GroupBox2.Controls.Add(Me.cmbInsurance)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label41)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(5, 1)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox2.Size = New System.Drawing.Size(855, 345)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = My.Resources.Resources.delete1
        Me.PictureBox3.Location = New System.Drawing.Point(371, 278)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 21)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 113
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Tag = "Delete"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(153, 278)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 17)
        Me.Label47.TabIndex = 87
        Me.Label47.Text = "*"
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.Resources.addnew
        Me.PictureBox4.Location = New System.Drawing.Point(350, 278)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(16, 21)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 112
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Tag = "Add New"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(705, 208)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(14, 17)
        Me.Label46.TabIndex = 86
        Me.Label46.Text = "*"
        Me.Label46.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtNotes)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(699, 236)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(157, 110)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Notes"
        '
        'txtNotes
        '
        Me.txtNotes.HideSelection = False
        Me.txtNotes.Location = New System.Drawing.Point(7, 25)
        Me.txtNotes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtNotes.MaxLength = 255
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(140, 77)
        Me.txtNotes.TabIndex = 31
        '
        'txtoccupation
        '
        Me.txtoccupation.BackColor = System.Drawing.SystemColors.Window
        Me.txtoccupation.Location = New System.Drawing.Point(513, 313)
        Me.txtoccupation.Margin = New System.Windows.Forms.Padding(2)
        Me.txtoccupation.MaxLength = 50
        Me.txtoccupation.Name = "txtoccupation"
        Me.txtoccupation.Size = New System.Drawing.Size(174, 23)
        Me.txtoccupation.TabIndex = 28
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.pbPatient)
        Me.GroupBox3.Controls.Add(Me.cmdClearPh)
        Me.GroupBox3.Controls.Add(Me.cmdUpload)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(699, 1)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(157, 235)
        Me.GroupBox3.TabIndex = 29
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Customer Photo"
        '
        'pbPatient
        '
        Me.pbPatient.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbPatient.Location = New System.Drawing.Point(6, 31)
        Me.pbPatient.Margin = New System.Windows.Forms.Padding(2)
        Me.pbPatient.Name = "pbPatient"
        Me.pbPatient.Size = New System.Drawing.Size(142, 162)
        Me.pbPatient.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbPatient.TabIndex = 32
        Me.pbPatient.TabStop = False
        '
        'cmdClearPh
        '
        Me.cmdClearPh.Location = New System.Drawing.Point(87, 204)
        Me.cmdClearPh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdClearPh.Name = "cmdClearPh"
        Me.cmdClearPh.Size = New System.Drawing.Size(61, 25)
        Me.cmdClearPh.TabIndex = 30
        Me.cmdClearPh.Text = "Clear"
        Me.cmdClearPh.UseVisualStyleBackColor = True
        '
        'cmdUpload
        '
        Me.cmdUpload.Location = New System.Drawing.Point(16, 203)
        Me.cmdUpload.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(67, 26)
        Me.cmdUpload.TabIndex = 29
        Me.cmdUpload.Text = "Upload"
        Me.cmdUpload.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(425, 316)
        Me.Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(90, 17)
        Me.Label43.TabIndex = 85
        Me.Label43.Text = "Occupation"
        '
        'txtemployeer
        '
        Me.txtemployeer.BackColor = System.Drawing.SystemColors.Window
        Me.txtemployeer.Location = New System.Drawing.Point(171, 314)
        Me.txtemployeer.Margin = New System.Windows.Forms.Padding(2)
        Me.txtemployeer.MaxLength = 50
        Me.txtemployeer.Name = "txtemployeer"
        Me.txtemployeer.Size = New System.Drawing.Size(174, 23)
        Me.txtemployeer.TabIndex = 27
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(92, 318)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(75, 17)
        Me.Label42.TabIndex = 83
        Me.Label42.Text = "Employer"
        '
        'cmbmarital
        '
        Me.cmbmarital.BackColor = System.Drawing.SystemColors.Window
        Me.cmbmarital.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmarital.FormattingEnabled = True
        Me.cmbmarital.Location = New System.Drawing.Point(513, 59)
        Me.cmbmarital.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbmarital.Name = "cmbmarital"
        Me.cmbmarital.Size = New System.Drawing.Size(174, 25)
        Me.cmbmarital.TabIndex = 7
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(408, 69)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(108, 17)
        Me.Label39.TabIndex = 81
        Me.Label39.Text = "Marital Status"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(153, 174)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(14, 17)
        Me.Label16.TabIndex = 79
        Me.Label16.Text = "*"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(34, 11)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(14, 17)
        Me.Label31.TabIndex = 78
        Me.Label31.Text = "*"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(34, 57)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(14, 17)
        Me.Label53.TabIndex = 77
        Me.Label53.Text = "*"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(201, 10)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(14, 17)
        Me.Label52.TabIndex = 76
        Me.Label52.Text = "*"
        '
        'cmbNationality
        '
        Me.cmbNationality.BackColor = System.Drawing.SystemColors.Window
        Me.cmbNationality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNationality.FormattingEnabled = True
        Me.cmbNationality.Location = New System.Drawing.Point(184, 313)
        Me.cmbNationality.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbNationality.Name = "cmbNationality"
        Me.cmbNationality.Size = New System.Drawing.Size(152, 25)
        Me.cmbNationality.TabIndex = 26
        Me.cmbNationality.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(79, 316)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 17)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "Nationality"
        Me.Label7.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.Location = New System.Drawing.Point(153, 97)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(14, 17)
        Me.Label49.TabIndex = 73
        Me.Label49.Text = "*"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(500, 10)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(14, 17)
        Me.Label40.TabIndex = 65
        Me.Label40.Text = "*"
        '
        'clbDisease
        '
        Me.clbDisease.CheckOnClick = True
        Me.clbDisease.FormattingEnabled = True
        Me.clbDisease.Location = New System.Drawing.Point(719, 212)
        Me.clbDisease.Margin = New System.Windows.Forms.Padding(2)
        Me.clbDisease.Name = "clbDisease"
        Me.clbDisease.Size = New System.Drawing.Size(147, 76)
        Me.clbDisease.TabIndex = 25
        Me.clbDisease.Visible = False
        '
        'cmbGenitic
        '
        Me.cmbGenitic.BackColor = System.Drawing.SystemColors.Window
        Me.cmbGenitic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGenitic.FormattingEnabled = True
        Me.cmbGenitic.Location = New System.Drawing.Point(719, 174)
        Me.cmbGenitic.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGenitic.Name = "cmbGenitic"
        Me.cmbGenitic.Size = New System.Drawing.Size(149, 25)
        Me.cmbGenitic.TabIndex = 18
        Me.cmbGenitic.Visible = False
        '
        'cmbGroup
        '
        Me.cmbGroup.BackColor = System.Drawing.SystemColors.Window
        Me.cmbGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroup.FormattingEnabled = True
        Me.cmbGroup.Location = New System.Drawing.Point(719, 103)
        Me.cmbGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGroup.Name = "cmbGroup"
        Me.cmbGroup.Size = New System.Drawing.Size(147, 25)
        Me.cmbGroup.TabIndex = 12
        Me.cmbGroup.Visible = False
        '
        'txtAddress2
        '
        Me.txtAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress2.Location = New System.Drawing.Point(677, 251)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(11, 23)
        Me.txtAddress2.TabIndex = 49
        Me.txtAddress2.Visible = False
        '
        'txtMI
        '
        Me.txtMI.BackColor = System.Drawing.Color.White
        Me.txtMI.Location = New System.Drawing.Point(392, 18)
        Me.txtMI.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMI.MaxLength = 1
        Me.txtMI.Name = "txtMI"
        Me.txtMI.Size = New System.Drawing.Size(30, 23)
        Me.txtMI.TabIndex = 2
        Me.txtMI.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(359, 22)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 17)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "MI"
        Me.Label25.Visible = False
        '
        'cmbCountry
        '
        Me.cmbCountry.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Location = New System.Drawing.Point(171, 278)
        Me.cmbCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(175, 25)
        Me.cmbCountry.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(99, 283)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 17)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Country"
        '
        'txtState
        '
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Location = New System.Drawing.Point(171, 245)
        Me.txtState.Margin = New System.Windows.Forms.Padding(2)
        Me.txtState.MaxLength = 50
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(175, 23)
        Me.txtState.TabIndex = 21
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(114, 251)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 17)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "State"
        '
        'txtMedication
        '
        Me.txtMedication.BackColor = System.Drawing.SystemColors.Window
        Me.txtMedication.Location = New System.Drawing.Point(719, 139)
        Me.txtMedication.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMedication.MaxLength = 50
        Me.txtMedication.Name = "txtMedication"
        Me.txtMedication.Size = New System.Drawing.Size(147, 23)
        Me.txtMedication.TabIndex = 15
        Me.txtMedication.Visible = False
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Location = New System.Drawing.Point(514, 208)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(173, 23)
        Me.txtCity.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(476, 212)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 17)
        Me.Label20.TabIndex = 43
        Me.Label20.Text = "City"
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress1.Location = New System.Drawing.Point(171, 212)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAddress1.MaxLength = 100
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(175, 23)
        Me.txtAddress1.TabIndex = 19
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(97, 215)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 17)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Address"
        '
        'cmbReferral
        '
        Me.cmbReferral.BackColor = System.Drawing.SystemColors.Window
        Me.cmbReferral.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReferral.FormattingEnabled = True
        Me.cmbReferral.Location = New System.Drawing.Point(513, 273)
        Me.cmbReferral.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbReferral.Name = "cmbReferral"
        Me.cmbReferral.Size = New System.Drawing.Size(174, 25)
        Me.cmbReferral.TabIndex = 24
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(448, 277)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 17)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Referral"
        '
        'cmbSex
        '
        Me.cmbSex.BackColor = System.Drawing.Color.White
        Me.cmbSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.Location = New System.Drawing.Point(48, 64)
        Me.cmbSex.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.Size = New System.Drawing.Size(83, 25)
        Me.cmbSex.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 17)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Sex"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Location = New System.Drawing.Point(514, 176)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.txtEmail.MaxLength = 50
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(173, 23)
        Me.txtEmail.TabIndex = 17
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(465, 182)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 17)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "Email"
        '
        'txtZip
        '
        Me.txtZip.BackColor = System.Drawing.SystemColors.Window
        Me.txtZip.Location = New System.Drawing.Point(514, 242)
        Me.txtZip.Margin = New System.Windows.Forms.Padding(2)
        Me.txtZip.MaxLength = 30
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(173, 23)
        Me.txtZip.TabIndex = 22
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(393, 246)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 17)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Zip/Postal Code"
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.Color.White
        Me.txtFile.Location = New System.Drawing.Point(513, 105)
        Me.txtFile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(174, 23)
        Me.txtFile.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(477, 107)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 17)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "File"
        '
        'txtMobile
        '
        Me.txtMobile.BackColor = System.Drawing.Color.White
        Me.txtMobile.Location = New System.Drawing.Point(171, 178)
        Me.txtMobile.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMobile.MaxLength = 30
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(175, 23)
        Me.txtMobile.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(106, 180)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 17)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Mobile"
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.Color.White
        Me.txtFax.Location = New System.Drawing.Point(513, 139)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFax.MaxLength = 30
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(174, 23)
        Me.txtFax.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(477, 143)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 17)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Fax"
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.White
        Me.txtPhone.Location = New System.Drawing.Point(171, 143)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPhone.MaxLength = 30
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(175, 23)
        Me.txtPhone.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(107, 143)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 17)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Phone"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 18)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Title"
        '
        'txtFirstname
        '
        Me.txtFirstname.BackColor = System.Drawing.Color.White
        Me.txtFirstname.Location = New System.Drawing.Point(216, 18)
        Me.txtFirstname.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFirstname.MaxLength = 50
        Me.txtFirstname.Name = "txtFirstname"
        Me.txtFirstname.Size = New System.Drawing.Size(133, 23)
        Me.txtFirstname.TabIndex = 1
        '
        'cmbTitle
        '
        Me.cmbTitle.BackColor = System.Drawing.Color.White
        Me.cmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle.FormattingEnabled = True
        Me.cmbTitle.Location = New System.Drawing.Point(48, 20)
        Me.cmbTitle.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.Size = New System.Drawing.Size(83, 25)
        Me.cmbTitle.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(430, 20)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Last Name"
        '
        'dtpBirth
        '
        Me.dtpBirth.CustomFormat = "dd/MMM/yyyy"
        Me.dtpBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirth.Location = New System.Drawing.Point(216, 62)
        Me.dtpBirth.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpBirth.Name = "dtpBirth"
        Me.dtpBirth.Size = New System.Drawing.Size(133, 23)
        Me.dtpBirth.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(136, 66)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 17)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Birth Date"
        '
        'txtLastName
        '
        Me.txtLastName.BackColor = System.Drawing.Color.White
        Me.txtLastName.Location = New System.Drawing.Point(514, 17)
        Me.txtLastName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(173, 23)
        Me.txtLastName.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(134, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 17)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "First Name"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(62, 108)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(103, 17)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Insurance Co"
        Me.Label11.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Err.SetIconAlignment(Me.Label14, System.Windows.Forms.ErrorIconAlignment.TopLeft)
        Me.Label14.Location = New System.Drawing.Point(422, 111)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 17)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "Insurance #"
        Me.Label14.Visible = False
        '
        'txtInsurance
        '
        Me.txtInsurance.BackColor = System.Drawing.SystemColors.Window
        Me.txtInsurance.Location = New System.Drawing.Point(513, 105)
        Me.txtInsurance.Margin = New System.Windows.Forms.Padding(2)
        Me.txtInsurance.MaxLength = 50
        Me.txtInsurance.Name = "txtInsurance"
        Me.txtInsurance.Size = New System.Drawing.Size(158, 23)
        Me.txtInsurance.TabIndex = 11
        Me.txtInsurance.Visible = False
        '
        'cmbInsurance
        '
        Me.cmbInsurance.BackColor = System.Drawing.SystemColors.Window
        Me.cmbInsurance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInsurance.FormattingEnabled = True
        Me.cmbInsurance.Location = New System.Drawing.Point(184, 101)
        Me.cmbInsurance.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbInsurance.Name = "cmbInsurance"
        Me.cmbInsurance.Size = New System.Drawing.Size(156, 25)
        Me.cmbInsurance.TabIndex = 9
        Me.cmbInsurance.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(667, 107)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Provider"
        Me.Label1.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(650, 143)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 17)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Medication"
        Me.Label22.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(660, 215)
        Me.Label23.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(66, 17)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Disease"
        Me.Label23.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(647, 278)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(81, 17)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "Address 2"
        Me.Label26.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(664, 180)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(53, 17)
        Me.Label41.TabIndex = 45
        Me.Label41.Text = "Ethnic"
        Me.Label41.Visible = False
        '
        'pPoss
        '
        Me.pPoss.BackColor = System.Drawing.Color.LightGray
        Me.pPoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pPoss.Controls.Add(Me.cmbrec)
        Me.pPoss.Controls.Add(Me.cmbpn)
        Me.pPoss.Controls.Add(Me.Label48)
        Me.pPoss.Controls.Add(Me.gridResult)
        Me.pPoss.Controls.Add(Me.Label29)
        Me.pPoss.Location = New System.Drawing.Point(105, 424)
        Me.pPoss.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pPoss.Name = "pPoss"
        Me.pPoss.Size = New System.Drawing.Size(593, 212)
        Me.pPoss.TabIndex = 39
        Me.pPoss.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(225, 175)
        Me.cmbrec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(140, 24)
        Me.cmbrec.TabIndex = 63
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(77, 175)
        Me.cmbpn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(140, 24)
        Me.cmbpn.TabIndex = 64
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(17, 179)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(55, 17)
        Me.Label48.TabIndex = 62
        Me.Label48.Text = "Options"
        '
        'gridResult
        '
        Me.gridResult.AllowUserToAddRows = False
        Me.gridResult.AllowUserToDeleteRows = False
        Me.gridResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridResult.Location = New System.Drawing.Point(3, 4)
        Me.gridResult.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gridResult.Name = "gridResult"
        Me.gridResult.ReadOnly = True
        Me.gridResult.RowTemplate.Height = 26
        Me.gridResult.Size = New System.Drawing.Size(559, 163)
        Me.gridResult.TabIndex = 39
        Me.gridResult.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label29.Image = My.Resources.Resources.close
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label29.Location = New System.Drawing.Point(568, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(22, 21)
        Me.Label29.TabIndex = 60
        '
        'dtpEntry
        '
        Me.dtpEntry.CustomFormat = "dd/MMM/yyyy"
        Me.dtpEntry.Enabled = False
        Me.dtpEntry.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEntry.Location = New System.Drawing.Point(1090, 22)
        Me.dtpEntry.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpEntry.Name = "dtpEntry"
        Me.dtpEntry.Size = New System.Drawing.Size(10, 23)
        Me.dtpEntry.TabIndex = 45
        Me.dtpEntry.Visible = False
        '
        'cmdEmail
        '
        Me.cmdEmail.BackColor = System.Drawing.Color.White
        Me.cmdEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEmail.ForeColor = System.Drawing.Color.Navy
        Me.cmdEmail.Location = New System.Drawing.Point(556, 351)
        Me.cmdEmail.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(86, 28)
        Me.cmdEmail.TabIndex = 36
        Me.cmdEmail.Text = "Email"
        Me.cmdEmail.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(465, 351)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(86, 28)
        Me.cmdDelete.TabIndex = 35
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(283, 352)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(86, 28)
        Me.cmdEdit.TabIndex = 33
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.Color.LightGray
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(192, 351)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(86, 28)
        Me.cmdClear.TabIndex = 32
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'GrpSearch
        '
        Me.GrpSearch.BackColor = System.Drawing.Color.DarkGray
        Me.GrpSearch.Controls.Add(Me.Label28)
        Me.GrpSearch.Controls.Add(Me.PatLastName)
        Me.GrpSearch.Controls.Add(Me.cmdPriList)
        Me.GrpSearch.Controls.Add(Me.cmbGroupBy)
        Me.GrpSearch.Controls.Add(Me.cmdPriPatient)
        Me.GrpSearch.Controls.Add(Me.Label27)
        Me.GrpSearch.Controls.Add(Me.cmbSeSex)
        Me.GrpSearch.Controls.Add(Me.Label36)
        Me.GrpSearch.Controls.Add(Me.cmdSearch)
        Me.GrpSearch.Controls.Add(Me.cmbSeCountry)
        Me.GrpSearch.Controls.Add(Me.Label37)
        Me.GrpSearch.Controls.Add(Me.cmbSeInsuCo)
        Me.GrpSearch.Controls.Add(Me.cmbSeGroup)
        Me.GrpSearch.Controls.Add(Me.Label34)
        Me.GrpSearch.Controls.Add(Me.cmbSeDoctor)
        Me.GrpSearch.Controls.Add(Me.Label33)
        Me.GrpSearch.Controls.Add(Me.cmbSePatient)
        Me.GrpSearch.Controls.Add(Me.txtSePatient)
        Me.GrpSearch.Controls.Add(Me.dtpEntry)
        Me.GrpSearch.Controls.Add(Me.Label38)
        Me.GrpSearch.Controls.Add(Me.Label32)
        Me.GrpSearch.Controls.Add(Me.Label35)
        Me.GrpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSearch.ForeColor = System.Drawing.Color.Navy
        Me.GrpSearch.Location = New System.Drawing.Point(5, 383)
        Me.GrpSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Padding = New System.Windows.Forms.Padding(2)
        Me.GrpSearch.Size = New System.Drawing.Size(638, 191)
        Me.GrpSearch.TabIndex = 37
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "Search"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(440, 21)
        Me.Label28.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(26, 17)
        Me.Label28.TabIndex = 62
        Me.Label28.Text = "By"
        '
        'PatLastName
        '
        Me.PatLastName.BackColor = System.Drawing.SystemColors.Window
        Me.PatLastName.Location = New System.Drawing.Point(210, 17)
        Me.PatLastName.Margin = New System.Windows.Forms.Padding(2)
        Me.PatLastName.Name = "PatLastName"
        Me.PatLastName.Size = New System.Drawing.Size(110, 23)
        Me.PatLastName.TabIndex = 38
        '
        'cmdPriList
        '
        Me.cmdPriList.BackColor = System.Drawing.Color.LightGreen
        Me.cmdPriList.Location = New System.Drawing.Point(399, 123)
        Me.cmdPriList.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdPriList.Name = "cmdPriList"
        Me.cmdPriList.Size = New System.Drawing.Size(86, 28)
        Me.cmdPriList.TabIndex = 49
        Me.cmdPriList.Text = "Print List"
        Me.cmdPriList.UseVisualStyleBackColor = False
        '
        'cmbGroupBy
        '
        Me.cmbGroupBy.BackColor = System.Drawing.SystemColors.Window
        Me.cmbGroupBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroupBy.FormattingEnabled = True
        Me.cmbGroupBy.Items.AddRange(New Object() {"None", "Provider", "City", "Referral", "Country"})
        Me.cmbGroupBy.Location = New System.Drawing.Point(469, 50)
        Me.cmbGroupBy.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbGroupBy.Name = "cmbGroupBy"
        Me.cmbGroupBy.Size = New System.Drawing.Size(151, 25)
        Me.cmbGroupBy.TabIndex = 46
        '
        'cmdPriPatient
        '
        Me.cmdPriPatient.BackColor = System.Drawing.Color.LightGreen
        Me.cmdPriPatient.Location = New System.Drawing.Point(278, 123)
        Me.cmdPriPatient.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdPriPatient.Name = "cmdPriPatient"
        Me.cmdPriPatient.Size = New System.Drawing.Size(117, 28)
        Me.cmdPriPatient.TabIndex = 48
        Me.cmdPriPatient.Text = "Print Customer"
        Me.cmdPriPatient.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(395, 54)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 17)
        Me.Label27.TabIndex = 52
        Me.Label27.Text = "Group By"
        '
        'cmbSeSex
        '
        Me.cmbSeSex.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeSex.FormattingEnabled = True
        Me.cmbSeSex.Location = New System.Drawing.Point(469, 85)
        Me.cmbSeSex.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeSex.Name = "cmbSeSex"
        Me.cmbSeSex.Size = New System.Drawing.Size(151, 25)
        Me.cmbSeSex.TabIndex = 43
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(430, 87)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(34, 17)
        Me.Label36.TabIndex = 50
        Me.Label36.Text = "Sex"
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.Color.Plum
        Me.cmdSearch.Location = New System.Drawing.Point(185, 123)
        Me.cmdSearch.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(87, 28)
        Me.cmdSearch.TabIndex = 47
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'cmbSeCountry
        '
        Me.cmbSeCountry.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeCountry.FormattingEnabled = True
        Me.cmbSeCountry.Location = New System.Drawing.Point(98, 87)
        Me.cmbSeCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeCountry.Name = "cmbSeCountry"
        Me.cmbSeCountry.Size = New System.Drawing.Size(222, 25)
        Me.cmbSeCountry.TabIndex = 42
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(25, 93)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(64, 17)
        Me.Label37.TabIndex = 47
        Me.Label37.Text = "Country"
        '
        'cmbSeInsuCo
        '
        Me.cmbSeInsuCo.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeInsuCo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeInsuCo.FormattingEnabled = True
        Me.cmbSeInsuCo.Location = New System.Drawing.Point(625, 18)
        Me.cmbSeInsuCo.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeInsuCo.Name = "cmbSeInsuCo"
        Me.cmbSeInsuCo.Size = New System.Drawing.Size(180, 25)
        Me.cmbSeInsuCo.TabIndex = 41
        Me.cmbSeInsuCo.Visible = False
        '
        'cmbSeGroup
        '
        Me.cmbSeGroup.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeGroup.FormattingEnabled = True
        Me.cmbSeGroup.Location = New System.Drawing.Point(98, 87)
        Me.cmbSeGroup.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeGroup.Name = "cmbSeGroup"
        Me.cmbSeGroup.Size = New System.Drawing.Size(152, 25)
        Me.cmbSeGroup.TabIndex = 45
        Me.cmbSeGroup.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(25, 56)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(69, 17)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "Provider"
        '
        'cmbSeDoctor
        '
        Me.cmbSeDoctor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeDoctor.FormattingEnabled = True
        Me.cmbSeDoctor.Location = New System.Drawing.Point(99, 53)
        Me.cmbSeDoctor.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSeDoctor.Name = "cmbSeDoctor"
        Me.cmbSeDoctor.Size = New System.Drawing.Size(180, 25)
        Me.cmbSeDoctor.TabIndex = 44
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(25, 90)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 17)
        Me.Label33.TabIndex = 33
        Me.Label33.Text = "Provider"
        '
        'cmbSePatient
        '
        Me.cmbSePatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSePatient.FormattingEnabled = True
        Me.cmbSePatient.Items.AddRange(New Object() {"Exactly", "Begin with", "End With", "Any where"})
        Me.cmbSePatient.Location = New System.Drawing.Point(469, 17)
        Me.cmbSePatient.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmbSePatient.Name = "cmbSePatient"
        Me.cmbSePatient.Size = New System.Drawing.Size(151, 25)
        Me.cmbSePatient.TabIndex = 40
        '
        'txtSePatient
        '
        Me.txtSePatient.BackColor = System.Drawing.SystemColors.Window
        Me.txtSePatient.Location = New System.Drawing.Point(98, 17)
        Me.txtSePatient.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSePatient.Name = "txtSePatient"
        Me.txtSePatient.Size = New System.Drawing.Size(222, 23)
        Me.txtSePatient.TabIndex = 37
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(218, 117)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(0, 17)
        Me.Label38.TabIndex = 39
        Me.Label38.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(18, 21)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 17)
        Me.Label32.TabIndex = 31
        Me.Label32.Text = "Customer"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(527, 23)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(103, 17)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "Insurance Co"
        Me.Label35.Visible = False
        '
        'gridPatient
        '
        Me.gridPatient.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridPatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPatient.Location = New System.Drawing.Point(5, 576)
        Me.gridPatient.Margin = New System.Windows.Forms.Padding(2)
        Me.gridPatient.MultiSelect = False
        Me.gridPatient.Name = "gridPatient"
        Me.gridPatient.ReadOnly = True
        Me.gridPatient.RowTemplate.Height = 26
        Me.gridPatient.Size = New System.Drawing.Size(855, 161)
        Me.gridPatient.TabIndex = 55
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'cmdgr
        '
        Me.cmdgr.Location = New System.Drawing.Point(75, 119)
        Me.cmdgr.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdgr.Name = "cmdgr"
        Me.cmdgr.Size = New System.Drawing.Size(101, 28)
        Me.cmdgr.TabIndex = 53
        Me.cmdgr.Text = "Print Graph"
        Me.cmdgr.UseVisualStyleBackColor = True
        '
        'Cmbgraph
        '
        Me.Cmbgraph.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmbgraph.FormattingEnabled = True
        Me.Cmbgraph.Items.AddRange(New Object() {"- Select -", "City", "Sex"})
        Me.Cmbgraph.Location = New System.Drawing.Point(61, 23)
        Me.Cmbgraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cmbgraph.Name = "Cmbgraph"
        Me.Cmbgraph.Size = New System.Drawing.Size(142, 25)
        Me.Cmbgraph.TabIndex = 50
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Dtto)
        Me.GroupBox5.Controls.Add(Me.cmdgr)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Dtfrom)
        Me.GroupBox5.Controls.Add(Me.lb1)
        Me.GroupBox5.Controls.Add(Me.cmbgrpat)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Cmbgraph)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(647, 383)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(212, 191)
        Me.GroupBox5.TabIndex = 50
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Graphic Reports"
        '
        'Dtto
        '
        Me.Dtto.CustomFormat = "dd/MMM/yyyy"
        Me.Dtto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtto.Location = New System.Drawing.Point(62, 87)
        Me.Dtto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dtto.Name = "Dtto"
        Me.Dtto.Size = New System.Drawing.Size(140, 23)
        Me.Dtto.TabIndex = 52
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(27, 95)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(27, 17)
        Me.Label45.TabIndex = 70
        Me.Label45.Text = "To"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(13, 63)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(44, 17)
        Me.Label44.TabIndex = 69
        Me.Label44.Text = "From"
        '
        'Dtfrom
        '
        Me.Dtfrom.CustomFormat = "dd/MMM/yyyy"
        Me.Dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtfrom.Location = New System.Drawing.Point(62, 55)
        Me.Dtfrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Dtfrom.Name = "Dtfrom"
        Me.Dtfrom.Size = New System.Drawing.Size(140, 23)
        Me.Dtfrom.TabIndex = 51
        '
        'lb1
        '
        Me.lb1.AutoSize = True
        Me.lb1.Location = New System.Drawing.Point(7, 132)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(122, 17)
        Me.lb1.TabIndex = 67
        Me.lb1.Text = "Customer Name"
        Me.lb1.Visible = False
        '
        'cmbgrpat
        '
        Me.cmbgrpat.FormattingEnabled = True
        Me.cmbgrpat.Location = New System.Drawing.Point(51, 128)
        Me.cmbgrpat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbgrpat.Name = "cmbgrpat"
        Me.cmbgrpat.Size = New System.Drawing.Size(77, 25)
        Me.cmbgrpat.TabIndex = 54
        Me.cmbgrpat.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(9, 26)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 17)
        Me.Label30.TabIndex = 65
        Me.Label30.Text = "Graph"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Thistle
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Location = New System.Drawing.Point(176, 306)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(288, 88)
        Me.Panel1.TabIndex = 113
        Me.Panel1.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(153, 53)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 28)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "Cancel"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(2, 27)
        Me.Label58.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(59, 17)
        Me.Label58.TabIndex = 6
        Me.Label58.Text = "Country"
        '
        'Label59
        '
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label59.Image = CType(resources.GetObject("Label59.Image"), System.Drawing.Image)
        Me.Label59.Location = New System.Drawing.Point(262, -1)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(22, 25)
        Me.Label59.TabIndex = 5
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(76, 53)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 28)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Add"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(64, 23)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox2.MaxLength = 50
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(206, 24)
        Me.TextBox2.TabIndex = 1
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(374, 352)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2, 4, 2, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(86, 28)
        Me.cmdSave.TabIndex = 34
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'frmPatFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(874, 740)
        Me.Controls.Add(Me.pPoss)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.gridPatient)
        Me.Controls.Add(Me.GrpSearch)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEmail)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmPatFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Customer File"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.pbPatient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pPoss.ResumeLayout(False)
        Me.pPoss.PerformLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpSearch.PerformLayout()
        CType(Me.gridPatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
