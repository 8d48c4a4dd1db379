' Lists, adds, edits and deletes follow-up calls for one chosen date, optionally narrowed by
' patient and doctor, and prints a report of that date's calls. Every data change goes through the
' shared cmd object after a call to State(), then gridfollowups reloads the grid. The fields ptid,
' docid and folloid carry the current selection between handlers. Clicking a row fills the inputs
' and the combos, which in turn refreshes the grid through their change events. Save is disabled
' while a row is selected; ClearFrm re-enables it.
Imports System.Data.OleDb
Public Class frmfollowupcall
  ''' <summary>
  ''' Patient id taken from the patient combo, or from the clicked record; it is used as the patient
  ''' in insert and update.
  ''' </summary>
  Dim ptid As Integer
  Dim docid As Integer
  Dim selstr As String
  ''' <summary>
  ''' follow_id of the clicked row. It is 0 when no row is chosen, and edit and delete then stop
  ''' early.
  ''' </summary>
  Dim folloid As Integer
  Private Sub frmfollowupcall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ApplyFormat(Dtdate)
    cmdClear.BackColor = cmd_clear
    cmdsave.BackColor = cmd_save
    cmdedit.BackColor = cmd_edit
    cmdclose.BackColor = cmd_close
    cmddelete.BackColor = cmd_delete
    cmdprint.BackColor = cmd_print
    cmbdoctor.Items.Clear()
    cmbpatient.Items.Clear()
    LoadCombo(cmbpatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & All_Doctors & ") order by patient_firstname", "-Select-", 0)
    LoadCombo(cmbdoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & All_Doctors & ") order by emp_firstname", "-Select-", 0)
    ' Fill the grid for the picker's starting date before the form is shown.
    gridfollowups()
    FormValidate(Me)
    dttime.Value = Date.Now
    dttime.Format = DateTimePickerFormat.Time
    ApplyFormat(Dtdate)
  End Sub
  ''' <summary>
  ''' Rebuilds the grid from followup_call, joined to patient and employee names, for the date in
  ''' Dtdate.
  ''' </summary>
  Private Sub gridfollowups()
    State()
    ds.Tables.Clear()
    Dim docstr As String
    docstr = ""
    ' A combo left at index 0 adds no filter. The doctor filter, when set, is appended after any
    ' patient filter.
    If cmbpatient.SelectedIndex <> 0 Then
      docstr &= " and followup_call.follow_patientid = " & GetItemData(cmbpatient, -1)
    End If
    If cmbdoctor.SelectedIndex <> 0 Then
      If docstr = "" Then
        docstr &= " and followup_call.follow_doctorid = " & GetItemData(cmbdoctor, -1)
      Else
        docstr &= " and followup_call.follow_doctorid = " & GetItemData(cmbdoctor, -1)
      End If
    End If

    Sql = "SELECT followup_call.follow_id, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS name, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS provider, followup_call.follow_date, followup_call.follow_time, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_phone,followup_call.follow_Notes FROM (followup_call INNER JOIN PATIENT_DETAILS ON followup_call.follow_patientid = PATIENT_DETAILS.patientId) INNER JOIN EMPLOYEES ON followup_call.follow_doctorid = EMPLOYEES.empId "
    ' Both the provider and the patient's own doctor must be in All_Doctors. The date is compared
    ' as an Access date literal between # signs.
    cmd.CommandText = Sql & " where EMPLOYEES.empId in (" & All_Doctors & ") and PATIENT_DETAILS.patient_doctor in (" & All_Doctors & ") and follow_date=#" & Format(Dtdate.Value, LocalFormat) & "# " & docstr
    ad.SelectCommand = cmd
    ad.Fill(ds, "followup_call")
    gridfollowup.DataSource = ds.Tables("followup_call")
    ' Column positions follow the SELECT list order, so adding or reordering selected fields
    ' shifts these headers and formats.
    With gridfollowup
      .Columns(0).Visible = False
      .Columns(1).HeaderCell.Value = "Customer"
      .Columns(2).HeaderCell.Value = "Provider"
      .Columns(3).HeaderCell.Value = "Date"
      .Columns(3).DefaultCellStyle.Format = DateFormate
      .Columns(4).HeaderCell.Value = "Follow Up Time"
      .Columns(4).DefaultCellStyle.Format = "t"
      .Columns(5).HeaderCell.Value = "Mobile"
      .Columns(6).HeaderCell.Value = "Phone"
      .Columns(7).HeaderCell.Value = "Notes"
    End With

  End Sub
  ''' <summary>
  ''' The grid shows only names, so the patient and doctor ids are reloaded from the table by
  ''' follow_id.
  ''' </summary>
  Private Sub gridfollowup_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridfollowup.CellClick

    Try
      With gridfollowup
        Dim Index As Int16 = .CurrentCell.RowIndex
        folloid = .Rows(Index).Cells(0).Value.ToString
        ' Setting Dtdate raises Dtdate_ValueChanged, which reloads the grid while this row is
        ' being read.
        Dtdate.Value = .Rows(Index).Cells(3).Value
        dttime.Value = .Rows(Index).Cells(4).Value.ToString
        txtNotes.Text = .Rows(Index).Cells(7).Value.ToString
      End With
      State()
      ' Closes the reader left by an earlier click before a new one opens on the same command.
      Dr.Close()
      cmd.CommandText = "select * from followup_call where follow_id=" & folloid
      Dr = cmd.ExecuteReader
      Dr.Read()
      ptid = Dr("follow_patientid")
      docid = Dr("follow_doctorid")
      ' Selecting combo entries raises their change handlers, which set ptid and docid again and
      ' refresh the grid.
      SelectCombo(cmbpatient, ptid, "")
      SelectCombo(cmbdoctor, docid, "")
    Catch ex As Exception
    End Try
    FormValidate(Me)
    ' With a row chosen, Save is disabled so the record can only be edited or deleted.
    cmdsave.Enabled = False
    dttime.Format = DateTimePickerFormat.Time
  End Sub
  Private Sub cmbpatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpatient.SelectedIndexChanged
    ptid = GetItemData(cmbpatient, -1)
    gridfollowups()
  End Sub
  Private Sub cmbdoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdoctor.SelectedIndexChanged
    docid = GetItemData(cmbdoctor, -1)
    gridfollowups()
  End Sub
  ''' <summary>
  ''' Inserts a new call for the current ptid and docid, then clears the form.
  ''' </summary>
  Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
    If Not TextValidation(Me) Then
      Return
    End If
    ' When Access_Follow is False, the user may only be offered the upgrade page, and nothing is
    ' saved.
    If Access_Follow = False Then
      If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Company) = MsgBoxResult.Yes Then
        Try
          Process.Start("http://www.vendor.example/upgrade.asp")
        Catch ex As Exception
          MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
        End Try
      Else

      End If
      Exit Sub
    End If
    ' A past date is rejected. A date of today also needs a time not before now: at 10:00, 09:30
    ' is refused, while tomorrow at 09:30 passes.
    If Dtdate.Value < Date.Today Then
      MsgBox("Cannot enter date befor today", MsgBoxStyle.Information, msgTitle)
      Exit Sub
    ElseIf Dtdate.Value.Date = Date.Today Then
      If dttime.Value < Date.Now Then
        MsgBox("Cannot enter time befor now", MsgBoxStyle.Information, msgTitle)
        Return
      End If
    End If
    State()
    selstr = "insert into followup_call(follow_patientid,follow_doctorid,follow_date,follow_time,follow_notes) "
    ' Only the notes go in as a parameter. OleDb binds "?" placeholders by position, so the name
    ' "@notes" is not used to match them.
    selstr &= "values(" & ptid & "," & docid & ",'" & Format(Dtdate.Value, LocalFormat) & "','" & dttime.Value.ToShortTimeString & "',?)"
    cmd.CommandText = selstr
    cmd.Parameters.Clear()
    cmd.Parameters.AddWithValue("@notes", txtNotes.Text)
    cmd.ExecuteNonQuery()
    cmd.Parameters.Clear()
    MsgBox(msgSuccess, , msgTitle)
    State()
    gridfollowups()
    ClearFrm()
  End Sub
  ''' <summary>
  ''' Updates the selected record. It needs folloid, which is set by a grid click.
  ''' </summary>
  Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
    If Not TextValidation(Me) Then
      Return
    End If
    If Access_Follow = False Then
      If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Company) = MsgBoxResult.Yes Then
        Try
          Process.Start("http://www.vendor.example/upgrade.asp")
        Catch ex As Exception
          MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
        End Try
      Else

      End If
      Exit Sub
    End If
    ' For an Integer, Nothing equals 0, so this stops when no row is selected.
    If folloid = Nothing Then Exit Sub
    If Dtdate.Value < Date.Today Then
      MsgBox("Cannot enter date befor today", MsgBoxStyle.Information, msgTitle)
      Exit Sub
    ElseIf Dtdate.Value.Date = Date.Today Then
      dttime.Format = DateTimePickerFormat.Time
      Dim t1 = dttime.Value.ToShortTimeString
      Dim t2 = Date.Now.ToShortTimeString
      ' Both times are cut to short time strings first, so seconds are dropped: 10:30:05 against a
      ' current 10:30:50 compares equal and passes.
      If CDate(t1) < CDate(t2) Then
        Err.SetError(dttime, "Cannot enter time befor now")
        MsgBox("Cannot enter time befor now", MsgBoxStyle.Information, msgTitle)
        Return
      End If
    End If
    State()
    Sql = "update followup_call set follow_date='" & Format(Dtdate.Value, LocalFormat) & "',follow_time='" & dttime.Value.ToShortTimeString & "',follow_patientid=" & ptid & ",follow_doctorid =" & docid & ",follow_Notes=? where follow_id=" & folloid
    cmd.CommandText = Sql
    cmd.Parameters.Clear()
    ' A space is appended to the notes text before storing.
    cmd.Parameters.AddWithValue("@notes", txtNotes.Text & " ")
    cmd.ExecuteNonQuery()
    cmd.Parameters.Clear()
    MsgBox(msgEdited, , msgTitle)
    gridfollowups()
    ClearFrm()
  End Sub

  Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
    ' Nothing is deleted without a selected row and a Yes answer.
    If folloid = Nothing Then Exit Sub
    If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
      State()
      Sql = "delete from followup_call where follow_id=" & folloid
      cmd.CommandText = Sql
      cmd.ExecuteNonQuery()
      MsgBox(msgDeleted, , msgTitle)
      gridfollowups()
      ClearFrm()
    Else
      Exit Sub
    End If
  End Sub
  Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
    Me.Close()
  End Sub
  ''' <summary>
  ''' Resets the form to add mode. Setting the combos to index 0 fires their handlers, which reload
  ''' the grid unfiltered by patient or doctor.
  ''' </summary>
  Private Sub ClearFrm()
    ApplyFormat(Dtdate)
    cmbpatient.SelectedIndex = 0
    cmbdoctor.SelectedIndex = 0
    Dtdate.Value = Date.Today
    dttime.Value = Date.Now
    txtNotes.Text = ""
    ' Clearing folloid makes the edit and delete handlers exit until another row is clicked.
    folloid = 0
    CheckBox1.Checked = False
    cmdsave.Enabled = True
    FormValidate(Me)
    cmdedit.Enabled = False
    dttime.Value = Date.Now
    dttime.Format = DateTimePickerFormat.Time
    ApplyFormat(Dtdate)
    Err.Clear()
  End Sub

  Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
    ClearFrm()
  End Sub

  ''' <summary>
  ''' Rebuilds the reminder_follow view for the chosen date and opens frmReport on it.
  ''' </summary>
  Private Sub cmdprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
    ReportState()
    Gs_SelectionFormula = ""
    Try
      State()
      ' The drop fails when the view does not exist yet; that error is swallowed so creation can
      ' proceed.
      cmd.CommandText = "Drop View reminder_follow"
      cmd.ExecuteNonQuery()
    Catch ex As Exception

    End Try
    State()
    ' The view limits rows to All_Doctors and the date only; the patient and doctor combos are not
    ' applied. Unlike the grid, it also takes the middle name and email.
    Sql = "create view reminder_follow as " & _
     "SELECT followup_call.follow_id,PATIENT_DETAILS.patient_firstname +' ' + PATIENT_DETAILS.patient_mi +' ' + PATIENT_DETAILS.patient_lastname as " & _
     "name, EMPLOYEES.emp_firstname+ ' ' + EMPLOYEES.emp_lastname as provider, followup_call.follow_date, " & _
     "followup_call.follow_time,PATIENT_DETAILS.patient_mobile,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_email,followup_call.follow_notes " & _
     "FROM (followup_call " & _
     " INNER JOIN PATIENT_DETAILS  ON PATIENT_DETAILS.patientId = followup_call.follow_patientid) INNER JOIN " & _
     "EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid where follow_doctorid in (" & All_Doctors & ") and follow_date=# " & Format(Dtdate.Value, LocalFormat) & " #"
    cmd.CommandText = Sql
    cmd.ExecuteNonQuery()
    Gs_SelectionFormula = ""
    Gd_Report = ReportsType.remind_follow
    frmReport.Show()
  End Sub

  ''' <summary>
  ''' Any date change, whether typed, from a row click or from ClearFrm, reloads the grid.
  ''' </summary>
  Private Sub Dtdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtdate.ValueChanged
    gridfollowups()
  End Sub


End Class
