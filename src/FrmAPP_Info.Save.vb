' Validates an appointment entered on the form and saves it to the appointments table through the
' shared cmd command and Dr reader. CmdSave_Click stops at the first failed check and marks that
' control with ErrProvider, then looks up the customer by full name. When no customer matches, it
' prefills the customer panel from the typed name and stops. Otherwise it blocks a Booked slot for
' a waiting customer and adds a customer row when PatId is 0. It then rejects slots that clash
' with the customer's or the provider's other appointments that day, and inserts the appointment.
' ClearFrm resets the controls and patientId and recreates the TIMINGS table.
Imports System.Data.OleDb
Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents PnlPatient As System.Windows.Forms.Panel
    Friend WithEvents TXTMob As System.Windows.Forms.TextBox
    Friend WithEvents TXTMed As System.Windows.Forms.TextBox
    Friend WithEvents TXTLast As System.Windows.Forms.TextBox
    Friend WithEvents TXTFirst As System.Windows.Forms.TextBox
    Friend WithEvents TxtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Txtpatient As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Loop counter used when the last name is rebuilt from the split patient name.
    ''' </summary>
    Dim I As Integer
    Dim status As Integer
    ''' <summary>
    ''' When nonzero, this id wins over the one found by name at save time; ClearFrm sets it back to
    ''' 0.
    ''' </summary>
    Public patientId As Integer

    Private Sub CmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Compares the shown text, so a typed "Cancelled" is refused as well as one picked from
        ' the list.
        If CmbStatus.Text = "Cancelled" Then
            MsgBox("Cannot make status " & CmbStatus.Text & " without making it Booked or Waiting!", MsgBoxStyle.Critical, Clinic)

            ErrProvider.SetError(CmbStatus, "Please Select True Status")
            CmbStatus.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If


        ' Both index 0 and index 1 of the provider list count as no provider chosen.
        If cmbDoctor.SelectedIndex = 0 Or cmbDoctor.SelectedIndex = 1 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Provider")
            ErrProvider.SetError(cmbDoctor, "Please Select Provider")
            cmbDoctor.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If


        ' Index -1 means nothing is selected, and index 0 is treated as no time as well.
        If CmbFrom.SelectedIndex = 0 Or CmbFrom.SelectedIndex = -1 Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If



        If Txtpatient.Text = "" Then
            ErrProvider.SetError(Txtpatient, "Please Enter Patient Name")
            Txtpatient.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If


        ' Trim makes a mobile number of only spaces fail this check.
        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Customer Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Customer Mobile")
            TxtMobile.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        ' The status index is later stored as app_status, so list order fixes the stored codes;
        ' index 2 is the value the Booked check queries as waiting.
        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        ' Equal from and to text would make a zero-length slot.
        If CmbFrom.Text = CmbTo.Text Then
            Tips.SetToolTip(CmbTo, "Please Select To Time")
            ErrProvider.SetError(CmbTo, "Please Select To Time")
            CmbFrom.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        ' Comparing indexes assumes both time lists share one ascending order. The parsed times
        ' are compared again below because the text can differ from the list, or be no time.
        If CmbFrom.SelectedIndex > CmbTo.SelectedIndex Or Not IsDate(CmbFrom.Text) Or Not IsDate(CmbTo.Text) Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        ' Only the time of day is kept, so the date part that CDate supplies plays no part in the
        ' comparison.
        Dim StartTime As TimeSpan = CDate(CmbFrom.Text).TimeOfDay
        Dim EndTime As TimeSpan = CDate(CmbTo.Text).TimeOfDay

        If EndTime < StartTime Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        ' The shared reader must be closed before cmd can open another one; this is repeated
        ' before each later query.
        If Not Dr.IsClosed Then
            Dr.Close()
        End If

        State()
        cmd.Parameters.Clear()
        ' OleDb binds ? by position, so both placeholders get the same trimmed name. For example,
        ' "Jane Doe" matches a first name of Jane and a last name of Doe, joined with one space.
        cmd.Parameters.AddWithValue("@name1", Trim(Txtpatient.Text))
        cmd.Parameters.AddWithValue("@name2", Trim(Txtpatient.Text))
        cmd.CommandText = "Select * from Patient_Details where Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname = ? or Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname = ?"
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()

        If Not Dr.Read Then
            Dim mystring As Object = Split(Txtpatient.Text, " ")
            Try
                TXTFirst.Text = mystring(0)
            Catch ex As Exception
            End Try
            Dim MyLast As Object = ""
            Try
                ' For "Mary Ann Lee", the first name is Mary and the last name becomes " Ann Lee":
                ' each later part is added after a space, so the result keeps a leading space.
                For I = 1 To mystring.Length - 1
                    MyLast = MyLast + " " + mystring(I)
                Next
                TXTLast.Text = MyLast
                TXTMob.Text = TxtMobile.Text
            Catch ex As Exception
            End Try
            Txtpatient.Focus()
            ' Save ends here with the customer panel shown, prefilled from the typed name and
            ' mobile.
            PnlPatient.Visible = True
            Panel1.Visible = False
            Exit Sub
        End If

        ' Only the first matching row is used.
        PatId = Dr.Item("PatientId")
        Dr.Close()
        DocID = GetItemData(cmbDoctor)
        ' From here on PatId equals patientId: the customer picked in the grid, else the one
        ' found by name.
        If patientId = 0 Then patientId = PatId Else PatId = patientId
        DocID = GetItemData(cmbDoctor)

        State()
        If Not Dr.IsClosed Then
            Dr.Close()
        End If


        If CmbStatus.Text = "Booked" Then
            ' Date and time are spliced into the SQL as #…# literals, the Access date form, and
            ' the date is formatted with LocalFormat.
            Sql = "Select * from appointments where app_patientId = " & patientId & " and app_status = 2 and app_date_modified =#" & Format(DtPicker.Value, LocalFormat) & "# and app_time_from >= #" & CDate(CmbFrom.Text) & "#"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                MsgBox("This Customer is waiting now and cannot make a booked Appointment ,Try again later!", MsgBoxStyle.Information, Clinic)
                Dr.Close()
                Exit Sub
            End If
            Dr.Close()
        End If

        ' Reached only when both patientId and the PatientId read from the row are 0.
        If PatId = 0 Then
            Strsql = "insert into PATIENT_DETAILS(patient_firstname,patient_mi,patient_lastname,patient_doctor,patient_mobile,patient_status,patient_title) "
            ' DocID and the title id are concatenated into the SQL. The four ? are then filled in
            ' order with first name, middle, last name and mobile, and the new customer gets
            ' status 0.
            Strsql += "values(?,?,?," & DocID & ",?,0, " & GetItemData(cmbTitle) & ")"
            cmd.CommandText = Strsql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@first", TXTFirst.Text)
            cmd.Parameters.AddWithValue("@mi", TXTMed.Text)
            cmd.Parameters.AddWithValue("@last", TXTLast.Text)
            cmd.Parameters.AddWithValue("@mobile", TxtMobile.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            Try
                ' The new id is the one this connection's insert above just gave. If the query
                ' fails, it falls back to 1.
                Strsql = "Select @@IDENTITY"
                cmd.CommandText = Strsql
                PatId = cmd.ExecuteScalar()
            Catch ex As Exception
                PatId = 1
            End Try


        End If

        'Check if patient has a current appointment
        State()
        If Not Dr.IsClosed Then
            Dr.Close()
        End If


        ' Rows with app_status 3 are left out of the clash test, and the test only looks at the
        ' chosen date.
        Strsql = "Select * from appointments where app_patientId=" & PatId & " and app_status <> 3 and app_date_modified = #" & Format(DtPicker.Value, LocalFormat) & "#"


        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader


        Dim StartT1 As Object = CmbFrom.Text
        Dim EndT1 As Object = CmbTo.Text

        ' T1(0) and T1(3) hold the new start and end, and T1(1) and T1(2) hold each existing start
        ' and end. Each string is converted to Date when assigned, so all four are times on the
        ' same default date.
        Dim T1(3) As Date
        T1(0) = StartT1
        T1(3) = EndT1

        If Dr.HasRows Then

            Do While Dr.Read
                ' Format "t" reduces the stored value to a short time, matching the time-only text
                ' of the combo boxes.
                Dim StartT2 As Object = Format(Dr.Item("app_time_from"), "t")
                Dim EndT2 As Object = Format(Dr.Item("app_time_to"), "t")

                T1(1) = StartT2
                T1(2) = EndT2

                ' Rejects when the new slot overlaps an existing one. For example, existing
                ' 10:00-11:00 against new 10:15-10:45 or 10:30-11:30; back-to-back slots pass.
                If T1(0) < T1(2) And T1(3) > T1(1) Then
                    MsgBox("This Customer Has An Appointment with Another Provider,please select another time", MsgBoxStyle.Critical, Clinic)

                    Exit Sub
                End If

                ' Rejects an existing slot that lies wholly inside the new one, ends included,
                ' such as existing 10:00-10:30 against new 10:00-11:00.
                If T1(1) >= T1(0) And T1(1) <= T1(3) And (T1(2) >= T1(0) And T1(2) <= T1(3)) Then
                    MsgBox("This Customer Has An Appointment with Another Provider,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If

            Loop

        End If

        ' An Exit Sub inside the loop leaves Dr open, which is why every query start checks
        ' IsClosed first.
        Dr.Close()
        State()
        If Not Dr.IsClosed Then
            Dr.Close()
        End If

        ' The same-day query, this time for the chosen provider's appointments with any customer.
        Strsql = "Select * from appointments where app_doctor=" & GetItemData(cmbDoctor) & " and app_status <> 3 and app_date_modified = #" & Format(DtPicker.Value, LocalFormat) & "#"

        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader

        StartT1 = CmbFrom.Text
        EndT1 = CmbTo.Text


        T1(0) = StartT1
        T1(3) = EndT1


        If Dr.HasRows Then

            Do While Dr.Read
                Dim StartT2 As Object = Format(Dr.Item("app_time_from"), "t")
                Dim EndT2 As Object = Format(Dr.Item("app_time_to"), "t")

                T1(1) = StartT2
                T1(2) = EndT2

                ' Rejects a new slot lying wholly within an existing one, ends included, such as
                ' new 10:15-10:45 against existing 10:00-11:00.
                If T1(0) >= T1(1) And T1(0) <= T1(2) And (T1(3) >= T1(1) And T1(3) <= T1(2)) Then
                    MsgBox("This Provider Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If


                ' Rejects an existing slot lying wholly within the new one, such as existing
                ' 10:15-10:45 against new 10:00-11:00.
                If T1(1) >= T1(0) And T1(1) <= T1(3) And (T1(2) >= T1(0) And T1(2) <= T1(3)) Then
                    MsgBox("This Provider Has An Appointment with Another Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
                ' Also rejects any existing slot that starts before the new end and starts at or
                ' after the new start, or that ends after the new start. For example, existing
                ' 10:30-12:00 or 09:30-10:30 against new 10:00-11:00. Back-to-back slots such as
                ' 10:00-10:30 and 10:30-11:00 pass, because both tests are strict.
                If T1(1) < T1(3) Then
                    If T1(1) >= T1(0) Then
                        MsgBox("This Provider Has An Appointment with Another Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                        Exit Sub
                    End If
                    If T1(0) < T1(2) Then
                        MsgBox("This Provider Has An Appointment with Another Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                        Exit Sub
                    End If
                End If

            Loop

        End If

        Dr.Close()
        Strsql = "insert into appointments(app_patientId,app_doctor,app_status,app_date_created,app_date_modified,app_time_from,app_time_to,Notes) "
        ' app_status gets the status list index, and both dates are quoted strings in LocalFormat.
        ' The three ? are filled in order with from time, to time and notes.
        Strsql += "values(" & PatId & "," & DocID & "," & CmbStatus.SelectedIndex & ",'" & Format(Date.Today, LocalFormat) & "','" & Format(DtPicker.Value, LocalFormat) & "',?,?,?)"

        cmd.CommandText = Strsql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@timefrom", CmbFrom.Text)
        cmd.Parameters.AddWithValue("@timeto", CmbTo.Text)
        cmd.Parameters.AddWithValue("@notes", TxtNotes.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox("Data Saved Successfully!!!", MsgBoxStyle.Information, Clinic)
        ' The form is cleared before it closes, and the appointment list on frmApp is refreshed
        ' afterwards.
        ClearFrm()
        Me.Close()
        frmApp.Lsub_Refresh()


    End Sub

    ''' <summary>
    ''' Resets the form without saving anything.
    ''' </summary>
    Private Sub CmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdClear.Click
        ClearFrm()
    End Sub

    Private Sub ClearFrm()
        DtPicker.Value = Date.Today
        ' Index 0 of each list is the placeholder that the save checks treat as no selection.
        cmbDoctor.SelectedIndex = 0
        CmbFrom.Text = ""
        CmbTo.Text = ""
        ' The time lists are emptied, not just deselected, so they must be filled again before the
        ' next save.
        CmbFrom.Items.Clear()
        CmbTo.Items.Clear()
        patientId = 0
        Txtpatient.Text = ""
        Panel1.Visible = False
        CmbStatus.SelectedIndex = 0
        TxtMobile.Text = ""
        CmdInvoice.Enabled = False
        cmdSave.Enabled = True
        FormValidate(Me)

        cmdEdit.Enabled = False
        CmdFollow.Enabled = False

        State()
        If Not Dr.IsClosed Then
            Dr.Close()
        End If

        ' TIMINGS is dropped and created empty each time the form clears, with a Counter id and
        ' two Time columns. The Timings DataTable is then removed from dbs so it no longer holds
        ' the old rows.
        cmd.CommandText = "Drop Table TIMINGS"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
        cmd.ExecuteNonQuery()

        If dbs.Tables.Contains("Timings") Then
            dbs.Tables.Remove("Timings")
        End If

    End Sub

End Class
