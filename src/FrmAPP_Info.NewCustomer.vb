' Registers a new patient from this form's quick-entry panel, or passes the typed details on to
' the full patient file form. The save handler checks the trial cap and validates the fields in
' order. It then builds a file number from the setup row, inserts the patient and a disease link
' under the same id, and reads the row back to fill the appointment's patient fields. Both
' database steps use one shared command object, so its text and parameters are replaced before
' each query.
Imports MySql.Data.MySqlClient

Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim PatientFileNumber As String
        Dim OLDpatDocId As Integer
        Dim OLDpatName As String
        Dim OLDpatMobile As String
        Dim NUMOFPAT As Integer
        ' In trial mode the patient count gates saving. With ten or more rows the handler exits
        ' whichever answer is given, after optionally opening the registration page.
        If ISTrial = True Then
            State()
            cmd.CommandText = "Select Count(patientId) from patient_details"
            NUMOFPAT = cmd.ExecuteScalar
            If NUMOFPAT >= 10 Then
                If MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = vbYes Then
                    Try
                        Process.Start("http://www.vendor.example/MitaTo/BodyCare_gate.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        ' Index 0 of each combo means no choice. Each check exits at the first missing field, so
        ' only one error shows at a time.
        If cmbTitle.SelectedIndex = 0 Then
            ErrProvider.SetError(cmbTitle, "Please Select Patient Title")
            Exit Sub
        End If
        ErrProvider.Clear()
        If Trim(TXTFirst.Text) = "" Then
            ErrProvider.SetError(TXTFirst, "Please Enter Patient First Name")
            Tips.SetToolTip(TXTFirst, "Please Enter Patient First Name")
            TXTFirst.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If Trim(TXTLast.Text) = "" Then
            ErrProvider.SetError(TXTLast, "Please Enter Patient last Name")
            Tips.SetToolTip(TXTLast, "Please Enter Patient last Name")
            TXTLast.Focus()
            Exit Sub
        End If
        If Trim(TXTMob.Text) = "" Then
            ErrProvider.SetError(TXTMob, "Please Enter Patient Mobile")
            Tips.SetToolTip(TXTMob, "Please Enter Patient Mobile")
            TXTMob.Focus()
            Exit Sub
        End If

        ErrProvider.Clear()
        If cmbSex.SelectedIndex = 0 Then
            ErrProvider.SetError(cmbSex, "Please Select Patient Sex")
            Exit Sub
        End If
        ErrProvider.Clear()
        If ComboBox2.SelectedIndex = 0 Then
            Tips.SetToolTip(ComboBox2, "Please Select Doctor")
            ErrProvider.SetError(ComboBox2, "Please Select Doctor")
            ComboBox2.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        State()
        '*********************************************[Generate FileNo]*********************************************************************

        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()
        ' With no setup row, numbering falls back to FileNoNone with an empty prefix instead of
        ' failing.
        If Dr.HasRows Then
            Gd_Patient_File_No = CType(Dr("setup_patient_file_no"), FileNoType)
            Gs_Patient_File_Prefix = Dr("setup_patient_file_prefix")
        Else
            Gd_Patient_File_No = FileNoType.FileNoNone
            Gs_Patient_File_Prefix = ""
        End If

        ' The generated number is bound below as @regno.
        PatientFileNumber = Gfn_GenerateFileNo("patient_details", "patient_regno", Gd_Patient_File_No, Gs_Patient_File_Prefix) 'Generate Patient File Number

        '******************************************************************************************************************

        If Not Dr.IsClosed Then Dr.Close()

        Strsql = "insert into PATIENT_DETAILS(patient_firstname,patient_mi,patient_lastname,patient_doctor,patient_mobile,patient_status,patient_title,patient_regno,patient_sex,patient_entrydate,patient_dob,patient_disease) "
        ' Doctor and title are stored as the combos' item data, while sex is stored as the raw
        ' selected index; picking the item at index 2 stores 2. Entry date and date of birth both
        ' get the current time, and status 0 and disease 28 are fixed.
        Strsql = Strsql & "values(@firstname,@mi,@lastname," & GetItemData(ComboBox2, -1) & ",@mobile,0, " & GetItemData(cmbTitle, -1) & ",@regno," & cmbSex.SelectedIndex & ",'" & Format(Now, LocalFormat) & "','" & Format(Now, LocalFormat) & "',28)" 'Insert Data Query

        cmd.CommandText = Strsql
        ' Parameters are cleared first because the command is shared, so any left from an earlier
        ' query would be sent with this insert.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@firstname", TXTFirst.Text)
        cmd.Parameters.AddWithValue("@mi", TXTMed.Text)
        cmd.Parameters.AddWithValue("@lastname", TXTLast.Text)
        cmd.Parameters.AddWithValue("@mobile", TXTMob.Text)
        cmd.Parameters.AddWithValue("@regno", PatientFileNumber)
        cmd.ExecuteNonQuery() 'Execute query
        ' Cleared again so the concatenated queries that follow carry no stale parameters.
        cmd.Parameters.Clear()
        ' The new patient's id is the one this connection's insert just gave.
        Sql = "Select @@IDENTITY"
        cmd.CommandText = Sql
        patientId = cmd.ExecuteScalar()
        ' Links the new patient to disease 28, the same value just written on the patient row.
        Sql = "insert into patient_diseases (patientid,diseaseid) values(" & patientId & ",28 )"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        If Not Dr.IsClosed Then Dr.Close()
        ' Reads the saved row back, joining first and last name with a space as Name. This fills
        ' the patient box, mobile and doctor combo on this form.
        Sql = "SELECT patientId, patient_firstname + ' ' + patient_lastname AS Name , patient_doctor, patient_mobile FROM PATIENT_DETAILS where patientId =" & patientId
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dr.Read()
        OLDpatName = Dr!Name
        OLDpatMobile = Dr!patient_mobile
        OLDpatDocId = Dr!patient_doctor
        Txtpatient.Text = OLDpatName
        TxtMobile.Text = OLDpatMobile
        SelectCombo(cmbDoctor, OLDpatDocId, "")
        If Not Dr.IsClosed Then Dr.Close()

        MsgBox("Data Saved Successfully!!!", MsgBoxStyle.Information, Clinic)
        ' Resetting the combos to index 0 makes the next save start from the no-choice state, and
        ' hiding both panels closes the quick-entry view.
        TXTFirst.Text = ""
        TXTLast.Text = ""
        TXTMob.Text = ""
        cmbTitle.SelectedIndex = 0
        PatientFileNumber = ""
        cmbSex.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        Panel1.Visible = False
        PnlPatient.Visible = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes the other open forms with Appointment as the kept form name, then opens the
        ' patient file form and copies the typed names, mobile, title, doctor and patient id into
        ' it.
        Frm_Enum = FormName.Appointment
        closeallButNotThis(Me, Frm_Enum, True)
        frmPatFile.Show()
        frmPatFile.txtFirstname.Text = TXTFirst.Text
        frmPatFile.txtLastName.Text = TXTLast.Text
        frmPatFile.txtMI.Text = TXTMed.Text
        frmPatFile.txtMobile.Text = TXTMob.Text
        SelectCombo(frmPatFile.cmbDoctor, CInt(DocID), "")
        SelectCombo(frmPatFile.cmbTitle, GetItemData(cmbTitle, -1), "")
        frmPatFile.patientId = CInt(PatId)
        PnlPatient.Visible = False
        ' Save is disabled and Edit enabled, so the opened file is treated as an existing record
        ' to edit rather than a new one.
        frmPatFile.cmdSave.Enabled = False
        frmPatFile.cmdEdit.Enabled = True
    End Sub
End Class
