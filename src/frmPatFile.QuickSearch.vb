' Adds a patient quick search, uppercasing of text fields, shortcuts from lookup combos to other
' forms, a graph report launcher and adding or deleting countries to the patient file form. Typing
' in txtSePatient or changing cmbpn or cmbrec runs PASESR, which fills gridResult through
' PatientSearch and shows the result panel. Clicking a result row copies that patient's id and
' names back into the form and hides the panel. On closing, when frmOpen is set, Frm_Enum decides
' which other form's patient combos are reloaded, and then the flag is cleared. Most handlers
' share the Sql text and the cmd command, and the search handlers share patientId.
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    Friend WithEvents pPoss As System.Windows.Forms.Panel
    Friend WithEvents gridResult As System.Windows.Forms.DataGridView
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The refresh runs only while frmOpen is True, and the flag is reset at the end, so it happens
    ''' once per set. Frm_Enum picks the form whose combos are reloaded from PATIENT_DETAILS. Any
    ''' other Frm_Enum value skips straight to clearing the flag.
    ''' </summary>
    Private Sub frmPatFile_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            ' The PatientMedical and Prescription branches do the same work on frmPatMedical. They
            ' clear three combos and reload patients (one list with the add-new entry, one
            ' without) and doctors. Then they refresh both of its grids.
            If Frm_Enum = FormName.PatientMedical Then
                frmPatMedical.WindowState = FormWindowState.Normal
                frmPatMedical.cmbPatient.Items.Clear()
                frmPatMedical.cmbSePat.Items.Clear()
                frmPatMedical.cmbSeDoctor.Items.Clear()
                ' allEmp is spliced into an IN list, so it must hold a non-empty, comma-separated
                ' list of ids for the SQL to be valid.
                LoadComboAdd(frmPatMedical.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
                LoadCombo(frmPatMedical.cmbSePat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
                ' Doctors are limited to employees whose designation is not 2 and whose id is in
                ' allEmp.
                LoadCombo(frmPatMedical.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & allEmp & ")  order by emp_firstname", "-Select-", 0)
                frmPatMedical.gridView()
                frmPatMedical.gridViewDia()
            ElseIf Frm_Enum = FormName.Prescription Then
                frmPatMedical.WindowState = FormWindowState.Normal
                frmPatMedical.cmbPatient.Items.Clear()
                frmPatMedical.cmbSePat.Items.Clear()
                frmPatMedical.cmbSeDoctor.Items.Clear()
                LoadComboAdd(frmPatMedical.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ") order by patient_firstname", "-Select-", "-Add New-", 0)
                LoadCombo(frmPatMedical.cmbSePat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
                LoadCombo(frmPatMedical.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & allEmp & ")  order by emp_firstname", "-Select-", 0)
                frmPatMedical.gridView()
                frmPatMedical.gridViewDia()

            ElseIf Frm_Enum = FormName.PatPhoto Then
                frmPatPhoto.WindowState = FormWindowState.Normal
                frmPatPhoto.cmbPatient.Items.Clear()
                LoadComboAdd(frmPatPhoto.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
                frmPatPhoto.gridView()
            ElseIf Frm_Enum = FormName.Appointment Then
                frmApp.WindowState = FormWindowState.Normal
                frmApp.CmbSePatient.Items.Clear()
                ' CmbSePatient is filled by LoadComboAdd, cleared straight away and refilled by
                ' LoadCombo, so only the LoadCombo contents remain.
                LoadComboAdd(frmApp.CmbSePatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
                frmApp.CmbSePatient.Items.Clear()
                LoadCombo(frmApp.CmbSePatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
            ElseIf Frm_Enum = FormName.Invoice Then
                frmInvoice.WindowState = FormWindowState.Normal
                frmInvoice.cmbPatient.Items.Clear()
                LoadComboAdd(frmInvoice.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
                frmInvoice.cmbSePatient.Items.Clear()
                LoadCombo(frmInvoice.cmbSePatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
            End If
            ' Cleared here, so a later close without frmOpen being set again leaves the other
            ' forms alone.
            frmOpen = False
        End If
    End Sub
    ''' <summary>
    ''' Every text change, including one made in code by gridResult_CellClick, starts a new search.
    ''' </summary>
    Private Sub txtSePatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSePatient.TextChanged
        PASESR()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke and whenever cmbpn or cmbrec changes. Blank search text sets
    ''' patientId to 0 and returns without showing the grid. A search error is shown, and the grid
    ''' is not.
    ''' </summary>
    Private Sub PASESR()
        Dim S As Boolean = False
        If Trim(txtSePatient.Text) = "" Then
            patientId = 0
            Exit Sub
        Else
            Try
                ' S tells PatientSearch whether the trimmed text is numeric, e.g. "0501" gives
                ' True and "Ann" gives False. The cmbpn and cmbrec indexes are passed as further
                ' criteria.
                S = IsNumeric(Trim(txtSePatient.Text))
                gridResult.DataSource = PatientSearch(S, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(txtSePatient.Text))
                With gridResult
                    ' The layout assumes at least six columns: 0 is the id (hidden), 1 the name, 2
                    ' the mobile number, 3 the file number, and 4 and 5 are hidden. Fewer columns
                    ' would throw here, and the Catch would report it.
                    .Columns(0).Visible = False
                    .Columns(1).HeaderCell.Value = "Customer Name"
                    .Columns(2).HeaderCell.Value = "Mobile"
                    .Columns(3).HeaderCell.Value = "File#"
                    .Columns(4).Visible = False
                    .Columns(5).Visible = False
                End With
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, msgTitle)
                Exit Sub
            End Try
        End If
        ' Reached only after a successful search, since both the blank case and the Catch exit
        ' early.
        gridResult.Visible = True
        pPoss.Visible = True
        Label29.Visible = True
    End Sub
    ''' <summary>
    ''' Builds its own query instead of calling PatientSearch. N True matches the text against regno
    ''' or mobile, and N False against first or last name. A filter is added only when the text is
    ''' not blank and cmbSePatient.SelectedIndex is 3. Otherwise every patient is listed.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim srch As String = ""
        ' Single quotes are doubled so the text stays inside the SQL literal, e.g. O'Neil becomes
        ' O''Neil.
        Dim srchText As String = Replace(Trim(txtSePatient.Text), "'", "''")
        If N Then
            If Trim(txtSePatient.Text) <> "" Then
                If cmbSePatient.SelectedIndex = 3 Then
                    If srch = "" Then
                        srch = "(PATIENT_DETAILS.patient_regno like '%" & srchText & "%' or patient_Details.patient_mobile like '%" & srchText & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                    Else
                        srch = " and (PATIENT_DETAILS.patient_regno like '%" & srchText & "%' or patient_Details.patient_mobile like '%" & srchText & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                    End If
                End If
            End If
        Else
            If Trim(txtSePatient.Text) <> "" Then
                If cmbSePatient.SelectedIndex = 3 Then
                    If srch = "" Then
                        srch = "(PATIENT_DETAILS.patient_firstname like '%" & srchText & "%' or patient_Details.patient_lastname like '%" & srchText & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                    Else
                        srch = " and (PATIENT_DETAILS.patient_firstname like '%" & srchText & "%' or patient_Details.patient_lastname like '%" & srchText & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                    End If
                End If
            End If
        End If
        State()
        ds.Tables.Clear()
        ' The six selected columns are id, title plus full name, mobile, regno, first name and
        ' last name. This matches the column layout set below and the cell indexes read in
        ' gridResult_CellClick.
        Sql = "Select Patient_Details.patientId,Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_mi+' '+Patient_Details.patient_lastname as PatientNameo,Patient_Details.patient_mobile,Patient_Details.patient_regno,Patient_Details.patient_firstname,Patient_Details.patient_lastname from Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId"
        ' A filtered result is sorted by regno ascending, and the unfiltered list by regno
        ' descending.
        If srch <> "" Then
            Sql = Sql + " where (" & srch & ") ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql = Sql & " ORDER BY Patient_Details.patient_regno Desc"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        gridResult.DataSource = ds.Tables("PATIENT_DETAILS")
        With gridResult
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer Name"
            .Columns(2).HeaderCell.Value = "Mobile"
            .Columns(3).HeaderCell.Value = "File#"
            .Columns(4).Visible = False
            .Columns(5).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Takes the id from hidden column 0, the last name from hidden column 5 and the first name
    ''' from hidden column 4 of the clicked row. Any failure, such as a null cell value, is
    ''' swallowed and leaves the panel open.
    ''' </summary>
    Private Sub gridResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Dim I As Int16
        Try
            With gridResult
                I = .CurrentCell.RowIndex
                patientId = .Rows(I).Cells(0).Value.ToString
                ' clickS is set before txtSePatient changes, so it is already True when the
                ' TextChanged search runs.
                clickS = True
                ' Read before txtSePatient is set, since its new search refills the grid.
                PatLastName.Text = .Rows(I).Cells(5).Value.ToString
                txtSePatient.Text = .Rows(I).Cells(4).Value.ToString
                cmbSePatient.SelectedIndex = 0
                PatLastName.Enabled = True
            End With
            ' Hiding comes last because setting txtSePatient reruns PASESR, which makes the grid
            ' and panel visible again.
            gridResult.Visible = False
            pPoss.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Each Leave handler passes its box's text through upper when focus moves away. The same is
    ''' done for the middle initial, last name, address, state, city, email, medication and notes
    ''' boxes.
    ''' </summary>
    Private Sub txtFirstname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstname.Leave
        txtFirstname.Text = upper(txtFirstname.Text)
    End Sub

    Private Sub txtMI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMI.Leave
        txtMI.Text = upper(txtMI.Text)
    End Sub

    Private Sub txtLastName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.Leave
        txtLastName.Text = upper(txtLastName.Text)
    End Sub

    Private Sub txtAddress1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.Leave
        txtAddress1.Text = upper(txtAddress1.Text)
    End Sub

    Private Sub txtState_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtState.Leave
        txtState.Text = upper(txtState.Text)
    End Sub

    Private Sub txtCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Leave
        txtCity.Text = upper(txtCity.Text)
    End Sub

    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        txtEmail.Text = upper(txtEmail.Text)
    End Sub

    Private Sub txtMedication_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedication.Leave
        txtMedication.Text = upper(txtMedication.Text)
    End Sub

    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        txtNotes.Text = upper(txtNotes.Text)
    End Sub

    ''' <summary>
    ''' Blanks the picture box's image path and sets ClearI to 1. Any exception is ignored.
    ''' </summary>
    Private Sub cmdClearPh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearPh.Click
        Try
            pbPatient.ImageLocation = ""
            ClearI = 1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Closes the quick search result panel that PASESR made visible.
    ''' </summary>
    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label29.Click
        pPoss.Visible = False
        gridResult.Visible = False
    End Sub

    ''' <summary>
    ''' Index 1 sets Frm_Enum to PatientFile, calls closeallButNotThis for this form and opens
    ''' frmInsurance. The referral, group and genetic combos below follow the same pattern with
    ''' their own forms.
    ''' </summary>
    Private Sub cmbInsurance_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInsurance.SelectedIndexChanged
        If cmbInsurance.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmInsurance.Show()
        End If
    End Sub

    Private Sub cmbReferral_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReferral.SelectedIndexChanged
        If cmbReferral.SelectedIndex = 1 Then

            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmReferral.Show()
        End If
    End Sub

    Private Sub cmbGroup_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroup.SelectedIndexChanged
        If cmbGroup.SelectedIndex = 1 Then

            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmGroups.Show()
        End If
    End Sub

    Private Sub cmbGenitic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGenitic.SelectedIndexChanged
        If cmbGenitic.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmGenetic.Show()
        End If
    End Sub

    ''' <summary>
    ''' ReportState runs and the selection formula is emptied before validation, so a rejected
    ''' choice leaves no old formula behind. Index 1 picks the PAT_City report and index 2 the SEX
    ''' report. Any other valid index keeps whatever Gd_Report already held.
    ''' </summary>
    Private Sub cmdgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdgr.Click
        ReportState()
        Gs_SelectionFormula = ""
        ' Index 0 or the text "-select-" is treated as no choice and flagged on Cmbgraph through
        ' Err.
        If Cmbgraph.SelectedIndex = 0 Or Cmbgraph.Text = "-select-" Then
            Err.SetError(Cmbgraph, "Select Patient Graph")
        Else
            If Cmbgraph.SelectedIndex = 1 Then
                Gd_Report = ReportsType.PAT_City
            ElseIf Cmbgraph.SelectedIndex = 2 Then
                Gd_Report = ReportsType.SEX
            End If

            ' The formula wraps fields in braces and dates in # marks. Both bounds use the
            ' pickers' full DateTime values in their default string form, so the time of day on
            ' Dtto limits the end of the range.
            Gs_SelectionFormula = "{PATIENT_DETAILS.patient_entrydate} >=#" & Dtfrom.Value & "# and {PATIENT_DETAILS.patient_entrydate} <= #" & Dtto.Value & "#"
            frmReport.rptViewer.ShowGroupTreeButton = False
            frmReport.Show()
        End If
    End Sub

    Private Sub Cmbgraph_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmbgraph.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the add-country panel with an empty input box; Label59 closes it the same way.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Panel1.Visible = True
        TextBox2.Text = ""
    End Sub

    Private Sub Label59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label59.Click
        Panel1.Visible = False
        TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Adds a country to PATIENT_NATIONALITY. A blank entry is flagged and nothing is saved.
    ''' Otherwise the next id is computed, the row is inserted, cmbCountry is reloaded and the panel
    ''' is hidden.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Nums As Integer

        If Trim(TextBox2.Text) = "" Then
            Err.SetError(TextBox2, "Cannot leave this Field blank")
            Exit Sub
        Else
            ' Removes any error left on TextBox2 by an earlier blank attempt.
            Err.Clear()
            State()
            Sql = "Select Max(locationId) From PATIENT_NATIONALITY"
            cmd.CommandText = Sql
            ' The new id is one past the current maximum, e.g. a maximum of 12 gives 13.
            Nums = CInt(cmd.ExecuteScalar) + 1
            State()

            ' Quotes in the country name are doubled, as in subGridResult.
            Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)Values(" & Nums & ",'" & Replace(TextBox2.Text, "'", "''") & "')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox("Data was saved successfully")
            cmbCountry.Items.Clear()
            LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
            TextBox2.Text = ""
            Panel1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Empties the input but leaves the panel open.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the country selected in cmbCountry. Patients pointing at it
    ''' first have patient_nationality set to 0, then the country row is deleted. The form is then
    ''' cleared, the grid refreshed and cmbCountry reloaded.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        TextBox2.Text = ""
        Panel1.Visible = False

        If MsgBox("Are you sure you want to delete country " & vbCrLf & "and all data related with it?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()

            Dim patientIDs As New ArrayList
            ' The same GetItemData(cmbCountry, -1) value keys both this patient query and the
            ' delete below.
            Sql = "Select patientId From PATIENT_DETAILS Where patient_nationality=" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader

            If Dr.HasRows Then
                While Dr.Read()
                    patientIDs.Add(Dr("patientId"))
                End While
            End If

            ' The ids are collected and the reader closed before any update, because the same cmd
            ' runs the updates.
            Dr.Close()
            Dim patId As Integer = 0
            ' Each patient is updated on its own, so patients are detached before the country row
            ' disappears.
            For Each patId In patientIDs
                Sql = "update patient_Details set patient_nationality=0 where patientId =" & patId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next

            State()
            Sql = "Delete From PATIENT_NATIONALITY Where locationId =" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox("Data Was Deleted Successfuly", MsgBoxStyle.OkOnly, msgTitle)
            clearME()
            gridView()
        Else
            ' Answering No leaves before the reload, so cmbCountry keeps its current items and
            ' selection.
            Exit Sub
        End If

        cmbCountry.Items.Clear()
        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
    End Sub


    ''' <summary>
    ''' Changing either criteria combo reruns the search with the text already typed.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub
End Class
