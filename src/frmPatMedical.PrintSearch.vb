' Drives the visit-history and reporting side of the patient medical form. Clicking a visit row
' copies its fields into the editors, and clicking a lookup row sets patientId. The print handlers
' build a Crystal selection formula in Gs_SelectionFormula, pick a report in Gd_Report and then
' call frmReport.Show. Form-wide state ties the handlers together: SelectQ, Cond and wCond hold
' query text, SelectPat and SelectDoc hold filter flags, count chooses the prescription branch,
' and patientId and rxId name the chosen records. Other handlers run the patient lookup popup, add
' or delete ICD9 diagnosis rows and pass vital-sign boxes to IsNumber.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form
#Region "Common Event"


#End Region
#Region "gridViewVis_CellClick"
    ''' <summary>
    ''' Copies the clicked visit into the editing controls. The cell indexes depend on the column
    ''' order of the visit query: 0 rxId, 3 rx_patient, 4 rx_doctor, 5 visit date, 6 to 12 vitals,
    ''' 13 rx_tempchk, 14 to 16 complaints, tests and results, 18 diagnosis text, 19 prescription,
    ''' 21 treatment. Reordering the SELECT moves every field.
    ''' </summary>
    Private Sub gridViewVis_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewVis.CellClick

        ' Any exception here is caught and ignored. Controls filled before the failing cell keep
        ' their new values, and the rest keep whatever they showed before.
        Try
            Dim tempChk As Integer
            Dim weightChk As Integer
            Dim i As Short
            With gridViewVis
                ' The row comes from CurrentCell, not from e, so the clicked cell must already be
                ' current when the handler runs.
                i = .CurrentCell.RowIndex
                ' rxId and patientId are form fields read later by other handlers. Button1_Click
                ' builds the weight report from this patientId.
                rxId = .Rows(i).Cells(0).Value.ToString()
                patientId = .Rows(i).Cells(3).Value.ToString()


                ' A DBNull id becomes 0 before SelectCombo sees it. For example, a visit with no
                ' doctor calls SelectCombo(cmbDoctor, 0, "").
                SelectCombo(cmbPatient, Val(IIf(IsDBNull(.Rows(i).Cells(3).Value), 0, .Rows(i).Cells(3).Value)), "")
                SelectCombo(cmbDoctor, Val(IIf(IsDBNull(.Rows(i).Cells(4).Value), 0, .Rows(i).Cells(4).Value)), "")

                ' The cell text is converted implicitly to a Date under the current culture, so it
                ' must be a date string that culture can parse.
                dtpDate.Value = .Rows(i).Cells(5).Value.ToString()
                ' InvariantCulture keeps a decimal point regardless of the machine's locale, so
                ' 72.5 shows as "72.5". A DBNull cell becomes an empty box.
                txtWeight.Text = Convert.ToString(.Rows(i).Cells(6).Value, Globalization.CultureInfo.InvariantCulture)
                txtheight.Text = Convert.ToString(.Rows(i).Cells(7).Value, Globalization.CultureInfo.InvariantCulture)
                txtPulse.Text = Convert.ToString(.Rows(i).Cells(8).Value, Globalization.CultureInfo.InvariantCulture)
                txtRespiration.Text = Convert.ToString(.Rows(i).Cells(9).Value, Globalization.CultureInfo.InvariantCulture)
                txtBPSys.Text = Convert.ToString(.Rows(i).Cells(10).Value, Globalization.CultureInfo.InvariantCulture)
                txtBPDias.Text = Convert.ToString(.Rows(i).Cells(11).Value, Globalization.CultureInfo.InvariantCulture)
                txtTemp.Text = Convert.ToString(.Rows(i).Cells(12).Value, Globalization.CultureInfo.InvariantCulture)
                ' Val reads an empty (null) cell as 0. Any non-zero value checks rbF, not only 1.
                tempChk = Val(.Rows(i).Cells(13).Value.ToString())

                ' A stored 0 selects rbC. Any other number selects rbF, so the two radio buttons
                ' always end up with exactly one checked.
                If tempChk = 0 Then
                    rbC.Checked = True
                Else : rbF.Checked = True

                End If

                ' These cells go through ToString, so a DBNull cell yields an empty string rather
                ' than an exception. Cell 17 is not read.
                txtCompla.Text = .Rows(i).Cells(14).Value.ToString()
                txtTest.Text = .Rows(i).Cells(15).Value.ToString()
                txtResults.Text = .Rows(i).Cells(16).Value.ToString()
                txtDignosis.Text = .Rows(i).Cells(18).Value.ToString()
                txtPrescri.Text = .Rows(i).Cells(19).Value.ToString()
                txttreate.Text = .Rows(i).Cells(21).Value.ToString()
                ' weightChk follows the same rule as tempChk: 0 checks rbK, and anything else
                ' checks rbP.
                weightChk = Val(.Rows(i).Cells(20).Value.ToString())

                If weightChk = 0 Then
                    rbK.Checked = True

                Else : rbP.Checked = True
                End If
                Dim heightChk As Integer
                ' heightChk picks RDcm for 0 and RDft for any other value.
                heightChk = Val(.Rows(i).Cells(22).Value.ToString())
                If heightChk = 0 Then
                    RDcm.Checked = True
                Else : RDft.Checked = True

                End If

            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "cmdPrintPres_Click"
    ''' <summary>
    ''' Prints either a single prescription or a patient/doctor prescription list. ReportState runs
    ''' first, before any formula is built.
    ''' </summary>
    Private Sub cmdPrintPres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPres.Click
        Call ReportState()

        ' count = 1 chooses the single prescription report. Resetting count to 0 sends the next
        ' click down the patient/doctor branch.
        If count = 1 Then
            Gd_Report = ReportsType.prescription
            frmReport.Show()
            count = 0

        Else
            ' The formula is cleared here, so the "and" branches below never run. Each formula
            ' built in this handler holds at most one condition.
            Gs_SelectionFormula = ""
            If SelectPat Or SelectDoc Then
                ' The view is dropped and rebuilt from SelectQ & Cond, so the report reads only
                ' the rows of the current filter. The Drop has no Try around it, so
                ' Doctor_Pat_Visit must already exist.
                Sql = "Drop view Doctor_Pat_Visit"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                SelectQ1 = "create view Doctor_Pat_Visit as " & SelectQ & Cond
                cmd.CommandText = SelectQ1
                cmd.ExecuteNonQuery()
                ' Patient is checked first and doctor only in the Else. When both flags are set,
                ' only rx_patient filters the report. For example, a patient item value of 15
                ' gives "{Doctor_Pat_Visit.rx_patient}=15".
                If SelectPat Then
                    If Gs_SelectionFormula = "" Then
                        Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                    Else
                        Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                    End If

                Else
                    If SelectDoc Then
                        If Gs_SelectionFormula = "" Then
                            Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                        Else
                            Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                        End If


                    End If
                End If

                ' After the report is shown, both combos go back to index 0 and both flags are
                ' cleared. SelectQ and Cond are restored so the next print starts from the base
                ' query.
                Gd_Report = ReportsType.PresPatntDoc
                frmReport.Show()
                cmbSePat.Enabled = True
                cmbSePat.SelectedIndex = 0
                cmbSeDoctor.Enabled = True
                cmbSeDoctor.SelectedIndex = 0
                SelectPat = False
                SelectDoc = False
                ' The base query keeps one RX row per patient-doctor pair: the row whose visit
                ' date equals MaxVisit.Max_date for that pair.
                SelectQ = "SELECT RX.rxid,RX.rx_patient,RX.rx_doctor,MaxVisit.Max_date from RX,MaxVisit Where RX.rx_patient = MaxVisit.rx_patient and RX.rx_doctor = MaxVisit.rx_doctor and MaxVisit.Max_date = RX.rx_visited_date "
                Cond = ""
            ElseIf Not SelectDoc And Not SelectPat Then
                MsgBox("Please Select Doctor ,Patient from The Above Boxes ", MsgBoxStyle.Information, Clinic)
                cmbSePat.Focus()
                cmbSePat.Enabled = True
                cmbSePat.SelectedIndex = 0
                cmbSeDoctor.Enabled = True
                cmbSeDoctor.SelectedIndex = 0
                SelectPat = False
                SelectDoc = False
                SelectQ = "SELECT RX.rxid,RX.rx_patient,RX.rx_doctor,MaxVisit.Max_date from RX,MaxVisit Where RX.rx_patient = MaxVisit.rx_patient and RX.rx_doctor = MaxVisit.rx_doctor and MaxVisit.Max_date = RX.rx_visited_date "
                Cond = ""
            Else
            End If


        End If


    End Sub
#End Region

#Region "cmdPrint_Click"
    ''' <summary>
    ''' Prints the all-patients medical report, filtered by the typed patient name, the chosen
    ''' doctor, or both. gridView runs before the formula is built.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Call ReportState()
        gridView()
        Gs_SelectionFormula = ""

        If txtsearchname.Text <> "" Then
            ' Copying the typed name into cmbSePat lets the combo's selection follow the name
            ' before GetItemData reads it. The formula is still empty at this point, so only the
            ' first branch can run.
            cmbSePat.Text = txtsearchname.Text
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{rx.rx_patient}=" & GetItemData(cmbSePat, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_patient}=" & GetItemData(cmbSePat, -1)
            End If


        End If
        ' Doctor index 0 means no doctor filter. With patient 15 and doctor 3 the formula becomes
        ' "{rx.rx_patient}=15 and {rx.rx_doctor}=3".
        If cmbSeDoctor.SelectedIndex > 0 Then
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
            End If


        End If
        ' An empty formula means neither filter was given, so no report opens and the message is
        ' shown instead.
        If Gs_SelectionFormula <> "" Then
            Gd_Report = ReportsType.patientMedRptAllPatnt

            frmReport.Show()
            cmbSeDoctor.SelectedIndex = 0

            ' Clearing the text raises txtsearchname_TextChanged, which shows the popup and
            ' reloads it. pansepat is hidden on the next line, so this order matters.
            txtsearchname.Text = ""
            pansepat.Visible = False
        Else
            MsgBox("Please Select Doctor or  Patient ", MsgBoxStyle.Information, Clinic)
            cmbSeDoctor.SelectedIndex = 0

            ' SelectQ is reset to the full visit query. Its column order (rxId 0 through
            ' Count_visit 21) is the one gridViewVis_CellClick indexes into.
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
            wCond = ""
        End If

    End Sub
#End Region

#Region "Button1_Click"
    ''' <summary>
    ''' Opens the WEIGHT report for patientId. patientId must already have been set by a click in
    ''' gridViewVis or Gridsepat, because it is pasted into the formula unchecked.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReportState()

        Gs_SelectionFormula = ""
        ' This line replaces the empty string assigned just above. The formula always has exactly
        ' one rx_patient condition.
        Gs_SelectionFormula = "{rx.rx_patient} = " & patientId

        Gd_Report = ReportsType.WEIGHT

        frmReport.Show()

    End Sub
#End Region


#Region "cmdSearch_Click"
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        ' When a vital is chosen, a comparison operator is also required before searching; the
        ' blood class (4) takes none.
        If Cmbvitals.SelectedIndex <> 0 And Cmbvitals.SelectedIndex <> 4 Then
            If cmblogical.SelectedIndex = 0 Then
                Err.SetError(cmblogical, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If


        End If


        ' gridView runs with the SelectQ and wCond built so far. The resets below only affect the
        ' next search.
        gridView()

        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
        wCond = ""
        ' count is zeroed, so the next cmdPrintPres click takes the patient/doctor branch instead
        ' of the single prescription.
        count = 0
        clearME()


    End Sub

#End Region

#Region "Leave "
    ''' <summary>
    ''' Each Leave handler in this region replaces the box's text with what upper returns, once
    ''' focus leaves the box.
    ''' </summary>
    Private Sub txtCompla_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompla.Leave
        txtCompla.Text = upper(txtCompla.Text)
    End Sub
    Private Sub txtResults_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtResults.Leave
        txtResults.Text = upper(txtResults.Text)
    End Sub

    Private Sub txtPrescri_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrescri.Leave

        txtPrescri.Text = upper(txtPrescri.Text)

    End Sub
    Private Sub txtTest_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTest.Leave
        txtTest.Text = upper(txtTest.Text)
    End Sub

#End Region

#Region "TextChanged"
    ''' <summary>
    ''' Each keystroke reopens the popup and re-queries. A numeric trimmed entry (for example
    ''' "0555") searches by mobile number; anything else searches by first or last name.
    ''' </summary>
    Private Sub txtsearchname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearchname.TextChanged
        Dim N As Boolean
        N = IsNumeric(Trim(txtsearchname.Text))
        pansepat.Visible = True
        Gridsepat.Visible = True
        picExit.Visible = True

        subGridResult(N)


    End Sub
#End Region

#Region "subGridResult"
    ''' <summary>
    ''' Builds the WHERE text for the patient lookup. Strg is always empty when tested, so only the
    ''' first branch of each inner If runs. Single quotes are doubled, so O'Neil becomes like
    ''' '%O''Neil%'. Every filtered search is limited to patient_doctor values in allEmp.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim Strg As String = ""
        If N Then
            If Trim(txtsearchname.Text) <> "" Then
                If Strg = "" Then
                    Strg = "(patient_Details.patient_mobile like '%" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    Strg = " and (patient_Details.patient_mobile like '%" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If

            End If
        Else

            If Trim(txtsearchname.Text) <> "" Then
                If Strg = "" Then
                    Strg = "(PATIENT_DETAILS.patient_firstname like '%" & Replace(Trim(txtsearchname.Text), "'", "''") & "%' or patient_Details.patient_lastname like '%" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    Strg = " and (PATIENT_DETAILS.patient_firstname like '%" & Replace(Trim(txtsearchname.Text), "'", "''") & "%' or patient_Details.patient_lastname like '%" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If

            End If

        End If
        ' State runs and the tables are cleared before Fill, so PATIENT_DETAILS is rebuilt from
        ' this query alone.
        State()
        ds.Tables.Clear()
        Sql = "Select Patient_Details.patientId,Patient_Details.patient_firstname+' '+Patient_Details.patient_mi+' '+Patient_Details.patient_lastname as PatientNameo,Patient_Details.patient_mobile,Patient_Details.patient_regno,Patient_Details.patient_firstname,Patient_Details.patient_lastname from Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId"

        ' A filtered search sorts by patient_regno ascending. An empty search lists every patient
        ' with the highest regno first.
        If Strg <> "" Then
            Sql = Sql & " where (" & Strg & ") ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql = Sql & " ORDER BY Patient_Details.patient_regno Desc"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")

        ' Column positions follow the SELECT: patientId 0, full name 1, mobile 2, regno 3, first
        ' name 4, last name 5. Gridsepat_CellClick reads cells 0 and 1.
        Gridsepat.DataSource = ds.Tables("PATIENT_DETAILS")
        With Gridsepat
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer Name"
            .Columns(2).HeaderCell.Value = "Mobile"
            .Columns(3).HeaderCell.Value = "File#"
            .Columns(4).Visible = False
            .Columns(5).Visible = False
        End With
    End Sub
#End Region

#Region "Gridsepat_CellClick"
    ''' <summary>
    ''' Picks a patient from the lookup. patientId takes the id, and the search box takes the full
    ''' name.
    ''' </summary>
    Private Sub Gridsepat_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Gridsepat.CellClick

        Dim i As Integer
        With Gridsepat
            i = .CurrentCell.RowIndex
            patientId = .Rows(i).Cells(0).Value
            ' Setting the text raises TextChanged, which re-runs the search and shows the popup
            ' again. The three hide lines below must come after this assignment.
            txtsearchname.Text = .Rows(i).Cells(1).Value.ToString()

        End With


        pansepat.Visible = False
        Gridsepat.Visible = False
        picExit.Visible = False
    End Sub
#End Region

#Region "picExit_Click"
    ''' <summary>
    ''' Closes the lookup popup without changing patientId or the search text.
    ''' </summary>
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        pansepat.Visible = False
        Gridsepat.Visible = False
        picExit.Visible = False
    End Sub

#End Region


#Region "PictureBox1_Click"
    ''' <summary>
    ''' Toggles the diagnosis entry panel each time it is clicked.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If PnlDiag.Visible = False Then
            PnlDiag.Visible = True
        Else
            PnlDiag.Visible = False
        End If

    End Sub
#End Region

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PnlDiag.Visible = False
    End Sub
#Region "PicSave_Click"
    ''' <summary>
    ''' Adds a diagnosis code. TextValidation must pass, and both the code and the description must
    ''' be non-blank.
    ''' </summary>
    Private Sub PicSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSave.Click
        If Not TextValidation(Me) Then
            Exit Sub
        End If

        If Trim(txtdcode.Text) = "" Then
            Err.SetError(txtdcode, "Cannot leave this Field blank")
            Exit Sub

        End If
        If Trim(txtdisg.Text) = "" Then
            Err.SetError(txtdisg, "Cannot leave this Field blank")
            Exit Sub

        End If

        ' Quotes are doubled and the row is stored with valid 'Y'. Code A1 with description Sample
        ' gives values('A1','Sample','Y').
        Sql = "Insert Into ICD9 (code,description,valid) values('" & Replace(txtdcode.Text, "'", "''") & "','" & Replace(txtdisg.Text, "'", "''") & "','Y')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        ' The new description is put into cmbDiagnosis before the entry boxes are cleared.
        cmbDiagnosis.Text = txtdisg.Text
        PnlDiag.Visible = False
        txtdcode.Text = ""
        txtdisg.Text = ""
    End Sub
#End Region

#Region "txtblood_TextChanged"
    Private Sub txtblood_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtblood.TextChanged

    End Sub
#End Region

#Region "Cmbvitals_SelectedIndexChanged"

    ''' <summary>
    ''' Index 4 needs no comparison operator, so cmblogical is disabled, matching the check in
    ''' cmdSearch_Click. The value box stays enabled in both cases.
    ''' </summary>
    Private Sub Cmbvitals_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmbvitals.SelectedIndexChanged


        If Cmbvitals.SelectedIndex = 4 Then
            cmblogical.Enabled = False
            txtsevalue.Enabled = True
        Else
            cmblogical.Enabled = True
            txtsevalue.Enabled = True

        End If
    End Sub
#End Region

#Region "txtsevalue_Leave"
    Private Sub txtsevalue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsevalue.Leave
        txtsevalue.Text = upper(txtsevalue.Text)
    End Sub
#End Region

#Region "TextBox_TextChanger_IsNumber"
    ''' <summary>
    ''' Each vital-sign box is passed to IsNumber on every text change, including changes made by
    ''' gridViewVis_CellClick.
    ''' </summary>
    Private Sub txtWeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeight.TextChanged
        IsNumber(txtWeight)
    End Sub

    Private Sub txtTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTemp.TextChanged
        IsNumber(txtTemp)
    End Sub

    Private Sub txtheight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtheight.TextChanged
        IsNumber(txtheight)
    End Sub

    Private Sub txtBPDias_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBPDias.TextChanged
        IsNumber(txtBPDias)
    End Sub

    Private Sub txtRespiration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRespiration.TextChanged
        IsNumber(txtRespiration)
    End Sub

    Private Sub txtBPSys_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBPSys.TextChanged
        IsNumber(txtBPSys)
    End Sub

    Private Sub txtPulse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPulse.TextChanged
        IsNumber(txtPulse)
    End Sub
#End Region

#Region "cmbsetxtsearch_SelectedIndexChanged"
    ''' <summary>
    ''' Index 0 of cmbsetxtsearch disables txtsearch; any other choice enables it.
    ''' </summary>
    Private Sub cmbsetxtsearch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsetxtsearch.SelectedIndexChanged
        If cmbsetxtsearch.SelectedIndex <> 0 Then
            txtsearch.Enabled = True
        Else
            txtsearch.Enabled = False
        End If
    End Sub
#End Region

#Region "Button2_Click"
    ''' <summary>
    ''' Builds the same formula as cmdPrint_Click. It does not call ReportState, and it leaves
    ''' txtsearchname and pansepat as they are.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        gridView()
        Gs_SelectionFormula = ""

        ' The formula was just cleared, so the patient condition always starts the formula. For
        ' example, patient 15 alone gives "{rx.rx_patient}=15".
        If txtsearchname.Text <> "" Then
            cmbSePat.Text = txtsearchname.Text
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{rx.rx_patient}=" & GetItemData(cmbSePat, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_patient}=" & GetItemData(cmbSePat, -1)
            End If


        End If
        If cmbSeDoctor.SelectedIndex > 0 Then
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
            End If


        End If
        If Gs_SelectionFormula <> "" Then
            Gd_Report = ReportsType.patientMedRptAllPatnt
            frmReport.Show()
            cmbSeDoctor.SelectedIndex = 0

        Else
            MsgBox("Please Select Doctor or  Patient ", MsgBoxStyle.Information, Clinic)
            cmbSeDoctor.SelectedIndex = 0

            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
            wCond = ""
        End If

    End Sub

#End Region

#Region "Button2_Click_1"
    ''' <summary>
    ''' Adds an ICD9 row with the same checks and SQL as PicSave_Click. It then calls gridViewDia,
    ''' so the diagnosis grid shows the new row.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not TextValidation(Me) Then
            Exit Sub
        End If

        If Trim(txtdcode.Text) = "" Then
            Err.SetError(txtdcode, "Cannot leave this Field blank")
            Exit Sub

        End If
        If Trim(txtdisg.Text) = "" Then
            Err.SetError(txtdisg, "Cannot leave this Field blank")
            Exit Sub

        End If

        Sql = "Insert Into ICD9 (code,description,valid) values('" & Replace(txtdcode.Text, "'", "''") & "','" & Replace(txtdisg.Text, "'", "''") & "','Y')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        cmbDiagnosis.Text = txtdisg.Text
        PnlDiag.Visible = False
        txtdcode.Text = ""
        txtdisg.Text = ""
        gridViewDia()
    End Sub
#End Region

#Region "PicDelete_Click"
    ''' <summary>
    ''' After a Yes answer, deletes the ICD9 row whose ID is icd9ID. icd9ID must already hold the
    ''' chosen row's id.
    ''' </summary>
    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        If MsgBox(msgDeleteCo, MsgBoxStyle.Question + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
            Sql = "Delete From ICD9 where ID =" & icd9ID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)
            ' cmbDiagnosis takes txtdisg's text before the boxes and txtDignosis are cleared.
            ' gridViewDia then reloads without the deleted row.
            cmbDiagnosis.Text = txtdisg.Text
            PnlDiag.Visible = False
            txtdcode.Text = ""
            txtdisg.Text = ""
            txtDignosis.Text = ""
            gridViewDia()
        End If

    End Sub
#End Region

End Class
