<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAPP_Info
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAPP_Info))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.cmbPatient = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.DtPicker = New System.Windows.Forms.DateTimePicker
        Me.CmbFrom = New System.Windows.Forms.ComboBox
        Me.CmbTo = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CmbStatus = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CmdInvoice = New System.Windows.Forms.Button
        Me.CmdFollow = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.CmdClear = New System.Windows.Forms.Button
        Me.ErrProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PnlPatient = New System.Windows.Forms.Panel
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.cmbSex = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbTitle = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TXTMob = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.TXTMed = New System.Windows.Forms.TextBox
        Me.TXTLast = New System.Windows.Forms.TextBox
        Me.TXTFirst = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.PnlStatus = New System.Windows.Forms.Panel
        Me.CmdColor = New System.Windows.Forms.Button
        Me.LblColor = New System.Windows.Forms.Label
        Me.LblTest = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmdStatus = New System.Windows.Forms.Button
        Me.TxtMobile = New System.Windows.Forms.TextBox
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CDStatus = New System.Windows.Forms.ColorDialog
        Me.Txtpatient = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbrec = New System.Windows.Forms.ComboBox
        Me.cmbpn = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.grdpatient = New System.Windows.Forms.DataGridView
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlPatient.SuspendLayout()
        Me.PnlStatus.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Provider"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Customer"
        '
        'cmbDoctor
        '
        Me.cmbDoctor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDoctor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(9, 174)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(315, 24)
        Me.cmbDoctor.TabIndex = 7
        '
        'cmbPatient
        '
        Me.cmbPatient.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbPatient.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatient.FormattingEnabled = True
        Me.cmbPatient.Location = New System.Drawing.Point(1375, 531)
        Me.cmbPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPatient.Name = "cmbPatient"
        Me.cmbPatient.Size = New System.Drawing.Size(23, 24)
        Me.cmbPatient.TabIndex = 8
        Me.cmbPatient.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Mobile"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 17)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Date"
        '
        'DtPicker
        '
        Me.DtPicker.Location = New System.Drawing.Point(10, 243)
        Me.DtPicker.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtPicker.Name = "DtPicker"
        Me.DtPicker.Size = New System.Drawing.Size(232, 24)
        Me.DtPicker.TabIndex = 15
        '
        'CmbFrom
        '
        Me.CmbFrom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbFrom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbFrom.FormattingEnabled = True
        Me.CmbFrom.Location = New System.Drawing.Point(262, 243)
        Me.CmbFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbFrom.Name = "CmbFrom"
        Me.CmbFrom.Size = New System.Drawing.Size(114, 24)
        Me.CmbFrom.TabIndex = 25
        '
        'CmbTo
        '
        Me.CmbTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbTo.FormattingEnabled = True
        Me.CmbTo.Location = New System.Drawing.Point(402, 243)
        Me.CmbTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbTo.Name = "CmbTo"
        Me.CmbTo.Size = New System.Drawing.Size(114, 24)
        Me.CmbTo.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(402, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 17)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "To"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(259, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 17)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "From "
        '
        'CmbStatus
        '
        Me.CmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbStatus.FormattingEnabled = True
        Me.CmbStatus.Items.AddRange(New Object() {"-Select-", "Booked", "Waiting", "Cancelled"})
        Me.CmbStatus.Location = New System.Drawing.Point(330, 176)
        Me.CmbStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbStatus.Name = "CmbStatus"
        Me.CmbStatus.Size = New System.Drawing.Size(186, 24)
        Me.CmbStatus.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(393, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 17)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Status"
        '
        'CmdInvoice
        '
        Me.CmdInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdInvoice.ForeColor = System.Drawing.Color.Navy
        Me.CmdInvoice.Location = New System.Drawing.Point(441, 419)
        Me.CmdInvoice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdInvoice.Name = "CmdInvoice"
        Me.CmdInvoice.Size = New System.Drawing.Size(73, 30)
        Me.CmdInvoice.TabIndex = 36
        Me.CmdInvoice.Text = "Invoice"
        Me.CmdInvoice.UseVisualStyleBackColor = True
        '
        'CmdFollow
        '
        Me.CmdFollow.Enabled = False
        Me.CmdFollow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFollow.ForeColor = System.Drawing.Color.Navy
        Me.CmdFollow.Location = New System.Drawing.Point(297, 419)
        Me.CmdFollow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdFollow.Name = "CmdFollow"
        Me.CmdFollow.Size = New System.Drawing.Size(73, 30)
        Me.CmdFollow.TabIndex = 35
        Me.CmdFollow.Text = "Follow Up"
        Me.CmdFollow.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(9, 419)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(73, 30)
        Me.cmdSave.TabIndex = 32
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(153, 419)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(73, 30)
        Me.cmdEdit.TabIndex = 33
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'CmdClear
        '
        Me.CmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClear.ForeColor = System.Drawing.Color.Navy
        Me.CmdClear.Location = New System.Drawing.Point(140, 269)
        Me.CmdClear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdClear.Name = "CmdClear"
        Me.CmdClear.Size = New System.Drawing.Size(71, 30)
        Me.CmdClear.TabIndex = 34
        Me.CmdClear.Text = "Clear"
        Me.CmdClear.UseVisualStyleBackColor = True
        Me.CmdClear.Visible = False
        '
        'ErrProvider
        '
        Me.ErrProvider.ContainerControl = Me
        '
        'PnlPatient
        '
        Me.PnlPatient.BackColor = System.Drawing.Color.Gainsboro
        Me.PnlPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPatient.Controls.Add(Me.Label27)
        Me.PnlPatient.Controls.Add(Me.Label26)
        Me.PnlPatient.Controls.Add(Me.Label53)
        Me.PnlPatient.Controls.Add(Me.cmbSex)
        Me.PnlPatient.Controls.Add(Me.Label32)
        Me.PnlPatient.Controls.Add(Me.ComboBox2)
        Me.PnlPatient.Controls.Add(Me.Label37)
        Me.PnlPatient.Controls.Add(Me.Label38)
        Me.PnlPatient.Controls.Add(Me.Label24)
        Me.PnlPatient.Controls.Add(Me.cmbTitle)
        Me.PnlPatient.Controls.Add(Me.Label15)
        Me.PnlPatient.Controls.Add(Me.TXTMob)
        Me.PnlPatient.Controls.Add(Me.Label14)
        Me.PnlPatient.Controls.Add(Me.Label13)
        Me.PnlPatient.Controls.Add(Me.CmdClear)
        Me.PnlPatient.Controls.Add(Me.Label12)
        Me.PnlPatient.Controls.Add(Me.Label25)
        Me.PnlPatient.Controls.Add(Me.Label22)
        Me.PnlPatient.Controls.Add(Me.Label21)
        Me.PnlPatient.Controls.Add(Me.TXTMed)
        Me.PnlPatient.Controls.Add(Me.TXTLast)
        Me.PnlPatient.Controls.Add(Me.TXTFirst)
        Me.PnlPatient.Controls.Add(Me.Button4)
        Me.PnlPatient.Controls.Add(Me.Button3)
        Me.PnlPatient.Controls.Add(Me.Label11)
        Me.PnlPatient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlPatient.ForeColor = System.Drawing.Color.Navy
        Me.PnlPatient.Location = New System.Drawing.Point(9, 58)
        Me.PnlPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlPatient.Name = "PnlPatient"
        Me.PnlPatient.Size = New System.Drawing.Size(573, 209)
        Me.PnlPatient.TabIndex = 37
        Me.PnlPatient.Visible = False
        '
        'Label27
        '
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label27.Image = CType(resources.GetObject("Label27.Image"), System.Drawing.Image)
        Me.Label27.Location = New System.Drawing.Point(537, 1)
        Me.Label27.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(29, 31)
        Me.Label27.TabIndex = 154
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(81, 96)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 17)
        Me.Label26.TabIndex = 152
        Me.Label26.Text = "*"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(250, 101)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(14, 17)
        Me.Label53.TabIndex = 152
        Me.Label53.Text = "*"
        '
        'cmbSex
        '
        Me.cmbSex.BackColor = System.Drawing.Color.White
        Me.cmbSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.Location = New System.Drawing.Point(207, 124)
        Me.cmbSex.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.Size = New System.Drawing.Size(107, 25)
        Me.cmbSex.TabIndex = 150
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(200, 101)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 17)
        Me.Label32.TabIndex = 151
        Me.Label32.Text = "Sex"
        '
        'ComboBox2
        '
        Me.ComboBox2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(326, 125)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(227, 25)
        Me.ComboBox2.TabIndex = 148
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(414, 101)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(14, 17)
        Me.Label37.TabIndex = 153
        Me.Label37.Text = "*"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(327, 101)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(69, 17)
        Me.Label38.TabIndex = 149
        Me.Label38.Text = "Provider"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 31)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 17)
        Me.Label24.TabIndex = 34
        Me.Label24.Text = "Title"
        '
        'cmbTitle
        '
        Me.cmbTitle.BackColor = System.Drawing.Color.White
        Me.cmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle.FormattingEnabled = True
        Me.cmbTitle.Location = New System.Drawing.Point(13, 58)
        Me.cmbTitle.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.Size = New System.Drawing.Size(125, 25)
        Me.cmbTitle.TabIndex = 8
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 17)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Mobile"
        '
        'TXTMob
        '
        Me.TXTMob.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTMob.Location = New System.Drawing.Point(13, 125)
        Me.TXTMob.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTMob.MaxLength = 30
        Me.TXTMob.Name = "TXTMob"
        Me.TXTMob.Size = New System.Drawing.Size(189, 23)
        Me.TXTMob.TabIndex = 12
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(361, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 17)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Last Name"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(114, 277)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 17)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "MI"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(147, 31)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 17)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "First Name"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(490, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 17)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "*"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(253, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 17)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "*"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(81, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 17)
        Me.Label21.TabIndex = 43
        Me.Label21.Text = "*"
        '
        'TXTMed
        '
        Me.TXTMed.AutoCompleteCustomSource.AddRange(New String() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.TXTMed.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TXTMed.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TXTMed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTMed.Location = New System.Drawing.Point(114, 295)
        Me.TXTMed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTMed.MaxLength = 1
        Me.TXTMed.Name = "TXTMed"
        Me.TXTMed.Size = New System.Drawing.Size(28, 23)
        Me.TXTMed.TabIndex = 10
        '
        'TXTLast
        '
        Me.TXTLast.AutoCompleteCustomSource.AddRange(New String() {"Ahmed", "Mohammed", "Mahmoud", "Abd Allah ", "Hisham", "Sahar"})
        Me.TXTLast.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TXTLast.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TXTLast.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTLast.Location = New System.Drawing.Point(364, 58)
        Me.TXTLast.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTLast.MaxLength = 50
        Me.TXTLast.Name = "TXTLast"
        Me.TXTLast.Size = New System.Drawing.Size(189, 23)
        Me.TXTLast.TabIndex = 11
        '
        'TXTFirst
        '
        Me.TXTFirst.AutoCompleteCustomSource.AddRange(New String() {"Ahmed", "Mohammed", "Mahmoud", "Abd Allah ", "Hisham", "Sahar"})
        Me.TXTFirst.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.TXTFirst.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.TXTFirst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TXTFirst.Location = New System.Drawing.Point(150, 59)
        Me.TXTFirst.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTFirst.MaxLength = 50
        Me.TXTFirst.Name = "TXTFirst"
        Me.TXTFirst.Size = New System.Drawing.Size(189, 23)
        Me.TXTFirst.TabIndex = 9
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(222, 161)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(90, 27)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "Save"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(24, 273)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(82, 23)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Create File"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(3, 2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(188, 17)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Customer has no file yet!"
        '
        'PnlStatus
        '
        Me.PnlStatus.BackColor = System.Drawing.Color.Thistle
        Me.PnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlStatus.Controls.Add(Me.CmdColor)
        Me.PnlStatus.Controls.Add(Me.LblColor)
        Me.PnlStatus.Controls.Add(Me.LblTest)
        Me.PnlStatus.Controls.Add(Me.Label23)
        Me.PnlStatus.Controls.Add(Me.Label28)
        Me.PnlStatus.Controls.Add(Me.cmdStatus)
        Me.PnlStatus.Location = New System.Drawing.Point(320, 147)
        Me.PnlStatus.Margin = New System.Windows.Forms.Padding(5)
        Me.PnlStatus.Name = "PnlStatus"
        Me.PnlStatus.Size = New System.Drawing.Size(299, 78)
        Me.PnlStatus.TabIndex = 49
        Me.PnlStatus.Visible = False
        '
        'CmdColor
        '
        Me.CmdColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmdColor.Location = New System.Drawing.Point(48, 10)
        Me.CmdColor.Margin = New System.Windows.Forms.Padding(5)
        Me.CmdColor.Name = "CmdColor"
        Me.CmdColor.Size = New System.Drawing.Size(105, 32)
        Me.CmdColor.TabIndex = 2
        Me.CmdColor.Text = "Pick Color"
        Me.CmdColor.UseVisualStyleBackColor = True
        '
        'LblColor
        '
        Me.LblColor.AutoSize = True
        Me.LblColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LblColor.Location = New System.Drawing.Point(7, 47)
        Me.LblColor.Name = "LblColor"
        Me.LblColor.Size = New System.Drawing.Size(73, 19)
        Me.LblColor.TabIndex = 50
        Me.LblColor.Text = "Pick Color"
        Me.LblColor.Visible = False
        '
        'LblTest
        '
        Me.LblTest.Location = New System.Drawing.Point(161, 10)
        Me.LblTest.Name = "LblTest"
        Me.LblTest.Size = New System.Drawing.Size(100, 31)
        Me.LblTest.TabIndex = 49
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 16)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 17)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Color"
        '
        'Label28
        '
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label28.Image = CType(resources.GetObject("Label28.Image"), System.Drawing.Image)
        Me.Label28.Location = New System.Drawing.Point(269, 1)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 31)
        Me.Label28.TabIndex = 5
        '
        'cmdStatus
        '
        Me.cmdStatus.Location = New System.Drawing.Point(119, 47)
        Me.cmdStatus.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdStatus.Name = "cmdStatus"
        Me.cmdStatus.Size = New System.Drawing.Size(84, 26)
        Me.cmdStatus.TabIndex = 3
        Me.cmdStatus.Text = "Save"
        Me.cmdStatus.UseVisualStyleBackColor = True
        '
        'TxtMobile
        '
        Me.TxtMobile.Location = New System.Drawing.Point(9, 105)
        Me.TxtMobile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtMobile.Name = "TxtMobile"
        Me.TxtMobile.Size = New System.Drawing.Size(511, 24)
        Me.TxtMobile.TabIndex = 35
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.imBrush
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(522, 169)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 31)
        Me.Button1.TabIndex = 48
        Me.Tips.SetToolTip(Me.Button1, "Change Color")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(91, 6)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(16, 17)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "*"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(91, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(16, 17)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "*"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(457, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 17)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "*"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(341, 217)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 17)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "*"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(488, 217)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 17)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "*"
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(9, 306)
        Me.TxtNotes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtNotes.MaxLength = 90
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtNotes.Size = New System.Drawing.Size(507, 85)
        Me.TxtNotes.TabIndex = 44
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 278)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 17)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Notes"
        '
        'Txtpatient
        '
        Me.Txtpatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txtpatient.Location = New System.Drawing.Point(9, 33)
        Me.Txtpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtpatient.Name = "Txtpatient"
        Me.Txtpatient.Size = New System.Drawing.Size(511, 24)
        Me.Txtpatient.TabIndex = 144
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbrec)
        Me.Panel1.Controls.Add(Me.cmbpn)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.grdpatient)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Location = New System.Drawing.Point(9, 59)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(616, 207)
        Me.Panel1.TabIndex = 145
        Me.Panel1.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(215, 174)
        Me.cmbrec.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(140, 24)
        Me.cmbrec.TabIndex = 116
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(67, 174)
        Me.cmbpn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(140, 24)
        Me.cmbpn.TabIndex = 117
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 179)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 17)
        Me.Label19.TabIndex = 115
        Me.Label19.Text = "Options"
        '
        'grdpatient
        '
        Me.grdpatient.AllowUserToAddRows = False
        Me.grdpatient.AllowUserToDeleteRows = False
        Me.grdpatient.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdpatient.Location = New System.Drawing.Point(1, 2)
        Me.grdpatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grdpatient.Name = "grdpatient"
        Me.grdpatient.ReadOnly = True
        Me.grdpatient.RowTemplate.Height = 26
        Me.grdpatient.Size = New System.Drawing.Size(582, 165)
        Me.grdpatient.TabIndex = 114
        '
        'PictureBox3
        '
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = My.Resources.Resources.close
        Me.PictureBox3.InitialImage = CType(resources.GetObject("PictureBox3.InitialImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(589, 2)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(21, 20)
        Me.PictureBox3.TabIndex = 111
        Me.PictureBox3.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(91, 74)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 17)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "*"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(91, 217)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 17)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "*"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(526, 33)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(99, 24)
        Me.Button6.TabIndex = 150
        Me.Button6.Text = "New Patient"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'FrmAPP_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(629, 460)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Txtpatient)
        Me.Controls.Add(Me.PnlPatient)
        Me.Controls.Add(Me.PnlStatus)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.TxtMobile)
        Me.Controls.Add(Me.CmdInvoice)
        Me.Controls.Add(Me.CmdFollow)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.CmbStatus)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbFrom)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DtPicker)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbPatient)
        Me.Controls.Add(Me.cmbDoctor)
        Me.Controls.Add(Me.CmbTo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAPP_Info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appointments"
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlPatient.ResumeLayout(False)
        Me.PnlPatient.PerformLayout()
        Me.PnlStatus.ResumeLayout(False)
        Me.PnlStatus.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdpatient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CmdColor As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
End Class
