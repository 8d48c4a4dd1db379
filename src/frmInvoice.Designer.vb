<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoice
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
        Me.Txtpatient = New System.Windows.Forms.TextBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.PnlPatient = New System.Windows.Forms.Panel
        Me.cmbPatient = New System.Windows.Forms.ComboBox
        Me.cmbSePatient = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.PnlPatient.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Customer"
        '
        'Txtpatient
        '
        Me.Txtpatient.Location = New System.Drawing.Point(90, 12)
        Me.Txtpatient.Name = "Txtpatient"
        Me.Txtpatient.Size = New System.Drawing.Size(250, 20)
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(350, 10)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(60, 23)
        Me.cmdAdd.Text = "Add"
        '
        'PnlPatient
        '
        Me.PnlPatient.Location = New System.Drawing.Point(12, 40)
        Me.PnlPatient.Name = "PnlPatient"
        Me.PnlPatient.Size = New System.Drawing.Size(400, 60)
        '
        'cmbPatient
        '
        Me.cmbPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPatient.Location = New System.Drawing.Point(0, 0)
        Me.cmbPatient.Name = "cmbPatient"
        Me.cmbPatient.Size = New System.Drawing.Size(300, 21)
        '
        'cmbSePatient
        '
        Me.cmbSePatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSePatient.Location = New System.Drawing.Point(0, 30)
        Me.cmbSePatient.Name = "cmbSePatient"
        Me.cmbSePatient.Size = New System.Drawing.Size(300, 21)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Provider"
        '
        'cmbDoctor
        '
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.Location = New System.Drawing.Point(90, 112)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(250, 21)
        '
        'frmInvoice
        '
        Me.ClientSize = New System.Drawing.Size(434, 161)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Txtpatient)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.PnlPatient)
        Me.PnlPatient.Controls.Add(Me.cmbPatient)
        Me.PnlPatient.Controls.Add(Me.cmbSePatient)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbDoctor)
        Me.Name = "frmInvoice"
        Me.Text = "Invoice"
        Me.PnlPatient.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txtpatient As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents PnlPatient As System.Windows.Forms.Panel
    Friend WithEvents cmbPatient As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSePatient As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDoctor As System.Windows.Forms.ComboBox
End Class
