''' <summary>
''' The referrals editor of the larger program. Its own editing is not part of this program's files.
''' </summary>
Public Class frmReferral
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Referrals"
        Me.MdiParent = Main
    End Sub

End Class
