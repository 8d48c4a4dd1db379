<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmfollowupcall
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
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.CheckBox1 = New System.Windows.Forms.CheckBox
    Me.txtNotes = New System.Windows.Forms.TextBox
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.dttime = New System.Windows.Forms.DateTimePicker
    Me.Label3 = New System.Windows.Forms.Label
    Me.Dtdate = New System.Windows.Forms.DateTimePicker
    Me.cmbdoctor = New System.Windows.Forms.ComboBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.cmbpatient = New System.Windows.Forms.ComboBox
    Me.Label10 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.dtto = New System.Windows.Forms.DateTimePicker
    Me.dtfrom = New System.Windows.Forms.DateTimePicker
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.cmdclose = New System.Windows.Forms.Button
    Me.cmddelete = New System.Windows.Forms.Button
    Me.cmdedit = New System.Windows.Forms.Button
    Me.cmdsave = New System.Windows.Forms.Button
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.gridfollowup = New System.Windows.Forms.DataGridView
    Me.cmdClear = New System.Windows.Forms.Button
    Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.cmdprint = New System.Windows.Forms.Button
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    CType(Me.gridfollowup, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.CheckBox1)
    Me.GroupBox1.Controls.Add(Me.txtNotes)
    Me.GroupBox1.Controls.Add(Me.Label6)
    Me.GroupBox1.Controls.Add(Me.Label8)
    Me.GroupBox1.Controls.Add(Me.dttime)
    Me.GroupBox1.Controls.Add(Me.Label3)
    Me.GroupBox1.Controls.Add(Me.Dtdate)
    Me.GroupBox1.Controls.Add(Me.cmbdoctor)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.cmbpatient)
    Me.GroupBox1.Controls.Add(Me.Label10)
    Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
    Me.GroupBox1.Location = New System.Drawing.Point(6, 2)
    Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.GroupBox1.Size = New System.Drawing.Size(380, 357)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    '
    'CheckBox1
    '
    Me.CheckBox1.AutoSize = True
    Me.CheckBox1.Location = New System.Drawing.Point(133, 329)
    Me.CheckBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.CheckBox1.Name = "CheckBox1"
    Me.CheckBox1.Size = New System.Drawing.Size(142, 21)
    Me.CheckBox1.TabIndex = 5
    Me.CheckBox1.Text = "Email Customer"
    Me.CheckBox1.UseVisualStyleBackColor = True
    Me.CheckBox1.Visible = False
    '
    'txtNotes
    '
    Me.txtNotes.Location = New System.Drawing.Point(124, 191)
    Me.txtNotes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.txtNotes.MaxLength = 255
    Me.txtNotes.Multiline = True
    Me.txtNotes.Name = "txtNotes"
    Me.txtNotes.Size = New System.Drawing.Size(241, 125)
    Me.txtNotes.TabIndex = 4
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(66, 194)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(50, 17)
    Me.Label6.TabIndex = 19
    Me.Label6.Text = "Notes"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(2, 153)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(113, 17)
    Me.Label8.TabIndex = 18
    Me.Label8.Text = "Follow UpTime"
    '
    'dttime
    '
    Me.dttime.CustomFormat = ""
    Me.dttime.Format = System.Windows.Forms.DateTimePickerFormat.Time
    Me.dttime.Location = New System.Drawing.Point(124, 150)
    Me.dttime.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.dttime.Name = "dttime"
    Me.dttime.ShowUpDown = True
    Me.dttime.Size = New System.Drawing.Size(126, 23)
    Me.dttime.TabIndex = 3
    Me.dttime.Value = New Date(2007, 11, 18, 12, 22, 0, 0)
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(73, 117)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(42, 17)
    Me.Label3.TabIndex = 5
    Me.Label3.Text = "Date"
    '
    'Dtdate
    '
    Me.Dtdate.CustomFormat = "MMM dd ,yyyy"
    Me.Dtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
    Me.Dtdate.Location = New System.Drawing.Point(124, 112)
    Me.Dtdate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.Dtdate.Name = "Dtdate"
    Me.Dtdate.Size = New System.Drawing.Size(126, 23)
    Me.Dtdate.TabIndex = 2
    '
    'cmbdoctor
    '
    Me.cmbdoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbdoctor.FormattingEnabled = True
    Me.cmbdoctor.Location = New System.Drawing.Point(124, 75)
    Me.cmbdoctor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmbdoctor.Name = "cmbdoctor"
    Me.cmbdoctor.Size = New System.Drawing.Size(241, 25)
    Me.cmbdoctor.TabIndex = 1
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(50, 79)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(69, 17)
    Me.Label2.TabIndex = 2
    Me.Label2.Text = "Provider"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(45, 37)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(76, 17)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Customer"
    '
    'cmbpatient
    '
    Me.cmbpatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbpatient.FormattingEnabled = True
    Me.cmbpatient.Location = New System.Drawing.Point(124, 33)
    Me.cmbpatient.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmbpatient.Name = "cmbpatient"
    Me.cmbpatient.Size = New System.Drawing.Size(241, 25)
    Me.cmbpatient.TabIndex = 0
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.ForeColor = System.Drawing.Color.Brown
    Me.Label10.Location = New System.Drawing.Point(111, 149)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(14, 17)
    Me.Label10.TabIndex = 23
    Me.Label10.Text = "*"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(176, 176)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(44, 17)
    Me.Label5.TabIndex = 24
    Me.Label5.Text = "From "
    Me.Label5.Visible = False
    '
    'dtto
    '
    Me.dtto.CustomFormat = "hh:mm"
    Me.dtto.Enabled = False
    Me.dtto.Format = System.Windows.Forms.DateTimePickerFormat.Time
    Me.dtto.Location = New System.Drawing.Point(276, 197)
    Me.dtto.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.dtto.Name = "dtto"
    Me.dtto.ShowUpDown = True
    Me.dtto.Size = New System.Drawing.Size(98, 24)
    Me.dtto.TabIndex = 23
    Me.dtto.Visible = False
    '
    'dtfrom
    '
    Me.dtfrom.Enabled = False
    Me.dtfrom.Format = System.Windows.Forms.DateTimePickerFormat.Time
    Me.dtfrom.Location = New System.Drawing.Point(174, 197)
    Me.dtfrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.dtfrom.Name = "dtfrom"
    Me.dtfrom.ShowUpDown = True
    Me.dtfrom.Size = New System.Drawing.Size(97, 24)
    Me.dtfrom.TabIndex = 17
    Me.dtfrom.Visible = False
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(273, 176)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(24, 17)
    Me.Label7.TabIndex = 16
    Me.Label7.Text = "To"
    Me.Label7.Visible = False
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(55, 229)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(124, 17)
    Me.Label4.TabIndex = 6
    Me.Label4.Text = "Appointment Time "
    Me.Label4.Visible = False
    '
    'cmdclose
    '
    Me.cmdclose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdclose.ForeColor = System.Drawing.Color.Navy
    Me.cmdclose.Location = New System.Drawing.Point(296, 367)
    Me.cmdclose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmdclose.Name = "cmdclose"
    Me.cmdclose.Size = New System.Drawing.Size(57, 28)
    Me.cmdclose.TabIndex = 10
    Me.cmdclose.Text = "Close"
    Me.cmdclose.UseVisualStyleBackColor = False
    Me.cmdclose.Visible = False
    '
    'cmddelete
    '
    Me.cmddelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmddelete.ForeColor = System.Drawing.Color.Navy
    Me.cmddelete.Location = New System.Drawing.Point(236, 367)
    Me.cmddelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmddelete.Name = "cmddelete"
    Me.cmddelete.Size = New System.Drawing.Size(70, 28)
    Me.cmddelete.TabIndex = 9
    Me.cmddelete.Text = "Delete"
    Me.cmddelete.UseVisualStyleBackColor = True
    '
    'cmdedit
    '
    Me.cmdedit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdedit.ForeColor = System.Drawing.Color.Navy
    Me.cmdedit.Location = New System.Drawing.Point(159, 367)
    Me.cmdedit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmdedit.Name = "cmdedit"
    Me.cmdedit.Size = New System.Drawing.Size(70, 28)
    Me.cmdedit.TabIndex = 8
    Me.cmdedit.Text = "Edit"
    Me.cmdedit.UseVisualStyleBackColor = True
    '
    'cmdsave
    '
    Me.cmdsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdsave.ForeColor = System.Drawing.Color.Navy
    Me.cmdsave.Location = New System.Drawing.Point(86, 367)
    Me.cmdsave.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmdsave.Name = "cmdsave"
    Me.cmdsave.Size = New System.Drawing.Size(70, 28)
    Me.cmdsave.TabIndex = 7
    Me.cmdsave.Text = "Save"
    Me.cmdsave.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.Label5)
    Me.GroupBox2.Controls.Add(Me.dtto)
    Me.GroupBox2.Controls.Add(Me.Label4)
    Me.GroupBox2.Controls.Add(Me.Label7)
    Me.GroupBox2.Controls.Add(Me.dtfrom)
    Me.GroupBox2.Controls.Add(Me.gridfollowup)
    Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
    Me.GroupBox2.Location = New System.Drawing.Point(392, 2)
    Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.GroupBox2.Size = New System.Drawing.Size(616, 393)
    Me.GroupBox2.TabIndex = 11
    Me.GroupBox2.TabStop = False
    '
    'gridfollowup
    '
    Me.gridfollowup.AllowUserToAddRows = False
    Me.gridfollowup.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
    Me.gridfollowup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.gridfollowup.Location = New System.Drawing.Point(7, 12)
    Me.gridfollowup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.gridfollowup.Name = "gridfollowup"
    Me.gridfollowup.ReadOnly = True
    Me.gridfollowup.RowTemplate.Height = 26
    Me.gridfollowup.Size = New System.Drawing.Size(598, 373)
    Me.gridfollowup.TabIndex = 11
    '
    'cmdClear
    '
    Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdClear.ForeColor = System.Drawing.Color.Navy
    Me.cmdClear.Location = New System.Drawing.Point(20, 367)
    Me.cmdClear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmdClear.Name = "cmdClear"
    Me.cmdClear.Size = New System.Drawing.Size(63, 28)
    Me.cmdClear.TabIndex = 6
    Me.cmdClear.Text = "Clear"
    Me.cmdClear.UseVisualStyleBackColor = True
    '
    'Err
    '
    Me.Err.ContainerControl = Me
    '
    'cmdprint
    '
    Me.cmdprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdprint.ForeColor = System.Drawing.Color.Navy
    Me.cmdprint.Location = New System.Drawing.Point(313, 367)
    Me.cmdprint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.cmdprint.Name = "cmdprint"
    Me.cmdprint.Size = New System.Drawing.Size(73, 28)
    Me.cmdprint.TabIndex = 10
    Me.cmdprint.Text = "Print"
    Me.cmdprint.UseVisualStyleBackColor = True
    '
    'frmfollowupcall
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1014, 402)
    Me.Controls.Add(Me.cmdprint)
    Me.Controls.Add(Me.cmdClear)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.cmdsave)
    Me.Controls.Add(Me.cmdedit)
    Me.Controls.Add(Me.cmddelete)
    Me.Controls.Add(Me.cmdclose)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.MaximizeBox = False
    Me.Name = "frmfollowupcall"
    Me.ShowIcon = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Follow Up Calls"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    CType(Me.gridfollowup, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbpatient As System.Windows.Forms.ComboBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents dttime As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Dtdate As System.Windows.Forms.DateTimePicker
  Friend WithEvents cmbdoctor As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cmdclose As System.Windows.Forms.Button
  Friend WithEvents cmddelete As System.Windows.Forms.Button
  Friend WithEvents cmdedit As System.Windows.Forms.Button
  Friend WithEvents cmdsave As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents gridfollowup As System.Windows.Forms.DataGridView
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents dtfrom As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents dtto As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents cmdClear As System.Windows.Forms.Button
  Friend WithEvents txtNotes As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
  Friend WithEvents Err As System.Windows.Forms.ErrorProvider
  Friend WithEvents cmdprint As System.Windows.Forms.Button
  Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
