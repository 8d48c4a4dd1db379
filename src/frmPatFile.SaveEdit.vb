' Saves the patient form to the patient_details table, either as an update of the row picked by
' patientId (cmdEdit_Click) or as a new row (cmdSave_Click). Both handlers run the same chain of
' field checks, mark the first failing control through the Err error provider and leave early.
' Each then fills in a file number if none was typed, builds the disease code list from the
' checked list box, and copies or deletes the patient photo before binding the same set of
' parameters. They share ImagePath, imageCell, ClearI and Path, which these handlers only read,
' apart from clearing ImagePath. Every successful save ends with clearME and gridView.
Imports System.Data.SqlClient
Imports System.IO
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    '------------ Start Get Patient Photo file to save in Database
    Private ImagePath As String
    ''' <summary>
    ''' File deleted when the photo is cleared, that is when ClearI is not 0.
    ''' </summary>
    Private imageCell As String
    ''' <summary>
    ''' Selects the photo step. 0 copies the file chosen in ofdPatientPhoto to ImagePath, and any
    ''' other value deletes imageCell and stores no image.
    ''' </summary>
    Private ClearI As Byte
    '------------- End
    ' The program folder, ending in a backslash.
    Private patpath As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c) & "\"
    ''' <summary>
    ''' Chooses the photo folder to create. When it is empty the folder is patpath &amp;
    ''' "Images\PatPhoto", otherwise Path &amp; "\PatPhoto". The copy target is still ImagePath in
    ''' both cases.
    ''' </summary>
    Private Path As String

    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtInsurance As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its FileName is the source of the photo copy.
    ''' </summary>
    Friend WithEvents ofdPatientPhoto As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' One provider serves every field check. Err.Clear() removes the marks on all controls, so a
    ''' check that passes also wipes an earlier mark.
    ''' </summary>
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtoccupation As System.Windows.Forms.TextBox
    Friend WithEvents txtemployeer As System.Windows.Forms.TextBox
    Friend WithEvents txtState As System.Windows.Forms.TextBox

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        'Start Code Changes Before Edit
        ' The form-wide check runs first. If it fails, the method returns before any field marks
        ' are set.
        If Not TextValidation(Me) Then Exit Sub
        ' Built before the checks so that both the try branch and the catch branch below can use
        ' it.
        Dim Disease As String = ""
        ' The codes of the checked diseases, each followed by a comma; "Select All" adds a leading 0.
        For intC As Integer = 0 To clbDisease.Items.Count - 1
            ' Example: with the items at indexes 1 and 3 checked and item data 4 and 7, Disease
            ' becomes "4,7,".
            If clbDisease.GetItemChecked(intC) Then Disease = Disease & GetItemData(clbDisease, intC) & ","
        Next
        Try
            'Start Patient Code Checking 
            If cmbTitle.SelectedIndex = 0 Then
                Err.SetError(Me.cmbTitle, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            'start
            If txtFirstname.Text = "" Then
                Err.SetError(Me.txtFirstname, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            '---------------------------------------
            If txtLastName.Text = "" Then
                Err.SetError(Me.txtLastName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            '---------------------------------------
            If cmbCountry.SelectedIndex = 0 Then
                Err.SetError(Me.cmbCountry, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            'start Code add 11/10/2007
            If Trim(txtEmail.Text) <> "" Then
                If Not ChkValidEmail(Trim(txtEmail.Text)) Then
                    Err.SetError(Me.txtEmail, "Enter valed Email Address")
                    txtEmail.Focus()
                    txtEmail.SelectAll()
                    Exit Sub
                Else
                    Err.Clear()
                End If
            Else
                Err.Clear()
            End If
            'end  Code add 11/10/2007
            If txtFile.Text = "" Then
                ' Enabled becomes the result of comparing Gd_Patient_File_No with
                ' FileNoType.FileNoManual; this is not an assignment.
                txtFile.Enabled = Gd_Patient_File_No = FileNoType.FileNoManual
                ' This runs before the sex, doctor and mobile checks. If one of those fails,
                ' txtFile keeps the generated number for the next attempt.
                txtFile.Text = Gfn_GenerateFileNo("patient_details", "patient_regno", Gd_Patient_File_No, Gs_Patient_File_Prefix)
            End If
            '-------------------------------------------
            If cmbSex.SelectedIndex = 0 Then
                Err.SetError(Me.cmbSex, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            '-------------------------------------------
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(Me.cmbDoctor, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            '-------------------------------------------------------------------------
            If txtMobile.Text = "" Then
                Err.SetError(Me.txtMobile, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            '--------------------------------------
            ' Errors from creating the folder, copying or deleting the photo are swallowed. The
            ' record update below still runs, and @image gets whatever ImagePath holds at that
            ' point.
            Try

                ' CreateDirectory is called only when the folder is missing. Example: with Path
                ' empty and patpath "C:\App\", the folder is "C:\App\Images\PatPhoto".
                If Path = "" Then
                    If Not Directory.Exists(patpath + "Images\PatPhoto") Then Directory.CreateDirectory(patpath + "Images\PatPhoto")
                Else
                    If Not Directory.Exists(Path + "\PatPhoto") Then Directory.CreateDirectory(Path + "\PatPhoto")
                End If
                ' If the copy fails, for example because no source file was chosen, the exception
                ' is caught below and ImagePath keeps its current value.
                If ClearI = 0 Then
                    System.IO.File.Copy(ofdPatientPhoto.FileName, ImagePath, True)
                Else
                    System.IO.File.Delete(imageCell)
                    ImagePath = ""
                End If
            Catch ex As Exception

            End Try

            State()
            Sql = "update patient_details set patient_title=@title,patient_firstname=@firstname" & _
            ",patient_lastname=@lastname,patient_mi=@mi,patient_regno=@regno" & _
                ",patient_phone=@phone,patient_fax=@fax,patient_mobile=@mobile" & _
                ",patient_sex=@sex,patient_doctor=@doctor,patient_dob=@dob" & _
                ",patient_address1=@address1,patient_address2=@address2" & _
                ",patient_zip=@zip,patient_city=@city,patient_state=@state" & _
                ",patient_country=@country,patient_nationality=@nationality" & _
                ",patient_email=@email,patient_insurance=@insurance,patient_insurance_no=@insurance_no" & _
                ",patient_reference=@reference,patient_group=@group,patient_medication=@medication" & _
                ",patient_disease=@disease,patient_genitic=@genitic" & _
                ",patient_image=@image,patinet_notes=@notes,Patient_Marital =@marital" & _
                ",Patient_employeer =@employeer,Patient_occupation=@occupation" & _
                ",patient_status = 1 where patientId=@patientId"
            ' cmd carries parameters from earlier use. Clearing them first keeps the command from
            ' holding two parameters of the same name.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@title", CStr(GetItemData(Me.cmbTitle)))
            cmd.Parameters.AddWithValue("@firstname", Trim(txtFirstname.Text))
            cmd.Parameters.AddWithValue("@lastname", Trim(txtLastName.Text))
            cmd.Parameters.AddWithValue("@mi", Trim(txtMI.Text))
            cmd.Parameters.AddWithValue("@regno", Trim(txtFile.Text))
            cmd.Parameters.AddWithValue("@phone", Trim(txtPhone.Text))
            cmd.Parameters.AddWithValue("@fax", Trim(txtFax.Text))
            cmd.Parameters.AddWithValue("@mobile", Trim(txtMobile.Text))
            cmd.Parameters.AddWithValue("@sex", CStr(GetItemData(Me.cmbSex)))
            cmd.Parameters.AddWithValue("@doctor", CStr(GetItemData(Me.cmbDoctor)))
            ' The birth date is sent as text formatted with LocalFormat, not as a DateTime value,
            ' so the column's parsing depends on that format.
            cmd.Parameters.AddWithValue("@dob", Format(dtpBirth.Value, LocalFormat))
            cmd.Parameters.AddWithValue("@address1", Trim(txtAddress1.Text))
            cmd.Parameters.AddWithValue("@address2", Trim(txtAddress2.Text))
            cmd.Parameters.AddWithValue("@zip", Trim(txtZip.Text))
            cmd.Parameters.AddWithValue("@city", Trim(txtCity.Text))
            cmd.Parameters.AddWithValue("@state", Trim(txtState.Text))
            cmd.Parameters.AddWithValue("@country", CStr(GetItemData(Me.cmbCountry)))
            cmd.Parameters.AddWithValue("@nationality", CStr(GetItemData(Me.cmbNationality)))
            cmd.Parameters.AddWithValue("@email", Trim(txtEmail.Text))
            cmd.Parameters.AddWithValue("@insurance", CStr(GetItemData(Me.cmbInsurance)))
            cmd.Parameters.AddWithValue("@insurance_no", Trim(txtInsurance.Text))
            cmd.Parameters.AddWithValue("@reference", CStr(GetItemData(Me.cmbReferral)))
            cmd.Parameters.AddWithValue("@group", CStr(GetItemData(Me.cmbGroup)))
            cmd.Parameters.AddWithValue("@medication", Trim(txtMedication.Text))
            ' The codes without the trailing comma.
            cmd.Parameters.AddWithValue("@disease", Disease.TrimEnd(","c))
            cmd.Parameters.AddWithValue("@genitic", CStr(GetItemData(Me.cmbGenitic)))
            cmd.Parameters.AddWithValue("@image", ImagePath)
            cmd.Parameters.AddWithValue("@notes", Trim(txtNotes.Text))
            cmd.Parameters.AddWithValue("@marital", CStr(GetItemData(Me.cmbmarital)))
            ' Employer and occupation are sent untrimmed, unlike the other text boxes.
            cmd.Parameters.AddWithValue("@employeer", Me.txtemployeer.Text)
            cmd.Parameters.AddWithValue("@occupation", Me.txtoccupation.Text)
            cmd.Parameters.AddWithValue("@patientId", patientId)
            cmd.CommandText = Sql
            ' The row count is not checked. If no row has this patientId, nothing changes and the
            ' success message still appears.
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ImagePath = ""
            MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
            clearME()
            gridView()
        Catch ex As Exception
            ' Any exception in the try block leads here, including one from the update itself. The
            ' same update is built again, but @disease keeps its trailing comma ("4,7,"). If this
            ' second ExecuteNonQuery throws, the exception leaves the handler.
            State()
            Sql = "update patient_details set patient_title=@title,patient_firstname=@firstname" & _
            ",patient_lastname=@lastname,patient_mi=@mi,patient_regno=@regno" & _
                ",patient_phone=@phone,patient_fax=@fax,patient_mobile=@mobile" & _
                ",patient_sex=@sex,patient_doctor=@doctor,patient_dob=@dob" & _
                ",patient_address1=@address1,patient_address2=@address2" & _
                ",patient_zip=@zip,patient_city=@city,patient_state=@state" & _
                ",patient_country=@country,patient_nationality=@nationality" & _
                ",patient_email=@email,patient_insurance=@insurance,patient_insurance_no=@insurance_no" & _
                ",patient_reference=@reference,patient_group=@group,patient_medication=@medication" & _
                ",patient_disease=@disease,patient_genitic=@genitic,patient_image=@image,patinet_notes=@notes,Patient_Marital =@marital" & _
                ",Patient_employeer =@employeer,Patient_occupation=@occupation" & _
                ",patient_status = 1 where patientId=@patientId"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@title", CStr(GetItemData(Me.cmbTitle)))
            cmd.Parameters.AddWithValue("@firstname", Trim(txtFirstname.Text))
            cmd.Parameters.AddWithValue("@lastname", Trim(txtLastName.Text))
            cmd.Parameters.AddWithValue("@mi", Trim(txtMI.Text))
            cmd.Parameters.AddWithValue("@regno", Trim(txtFile.Text))
            cmd.Parameters.AddWithValue("@phone", Trim(txtPhone.Text))
            cmd.Parameters.AddWithValue("@fax", Trim(txtFax.Text))
            cmd.Parameters.AddWithValue("@mobile", Trim(txtMobile.Text))
            cmd.Parameters.AddWithValue("@sex", CStr(GetItemData(Me.cmbSex)))
            cmd.Parameters.AddWithValue("@doctor", CStr(GetItemData(Me.cmbDoctor)))
            cmd.Parameters.AddWithValue("@dob", Format(dtpBirth.Value, LocalFormat))
            cmd.Parameters.AddWithValue("@address1", Trim(txtAddress1.Text))
            cmd.Parameters.AddWithValue("@address2", Trim(txtAddress2.Text))
            cmd.Parameters.AddWithValue("@zip", Trim(txtZip.Text))
            cmd.Parameters.AddWithValue("@city", Trim(txtCity.Text))
            cmd.Parameters.AddWithValue("@state", Trim(txtState.Text))
            cmd.Parameters.AddWithValue("@country", CStr(GetItemData(Me.cmbCountry)))
            cmd.Parameters.AddWithValue("@nationality", CStr(GetItemData(Me.cmbNationality)))
            cmd.Parameters.AddWithValue("@email", Trim(txtEmail.Text))
            cmd.Parameters.AddWithValue("@insurance", CStr(GetItemData(Me.cmbInsurance)))
            cmd.Parameters.AddWithValue("@insurance_no", Trim(txtInsurance.Text))
            cmd.Parameters.AddWithValue("@reference", CStr(GetItemData(Me.cmbReferral)))
            cmd.Parameters.AddWithValue("@group", CStr(GetItemData(Me.cmbGroup)))
            cmd.Parameters.AddWithValue("@medication", Trim(txtMedication.Text))
            cmd.Parameters.AddWithValue("@disease", Disease)
            cmd.Parameters.AddWithValue("@genitic", CStr(GetItemData(Me.cmbGenitic)))
            cmd.Parameters.AddWithValue("@image", ImagePath)
            cmd.Parameters.AddWithValue("@notes", Trim(txtNotes.Text))
            cmd.Parameters.AddWithValue("@marital", CStr(GetItemData(Me.cmbmarital)))
            cmd.Parameters.AddWithValue("@employeer", Me.txtemployeer.Text)
            cmd.Parameters.AddWithValue("@occupation", Me.txtoccupation.Text)
            cmd.Parameters.AddWithValue("@patientId", patientId)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ImagePath = ""
            MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
            clearME()
            gridView()
        End Try
        ' These calls run after either branch as well as inside it. They are skipped only when a
        ' check exits the method early.
        clearME()
        gridView()
    End Sub

    ''' <summary>
    ''' Saves a new customer: the checks, photo copy and fields of cmdEdit_Click, as an insert.
    ''' Trial copies stop once patient_details holds 10 or more rows, as in FrmAPP_Info's
    ''' Button4_Click, whether or not the user chooses to register.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' The count query is prepared for every call. Because of AndAlso, it runs only when
        ' ISTrial is True.
        State()
        ' Counts every row of patient_details, whatever its patient_status.
        cmd.CommandText = "Select Count(patientId) from patient_details"
        If ISTrial = True AndAlso cmd.ExecuteScalar >= 10 Then
            ' Either answer ends the save. Yes only tries to open the registration page first.
            If MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = vbYes Then
                Try
                    ' Process.Start passes the address to the system's default handler. Any
                    ' failure is reported as a connection error.
                    Process.Start("http://www.vendor.example/MitaTo/BodyCare_gate.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        ' Unlike cmdEdit_Click, the trial limit is checked before this form-wide validation, so a
        ' full trial table blocks the save even for invalid input.
        If TextValidation(Me) = False Then Exit Sub
        Err.Clear()
        ' In a single-line If, the statements after the colon belong to the Then part. The Exit
        ' Sub runs only when the check fails.
        If cmbTitle.SelectedIndex = 0 Then Err.SetError(Me.cmbTitle, "Cannot leave this Field blank") : Exit Sub
        If txtFirstname.Text = "" Then Err.SetError(Me.txtFirstname, "Cannot leave this Field blank") : Exit Sub
        If txtLastName.Text = "" Then Err.SetError(Me.txtLastName, "Cannot leave this Field blank") : Exit Sub
        If cmbCountry.SelectedIndex = 0 Then Err.SetError(Me.cmbCountry, "Cannot leave this Field blank") : Exit Sub
        If Trim(txtEmail.Text) <> "" AndAlso Not ChkValidEmail(Trim(txtEmail.Text)) Then
            Err.SetError(Me.txtEmail, "Enter valed Email Address")
            txtEmail.Focus()
            txtEmail.SelectAll()
            Exit Sub
        End If
        ' The file number is generated before the last three checks, as in cmdEdit_Click. Unlike
        ' there, txtFile's Enabled state is left alone.
        If txtFile.Text = "" Then txtFile.Text = Gfn_GenerateFileNo("patient_details", "patient_regno", Gd_Patient_File_No, Gs_Patient_File_Prefix)
        If cmbSex.SelectedIndex = 0 Then Err.SetError(Me.cmbSex, "Cannot leave this Field blank") : Exit Sub
        If cmbDoctor.SelectedIndex = 0 Then Err.SetError(Me.cmbDoctor, "Cannot leave this Field blank") : Exit Sub
        If txtMobile.Text = "" Then Err.SetError(Me.txtMobile, "Cannot leave this Field blank") : Exit Sub
        Dim Disease As String = ""
        For intC As Integer = 0 To clbDisease.Items.Count - 1
            If clbDisease.GetItemChecked(intC) Then Disease = Disease & GetItemData(clbDisease, intC) & ","
        Next
        ' The guard matters because Mid with a length of -1 would throw on an empty list. Example:
        ' "4,7," becomes "4,7".
        If Disease <> "" Then Disease = Mid(Disease, 1, Disease.Length - 1)
        ' The chosen photo is copied to ImagePath; a cleared one is deleted and saved as no image.
        ' Errors are swallowed, as in cmdEdit_Click.
        Try
            ' CreateDirectory does nothing when the folder already exists. IIf evaluates both
            ' paths and returns Object, which is converted to the String argument.
            Directory.CreateDirectory(IIf(Path = "", patpath + "Images\PatPhoto", Path + "\PatPhoto"))
            ' Everything after Else on this line belongs to the Else branch, so ImagePath is
            ' cleared only when the photo is deleted. If the copy or delete throws, ImagePath is
            ' left as it was.
            If ClearI = 0 Then File.Copy(ofdPatientPhoto.FileName, ImagePath, True) Else File.Delete(imageCell) : ImagePath = ""
        Catch ex As Exception
        End Try
        State()
        ' patient_status is written as the literal 1. The entry date comes from dtpEntry, while
        ' the update in cmdEdit_Click leaves it unchanged.
        Sql = "insert into patient_details(patient_title,patient_firstname,patient_lastname,patient_mi,patient_regno" & _
            ",patient_phone,patient_fax,patient_mobile,patient_sex,patient_doctor,patient_dob,patient_address1,patient_address2" & _
            ",patient_zip,patient_city,patient_state,patient_country,patient_nationality,patient_email,patient_insurance" & _
            ",patient_insurance_no,patient_reference,patient_group,patient_medication,patient_disease,patient_genitic" & _
            ",patient_image,patinet_notes,Patient_Marital,Patient_employeer,Patient_occupation,patient_entrydate,patient_status)" & _
            " values(@title,@firstname,@lastname,@mi,@regno,@phone,@fax,@mobile,@sex,@doctor,@dob,@address1,@address2" & _
            ",@zip,@city,@state,@country,@nationality,@email,@insurance,@insurance_no,@reference,@group,@medication" & _
            ",@disease,@genitic,@image,@notes,@marital,@employeer,@occupation,@entrydate,1)"
        ' Clears parameters left on the shared cmd, as in cmdEdit_Click.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@title", CStr(GetItemData(Me.cmbTitle)))
        cmd.Parameters.AddWithValue("@firstname", Trim(txtFirstname.Text))
        cmd.Parameters.AddWithValue("@lastname", Trim(txtLastName.Text))
        cmd.Parameters.AddWithValue("@mi", Trim(txtMI.Text))
        cmd.Parameters.AddWithValue("@regno", Trim(txtFile.Text))
        cmd.Parameters.AddWithValue("@phone", Trim(txtPhone.Text))
        cmd.Parameters.AddWithValue("@fax", Trim(txtFax.Text))
        cmd.Parameters.AddWithValue("@mobile", Trim(txtMobile.Text))
        cmd.Parameters.AddWithValue("@sex", CStr(GetItemData(Me.cmbSex)))
        cmd.Parameters.AddWithValue("@doctor", CStr(GetItemData(Me.cmbDoctor)))
        cmd.Parameters.AddWithValue("@dob", Format(dtpBirth.Value, LocalFormat))
        cmd.Parameters.AddWithValue("@address1", Trim(txtAddress1.Text))
        cmd.Parameters.AddWithValue("@address2", Trim(txtAddress2.Text))
        cmd.Parameters.AddWithValue("@zip", Trim(txtZip.Text))
        cmd.Parameters.AddWithValue("@city", Trim(txtCity.Text))
        cmd.Parameters.AddWithValue("@state", Trim(txtState.Text))
        cmd.Parameters.AddWithValue("@country", CStr(GetItemData(Me.cmbCountry)))
        cmd.Parameters.AddWithValue("@nationality", CStr(GetItemData(Me.cmbNationality)))
        cmd.Parameters.AddWithValue("@email", Trim(txtEmail.Text))
        cmd.Parameters.AddWithValue("@insurance", CStr(GetItemData(Me.cmbInsurance)))
        cmd.Parameters.AddWithValue("@insurance_no", Trim(txtInsurance.Text))
        cmd.Parameters.AddWithValue("@reference", CStr(GetItemData(Me.cmbReferral)))
        cmd.Parameters.AddWithValue("@group", CStr(GetItemData(Me.cmbGroup)))
        cmd.Parameters.AddWithValue("@medication", Trim(txtMedication.Text))
        cmd.Parameters.AddWithValue("@disease", Disease)
        cmd.Parameters.AddWithValue("@genitic", CStr(GetItemData(Me.cmbGenitic)))
        cmd.Parameters.AddWithValue("@image", ImagePath)
        cmd.Parameters.AddWithValue("@notes", Trim(txtNotes.Text))
        cmd.Parameters.AddWithValue("@marital", CStr(GetItemData(Me.cmbmarital)))
        cmd.Parameters.AddWithValue("@employeer", Me.txtemployeer.Text)
        cmd.Parameters.AddWithValue("@occupation", Me.txtoccupation.Text)
        ' Sent as text in LocalFormat, like the birth date.
        cmd.Parameters.AddWithValue("@entrydate", Format(dtpEntry.Value, LocalFormat))
        cmd.CommandText = Sql
        ' There is no Try here. A failed insert raises out of the handler, skipping the message,
        ' clearME and gridView, and the form keeps its values.
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' Reset so the next record does not pick up this photo path.
        ImagePath = ""
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        clearME()
        gridView()
    End Sub

End Class
