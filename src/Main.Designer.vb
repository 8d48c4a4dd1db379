<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuAppList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAppointment = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPatFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPatMedical = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFollowup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPackage = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAppList, Me.mnuAppointment, Me.mnuPatFile, Me.mnuPatMedical, Me.mnuFollowup, Me.mnuPackage})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        '
        'mnuAppList
        '
        Me.mnuAppList.Name = "mnuAppList"
        Me.mnuAppList.Text = "Appointments"
        '
        'mnuAppointment
        '
        Me.mnuAppointment.Name = "mnuAppointment"
        Me.mnuAppointment.Text = "New Appointment"
        '
        'mnuPatFile
        '
        Me.mnuPatFile.Name = "mnuPatFile"
        Me.mnuPatFile.Text = "Customer File"
        '
        'mnuPatMedical
        '
        Me.mnuPatMedical.Name = "mnuPatMedical"
        Me.mnuPatMedical.Text = "Medical Records"
        '
        'mnuFollowup
        '
        Me.mnuFollowup.Name = "mnuFollowup"
        Me.mnuFollowup.Text = "Follow-up Calls"
        '
        'mnuPackage
        '
        Me.mnuPackage.Name = "mnuPackage"
        Me.mnuPackage.Text = "Packages"
        '
        'Main
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Main"
        Me.Text = "Clinic"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuAppList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAppointment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPatFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPatMedical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFollowup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPackage As System.Windows.Forms.ToolStripMenuItem
End Class
