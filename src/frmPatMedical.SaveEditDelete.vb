' Handles the medical visit form's record work. Clicking a row in gridPatMed loads its rx record
' into the edit controls and sets rxId, patientId and vis, which cmdEdit_Click and cmdDelete_Click
' then act on. Save inserts a new rx row and edit updates the row in rxId; both then write the
' blood group to patient_details on a second query of the same command. When vis is above 1,
' delete, and edit when searchtxt is empty, first switch to gridViewVis with the patient's visits
' and stop; closevisGrid later returns to the main grid. Typing in cmbDiagnosis filters an icd9
' lookup grid, and a clicked row is appended to the diagnosis text.
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the edit panel from the clicked row of gridPatMed by fixed column index and keeps
    ''' rxId, patientId and vis for edit and delete. Any exception while reading the row is
    ''' discarded, and the button states at the end are set either way.
    ''' </summary>
    Private Sub gridPatMed_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatMed.CellClick


        ' Clears the search flags. Setting the search combos to index 0 raises their
        ' SelectedIndexChanged handlers when the index actually changes, and those set SearchOpt
        ' to True again and may set SelectPat or SelectDoc.
        SearchOpt = False

        SelectDoc = False
        SelectPat = False
        cmbSePat.SelectedIndex = 0
        cmbSeDoctor.SelectedIndex = 0


        cmdEdit.Enabled = True
        Dim weightChk, tempChk, heightChk As Integer

        Try
            With gridPatMed
                Dim rowIndex As Short
                rowIndex = .CurrentCell.RowIndex

                rxId = .Rows(rowIndex).Cells(0).Value.ToString()

                patientId = .Rows(rowIndex).Cells(3).Value.ToString()
                ' IIf evaluates both branches, and a DBNull id becomes 0 before Val, so
                ' SelectCombo is given 0 instead of the conversion failing.
                SelectCombo(cmbPatient, Val(IIf(IsDBNull(.Rows(rowIndex).Cells(3).Value), 0, .Rows(rowIndex).Cells(3).Value)), "")

                SelectCombo(cmbDoctor, Val(IIf(IsDBNull(.Rows(rowIndex).Cells(4).Value), 0, .Rows(rowIndex).Cells(4).Value)), "")

                SelectCombo(cmbSeDoctor, Val(IIf(IsDBNull(.Rows(rowIndex).Cells(4).Value), 0, .Rows(rowIndex).Cells(4).Value)), "")
                txtsearchname.Text = .Rows(rowIndex).Cells(1).Value.ToString()
                pansepat.Visible = False
                ' PatNameLa keeps the patient's display text for the "All Visits For" label that
                ' edit and delete show.
                PatNameLa = cmbPatient.Text

                ' The date cell's text is converted implicitly to the picker's Date, and the
                ' picker's display format is then applied again.
                dtpDate.Value = .Rows(rowIndex).Cells(5).Value.ToString()

                CL_DateFormat(dtpDate)
                ApplyFormat(dtpDate)
                ' Vitals become text with the invariant culture, so a stored 36.6 shows as "36.6"
                ' with a point, which Val reads back the same on save or edit. A DBNull cell gives
                ' an empty box.
                txtWeight.Text = Convert.ToString(.Rows(rowIndex).Cells(6).Value, Globalization.CultureInfo.InvariantCulture)
                txtheight.Text = Convert.ToString(.Rows(rowIndex).Cells(7).Value, Globalization.CultureInfo.InvariantCulture)
                txtPulse.Text = Convert.ToString(.Rows(rowIndex).Cells(8).Value, Globalization.CultureInfo.InvariantCulture)
                txtRespiration.Text = Convert.ToString(.Rows(rowIndex).Cells(9).Value, Globalization.CultureInfo.InvariantCulture)
                txtBPSys.Text = Convert.ToString(.Rows(rowIndex).Cells(10).Value, Globalization.CultureInfo.InvariantCulture)
                txtBPDias.Text = Convert.ToString(.Rows(rowIndex).Cells(11).Value, Globalization.CultureInfo.InvariantCulture)
                txtTemp.Text = Convert.ToString(.Rows(rowIndex).Cells(12).Value, Globalization.CultureInfo.InvariantCulture)
                ' Cell 13 is the temperature unit flag. 0 checks rbC and any other number checks
                ' rbF, the mapping that save and edit write.
                tempChk = Val(.Rows(rowIndex).Cells(13).Value.ToString())
                If tempChk = 0 Then
                    rbC.Checked = True
                Else
                    rbF.Checked = True
                End If
                txtCompla.Text = .Rows(rowIndex).Cells(14).Value.ToString()
                txtTest.Text = .Rows(rowIndex).Cells(15).Value.ToString()
                txtResults.Text = .Rows(rowIndex).Cells(16).Value.ToString()

                txtDignosis.Text = .Rows(rowIndex).Cells(18).Value.ToString()
                txtPrescri.Text = .Rows(rowIndex).Cells(19).Value.ToString()
                ' Cell 20 holds the value saved from weightChk. 0 checks rbK and anything else
                ' checks rbP, the same mapping that save and edit write.
                weightChk = Val(.Rows(rowIndex).Cells(20).Value.ToString())
                If weightChk = 0 Then
                    rbK.Checked = True
                Else
                    rbP.Checked = True
                End If
                ' Cell 24 is the height unit flag. 0 checks RDcm and anything else checks RDft,
                ' matching heightChk in save and edit.
                heightChk = Val(.Rows(rowIndex).Cells(24).Value.ToString())
                If heightChk = 0 Then
                    RDcm.Checked = True
                Else
                    RDft.Checked = True
                End If
                ' vis is kept from cell 21 and compared as a number in delete and edit, where a
                ' value above 1 opens the visits grid.
                vis = .Rows(rowIndex).Cells(21).Value.ToString()
                txtblood.Text = .Rows(rowIndex).Cells(22).Value.ToString()
                txttreate.Text = .Rows(rowIndex).Cells(23).Value.ToString()

                Gs_SelectionFormula = ""
                ' Builds the report selection formula for this patient and record. With patientId
                ' "12" and rxId 40 it reads {PATIENT_DETAILS.patientId}=12 And {Rx.rxid}=40.
                Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}=" & patientId & " And {Rx.rxid}=" & rxId

            End With
        Catch ex As Exception
        End Try
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        ' Save stays disabled while a loaded row is shown, so that row is changed only through
        ' edit or delete.
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Deletes the rx record in rxId after a Yes/No confirmation. From the main grid, a patient
    ''' whose vis is above 1 is first shown gridViewVis with all visits and the method exits, so the
    ''' record is picked there. With vis of 1 or less, or with the visits grid already showing, the
    ''' delete proceeds.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        If Not (gridViewVis.Visible) Then

            If (vis > 1) Then
                gridPatMed.Visible = False
                gridViewVis.Visible = True

                GridViewVisit()
                cmdCloseVis.Visible = True
                cmbPatient.Enabled = False
                Label11.Visible = True
                Label11.Text = "All Visits For : " & PatNameLa
                Exit Sub
            End If
        End If

        ' An rxId of 0 means no record is loaded, and nothing happens.
        If rxId = 0 Then
        Else

            ' A No answer exits without clearing the form. A Yes deletes the row, reports it and
            ' clears the form.
            If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                State()

                Sql = "delete * from rx where rxId=" & rxId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
                clearME()
            Else
                Exit Sub
            End If
            clearME()
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new rx record from the form, then writes the blood group to the chosen patient.
    ''' The checks run in this order: TextValidation, the Access_PatMedical permission, then a
    ''' patient and a doctor that are not the blank entry. Any failed check exits before a database
    ''' call.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not TextValidation(Me) Then Exit Sub
        If Not MoSch.Access_PatMedical Then

            ' Without the permission every answer exits. Yes also opens the registration page in
            ' the default browser, and a failure to start it shows an error.
            Select Case MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic)
                Case MsgBoxResult.Yes

                    Try
                        System.Diagnostics.Process.Start("http://www.clinic-vendor.example/register.asp")

                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                    End Try

                    Exit Sub
                Case MsgBoxResult.No
                    Exit Sub
            End Select
            Exit Sub
        End If
        ' Index 0 of cmbPatient and cmbDoctor is the blank entry, so choosing it marks the combo
        ' with a message and stops.
        If (cmbPatient.SelectedIndex = 0) Then
            Err.SetError(cmbPatient, "Cannot leave this Field blank")
            Exit Sub
        End If
        ' Removes the patient's mark once it passes, before the doctor is checked.
        Err.Clear()
        If cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Cannot leave this Field blank")
            Exit Sub
        End If
        Err.Clear()

        Dim weight, height, pulse, respiration, systolic As Double
        Dim diastolic, temperator As Double
        Dim tempChk, weightChk, heightChk As String
        ' An empty box is stored as 0. Val reads the point that IsNumber keeps as the decimal mark,
        ' whatever the machine's culture.
        If Trim(txtWeight.Text) = "" Then
            weight = 0
        Else : weight = Val(txtWeight.Text)
        End If
        ' Val reads up to the first character that cannot belong to a number, so "1.75m" gives
        ' 1.75 and "abc" gives 0. The same holds for every vital box.
        If Trim(txtheight.Text) = "" Then
            height = 0
        Else : height = Val(txtheight.Text)
        End If

        If Trim(txtPulse.Text) = "" Then
            pulse = 0
        Else : pulse = Val(txtPulse.Text)
        End If

        If Trim(txtRespiration.Text) = "" Then
            respiration = 0
        Else : respiration = Val(txtRespiration.Text)
        End If

        If Trim(txtBPSys.Text) = "" Then
            systolic = 0
        Else : systolic = Val(txtBPSys.Text)
        End If

        If Trim(txtBPDias.Text) = "" Then
            diastolic = 0
        Else : diastolic = Val(txtBPDias.Text)
        End If

        If Trim(txtTemp.Text) = "" Then
            temperator = 0
        Else : temperator = Val(txtTemp.Text)

        End If

        ' The unit flags are held as the strings "0" or "1" and pasted into the SQL text. rbC maps
        ' to 0, which CellClick reads back from cell 13.
        If rbC.Checked = True Then tempChk = 0 Else tempChk = 1
        ' weightChk is stored in rx_weightch, and the row grid reads it back from cell 20. rbK
        ' gives 0 and rbP gives 1.
        If rbK.Checked = True Then weightChk = 0 Else weightChk = 1
        ' heightChk uses 0 for RDcm and 1 for RDft, read back from cell 24.
        If RDcm.Checked = True Then heightChk = 0 Else heightChk = 1

        State()
        ' The command is shared, so parameters left from an earlier query are removed before the
        ' six text fields are bound.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@complaints", Trim(txtCompla.Text))
        cmd.Parameters.AddWithValue("@tests", Trim(txtTest.Text))
        cmd.Parameters.AddWithValue("@results", Trim(txtResults.Text))
        cmd.Parameters.AddWithValue("@diagnosis", txtDignosis.Text)
        cmd.Parameters.AddWithValue("@pres", Trim(txtPrescri.Text))
        cmd.Parameters.AddWithValue("@treate", txttreate.Text)
        ' OLE DB ignores parameter names and binds each ? by position, so the six parameters above
        ' must stay in the order of the ?s here: complaints, tests, results, diagnosis, pres, then
        ' treate after weightChk.
        cmd.CommandText = "insert into rx(rx_patient,rx_doctor,rx_visited_date,rx_weight,rx_height,rx_pulse,rx_respiration,rx_systolic,rx_diastolic,rx_temperator,rx_tempchk,rx_complaints,rx_tests,rx_results,rx_diagnosistxt,rx_pres,rx_weightch,Treate,rx_hieghtchk)values('" & GetItemData(cmbPatient) & "','" & GetItemData(cmbDoctor) & "','" & Format(dtpDate.Value, LocalFormat) & "'," & Str(weight) & "," & Str(height) & "," & Str(pulse) & "," & Str(respiration) & "," & Str(systolic) & "," & Str(diastolic) & "," & Str(temperator) & "," & tempChk & ",?,?,?,?,?," & weightChk & ",?," & heightChk & ")"
        ' Numbers go in through Str, which always writes a point and puts a space before a
        ' positive number, so 72.5 becomes " 72.5". Patient and doctor ids come from GetItemData,
        ' and the date comes from Format with LocalFormat.
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@blood", txtblood.Text)
        ' The blood group is written after the insert with its own single ? parameter, which is
        ' why the insert's text parameters were cleared first.
        Sql = "update patient_details set patient_Blood=? where patientId=" & GetItemData(cmbPatient)
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        clearME()
        gridView()
    End Sub

    ''' <summary>
    ''' Opening the diagnosis drop-down shows the icd9 lookup grid that gridViewDia fills.
    ''' </summary>
    Private Sub cmbDiagnosis_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDown
        gridViewDiagnosis.Visible = True

    End Sub

    ''' <summary>
    ''' Loads icd9 rows into gridViewDiagnosis. When cmbDiagnosis has text, they are filtered as a
    ''' prefix match on code or description. Both ? take the same trimmed text plus "%", so typing
    ''' "25" matches codes or descriptions that begin with "25". Empty text loads every row.
    ''' </summary>
    Public Sub gridViewDia()
        Dim search As String = ""

        If Trim(cmbDiagnosis.Text) <> "" Then

            search = "code like ?"
            search = search & " or description like ?"

        End If
        State()
        ds.Tables.Clear()
        cmd.Parameters.Clear()
        If Not search = "" Then
            cmd.Parameters.AddWithValue("@code", Trim(cmbDiagnosis.Text) & "%")
            cmd.Parameters.AddWithValue("@description", Trim(cmbDiagnosis.Text) & "%")
            cmd.CommandText = "SELECT id,code,description from icd9 where (" & search & ")"
        Else
            cmd.CommandText = "SELECT id,code,description from icd9"
        End If
        ad.SelectCommand = cmd
        ad.Fill(ds, "icd9")
        cmd.Parameters.Clear()
        gridViewDiagnosis.DataSource = ds.Tables("icd9")

        With gridViewDiagnosis
            ' Column 0 is the id. It is hidden here, but the cell click reads it into icd9ID.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Code"
            .Columns(2).HeaderCell.Value = "Description"
        End With


    End Sub

    ''' <summary>
    ''' Appends the clicked code and description to txtDignosis, keeping its earlier text, and hides
    ''' the lookup grid. Code and description are joined with no separator and each pick ends with a
    ''' newline, so "250.0" with "Diabetes" adds "250.0Diabetes" as its own line.
    ''' </summary>
    Private Sub gridViewDiagnosis_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewDiagnosis.CellClick
        Try
            Dim prevDiagnosis As String

            prevDiagnosis = txtDignosis.Text

            With gridViewDiagnosis

                Dim rowIndex As Short
                rowIndex = .CurrentCell.RowIndex

                icd9ID = .Rows(rowIndex).Cells(0).Value.ToString()
                Dim code As String = .Rows(rowIndex).Cells(1).Value.ToString()
                Dim descrip As String = .Rows(rowIndex).Cells(2).Value.ToString()
                txtDignosis.Text = prevDiagnosis & code & descrip & vbNewLine
                gridViewDiagnosis.Visible = False

            End With

        Catch ex As Exception

        End Try
        ' Emptying cmbDiagnosis raises TextChanged, which hides the grid and readies the box for
        ' the next search. This runs even if reading the row failed.
        cmbDiagnosis.Text = ""
    End Sub

    ''' <summary>
    ''' Each non-empty change runs gridViewDia again, so the lookup narrows as the user types.
    ''' Clearing the text hides the grid.
    ''' </summary>
    Private Sub cmbDiagnosis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.TextChanged

        If Not (cmbDiagnosis.Text = "") Then
            gridViewDiagnosis.Visible = True
            gridViewDia()

        Else
            gridViewDiagnosis.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Closing the drop-down with no text hides the grid. With text, the filtered grid stays up for
    ''' a click.
    ''' </summary>
    Private Sub cmbDiagnosis_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDownClosed
        If (cmbDiagnosis.Text = "") Then
            gridViewDiagnosis.Visible = False
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Updates the rx record in rxId from the form and writes the blood group to the patient, after
    ''' the same validation and permission checks as save. When searchtxt is empty, the visits grid
    ''' is hidden and vis is above 1, it first shows gridViewVis, locks the patient and blood boxes
    ''' and exits, so the record is picked there.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If Not TextValidation(Me) Then Exit Sub


        If Not MoSch.Access_PatMedical Then

            Select Case MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic)
                Case MsgBoxResult.Yes

                    Try
                        System.Diagnostics.Process.Start("http://www.clinic-vendor.example/register.asp")

                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                    End Try

                    Exit Sub
                Case MsgBoxResult.No
                    Exit Sub
            End Select
            Exit Sub
        End If

        Dim tempChk, weightChk, heightChk As String

        If (searchtxt = "") Then
            If Not gridViewVis.Visible Then
                If (vis > 1) Then
                    gridPatMed.Visible = False
                    gridViewVis.Visible = True
                    cmbPatient.Enabled = False
                    GridViewVisit()
                    cmdCloseVis.Visible = True
                    Label11.Visible = True
                    Label11.Text = "All Visits For : " & PatNameLa

                    txtblood.Enabled = False
                    Exit Sub
                End If
            End If
        End If
        ' An rxId of 0 means no record is loaded, so the form is cleared instead of updated.
        If rxId = 0 Then
            MsgBox("There is no Data to update ... ")
            clearME()
            Exit Sub
        Else

            If cmbPatient.SelectedIndex = 0 Then
                Err.SetError(cmbPatient, "Cannot leave this Field blank")
                Exit Sub
            End If
            Err.Clear()
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(cmbDoctor, "Cannot leave this Field blank")
                Exit Sub
            End If
            Err.Clear()

            ' The unit flags use the same 0/1 mapping as save, so a record edited without changes
            ' keeps its units.
            If rbC.Checked = True Then tempChk = 0 Else tempChk = 1
            If rbK.Checked = True Then weightChk = 0 Else weightChk = 1
            If RDcm.Checked = True Then heightChk = 0 Else heightChk = 1

            State()
            cmd.Parameters.Clear()
            ' As in save, the vital signs are sent as numbers, an empty box as 0.
            cmd.Parameters.AddWithValue("@weight", Val(txtWeight.Text))
            cmd.Parameters.AddWithValue("@height", Val(txtheight.Text))
            cmd.Parameters.AddWithValue("@pulse", Val(txtPulse.Text))
            cmd.Parameters.AddWithValue("@respiration", Val(txtRespiration.Text))
            cmd.Parameters.AddWithValue("@systolic", Val(txtBPSys.Text))
            cmd.Parameters.AddWithValue("@diastolic", Val(txtBPDias.Text))
            cmd.Parameters.AddWithValue("@temperator", Val(txtTemp.Text))
            ' These parameters and the seven vitals above bind the update's ?s by position: the
            ' vitals, then complaints, tests, results, diagnosis and pres, then treate after
            ' rx_weightch.
            cmd.Parameters.AddWithValue("@complaints", Trim(txtCompla.Text))
            cmd.Parameters.AddWithValue("@tests", Trim(txtTest.Text))
            cmd.Parameters.AddWithValue("@results", Trim(txtResults.Text))
            cmd.Parameters.AddWithValue("@diagnosis", txtDignosis.Text)
            cmd.Parameters.AddWithValue("@pres", Trim(txtPrescri.Text))
            cmd.Parameters.AddWithValue("@treate", txttreate.Text)
            Sql = "update rx set rx_patient='" & GetItemData(cmbPatient) & "',rx_doctor='" & GetItemData(cmbDoctor) & "',rx_visited_date='" & Format(dtpDate.Value, LocalFormat) & "',rx_weight=?,rx_height=?,rx_pulse=?,rx_respiration=?,rx_systolic=?,rx_diastolic=?,rx_temperator=?,rx_tempchk=" & tempChk & ",rx_complaints=?,rx_tests=?,rx_results=?,rx_diagnosistxt=?,rx_pres=?,rx_weightch=" & weightChk & ",Treate=?,rx_hieghtchk=" & heightChk & " where rxId=" & rxId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@blood", txtblood.Text)
            Sql = "update patient_details set patient_Blood=? where patientId=" & GetItemData(cmbPatient)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' After the update the form returns to new-record mode. Save is on and edit off,
            ' patient and doctor go back to their blank entries, and the date is set to today.
            cmdSave.Enabled = True
            cmdEdit.Enabled = False
            cmbPatient.SelectedIndex = 0
            cmbPatient.Enabled = True
            cmbDoctor.SelectedIndex = 0
            cmbDoctor.Enabled = True
            dtpDate.Value = Today
            CL_DateFormat(dtpDate)
            ApplyFormat(dtpDate)
            dtpDate.Enabled = True
            ' Clearing searchtxt makes the next edit check vis again before it updates.
            searchtxt = ""

            MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
            clearME()
            gridView()

        End If
    End Sub

    ''' <summary>
    ''' Records that a patient search is wanted. SelectPat becomes True only after the first change
    ''' event, and only when txtsearchname has text.
    ''' </summary>
    Private Sub cmbSePat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSePat.SelectedIndexChanged
        SearchOpt = True
        If SearchOpt Then
            ' The first change event only sets firstLoadPat and is not counted as a search
            ' choice.
            If Not firstLoadPat Then
                firstLoadPat = True
                Exit Sub
            End If
            If (txtsearchname.Text = "") Then
                SelectPat = False
                Exit Sub
            End If
            SelectPat = True
        End If
    End Sub

    ''' <summary>
    ''' The doctor search works the same way. SelectDoc becomes True only for a real doctor above
    ''' index 0, and the first change event after load is skipped.
    ''' </summary>
    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        SearchOpt = True
        If SearchOpt Then
            If Not firstLoadDoc Then
                firstLoadDoc = True
                Exit Sub
            End If
            If cmbSeDoctor.SelectedIndex <= 0 Then
                SelectDoc = False
                Exit Sub
            End If
            SelectDoc = True
        End If
    End Sub

    Private Sub cmdCloseVis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCloseVis.Click
        clearME()
    End Sub

    ''' <summary>
    ''' Switches from the visits grid back to gridPatMed, calls gridView, and returns the buttons
    ''' and the patient combo to new-record mode.
    ''' </summary>
    Private Sub closevisGrid()
        gridViewVis.Visible = False
        gridPatMed.Visible = True
        gridView()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        Label11.Visible = False
        cmdCloseVis.Visible = False
        cmbPatient.Enabled = True
    End Sub


End Class
