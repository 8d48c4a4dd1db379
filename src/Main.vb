''' <summary>
''' The program's main window: every form opens inside it from its menu.
''' </summary>
Public Class Main

    Private Sub OpenForm(ByVal frm As Form)
        ' A form already open on its own (e.g. the customer file from the appointment panel) stays so.
        If Not frm.Visible Then frm.MdiParent = Me
        frm.Show()
        frm.Activate()
    End Sub

    Private Sub mnuAppList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppList.Click
        OpenForm(frmApp)
    End Sub

    Private Sub mnuAppointment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAppointment.Click
        OpenForm(FrmAPP_Info)
    End Sub

    Private Sub mnuPatFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPatFile.Click
        OpenForm(frmPatFile)
    End Sub

    Private Sub mnuPatMedical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPatMedical.Click
        OpenForm(frmPatMedical)
    End Sub

    Private Sub mnuFollowup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFollowup.Click
        OpenForm(frmfollowupcall)
    End Sub

    Private Sub mnuPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPackage.Click
        OpenForm(PackageForm)
    End Sub

End Class
