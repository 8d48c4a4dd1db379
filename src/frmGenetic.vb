''' <summary>
''' The genetic diseases editor of the larger program. Its own editing is not part of this program's files.
''' </summary>
Public Class frmGenetic
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Genetic Diseases"
        Me.MdiParent = Main
    End Sub

End Class
