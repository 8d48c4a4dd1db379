''' <summary>
''' The insurance companies editor of the larger program. Its own editing is not part of this program's files.
''' </summary>
Public Class frmInsurance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Insurance Companies"
        Me.MdiParent = Main
    End Sub

End Class
