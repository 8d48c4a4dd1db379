' Builds the patient visit lists on this form and resets its entry and search controls. gridView
' turns the search controls into a WHERE fragment in wCond, then fills gridPatMed with one row per
' patient and doctor pair at that pair's latest visit: RX is joined back to MaxVisit on patient,
' doctor and date. GridViewVisit fills gridViewVis with every visit of the current patientId
' instead. Both methods, and mygridview, share cmd, ad and ds, call State() first and clear
' ds.Tables, so each refill rebinds a fresh "RX" table. clearME puts every filter back to its
' neutral index, and cmdClear_Click then calls gridView, so the grid reloads with no filters.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports PopupNotifier.Popup

Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the form to new-entry mode: rxId becomes 0, Save is enabled, and Edit and Delete are
    ''' disabled near the end.
    ''' </summary>
    Private Sub clearME()
        rxId = 0
        ' Index 0 counts as "no selection" here, because gridView adds a patient or doctor
        ' condition only when SelectedIndex > 0.
        cmbPatient.SelectedIndex = 0
        cmbDoctor.SelectedIndex = 0

        cmbPatient.Enabled = True
        cmbDoctor.Enabled = True

        dtpDate.Value = Now()
        dtpDate.Enabled = True
        CL_DateFormat(dtpDate)
        ApplyFormat(dtpDate)

        txtWeight.Text = ""
        txtheight.Text = ""
        txtPulse.Text = ""
        txtRespiration.Text = ""
        txtBPSys.Text = ""
        txtBPDias.Text = ""
        txtTemp.Text = ""
        txtCompla.Text = ""
        txtTest.Text = ""
        txtResults.Text = ""
        cmbDiagnosis.Text = ""
        txtDignosis.Text = ""
        txtPrescri.Text = ""
        txtDignosis.Text = ""
        txttreate.Text = ""
        txtblood.Text = ""
        txtblood.Enabled = True
        rbC.Checked = True
        rbK.Checked = True


        ' Search state below is reset too, so the next gridView call builds no patient, vitals,
        ' sex or text conditions.
        closevisGrid()
        SearchOpt = False
        SelectDoc = False
        SelectPat = False
        cmbSePat.SelectedIndex = 0
        cmbSeDoctor.SelectedIndex = 0
        cmbSePat.Enabled = True
        cmbSeDoctor.Enabled = True

        cmdPrint.Enabled = True
        cmdPrintPres.Enabled = True

        ' Baseline latest-visit query, with the date, patient and doctor matches in the ON clause;
        ' gridView overwrites SelectQ each time it runs, so this value lasts only until the next
        ' refresh.
        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit,RX.rx_hieghtchk FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
        wCond = ""
        txtsearchname.Text = ""
        pansepat.Visible = False
        Gridsepat.Visible = False
        picExit.Visible = False


        ' Cmbvitals and cmblogical at 0 make gridView skip every vitals branch. The value box is
        ' emptied and disabled so it cannot reach CDbl there.
        cmbsesex.SelectedIndex = 0
        Cmbvitals.SelectedIndex = 0
        cmblogical.SelectedIndex = 0
        cmblogical.Enabled = False
        txtsevalue.Enabled = False
        txtsevalue.Text = ""

        Err.Clear()

        ' Index 0 makes gridView skip the complaints, tests and results LIKE clauses and leave
        ' searchtxt empty.
        cmbsetxtsearch.SelectedIndex = 0
        txtsearch.Text = ""
        txtsearch.Enabled = False

        cmdSave.Enabled = True

        FormValidate(Me)

        cmdEdit.Enabled = False
        cmdDelete.Enabled = False

        ' These selections and the date format are set again after FormValidate(Me) has run.
        Cmbvitals.SelectedIndex = 0
        cmblogical.SelectedIndex = 0
        ApplyFormat(dtpDate)

    End Sub

    ''' <summary>
    ''' Reset first, then requery. With every filter neutral, gridView still restricts rows to
    ''' doctors in Doctors_Ava.allEmp.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearME()
        gridView()
    End Sub

    ''' <summary>
    ''' Groups RX by patient and doctor to get each pair's latest visit date (Max_date) and visit
    ''' count (Count_visit), the same figures the MaxVisit source gives in gridView.
    ''' </summary>
    Public Sub mygridview()
        State()
        ds.Tables.Clear()
        Sql = "SELECT RX.rx_patient, Max(RX.rx_visited_date) AS Max_date, Count(RX.rx_patient) AS Count_visit, RX.rx_doctor FROM(RX)GROUP BY RX.rx_patient, RX.rx_doctor"
        cmd.CommandText = Sql
        ' The reader must be closed before ad.Fill reuses cmd on the same connection, because an
        ' OLE DB connection cannot run a second command while a reader is open.
        Dr = cmd.ExecuteReader
        While Dr.Read
        End While
        Dr.Close()
        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        gridPatMed.DataSource = ds.Tables("RX")
        ' Headers follow the SELECT order: rx_patient, Max_date, Count_visit, rx_doctor. The
        ' Customer and Provider columns therefore show ids, not names.
        With gridPatMed
            .Columns(0).HeaderCell.Value = "Customer"
            .Columns(1).HeaderCell.Value = "Date"
            .Columns(2).HeaderCell.Value = "Visits"
            .Columns(3).HeaderCell.Value = "Provider"
        End With
    End Sub

    ''' <summary>
    ''' Each block below adds its clause, joined with " and " when wCond already holds text.
    ''' Example: patientId 7 and no doctor chosen gives "RX.rx_patient=7 and RX.rx_doctor in
    ''' (&lt;allEmp list&gt;)".
    ''' </summary>
    Public Sub gridView()
        wCond = ""
        searchtxt = ""
        ' The patient condition uses patientId, which is set outside this method. Either a typed
        ' name or a combo choice triggers it.
        If txtsearchname.Text <> "" Then
            If wCond = "" Then
                wCond = "RX.rx_patient=" & patientId
            Else
                wCond = wCond & " and RX.rx_patient=" & patientId
            End If
        ElseIf cmbPatient.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "RX.rx_patient=" & patientId
            Else
                wCond = wCond & " and RX.rx_patient=" & patientId
            End If
        End If

        ' With no doctor chosen, results are limited to the Doctors_Ava.allEmp list. A chosen
        ' doctor adds an equality on the value GetItemData returns for the selected item.
        If cmbSeDoctor.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1)

            Else
                wCond = wCond & " and RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1) & " and RX.rx_doctor in (" & Doctors_Ava.allEmp & ")"
            End If
        Else
            If wCond = "" Then
                wCond = "RX.rx_doctor in (" & Doctors_Ava.allEmp & ")"
            Else
                wCond = wCond & " and RX.rx_doctor in (" & Doctors_Ava.allEmp & ")"
            End If
        End If


        ' Cmbvitals 1, 2 and 3 pick weight, height and pulse; cmblogical 1, 2 and 3 pick =, > and
        ' <. CDbl throws on empty or non-numeric text. Str writes a "." decimal and a leading
        ' space for positive numbers, so 72.5 with ">" gives "rx_weight > 72.5".
        If Cmbvitals.SelectedIndex = 1 And cmblogical.SelectedIndex = 1 Then
            If wCond = "" Then
                wCond = "rx_weight=" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_weight=" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 1 And cmblogical.SelectedIndex = 2 Then
            If wCond = "" Then
                wCond = "rx_weight >" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_weight >" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 1 And cmblogical.SelectedIndex = 3 Then
            If wCond = "" Then
                wCond = "rx_weight <" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_weight <" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 2 And cmblogical.SelectedIndex = 1 Then
            If wCond = "" Then
                wCond = "rx_height=" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_height=" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 2 And cmblogical.SelectedIndex = 2 Then
            If wCond = "" Then
                wCond = "rx_height >" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_height >" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 2 And cmblogical.SelectedIndex = 3 Then
            If wCond = "" Then
                wCond = "rx_height <" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_height <" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 3 And cmblogical.SelectedIndex = 1 Then
            If wCond = "" Then
                wCond = "rx_pulse=" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_pulse=" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 3 And cmblogical.SelectedIndex = 2 Then
            If wCond = "" Then
                wCond = "rx_pulse >" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_pulse >" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 3 And cmblogical.SelectedIndex = 3 Then
            If wCond = "" Then
                wCond = "rx_pulse <" & Str(CDbl(txtsevalue.Text))
            Else
                wCond = wCond & " and rx_pulse <" & Str(CDbl(txtsevalue.Text))
            End If
        ElseIf Cmbvitals.SelectedIndex = 4 Then
            If wCond = "" Then
                wCond = "patient_details.patient_Blood='" & Replace(txtsevalue.Text, "'", "''") & "'"
            Else
                wCond = wCond & " and patient_details.patient_Blood='" & Replace(txtsevalue.Text, "'", "''") & "'"
            End If
        End If

        ' Sex is compared against the value GetItemData returns for the selected cmbsesex item.
        If cmbsesex.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "patient_details.patient_sex=" & GetItemData(cmbsesex, -1)
            Else
                wCond = wCond & " and patient_details.patient_sex=" & GetItemData(cmbsesex, -1)
            End If
        End If

        ' Index 1, 2 or 3 searches complaints, tests or results by substring. Example: "  chest
        ' pain " is trimmed and becomes "RX.rx_complaints like'%chest pain%'".
        If Not (cmbsetxtsearch.SelectedIndex = 0) Then
            If cmbsetxtsearch.SelectedIndex = 1 Then
                If wCond = "" Then
                    wCond = "RX.rx_complaints like'%" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                Else
                    wCond = wCond & " and RX.rx_complaints like'%" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                End If
            End If

            If cmbsetxtsearch.SelectedIndex = 2 Then
                If wCond = "" Then
                    wCond = "RX.rx_tests like'%" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                Else
                    wCond = wCond & " and RX.rx_tests like'%" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                End If
            End If

            If cmbsetxtsearch.SelectedIndex = 3 Then
                If wCond = "" Then
                    wCond = "RX.rx_results like'%" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                Else
                    wCond = wCond & " and RX.rx_results like'%" & Replace(Trim(txtsearch.Text), "'", "''") & "%'"
                End If
            End If
            ' searchtxt takes the untrimmed box text. If the box is empty, the LIKE '%%' clause is
            ' still added, but the query below runs as if no text search were active.
            searchtxt = txtsearch.Text
        End If

        State()
        ds.Tables.Clear()
        ' Without a text search, rows are limited to RX.rx_visited_date = MaxVisit.Max_date, one
        ' row per patient and doctor pair. With a text search, that date condition is dropped, so
        ' every matching visit appears, each carrying its pair's Count_visit and Max_date.
        If searchtxt = "" Then
            If Not (wCond = "") Then
                SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch,MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate, RX.rx_hieghtchk, MaxVisit.Max_date FROM MaxVisit LEFT JOIN ((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND (MaxVisit.rx_patient = RX.rx_patient)where (RX.rx_visited_date= MaxVisit.Max_date and " & wCond & ")"
                cmd.CommandText = SelectQ
            Else
                SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch,MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate, RX.rx_hieghtchk, MaxVisit.Max_date FROM MaxVisit LEFT JOIN ((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND (MaxVisit.rx_patient = RX.rx_patient)where RX.rx_visited_date= MaxVisit.Max_date"
                cmd.CommandText = SelectQ
            End If
        Else
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch,MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate, RX.rx_hieghtchk, MaxVisit.Max_date FROM MaxVisit LEFT JOIN ((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND (MaxVisit.rx_patient = RX.rx_patient)where (" & wCond & ")"
            cmd.CommandText = SelectQ
        End If


        ' The grid's column indexes below follow the SELECT order. Adding or removing a selected
        ' column shifts which index is the name, the visit count (21) or the blood group (22).
        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        gridPatMed.DataSource = ds.Tables("RX")
        ' Only the patient name (1), doctor name (2), visit count (21) and blood group (22) stay
        ' visible. The rest remain in the table for code that reads the selected row.
        With gridPatMed
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(2).HeaderCell.Value = "Provider"
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(17).Visible = False
            .Columns(18).Visible = False
            .Columns(19).Visible = False
            .Columns(20).Visible = False
            .Columns(21).HeaderCell.Value = "Visits"
            .Columns(22).HeaderCell.Value = "Blood Class"
            .Columns(23).Visible = False
            .Columns(24).Visible = False
            .Columns(25).Visible = False

        End With

        ' After the grid is filled, SelectQ is replaced by a variant without MaxVisit.Max_date. It
        ' always applies the latest-visit condition, even when a text search just ran. Code that
        ' reads SelectQ later gets this text, not the query that filled the grid.
        If Not (wCond = "") Then
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate,RX.rx_hieghtchk FROM MaxVisit LEFT JOIN ((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND (MaxVisit.rx_patient = RX.rx_patient) where (RX.rx_visited_date= MaxVisit.Max_date and " & wCond & ")"

        Else
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.Patient_Blood, RX.Treate,RX.rx_hieghtchk FROM MaxVisit LEFT JOIN ((RX LEFT JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) LEFT JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (MaxVisit.rx_doctor = RX.rx_doctor) AND (MaxVisit.rx_patient = RX.rx_patient)where (RX.rx_visited_date= MaxVisit.Max_date ) "

        End If
    End Sub

    ''' <summary>
    ''' Lists every visit of the current patientId, limited to doctors in Doctors_Ava.allEmp and
    ''' ordered oldest first. The INNER JOINs drop any visit whose patient or employee row is
    ''' missing.
    ''' </summary>
    Private Sub GridViewVisit()
        State()
        ds.Tables.Clear()
        cmd.CommandText = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, RX.Treate,RX.rx_hieghtchk FROM (RX INNER JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) INNER JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId where rx.rx_patient=" & patientId & " and Rx.rx_doctor in (" & Doctors_Ava.allEmp & ") order by RX.rx_visited_date"
        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        gridViewVis.DataSource = ds.Tables("RX")
        With gridViewVis
            ' This SELECT has no MaxVisit columns, so Treate sits at index 21. Indexes 0 to 4 hold
            ' ids and names and are hidden, since the grid already belongs to one patient.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).HeaderCell.Value = "Date"
            ' ValueType and Format are set together so the visit date is displayed using the
            ' shared DateFormate pattern.
            .Columns(5).ValueType = GetType(DateTime)
            .Columns(5).DefaultCellStyle.Format = DateFormate
            .Columns(6).HeaderCell.Value = "Weight"
            .Columns(7).HeaderCell.Value = "Height"
            .Columns(8).HeaderCell.Value = "Pulse"
            .Columns(9).HeaderCell.Value = "Respiration"
            .Columns(10).HeaderCell.Value = "Systolic"
            .Columns(11).HeaderCell.Value = "Diastolic"
            .Columns(12).HeaderCell.Value = "Temperature"
            .Columns(13).Visible = False
            .Columns(14).HeaderCell.Value = "Complaints"
            .Columns(15).HeaderCell.Value = "Tests"
            .Columns(16).HeaderCell.Value = "Results"
            .Columns(17).Visible = False
            .Columns(18).HeaderCell.Value = "Diagnosis"
            .Columns(19).HeaderCell.Value = "Prescription"
            .Columns(20).Visible = False
            .Columns(21).HeaderCell.Value = "Treatment"

        End With
    End Sub
End Class
