''' <summary>
''' The customer photo form: the photos (RXPhotos) of the customer chosen in cmbPatient.
''' </summary>
Public Class frmPatPhoto

    ''' <summary>
    ''' Lists the photos of the chosen customer.
    ''' </summary>
    Public Sub gridView()
        State()
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@patient", GetItemData(cmbPatient, -1))
        cmd.CommandText = "select * from RXPhotos where patientId=?"
        If ds.Tables.Contains("RXPhotos") Then ds.Tables.Remove("RXPhotos")
        ad.SelectCommand = cmd
        ad.Fill(ds, "RXPhotos")
        cmd.Parameters.Clear()
        grdPhotos.DataSource = ds.Tables("RXPhotos")
    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged
        gridView()
    End Sub

End Class
