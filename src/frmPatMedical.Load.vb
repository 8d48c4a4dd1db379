' Runs the patient medical record form. On load it colours the buttons and fills the patient,
' doctor and sex combo boxes from the database. It also sets up the grids and date picker and
' builds the base RX query in SelectQ. Choosing a patient fills the treatment, prescription and
' blood group boxes through three queries run one after another on the shared cmd and Dr objects.
' Picking "-Add New-" in the patient or doctor list opens the matching entry form instead. Closing
' the form calls Normalizeall.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    Private Sub frmPatMedical_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Runs on every close of this form, however it is closed.
        Normalizeall()

    End Sub

    Private Sub frmPatMedical_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        count = 0
        frmLoad(Me)
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrint.BackColor = colors.cmd_print
        cmdSearch.BackColor = colors.cmd_search
        Button1.BackColor = colors.cmd_print

        cmbsesex.SelectedIndex = 0
        Cmbvitals.SelectedIndex = 0

        cmblogical.SelectedIndex = 0
        cmblogical.Enabled = False
        txtsevalue.Enabled = False
        txtsevalue.Text = ""
        State()

        ' "-Select-" and "-Add New-" are passed in that order, and the change handlers treat index
        ' 1 as "-Add New-". Patients are limited to those whose doctor is in Doctors_Ava.allEmp,
        ' and doctors to those in that list whose emp_designation is not 2.
        LoadComboAdd(cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & Doctors_Ava.allEmp & ") order by patient_firstname", "-Select-", "-Add New-", 0)

        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & Doctors_Ava.allEmp & ")order by emp_firstname", "-Select-", "-Add New-", 0)

        ' The search lists use LoadCombo without "-Add New-", so picking an item here never opens
        ' an entry form.
        LoadCombo(cmbSePat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & Doctors_Ava.allEmp & ")order by patient_firstname", "-Select-", 0)
        LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", 0)

        LoadCombo(cmbsesex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)
        CL_DateFormat(Me.dtpDate)
        ApplyFormat(Me.dtpDate)
        gridView()
        ApplyFormat(Me.dtpDate)
        gridViewDia()
        ApplyFormat(Me.dtpDate)

        ''''''''''''''''''''''''''''' MainQuery AND Condition '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, " _
                  & "RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, " _
                  & "RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, " _
                  & "MaxVisit.Count_visit,RX.rx_hieghtchk FROM MaxVisit Left Outer JOIN " _
                  & "((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) " _
                  & "Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"


        ' wCond starts empty, so no search condition from an earlier use of the form carries over.
        ' SelectQ pairs each MaxVisit row with the RX row that has the same patient, doctor and
        ' visited date equal to Max_date.
        wCond = ""
        cmbsetxtsearch.SelectedIndex = 0
        FormValidate(Me)


        ' Edit and Delete start disabled because no record is selected at load.
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        ApplyFormat(Me.dtpDate)


    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged

        ' Frm_Enum is set to PatientMedical before the other forms are closed and frmPatFile is
        ' shown.
        If cmbPatient.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientMedical
            closeallButNotThis(Me, Frm_Enum, True)
            frmPatFile.Show()
        Else
            '''''''''''''''''''' treatment '''''''- and '''''''''''''''''' 
            'if system date equals visited date in advance invoices''
            Dim patientID As Integer
            txttreate.Text = ""

            ' The Else branch also runs for index 0, the "-Select-" item, so the three lookups run
            ' with whatever id GetItemData returns for it.
            patientID = GetItemData(cmbPatient, -1)
            ' Finds treatments on this patient's invoices dated today, grouped by treatment, name
            ' and quantity. The names are joined with ", ", so rows "A" and "B" give "A, B", and a
            ' null name adds a single space.
            Sql = "SELECT Max(Invoices.inv_id) AS MaxOfinv_id, inv_treatments.inv_treatid, Treatments.treat_name, Invoices.inv_patientid, inv_treatments.inv_qty FROM (inv_treatments INNER JOIN Invoices ON inv_treatments.inv_id = Invoices.inv_id) INNER JOIN Treatments ON inv_treatments.inv_treatid = Treatments.treatId "
            ' Only invoices dated today count; the date goes as a parameter, whatever the culture.
            Sql = Sql & " where Invoices.inv_patientid = " & patientID & " and invoices.inv_date=?"
            Sql = Sql & " GROUP BY inv_treatments.inv_treatid, Treatments.treat_name, Invoices.inv_patientid, inv_treatments.inv_qty"

            cmd.CommandText = Sql
            ' Clearing first drops parameters left from earlier commands on the shared cmd. It is
            ' cleared again after the read because the next queries have no placeholder.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@date", Date.Today)

            State()
            ' Dr is shared, so any reader still open is closed before ExecuteReader replaces it.
            If Not Dr.IsClosed Then
                Dr.Close()
            End If
            Dr = cmd.ExecuteReader

            Do While Dr.Read
                If txttreate.Text <> "" Then
                    txttreate.Text = txttreate.Text & ", " & (IIf((IsDBNull(Dr("treat_name"))), " ", Dr("treat_name")))
                Else
                    txttreate.Text = (IIf((IsDBNull(Dr("treat_name"))), " ", Dr("treat_name")))
                End If
            Loop
            Dr.Close()
            cmd.Parameters.Clear()


            '''''''''''''''''''' Prescription'''''''''''''''''' 
            'here there is no date condition so must check'''

            txtPrescri.Text = ""
            ' Grouping by rxId makes each RX row its own group, so every prescription of the
            ' patient is joined into txtPrescri, not only the newest one.
            Sql = "SELECT Max(rxId) AS MaxOfpres_id,rx_pres from rx"
            Sql = Sql & " where rx_patient= " & patientID
            Sql = Sql & " GROUP BY rxId, rx_pres"

            cmd.CommandText = Sql
            State()
            If Not Dr.IsClosed Then
                Dr.Close()
            End If
            Dr = cmd.ExecuteReader
            Do While Dr.Read
                If txtPrescri.Text <> "" Then
                    txtPrescri.Text = txtPrescri.Text & ", " & (IIf((IsDBNull(Dr("rx_pres"))), " ", Dr("rx_pres")))
                Else
                    txtPrescri.Text = (IIf((IsDBNull(Dr("rx_pres"))), " ", Dr("rx_pres")))
                End If
            Loop
            Dr.Close()
            '***************patient blood
            Try
                ' Any exception during this lookup is caught and leaves txtblood empty instead of
                ' stopping the handler.
                Sql = "select * from patient_details where patientId=" & patientID
                cmd.CommandText = Sql
                If Not Dr.IsClosed Then
                    Dr.Close()
                End If
                Dr = cmd.ExecuteReader
                ' If several rows match, the last one wins. If none match, txtblood is left empty.
                txtblood.Text = ""
                Do While Dr.Read
                    txtblood.Text = (IIf((IsDBNull(Dr("Patient_Blood"))), " ", Dr("Patient_Blood")))
                Loop
                Dr.Close()
            Catch ex As Exception

                txtblood.Text = ""


            End Try
            '******************************************

        End If

    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Index 1 ("-Add New-") opens frmDoctorStuff. Any other selection does nothing here.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientMedical
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If

    End Sub


End Class
