<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPatPhoto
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
        Me.cmbPatient = New System.Windows.Forms.ComboBox
        Me.grdPhotos = New System.Windows.Forms.DataGridView
        CType(Me.grdPhotos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbPatient
        '
        Me.cmbPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatient.Location = New System.Drawing.Point(12, 12)
        Me.cmbPatient.Name = "cmbPatient"
        Me.cmbPatient.Size = New System.Drawing.Size(300, 21)
        '
        'grdPhotos
        '
        Me.grdPhotos.Location = New System.Drawing.Point(12, 45)
        Me.grdPhotos.Name = "grdPhotos"
        Me.grdPhotos.ReadOnly = True
        Me.grdPhotos.Size = New System.Drawing.Size(560, 300)
        '
        'frmPatPhoto
        '
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.cmbPatient)
        Me.Controls.Add(Me.grdPhotos)
        Me.Name = "frmPatPhoto"
        Me.Text = "Customer Photos"
        CType(Me.grdPhotos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbPatient As System.Windows.Forms.ComboBox
    Friend WithEvents grdPhotos As System.Windows.Forms.DataGridView
End Class
