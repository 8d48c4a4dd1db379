''' <summary>
''' The providers editor of the larger program. Its own editing is not part of this program's files.
''' </summary>
Public Class frmDoctorStuff
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Providers"
        Me.MdiParent = Main
    End Sub

End Class
