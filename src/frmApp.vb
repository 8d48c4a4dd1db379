''' <summary>
''' The appointments list: every appointment with its customer, provider, day, times and status,
''' filtered by the customer chosen in CmbSePatient.
''' </summary>
Public Class frmApp

    ''' <summary>
    ''' The customer combo is filled before the first refresh because Lsub_Refresh reads its
    ''' selection as the patient filter.
    ''' </summary>
    Private Sub frmApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CmbSePatient.Items.Clear()
        LoadCombo(CmbSePatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
        Lsub_Refresh()
    End Sub

    ''' <summary>
    ''' Reloads the list.
    ''' </summary>
    Public Sub Lsub_Refresh()
        State()
        ' cmd is shared, so leftover parameters from earlier queries are dropped before this
        ' query's placeholder is bound.
        cmd.Parameters.Clear()
        Dim filter As String = ""
        ' A value of 0 means no customer is chosen, so all appointments of the allEmp providers
        ' are listed.
        If GetItemData(CmbSePatient, -1) <> 0 Then
            filter = " and appointments.app_patientId=?"
            cmd.Parameters.AddWithValue("@patient", GetItemData(CmbSePatient, -1))
        End If
        ' Inner joins drop appointments whose customer or provider row is missing. The left join
        ' keeps appointments with no matching status row and shows a blank Status.
        cmd.CommandText = "SELECT appointments.appId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS Customer, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Provider, " & _
            "appointments.app_date_modified AS AppDay, appointments.app_time_from AS TimeFrom, appointments.app_time_to AS TimeTo, App_Status.Status " & _
            "FROM ((appointments INNER JOIN PATIENT_DETAILS ON PATIENT_DETAILS.patientId = appointments.app_patientId) INNER JOIN EMPLOYEES ON EMPLOYEES.empId = appointments.app_doctor) " & _
            "LEFT JOIN App_Status ON App_Status.StatusId = appointments.app_status WHERE appointments.app_doctor in (" & allEmp & ")" & filter & " ORDER BY appointments.app_date_modified, appointments.app_time_from"
        ' Dropping the old table makes Fill build a fresh one instead of merging rows into the
        ' last results.
        If ds.Tables.Contains("AppList") Then ds.Tables.Remove("AppList")
        ad.SelectCommand = cmd
        ad.Fill(ds, "AppList")
        cmd.Parameters.Clear()
        grdApp.DataSource = ds.Tables("AppList")
        ' Grid columns follow the SELECT order: 0 is the hidden appId, 3 is the day and 4 and 5
        ' are the times.
        grdApp.Columns(0).Visible = False
        grdApp.Columns(3).DefaultCellStyle.Format = DateFormate
        grdApp.Columns(4).DefaultCellStyle.Format = "HH:mm"
        grdApp.Columns(5).DefaultCellStyle.Format = "HH:mm"
    End Sub

    ''' <summary>
    ''' Opening a row loads that appointment into the appointment form for edit.
    ''' </summary>
    Private Sub grdApp_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdApp.CellDoubleClick
        ' Clicking the header row gives a RowIndex of -1.
        If e.RowIndex < 0 Then Exit Sub
        FrmAPP_Info.MdiParent = Main
        FrmAPP_Info.Show()
        ' Cell 0 holds the hidden appId.
        FrmAPP_Info.LoadAppointment(grdApp.Rows(e.RowIndex).Cells(0).Value)
    End Sub

    Private Sub CmbSePatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbSePatient.SelectedIndexChanged
        ' The Visible check skips refreshes from combo changes made during Load, which refreshes
        ' once by itself.
        If Visible Then Lsub_Refresh()
    End Sub

End Class
