Option Explicit On

Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Id of the appointment opened by LoadAppointment. CmdEdit leaves it out of both clash queries
    ''' and updates that row; CmdInvoice passes it to the invoice form as PaidApp.
    ''' </summary>
    Public AppID As Integer
    ''' <summary>
    ''' Start of the loaded appointment in the short time format "t". The clash loops format other
    ''' rows' starts the same way, and a row whose start equals this one does not block an edit.
    ''' </summary>
    Public AppFrom As String
    ''' <summary>
    ''' Set True by LoadAppointment. Most clash tests in CmdEdit block only while this is True; the
    ''' exact-slot provider test blocks either way.
    ''' </summary>
    Public ISEDIT As Boolean
    ''' <summary>
    ''' Start of the loaded appointment as "HH:mm", the text the time combos hold. CmdFollow rejects
    ''' a follow-up that keeps this start on the same day.
    ''' </summary>
    Dim StrFrom As String
    ''' <summary>
    ''' ARGB value for the selected status. cmdStatus treats 0 as no colour chosen, since Nothing
    ''' for an Integer is 0.
    ''' </summary>
    Dim StatusColor As Integer
    ''' <summary>
    ''' Day of the loaded appointment. CmdFollow refuses an earlier day, and also refuses this day
    ''' when the start is unchanged.
    ''' </summary>
    Dim Dt As Date

    Friend WithEvents cmbPatient As System.Windows.Forms.ComboBox
    Friend WithEvents PnlStatus As System.Windows.Forms.Panel
    Friend WithEvents LblColor As System.Windows.Forms.Label
    Friend WithEvents LblTest As System.Windows.Forms.Label
    Friend WithEvents cmdStatus As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CDStatus As System.Windows.Forms.ColorDialog
    Friend WithEvents grdpatient As System.Windows.Forms.DataGridView

#Region " Codes "
    ''' <summary>
    ''' Opens an existing appointment for edit, follow-up or invoice: fills the fields with it and
    ''' sets what those buttons read (AppID, ISEDIT, AppFrom, Dt, StrFrom, cmbPatient).
    ''' </summary>
    Public Sub LoadAppointment(ByVal id As Integer)
        ' Runs one parameterised query, so the row comes into a local table and is not added to
        ' the shared ds.
        Dim app As New DataTable
        State()
        ' The query marks the id with ?, so the parameter fills it by position. Clearing before
        ' and after keeps stray parameters off the other commands that share cmd.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@id", id)
        cmd.CommandText = "select appointments.*, patient_firstname+' '+patient_lastname as Name, patient_mobile from appointments inner join PATIENT_DETAILS on PATIENT_DETAILS.patientId = appointments.app_patientId where appId = ?"
        ad.SelectCommand = cmd
        ad.Fill(app)
        cmd.Parameters.Clear()
        ' An unknown id returns with the form untouched, so AppID and ISEDIT keep any earlier
        ' values.
        If app.Rows.Count = 0 Then Exit Sub
        With app.Rows(0)
            AppID = id
            ISEDIT = True
            ' app_date_modified holds the appointment's day, because CmdEdit writes the picked
            ' date there.
            Dt = .Item("app_date_modified")
            ' The start is formatted two ways: "HH:mm" (14:30 gives "14:30") to find the combo
            ' entry, and "t" (for example "2:30 PM" in US English) to match how the clash loops
            ' format stored times.
            StrFrom = Format(.Item("app_time_from"), "HH:mm")
            AppFrom = Format(.Item("app_time_from"), "t")
            DtPicker.Value = Dt
            SelectCombo(cmbDoctor, .Item("app_doctor"), "")
            ' FindStringExact gives -1 when no entry matches, which leaves nothing selected.
            ' Selecting From also copies its index to To, so CmbTo must be set after it.
            CmbFrom.SelectedIndex = CmbFrom.FindStringExact(StrFrom)
            CmbTo.SelectedIndex = CmbTo.FindStringExact(Format(.Item("app_time_to"), "HH:mm"))
            ' The status is stored as the combo index, so the stored value must fall within the
            ' combo's items.
            CmbStatus.SelectedIndex = .Item("app_status")
            Txtpatient.Text = .Item("Name")
            patientId = .Item("app_patientId")
            PatId = patientId
            TxtMobile.Text = .Item("patient_mobile").ToString
            TxtNotes.Text = .Item("Notes").ToString
        End With
        ' Index 0 is "-Select-" and index 1 is "-Add New-", so CmdFollow rejects both. Only
        ' patients of the doctors in allEmp are listed.
        cmbPatient.Items.Clear()
        LoadComboAdd(cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ") order by patient_firstname", "-Select-", "-Add New-", 0)
        SelectCombo(cmbPatient, patientId, "")
        ' Setting Txtpatient above runs PASESR through TextChanged, which can open the results
        ' panel; these lines close it again.
        Panel1.Visible = False
        PnlPatient.Visible = False
        ' Edit, follow-up and invoice apply to the saved appointment; a new save does not.
        FormValidate(Me)
        ' CmdInvoice returns while cmdSave is enabled, so disabling Save here is what allows an
        ' invoice for the loaded appointment.
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Checks the fields one at a time, stopping at the first failure. It then rejects overlaps
    ''' with the same patient's other appointments and with the provider's appointments that day,
    ''' updates row AppID, closes the form and refreshes frmApp.
    ''' </summary>
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If cmbDoctor.Text <> "" Then
            ' The reader on the shared command is closed before a new one opens.
            If Not Dr.IsClosed Then Dr.Close()
            State()
            ' Finds the provider's id by matching the combo text against first and last name.
            ' DocID, which CmdInvoice uses, changes only when a row matches.
            Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname As fullname FROM " & _
                     "EMPLOYEES where EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname='" & Replace(cmbDoctor.Text, "'", "''") & "'"
            cmd.CommandText = Strsql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                DocID = Dr.Item("empid")
            End If
            Dr.Close()
        End If

        ' Index 0 of each combo is the placeholder entry.
        If cmbDoctor.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Provider")
            ErrProvider.SetError(cmbDoctor, "Please Select Provider")
            cmbDoctor.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If CmbFrom.Text = "-Select-" Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()

        ' For a numeric id, Nothing compares as 0, so an unset patient stops here.
        If patientId = Nothing Then
            ErrProvider.SetError(Txtpatient, "Cannot leave this Field blank")
            Exit Sub
        End If

        Err.Clear()
        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Customer Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Customer Mobile")
            TxtMobile.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()

        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()

        PatId = patientId

        If PatId = 0 Then
            PnlPatient.Visible = True
            Exit Sub
        End If

        'CHECK IF END TIME IS NOT THE SAME AS START TIME 
        If CmbFrom.Text = CmbTo.Text Then
            Tips.SetToolTip(CmbTo, "Please Select To Time")
            ErrProvider.SetError(CmbTo, "Please Select To Time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        ' This test relies on the time combo listing times in ascending order. A From index above
        ' the To index is rejected, as is text that is not a time.
        If CmbFrom.SelectedIndex > CmbTo.SelectedIndex Or Not IsDate(CmbFrom.Text) Or Not IsDate(CmbTo.Text) Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()


        ' The combo text parses to a Date with the same date part for both, so comparing TimeOfDay
        ' compares the clock times only.
        Dim Start_Date As Date = CmbFrom.Text
        Dim FromTm As TimeSpan
        Dim OTFrom As Object
        Dim End_Date As Date = CmbTo.Text
        Dim ToTm As TimeSpan
        Dim OTTo As Object

        ToTm = End_Date.TimeOfDay

        FromTm = Start_Date.TimeOfDay
        If ToTm < FromTm Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' Finds this patient's other appointments on the picked day, leaving out the row being
        ' edited.
        Strsql = "Select * from appointments where app_patientId=" & PatId _
        & " and appid <> " & AppID & " and app_date_modified =#" & Format(DtPicker.Value, LocalFormat) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        ' Slot 0 is the new start and slot 3 the new end. Slots 1 and 2 take each existing row's
        ' start and end. All four parse from time text, so they share a date part and compare as
        ' clock times.
        Dim Duration(3) As Date
        Duration(0) = CmbFrom.Text
        Duration(3) = CmbTo.Text
        If Dr.HasRows Then
            While Dr.Read
                OTFrom = Format((Dr.Item("app_time_from")), "t")
                OTTo = Format((Dr.Item("app_time_to")), "t")
                Duration(1) = OTFrom
                Duration(2) = OTTo
                ' Strict overlap test. New 10:00-11:00 against existing 10:30-11:30 gives 10:00 <
                ' 11:30 and 11:00 > 10:30, so it blocks. An existing slot ending at 10:00 does not
                ' block a new start of 10:00.
                If Duration(0) < Duration(2) And Duration(3) > Duration(1) Then
                    If ISEDIT Then
                        If OTFrom <> AppFrom Then
                            MsgBox("This Customer Has An Appointment with Another Provider,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If


                ' Inclusive test for an existing slot lying wholly inside the new one, for example
                ' 10:15-10:45 inside 10:00-11:00.
                If (Duration(1) >= Duration(0) And Duration(1) <= Duration(3)) And (Duration(2) >= Duration(0) And Duration(2) <= Duration(3)) Then
                    If ISEDIT Then
                        If OTFrom <> AppFrom Then
                            MsgBox("This Customer Has An Appointment with Another Provider,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If
            End While
        End If
        Dr.Close()

        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' Provider clashes skip rows with status 3, the cancelled status that CmdFollow refuses,
        ' so a cancelled slot never blocks.
        Strsql = "Select * from appointments where app_doctor=" & GetItemData(cmbDoctor, -1) _
       & " and app_status <> 3 and app_date_modified = #" & Format(DtPicker.Value, LocalFormat) _
       & "# and appId <>" & AppID
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        Duration(0) = CmbFrom.Text
        Duration(3) = CmbTo.Text
        If Dr.HasRows Then
            While Dr.Read

                OTFrom = Format((Dr.Item("app_time_from")), "t")
                OTTo = Format((Dr.Item("app_time_to")), "t")
                Duration(1) = OTFrom
                Duration(2) = OTTo
                ' The same start and end as an existing row blocks whether or not ISEDIT is set.
                If Duration(0) = Duration(1) And Duration(2) = Duration(3) Then
                    MsgBox("This Provider Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If

                ' The new slot lies wholly inside an existing one, ends included.
                If (Duration(0) >= Duration(1) And Duration(0) <= Duration(2)) And (Duration(3) >= Duration(1) And Duration(3) <= Duration(2)) Then
                    If ISEDIT Then
                        If OTFrom <> AppFrom Then
                            MsgBox("This Provider Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If

                ' An existing slot lies wholly inside the new one, ends included.
                If (Duration(1) >= Duration(0) And Duration(1) <= Duration(3)) And (Duration(2) >= Duration(0) And Duration(2) <= Duration(3)) Then
                    If ISEDIT Then
                        If OTFrom <> AppFrom Then
                            MsgBox("This Provider Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If

                ' With new 10:00-11:00 and existing 09:30-10:15: 09:30 < 11:00 passes, 09:30 >=
                ' 10:00 fails, then 10:00 < 10:15 passes, so it blocks when editing and the starts
                ' differ.
                If Duration(1) < Duration(3) Then
                    If Duration(1) >= Duration(0) Then
                        If ISEDIT Then
                            If OTFrom <> AppFrom Then
                                MsgBox("This Provider Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                                Exit Sub
                            End If
                        End If
                    End If
                    If Duration(0) < Duration(2) Then
                        If ISEDIT Then
                            If OTFrom <> AppFrom Then
                                MsgBox("This Provider Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End While
        End If
        Dr.Close()
        State()
        ' Rewrites every editable field of row AppID from the form. Only the notes have their
        ' quotes doubled; the times are written as the combo text.
        Strsql = "update appointments set " & _
                "app_patientId=" & PatId & _
               ",app_doctor=" & GetItemData(cmbDoctor, -1) & "," & _
                "app_status=" & CmbStatus.SelectedIndex & _
                ",app_date_modified='" & Format(DtPicker.Value, LocalFormat) & "',app_time_from='" & CmbFrom.Text _
                & "',app_time_to='" & CmbTo.Text _
                & "',Notes='" & Replace(TxtNotes.Text, "'", "''") _
                & "'"
        Strsql = Strsql & " where appid = " & AppID

        cmd.CommandText = Strsql
        cmd.ExecuteNonQuery()
        MsgBox("Data Edited Successfully!!!", MsgBoxStyle.Information, Clinic)
        ' ClearFrm runs before Close, and the list on frmApp is refreshed after this form closes.
        ClearFrm()
        cmdEdit.Enabled = False
        Me.Close()
        frmApp.Lsub_Refresh()
    End Sub

    ''' <summary>
    ''' Books a new appointment as a follow-up of the loaded one, using the picked patient,
    ''' provider, day and times. Unlike CmdEdit, it checks only the patient's clashes, and it stores
    ''' no notes.
    ''' </summary>
    Private Sub CmdFollow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdFollow.Click

        If DtPicker.Value < Dt Then
            MsgBox("Con not make follow up for previous date", MsgBoxStyle.Critical, Clinic)
            ' The picker is reset to today so a valid day is already chosen when the user retries.
            DtPicker.Value = Date.Today
            Exit Sub
        End If
        If CmbFrom.Text = StrFrom And DtPicker.Value = Dt Then
            MsgBox("This Provider already has an appointment at this time!!,please select another time", MsgBoxStyle.Critical, Clinic)
            CmbFrom.Focus()
            Exit Sub
        End If
        If cmbDoctor.Text <> "" Then
            If Not Dr.IsClosed Then Dr.Close()
            State()
            Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname As fullname FROM " & _
                     "EMPLOYEES where EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname='" & Replace(cmbDoctor.Text, "'", "''") & "'"
            cmd.CommandText = Strsql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                DocID = Dr.Item("empid")
            End If
            Dr.Close()
        End If

        If cmbDoctor.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Provider")
            ErrProvider.SetError(cmbDoctor, "Please Select Provider")
            cmbDoctor.Focus()
            Exit Sub
        End If

        ' Index 0 is the placeholder. IsDate also stops text that the Duration conversions below
        ' could not parse.
        If CmbFrom.SelectedIndex = 0 Or Not IsDate(CmbFrom.Text) Or Not IsDate(CmbTo.Text) Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        End If

        If cmbPatient.SelectedIndex = 0 Or cmbPatient.SelectedIndex = 1 Then
            Tips.SetToolTip(cmbPatient, "Please Select Customer")
            ErrProvider.SetError(cmbPatient, "Please Select Customer")
            cmbPatient.Focus()
            Exit Sub
        End If

        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Customer Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Customer Mobile")
            TxtMobile.Focus()
            Exit Sub
        End If

        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        End If

        ' Index 3 is the cancelled status.
        If CmbStatus.SelectedIndex = 3 Then
            Tips.SetToolTip(CmbStatus, "Cannot make Follow for Cancelled Appointment")
            ErrProvider.SetError(CmbStatus, "Cannot make Follow for Cancelled Appointment")
            CmbStatus.Focus()
            Exit Sub
        End If
        ' The follow-up takes its patient from the combo's item data, not from patientId.
        PatId = GetItemData(cmbPatient, -1)

        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' No appointment is left out here, so the loaded appointment itself counts as a clash when
        ' the day and times overlap it.
        Strsql = "Select * from appointments where app_patientId=" & PatId _
        & " and app_date_modified = #" & Format(DtPicker.Value, LocalFormat) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        Dim Duration(3) As Date
        Duration(0) = CmbFrom.Text
        Duration(3) = CmbTo.Text
        Dim OTFrom, OTTo As Object
        If Dr.HasRows Then
            While Dr.Read
                OTFrom = Format((Dr.Item("app_time_from")), "t")
                OTTo = Format((Dr.Item("app_time_to")), "t")
                Duration(1) = OTFrom
                Duration(2) = OTTo
                ' Unlike CmdEdit, these overlap tests block whatever the value of ISEDIT.
                If Duration(0) < Duration(2) And Duration(3) > Duration(1) Then
                    MsgBox("This Customer Has An Appointment with Another Provider,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
                If (Duration(1) >= Duration(0) And Duration(1) <= Duration(3)) And (Duration(2) >= Duration(0) And Duration(2) <= Duration(3)) Then
                    MsgBox("This Customer Has An Appointment with Another Provider,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            End While
        End If
        Dr.Close()


        State()
        ' The created date is today and app_date_modified gets the picked day, which is the day
        ' LoadAppointment later reads back as the appointment date.
        Strsql = "insert into appointments(app_patientId,app_doctor,app_status,app_date_created,app_date_modified,app_time_from,app_time_to) "
        Strsql = Strsql & "values(" & PatId & "," & DocID & "," & CmbStatus.SelectedIndex & ",'" & Format(Date.Today, LocalFormat) & "','" & Format(DtPicker.Value, LocalFormat) _
        & "','" & CmbFrom.Text & "','" & CmbTo.Text & "')"

        cmd.CommandText = Strsql
        cmd.ExecuteNonQuery()
        MsgBox("Data Saved Successfully!!!", MsgBoxStyle.Information, Clinic)
        ClearFrm()
        Me.Close()
        frmApp.Lsub_Refresh()
    End Sub

    ''' <summary>
    ''' Opens the invoice form for the loaded appointment, with the patient and provider fields
    ''' locked. It does nothing while cmdSave is enabled.
    ''' </summary>
    Private Sub CmdInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdInvoice.Click
        If cmdSave.Enabled Then Exit Sub
        ' Cancellation is checked by the status text here, while CmdFollow checks it by index.
        If CmbStatus.Text = "Cancelled" Then
            MsgBox("Cannot make Invoice for Cancelled Appointments!", MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If
        ' The fields are filled after Show, so the invoice form's Load has already run and does
        ' not overwrite them.
        frmInvoice.PaidApp = AppID
        frmInvoice.MdiParent = Main
        frmInvoice.Show()
        frmInvoice.Txtpatient.Text = Txtpatient.Text
        frmInvoice.PnlPatient.Visible = False
        frmInvoice.Txtpatient.Enabled = False
        frmInvoice.cmdAdd.Enabled = False
        frmInvoice.patientId = patientId
        ' DocID comes from the last provider name lookup.
        SelectCombo(frmInvoice.cmbDoctor, CInt(DocID), "")
        frmInvoice.cmbDoctor.Enabled = False
    End Sub

    Private Sub CmbFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFrom.SelectedIndexChanged
        ' Copying the index makes To equal From, which CmdEdit rejects, so the user must move To
        ' forward before saving.
        CmbTo.SelectedIndex = CmbFrom.SelectedIndex
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PnlStatus.Visible = True
    End Sub

    Private Sub Label28_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label28.Click
        PnlStatus.Visible = False
    End Sub

    Private Sub CmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdColor.Click
        ' The dialog result is not checked; its Color is read either way.
        CDStatus.ShowDialog()
        StatusColor = CDStatus.Color.ToArgb
        LblTest.BackColor = Color.FromArgb(StatusColor)
    End Sub

    Private Sub cmdStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatus.Click
        ' 0 stands for no colour chosen. Otherwise the colour is stored on the App_Status row
        ' whose id is the selected status's item data.
        If StatusColor = Nothing Then
            ErrProvider.SetError(LblColor, "Please Pic a Color")
            Exit Sub
        End If
        ErrProvider.Clear()
        State()
        If Not Dr.IsClosed Then Dr.Close()
        Sql = "Update App_Status set Color=" & StatusColor & " where StatusId=" & GetItemData(CmbStatus, -1)
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
    End Sub

    Private Sub CmbStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbStatus.SelectedIndexChanged
        ' A real status loads its stored colour into the preview and labels the button Edit. The
        ' placeholder keeps Save and disables Button1, so the colour panel can't open with no
        ' status selected.
        If CmbStatus.SelectedIndex <> 0 Then
            cmdStatus.Text = "Edit"
            State()
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "SElect * from App_Status where StatusId=" & GetItemData(CmbStatus, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                StatusColor = Dr.Item("color")
                LblTest.BackColor = Color.FromArgb(StatusColor)
            End If
            Dr.Close()
        Else
            cmdStatus.Text = "Save"
        End If
        If CmbStatus.SelectedIndex = 0 Then
            Button1.Enabled = False
            Exit Sub
        End If
        Button1.Enabled = True
    End Sub

    Private Sub TXTMob_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTMob.TextChanged
        IsNumber(TXTMob)
    End Sub

    Private Sub TxtMobile_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMobile.TextChanged
        IsNumber(TxtMobile)
    End Sub

    Private Sub Txtpatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtpatient.TextChanged
        ' Each change re-runs the search. The panel stays open only when the box has text and the
        ' grid has rows.
        PASESR()
        If grdpatient.RowCount = 0 Or Trim(Txtpatient.Text) = "" Then
            Panel1.Visible = False
            Exit Sub
        End If
        Panel1.Visible = True
    End Sub
#End Region
End Class
