''' <summary>
''' The groups editor of the larger program. Its own editing is not part of this program's files.
''' </summary>
Public Class frmGroups
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Groups"
        Me.MdiParent = Main
    End Sub

End Class
