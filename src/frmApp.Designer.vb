<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApp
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmbSePatient = New System.Windows.Forms.ComboBox
        Me.grdApp = New System.Windows.Forms.DataGridView
        CType(Me.grdApp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Customer"
        '
        'CmbSePatient
        '
        Me.CmbSePatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSePatient.Location = New System.Drawing.Point(80, 12)
        Me.CmbSePatient.Name = "CmbSePatient"
        Me.CmbSePatient.Size = New System.Drawing.Size(300, 21)
        '
        'grdApp
        '
        Me.grdApp.AllowUserToAddRows = False
        Me.grdApp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdApp.Location = New System.Drawing.Point(12, 45)
        Me.grdApp.Name = "grdApp"
        Me.grdApp.ReadOnly = True
        Me.grdApp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdApp.Size = New System.Drawing.Size(760, 400)
        '
        'frmApp
        '
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbSePatient)
        Me.Controls.Add(Me.grdApp)
        Me.Name = "frmApp"
        Me.Text = "Appointments"
        CType(Me.grdApp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbSePatient As System.Windows.Forms.ComboBox
    Friend WithEvents grdApp As System.Windows.Forms.DataGridView
End Class
