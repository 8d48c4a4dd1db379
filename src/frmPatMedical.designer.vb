Partial Class frmPatMedical
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPatMedical))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtTemp = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtBPDias = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtBPSys = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtRespiration = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtheight = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtWeight = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.RDft = New System.Windows.Forms.RadioButton
        Me.RDcm = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbC = New System.Windows.Forms.RadioButton
        Me.rbF = New System.Windows.Forms.RadioButton
        Me.txtblood = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.rbP = New System.Windows.Forms.RadioButton
        Me.rbK = New System.Windows.Forms.RadioButton
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtPulse = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.PicDelete = New System.Windows.Forms.PictureBox
        Me.PicAddNew = New System.Windows.Forms.PictureBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txttreate = New System.Windows.Forms.TextBox
        Me.PnlDiag = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.PicSave = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.txtdisg = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtdcode = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.gridViewDiagnosis = New System.Windows.Forms.DataGridView
        Me.txtDignosis = New System.Windows.Forms.TextBox
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbDiagnosis = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtPrescri = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtResults = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTest = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCompla = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbPatient = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.pansepat = New System.Windows.Forms.Panel
        Me.picExit = New System.Windows.Forms.PictureBox
        Me.Gridsepat = New System.Windows.Forms.DataGridView
        Me.cmbSeDoctor = New System.Windows.Forms.ComboBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.gridPatMed = New System.Windows.Forms.DataGridView
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GrpSearch = New System.Windows.Forms.GroupBox
        Me.cmbsetxtsearch = New System.Windows.Forms.ComboBox
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Cmbvitals = New System.Windows.Forms.ComboBox
        Me.txtsearchname = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbSePat = New System.Windows.Forms.ComboBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdPrintPres = New System.Windows.Forms.Button
        Me.cmblogical = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtsevalue = New System.Windows.Forms.TextBox
        Me.cmbsesex = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.gridViewVis = New System.Windows.Forms.DataGridView
        Me.cmdCloseVis = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlDiag.SuspendLayout()
        CType(Me.PicSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridViewDiagnosis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pansepat.SuspendLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Gridsepat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPatMed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSearch.SuspendLayout()
        CType(Me.gridViewVis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTemp
        '
        Me.txtTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTemp.Location = New System.Drawing.Point(112, 52)
        Me.txtTemp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.Size = New System.Drawing.Size(70, 23)
        Me.txtTemp.TabIndex = 11
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Navy
        Me.Label40.Location = New System.Drawing.Point(13, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(101, 17)
        Me.Label40.TabIndex = 64
        Me.Label40.Text = "Temperature"
        '
        'txtBPDias
        '
        Me.txtBPDias.BackColor = System.Drawing.SystemColors.Window
        Me.txtBPDias.Location = New System.Drawing.Point(380, 50)
        Me.txtBPDias.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBPDias.Name = "txtBPDias"
        Me.txtBPDias.Size = New System.Drawing.Size(83, 23)
        Me.txtBPDias.TabIndex = 14
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Navy
        Me.Label39.Location = New System.Drawing.Point(281, 54)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(95, 17)
        Me.Label39.TabIndex = 62
        Me.Label39.Text = "BP Diastolic"
        '
        'txtBPSys
        '
        Me.txtBPSys.BackColor = System.Drawing.SystemColors.Window
        Me.txtBPSys.Location = New System.Drawing.Point(659, 50)
        Me.txtBPSys.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtBPSys.Name = "txtBPSys"
        Me.txtBPSys.Size = New System.Drawing.Size(97, 23)
        Me.txtBPSys.TabIndex = 15
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Navy
        Me.Label38.Location = New System.Drawing.Point(563, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(89, 17)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "BP Systolic"
        '
        'txtRespiration
        '
        Me.txtRespiration.BackColor = System.Drawing.SystemColors.Window
        Me.txtRespiration.Location = New System.Drawing.Point(659, 16)
        Me.txtRespiration.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtRespiration.Name = "txtRespiration"
        Me.txtRespiration.Size = New System.Drawing.Size(97, 23)
        Me.txtRespiration.TabIndex = 9
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Navy
        Me.Label30.Location = New System.Drawing.Point(566, 20)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(91, 17)
        Me.Label30.TabIndex = 58
        Me.Label30.Text = "Respiration"
        '
        'txtheight
        '
        Me.txtheight.BackColor = System.Drawing.SystemColors.Window
        Me.txtheight.Location = New System.Drawing.Point(380, 17)
        Me.txtheight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtheight.Name = "txtheight"
        Me.txtheight.Size = New System.Drawing.Size(83, 23)
        Me.txtheight.TabIndex = 6
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(320, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 17)
        Me.Label27.TabIndex = 54
        Me.Label27.Text = "Height"
        '
        'txtWeight
        '
        Me.txtWeight.BackColor = System.Drawing.SystemColors.Window
        Me.txtWeight.Location = New System.Drawing.Point(113, 18)
        Me.txtWeight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(69, 23)
        Me.txtWeight.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Navy
        Me.Label28.Location = New System.Drawing.Point(49, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(58, 17)
        Me.Label28.TabIndex = 52
        Me.Label28.Text = "Weight"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.txtblood)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.rbP)
        Me.GroupBox1.Controls.Add(Me.rbK)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtPulse)
        Me.GroupBox1.Controls.Add(Me.txtWeight)
        Me.GroupBox1.Controls.Add(Me.txtTemp)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtBPDias)
        Me.GroupBox1.Controls.Add(Me.txtheight)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.txtBPSys)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtRespiration)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(8, 41)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(947, 95)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Vitals"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RDft)
        Me.Panel2.Controls.Add(Me.RDcm)
        Me.Panel2.Location = New System.Drawing.Point(464, 15)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(98, 31)
        Me.Panel2.TabIndex = 7
        '
        'RDft
        '
        Me.RDft.AutoSize = True
        Me.RDft.Location = New System.Drawing.Point(52, 6)
        Me.RDft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDft.Name = "RDft"
        Me.RDft.Size = New System.Drawing.Size(43, 21)
        Me.RDft.TabIndex = 8
        Me.RDft.TabStop = True
        Me.RDft.Text = "Ft"
        Me.RDft.UseVisualStyleBackColor = True
        '
        'RDcm
        '
        Me.RDcm.AutoSize = True
        Me.RDcm.Checked = True
        Me.RDcm.Location = New System.Drawing.Point(3, 6)
        Me.RDcm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDcm.Name = "RDcm"
        Me.RDcm.Size = New System.Drawing.Size(51, 21)
        Me.RDcm.TabIndex = 7
        Me.RDcm.TabStop = True
        Me.RDcm.Text = "Cm"
        Me.RDcm.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbC)
        Me.Panel1.Controls.Add(Me.rbF)
        Me.Panel1.Location = New System.Drawing.Point(189, 47)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(87, 31)
        Me.Panel1.TabIndex = 12
        '
        'rbC
        '
        Me.rbC.AutoSize = True
        Me.rbC.Checked = True
        Me.rbC.Location = New System.Drawing.Point(48, 5)
        Me.rbC.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbC.Name = "rbC"
        Me.rbC.Size = New System.Drawing.Size(39, 21)
        Me.rbC.TabIndex = 13
        Me.rbC.TabStop = True
        Me.rbC.Text = "C"
        Me.rbC.UseVisualStyleBackColor = True
        '
        'rbF
        '
        Me.rbF.AutoSize = True
        Me.rbF.Location = New System.Drawing.Point(3, 6)
        Me.rbF.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbF.Name = "rbF"
        Me.rbF.Size = New System.Drawing.Size(38, 21)
        Me.rbF.TabIndex = 12
        Me.rbF.Text = "F"
        Me.rbF.UseVisualStyleBackColor = True
        '
        'txtblood
        '
        Me.txtblood.BackColor = System.Drawing.SystemColors.Window
        Me.txtblood.Location = New System.Drawing.Point(857, 52)
        Me.txtblood.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtblood.Name = "txtblood"
        Me.txtblood.Size = New System.Drawing.Size(86, 23)
        Me.txtblood.TabIndex = 16
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(763, 57)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(93, 17)
        Me.Label21.TabIndex = 71
        Me.Label21.Text = "Blood Class"
        '
        'rbP
        '
        Me.rbP.AutoSize = True
        Me.rbP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbP.ForeColor = System.Drawing.Color.Navy
        Me.rbP.Location = New System.Drawing.Point(237, 21)
        Me.rbP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbP.Name = "rbP"
        Me.rbP.Size = New System.Drawing.Size(39, 21)
        Me.rbP.TabIndex = 5
        Me.rbP.TabStop = True
        Me.rbP.Text = "P"
        Me.rbP.UseVisualStyleBackColor = True
        '
        'rbK
        '
        Me.rbK.AutoSize = True
        Me.rbK.Checked = True
        Me.rbK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbK.ForeColor = System.Drawing.Color.Navy
        Me.rbK.Location = New System.Drawing.Point(191, 20)
        Me.rbK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbK.Name = "rbK"
        Me.rbK.Size = New System.Drawing.Size(39, 21)
        Me.rbK.TabIndex = 4
        Me.rbK.TabStop = True
        Me.rbK.Text = "K"
        Me.rbK.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Navy
        Me.Label29.Location = New System.Drawing.Point(804, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 17)
        Me.Label29.TabIndex = 68
        Me.Label29.Text = "Pulse"
        '
        'txtPulse
        '
        Me.txtPulse.BackColor = System.Drawing.SystemColors.Window
        Me.txtPulse.Location = New System.Drawing.Point(857, 18)
        Me.txtPulse.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPulse.Name = "txtPulse"
        Me.txtPulse.Size = New System.Drawing.Size(86, 23)
        Me.txtPulse.TabIndex = 10
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PicDelete)
        Me.GroupBox2.Controls.Add(Me.PicAddNew)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txttreate)
        Me.GroupBox2.Controls.Add(Me.PnlDiag)
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.gridViewDiagnosis)
        Me.GroupBox2.Controls.Add(Me.txtDignosis)
        Me.GroupBox2.Controls.Add(Me.dtpDate)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.cmbDiagnosis)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtPrescri)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtResults)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtTest)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtCompla)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cmbDoctor)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbPatient)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(6, -1)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(968, 386)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'PicDelete
        '
        Me.PicDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicDelete.Image = My.Resources.Resources.delete1
        Me.PicDelete.Location = New System.Drawing.Point(947, 203)
        Me.PicDelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PicDelete.Name = "PicDelete"
        Me.PicDelete.Size = New System.Drawing.Size(16, 21)
        Me.PicDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDelete.TabIndex = 99
        Me.PicDelete.TabStop = False
        Me.PicDelete.Tag = "Delete"
        '
        'PicAddNew
        '
        Me.PicAddNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAddNew.Image = My.Resources.Resources.addnew
        Me.PicAddNew.Location = New System.Drawing.Point(464, 181)
        Me.PicAddNew.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PicAddNew.Name = "PicAddNew"
        Me.PicAddNew.Size = New System.Drawing.Size(16, 21)
        Me.PicAddNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAddNew.TabIndex = 98
        Me.PicAddNew.TabStop = False
        Me.PicAddNew.Tag = "Add New"
        Me.PicAddNew.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(48, 336)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 17)
        Me.Label20.TabIndex = 78
        Me.Label20.Text = "Treatment"
        '
        'txttreate
        '
        Me.txttreate.BackColor = System.Drawing.SystemColors.Window
        Me.txttreate.Location = New System.Drawing.Point(131, 332)
        Me.txttreate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txttreate.MaxLength = 255
        Me.txttreate.Multiline = True
        Me.txttreate.Name = "txttreate"
        Me.txttreate.Size = New System.Drawing.Size(292, 51)
        Me.txttreate.TabIndex = 26
        '
        'PnlDiag
        '
        Me.PnlDiag.BackColor = System.Drawing.Color.Gainsboro
        Me.PnlDiag.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlDiag.Controls.Add(Me.Button2)
        Me.PnlDiag.Controls.Add(Me.Label19)
        Me.PnlDiag.Controls.Add(Me.PicSave)
        Me.PnlDiag.Controls.Add(Me.PictureBox2)
        Me.PnlDiag.Controls.Add(Me.txtdisg)
        Me.PnlDiag.Controls.Add(Me.Label17)
        Me.PnlDiag.Controls.Add(Me.txtdcode)
        Me.PnlDiag.Controls.Add(Me.Label16)
        Me.PnlDiag.Controls.Add(Me.Label18)
        Me.PnlDiag.Location = New System.Drawing.Point(640, 233)
        Me.PnlDiag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlDiag.Name = "PnlDiag"
        Me.PnlDiag.Size = New System.Drawing.Size(323, 105)
        Me.PnlDiag.TabIndex = 21
        Me.PnlDiag.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(85, 71)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 28)
        Me.Button2.TabIndex = 114
        Me.Button2.Text = "Save"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(70, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 17)
        Me.Label19.TabIndex = 113
        Me.Label19.Text = "*"
        '
        'PicSave
        '
        Me.PicSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSave.Image = CType(resources.GetObject("PicSave.Image"), System.Drawing.Image)
        Me.PicSave.Location = New System.Drawing.Point(289, 34)
        Me.PicSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PicSave.Name = "PicSave"
        Me.PicSave.Size = New System.Drawing.Size(32, 32)
        Me.PicSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSave.TabIndex = 111
        Me.PicSave.TabStop = False
        Me.PicSave.Tag = "Save"
        Me.PicSave.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = My.Resources.Resources.close
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(303, 0)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(21, 20)
        Me.PictureBox2.TabIndex = 110
        Me.PictureBox2.TabStop = False
        '
        'txtdisg
        '
        Me.txtdisg.BackColor = System.Drawing.SystemColors.Window
        Me.txtdisg.Location = New System.Drawing.Point(85, 34)
        Me.txtdisg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtdisg.Multiline = True
        Me.txtdisg.Name = "txtdisg"
        Me.txtdisg.Size = New System.Drawing.Size(203, 29)
        Me.txtdisg.TabIndex = 22
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Navy
        Me.Label17.Location = New System.Drawing.Point(1, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(79, 17)
        Me.Label17.TabIndex = 66
        Me.Label17.Text = "Diagnosis"
        '
        'txtdcode
        '
        Me.txtdcode.BackColor = System.Drawing.SystemColors.Window
        Me.txtdcode.Location = New System.Drawing.Point(85, 5)
        Me.txtdcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtdcode.Name = "txtdcode"
        Me.txtdcode.Size = New System.Drawing.Size(108, 23)
        Me.txtdcode.TabIndex = 21
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(31, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 17)
        Me.Label16.TabIndex = 64
        Me.Label16.Text = "Code"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(70, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(14, 17)
        Me.Label18.TabIndex = 112
        Me.Label18.Text = "*"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.addnew
        Me.PictureBox1.Location = New System.Drawing.Point(929, 203)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 21)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 75
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = "Add/Delete Diagnosis"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(556, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 17)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Diagnosis"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 203)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 17)
        Me.Label15.TabIndex = 74
        Me.Label15.Text = "Test Conducted"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(113, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 17)
        Me.Label12.TabIndex = 71
        Me.Label12.Text = "*"
        '
        'gridViewDiagnosis
        '
        Me.gridViewDiagnosis.AllowUserToAddRows = False
        Me.gridViewDiagnosis.AllowUserToDeleteRows = False
        Me.gridViewDiagnosis.AllowUserToOrderColumns = True
        Me.gridViewDiagnosis.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridViewDiagnosis.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCells
        Me.gridViewDiagnosis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridViewDiagnosis.Location = New System.Drawing.Point(643, 235)
        Me.gridViewDiagnosis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridViewDiagnosis.Name = "gridViewDiagnosis"
        Me.gridViewDiagnosis.ReadOnly = True
        Me.gridViewDiagnosis.RowTemplate.Height = 26
        Me.gridViewDiagnosis.Size = New System.Drawing.Size(320, 118)
        Me.gridViewDiagnosis.TabIndex = 23
        Me.gridViewDiagnosis.Visible = False
        '
        'txtDignosis
        '
        Me.txtDignosis.BackColor = System.Drawing.SystemColors.Window
        Me.txtDignosis.Location = New System.Drawing.Point(639, 233)
        Me.txtDignosis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtDignosis.MaxLength = 255
        Me.txtDignosis.Multiline = True
        Me.txtDignosis.Name = "txtDignosis"
        Me.txtDignosis.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDignosis.Size = New System.Drawing.Size(324, 123)
        Me.txtDignosis.TabIndex = 25
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd MMM,yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(815, 12)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(131, 23)
        Me.dtpDate.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(764, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Date"
        '
        'cmbDiagnosis
        '
        Me.cmbDiagnosis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDiagnosis.DropDownHeight = 1
        Me.cmbDiagnosis.DropDownWidth = 1
        Me.cmbDiagnosis.FormattingEnabled = True
        Me.cmbDiagnosis.IntegralHeight = False
        Me.cmbDiagnosis.Location = New System.Drawing.Point(640, 203)
        Me.cmbDiagnosis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDiagnosis.Name = "cmbDiagnosis"
        Me.cmbDiagnosis.Size = New System.Drawing.Size(285, 25)
        Me.cmbDiagnosis.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(540, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 17)
        Me.Label9.TabIndex = 63
        Me.Label9.Text = "Prescription"
        '
        'txtPrescri
        '
        Me.txtPrescri.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrescri.Enabled = False
        Me.txtPrescri.Location = New System.Drawing.Point(639, 140)
        Me.txtPrescri.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPrescri.Multiline = True
        Me.txtPrescri.Name = "txtPrescri"
        Me.txtPrescri.Size = New System.Drawing.Size(312, 53)
        Me.txtPrescri.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(65, 282)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 17)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "Results"
        '
        'txtResults
        '
        Me.txtResults.BackColor = System.Drawing.SystemColors.Window
        Me.txtResults.Location = New System.Drawing.Point(131, 274)
        Me.txtResults.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtResults.MaxLength = 255
        Me.txtResults.Multiline = True
        Me.txtResults.Name = "txtResults"
        Me.txtResults.Size = New System.Drawing.Size(291, 52)
        Me.txtResults.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(548, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 16)
        Me.Label6.TabIndex = 57
        Me.Label6.UseMnemonic = False
        '
        'txtTest
        '
        Me.txtTest.BackColor = System.Drawing.SystemColors.Window
        Me.txtTest.Location = New System.Drawing.Point(131, 199)
        Me.txtTest.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTest.MaxLength = 255
        Me.txtTest.Multiline = True
        Me.txtTest.Name = "txtTest"
        Me.txtTest.Size = New System.Drawing.Size(290, 69)
        Me.txtTest.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(43, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 17)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Complaints"
        '
        'txtCompla
        '
        Me.txtCompla.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompla.Location = New System.Drawing.Point(131, 140)
        Me.txtCompla.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtCompla.MaxLength = 255
        Me.txtCompla.Multiline = True
        Me.txtCompla.Name = "txtCompla"
        Me.txtCompla.Size = New System.Drawing.Size(291, 53)
        Me.txtCompla.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(359, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Provider"
        '
        'cmbDoctor
        '
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(429, 15)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(206, 25)
        Me.cmbDoctor.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(122, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Customer Name"
        '
        'cmbPatient
        '
        Me.cmbPatient.BackColor = System.Drawing.Color.White
        Me.cmbPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatient.FormattingEnabled = True
        Me.cmbPatient.Location = New System.Drawing.Point(131, 15)
        Me.cmbPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPatient.Name = "cmbPatient"
        Me.cmbPatient.Size = New System.Drawing.Size(209, 25)
        Me.cmbPatient.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(415, 11)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(14, 17)
        Me.Label13.TabIndex = 72
        Me.Label13.Text = "*"
        '
        'pansepat
        '
        Me.pansepat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pansepat.Controls.Add(Me.picExit)
        Me.pansepat.Controls.Add(Me.Gridsepat)
        Me.pansepat.Location = New System.Drawing.Point(124, 468)
        Me.pansepat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pansepat.Name = "pansepat"
        Me.pansepat.Size = New System.Drawing.Size(526, 145)
        Me.pansepat.TabIndex = 33
        Me.pansepat.Visible = False
        '
        'picExit
        '
        Me.picExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExit.Image = My.Resources.Resources.close
        Me.picExit.InitialImage = CType(resources.GetObject("picExit.InitialImage"), System.Drawing.Image)
        Me.picExit.Location = New System.Drawing.Point(502, 4)
        Me.picExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(21, 20)
        Me.picExit.TabIndex = 111
        Me.picExit.TabStop = False
        Me.picExit.Visible = False
        '
        'Gridsepat
        '
        Me.Gridsepat.AllowUserToAddRows = False
        Me.Gridsepat.AllowUserToDeleteRows = False
        Me.Gridsepat.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Gridsepat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Gridsepat.Location = New System.Drawing.Point(3, 4)
        Me.Gridsepat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Gridsepat.Name = "Gridsepat"
        Me.Gridsepat.ReadOnly = True
        Me.Gridsepat.RowTemplate.Height = 26
        Me.Gridsepat.Size = New System.Drawing.Size(493, 134)
        Me.Gridsepat.TabIndex = 34
        Me.Gridsepat.Visible = False
        '
        'cmbSeDoctor
        '
        Me.cmbSeDoctor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSeDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeDoctor.FormattingEnabled = True
        Me.cmbSeDoctor.Location = New System.Drawing.Point(110, 55)
        Me.cmbSeDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSeDoctor.Name = "cmbSeDoctor"
        Me.cmbSeDoctor.Size = New System.Drawing.Size(198, 25)
        Me.cmbSeDoctor.TabIndex = 35
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Navy
        Me.cmdClose.Location = New System.Drawing.Point(798, 388)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 28)
        Me.cmdClose.TabIndex = 31
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(608, 391)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(87, 28)
        Me.cmdDelete.TabIndex = 30
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(415, 391)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(87, 28)
        Me.cmdEdit.TabIndex = 28
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(320, 391)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(87, 28)
        Me.cmdClear.TabIndex = 27
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(512, 391)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 28)
        Me.cmdSave.TabIndex = 29
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'gridPatMed
        '
        Me.gridPatMed.AllowUserToAddRows = False
        Me.gridPatMed.AllowUserToDeleteRows = False
        Me.gridPatMed.AllowUserToOrderColumns = True
        Me.gridPatMed.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridPatMed.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPatMed.Location = New System.Drawing.Point(13, 614)
        Me.gridPatMed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridPatMed.MultiSelect = False
        Me.gridPatMed.Name = "gridPatMed"
        Me.gridPatMed.ReadOnly = True
        Me.gridPatMed.RowTemplate.Height = 26
        Me.gridPatMed.Size = New System.Drawing.Size(954, 143)
        Me.gridPatMed.TabIndex = 46
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'GrpSearch
        '
        Me.GrpSearch.BackColor = System.Drawing.Color.DarkGray
        Me.GrpSearch.Controls.Add(Me.cmbsetxtsearch)
        Me.GrpSearch.Controls.Add(Me.txtsearch)
        Me.GrpSearch.Controls.Add(Me.Label14)
        Me.GrpSearch.Controls.Add(Me.Label22)
        Me.GrpSearch.Controls.Add(Me.Cmbvitals)
        Me.GrpSearch.Controls.Add(Me.txtsearchname)
        Me.GrpSearch.Controls.Add(Me.Button1)
        Me.GrpSearch.Controls.Add(Me.cmdSearch)
        Me.GrpSearch.Controls.Add(Me.Label8)
        Me.GrpSearch.Controls.Add(Me.cmbSePat)
        Me.GrpSearch.Controls.Add(Me.cmdPrint)
        Me.GrpSearch.Controls.Add(Me.cmdPrintPres)
        Me.GrpSearch.Controls.Add(Me.cmblogical)
        Me.GrpSearch.Controls.Add(Me.Label23)
        Me.GrpSearch.Controls.Add(Me.txtsevalue)
        Me.GrpSearch.Controls.Add(Me.cmbsesex)
        Me.GrpSearch.Controls.Add(Me.Label24)
        Me.GrpSearch.Controls.Add(Me.Label3)
        Me.GrpSearch.Controls.Add(Me.cmbSeDoctor)
        Me.GrpSearch.Controls.Add(Me.Label25)
        Me.GrpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSearch.ForeColor = System.Drawing.Color.Navy
        Me.GrpSearch.Location = New System.Drawing.Point(13, 422)
        Me.GrpSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Size = New System.Drawing.Size(961, 170)
        Me.GrpSearch.TabIndex = 32
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "Search"
        '
        'cmbsetxtsearch
        '
        Me.cmbsetxtsearch.FormattingEnabled = True
        Me.cmbsetxtsearch.Items.AddRange(New Object() {"-Select-", "Complaints", "Test Conducted", "Results"})
        Me.cmbsetxtsearch.Location = New System.Drawing.Point(491, 59)
        Me.cmbsetxtsearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbsetxtsearch.Name = "cmbsetxtsearch"
        Me.cmbsetxtsearch.Size = New System.Drawing.Size(140, 25)
        Me.cmbsetxtsearch.TabIndex = 36
        '
        'txtsearch
        '
        Me.txtsearch.Enabled = False
        Me.txtsearch.Location = New System.Drawing.Point(743, 23)
        Me.txtsearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtsearch.Multiline = True
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(201, 114)
        Me.txtsearch.TabIndex = 41
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(647, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 17)
        Me.Label14.TabIndex = 88
        Me.Label14.Text = "Text Search"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(57, 94)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 17)
        Me.Label22.TabIndex = 83
        Me.Label22.Text = "Vitals"
        '
        'Cmbvitals
        '
        Me.Cmbvitals.FormattingEnabled = True
        Me.Cmbvitals.Items.AddRange(New Object() {"- Select -", "Weight", "Height", "Pulse", "Blood Class"})
        Me.Cmbvitals.Location = New System.Drawing.Point(111, 91)
        Me.Cmbvitals.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cmbvitals.Name = "Cmbvitals"
        Me.Cmbvitals.Size = New System.Drawing.Size(104, 25)
        Me.Cmbvitals.TabIndex = 37
        '
        'txtsearchname
        '
        Me.txtsearchname.Location = New System.Drawing.Point(111, 22)
        Me.txtsearchname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtsearchname.Name = "txtsearchname"
        Me.txtsearchname.Size = New System.Drawing.Size(277, 23)
        Me.txtsearchname.TabIndex = 32
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Navy
        Me.Button1.Location = New System.Drawing.Point(528, 130)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 28)
        Me.Button1.TabIndex = 45
        Me.Button1.Text = "Print Graph"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.Color.Navy
        Me.cmdSearch.Location = New System.Drawing.Point(302, 130)
        Me.cmdSearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(104, 28)
        Me.cmdSearch.TabIndex = 43
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(37, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 17)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "Customer"
        '
        'cmbSePat
        '
        Me.cmbSePat.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSePat.FormattingEnabled = True
        Me.cmbSePat.Location = New System.Drawing.Point(7, 112)
        Me.cmbSePat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSePat.Name = "cmbSePat"
        Me.cmbSePat.Size = New System.Drawing.Size(66, 25)
        Me.cmbSePat.TabIndex = 40
        Me.cmbSePat.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.Navy
        Me.cmdPrint.Location = New System.Drawing.Point(415, 130)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(106, 28)
        Me.cmdPrint.TabIndex = 44
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdPrintPres
        '
        Me.cmdPrintPres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintPres.ForeColor = System.Drawing.Color.Navy
        Me.cmdPrintPres.Location = New System.Drawing.Point(33, 142)
        Me.cmdPrintPres.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdPrintPres.Name = "cmdPrintPres"
        Me.cmdPrintPres.Size = New System.Drawing.Size(97, 28)
        Me.cmdPrintPres.TabIndex = 42
        Me.cmdPrintPres.Text = "Print Prescription"
        Me.cmdPrintPres.UseVisualStyleBackColor = True
        Me.cmdPrintPres.Visible = False
        '
        'cmblogical
        '
        Me.cmblogical.Enabled = False
        Me.cmblogical.FormattingEnabled = True
        Me.cmblogical.Items.AddRange(New Object() {"None", "=", ">", "<"})
        Me.cmblogical.Location = New System.Drawing.Point(215, 91)
        Me.cmblogical.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmblogical.Name = "cmblogical"
        Me.cmblogical.Size = New System.Drawing.Size(67, 25)
        Me.cmblogical.TabIndex = 38
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(285, 97)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 17)
        Me.Label23.TabIndex = 85
        Me.Label23.Text = "Value"
        '
        'txtsevalue
        '
        Me.txtsevalue.Enabled = False
        Me.txtsevalue.Location = New System.Drawing.Point(340, 91)
        Me.txtsevalue.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtsevalue.Name = "txtsevalue"
        Me.txtsevalue.Size = New System.Drawing.Size(58, 23)
        Me.txtsevalue.TabIndex = 39
        '
        'cmbsesex
        '
        Me.cmbsesex.FormattingEnabled = True
        Me.cmbsesex.Items.AddRange(New Object() {""})
        Me.cmbsesex.Location = New System.Drawing.Point(490, 21)
        Me.cmbsesex.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbsesex.Name = "cmbsesex"
        Me.cmbsesex.Size = New System.Drawing.Size(126, 25)
        Me.cmbsesex.TabIndex = 34
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(450, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 17)
        Me.Label24.TabIndex = 87
        Me.Label24.Text = "Sex"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(52, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 17)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Doctor"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(407, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(82, 17)
        Me.Label25.TabIndex = 90
        Me.Label25.Text = "Search By"
        '
        'gridViewVis
        '
        Me.gridViewVis.AllowUserToAddRows = False
        Me.gridViewVis.AllowUserToDeleteRows = False
        Me.gridViewVis.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Moccasin
        Me.gridViewVis.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridViewVis.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.gridViewVis.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridViewVis.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridViewVis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Moccasin
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridViewVis.DefaultCellStyle = DataGridViewCellStyle3
        Me.gridViewVis.GridColor = System.Drawing.SystemColors.Window
        Me.gridViewVis.Location = New System.Drawing.Point(6, 604)
        Me.gridViewVis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridViewVis.MultiSelect = False
        Me.gridViewVis.Name = "gridViewVis"
        Me.gridViewVis.ReadOnly = True
        Me.gridViewVis.RowTemplate.Height = 26
        Me.gridViewVis.Size = New System.Drawing.Size(968, 162)
        Me.gridViewVis.TabIndex = 74
        Me.gridViewVis.Visible = False
        '
        'cmdCloseVis
        '
        Me.cmdCloseVis.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCloseVis.Image = CType(resources.GetObject("cmdCloseVis.Image"), System.Drawing.Image)
        Me.cmdCloseVis.Location = New System.Drawing.Point(13, 575)
        Me.cmdCloseVis.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdCloseVis.Name = "cmdCloseVis"
        Me.cmdCloseVis.Size = New System.Drawing.Size(24, 25)
        Me.cmdCloseVis.TabIndex = 75
        Me.cmdCloseVis.UseVisualStyleBackColor = False
        Me.cmdCloseVis.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(251, 571)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 24)
        Me.Label11.TabIndex = 76
        Me.Label11.Text = "All Visits For : "
        Me.Label11.Visible = False
        '
        'frmPatMedical
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(989, 748)
        Me.Controls.Add(Me.pansepat)
        Me.Controls.Add(Me.gridPatMed)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cmdCloseVis)
        Me.Controls.Add(Me.GrpSearch)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gridViewVis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmPatMedical"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Patient Medical Records"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlDiag.ResumeLayout(False)
        Me.PnlDiag.PerformLayout()
        CType(Me.PicSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridViewDiagnosis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pansepat.ResumeLayout(False)
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Gridsepat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPatMed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpSearch.PerformLayout()
        CType(Me.gridViewVis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
