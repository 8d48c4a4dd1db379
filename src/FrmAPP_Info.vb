' Books an appointment slot with a doctor (provider) on a chosen date. Load fills the combos under
' the LOADING flag so that the doctor and date handler stays quiet. Picking a doctor or a date
' runs that handler, which first rejects the doctor's weekly days off and any Holidays rows that
' apply to that doctor. It then calls LoadTime. LoadTime cuts the working day into fixed-length
' slots, drops those that start inside the break, and fills CmbFrom and CmbTo with the slot start
' and end times. DocID is shared state: the handler sets it from the selected doctor, and LoadTime
' reads it and then reloads it from the employee row.
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Xml.XPath
Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Private Strsql As String
    ''' <summary>
    ''' Set from SepatientId each time the doctor or date handler gets past the LOADING check.
    ''' </summary>
    Public PatId As Double
    ''' <summary>
    ''' Id of the doctor taken from cmbDoctor. It is used in every query in this form and is
    ''' compared with each ApplyTo entry of the Holidays rows.
    ''' </summary>
    Public DocID As Double
    ''' <summary>
    ''' While True, the doctor and date handler returns at once. Load sets it so that filling the
    ''' combos and setting DtPicker.Value do not start slot loading halfway through.
    ''' </summary>
    Public LOADING As Boolean
    Private SepatientId As Integer

    Friend WithEvents cmbDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents DtPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents CmbFrom As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTo As System.Windows.Forms.ComboBox
    Friend WithEvents CmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents CmdInvoice As System.Windows.Forms.Button
    Friend WithEvents CmdFollow As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents CmdClear As System.Windows.Forms.Button
    Friend WithEvents ErrProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label

    ''' <summary>
    ''' Sets TopMost each time the form loses activation.
    ''' </summary>
    Private Sub FrmAPP_Info_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        TopMost = True
    End Sub
    Private Sub APP_Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before any combo or DtPicker change, because the doctor handler also fires on
        ' DtPicker.ValueChanged.
        LOADING = True
        MdiParent = Main
        rec = Nothing
        frec = Nothing
        r = 0
        Gs_SelectionFormula = ""
        ApplyFormat(DtPicker)

        Try
            ' Appends ",0" to Doctors_Ava.allEmp at most once. The Contains test stops repeated
            ' loads of this form from adding duplicates, and any exception here is ignored.
            If Doctors_Ava.allEmp.Contains(",0") Then Exit Try
            Doctors_Ava.allEmp += ",0"
        Catch
        End Try
        CmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        ' Drops any cached SQLAPP table so it is not reused from a previous opening of the form.
        If dbs.Tables.Contains("SQLAPP") Then dbs.Tables.Remove("SQLAPP")
        cmbDoctor.Items.Clear()
        ' The filter uses All_Doctors as a comma-separated id list inside In (...). The third and
        ' fourth text arguments become the first two entries, so index 1 is the entry that the
        ' doctor handler treats as opening frmDoctorStuff.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "Select", 0)
        CmbStatus.Items.Clear()
        LoadCombo(CmbStatus, "App_Status", "Select StatusId as code,Status as name from App_Status", "--Select-", 0)
        LoadCombo(cmbSex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)
        LoadComboAdd(ComboBox2, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "", 0)
        CmbStatus.SelectedItem = CmbStatus.Items(0)
        DtPicker.Value = Date.Today
        CmdClear.Enabled = True
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        CmdFollow.Enabled = False
        CmdInvoice.Enabled = False
        ApplyFormat(DtPicker)
        ' The flag is cleared only after every combo and the date are set. Later user changes
        ' therefore reach the doctor handler.
        LOADING = False
        cmbrec.SelectedIndex = 1
        cmbpn.SelectedIndex = 1

    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged, DtPicker.ValueChanged
        If LOADING = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim strDocName As String = cmbDoctor.Text
            PatId = SepatientId
            DocID = GetItemData(cmbDoctor, -1)

            ' A zero id with any index other than 1 resets both time combos to the placeholder and
            ' stops before any query runs.
            If DocID = 0 And cmbDoctor.SelectedIndex <> 1 Then
                CmbFrom.Text = "-Select-"
                CmbTo.Text = "-Select-"
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Index 1 closes the other forms through closeallButNotThis and opens frmDoctorStuff
            ' instead of loading slots.
            If cmbDoctor.SelectedIndex = 1 Then
                Frm_Enum = FormName.Appointment
                closeallButNotThis(Me, Frm_Enum, True)
                frmDoctorStuff.Show()
            Else
                State()
                ' Any reader still open is closed before cmd is executed again.
                If Not Dr.IsClosed Then Dr.Close()

                '=======Check Provider Day Off
                Strsql = "select * from employees where empid=" & DocID
                cmd.CommandText = Strsql
                Dim day_off, i As Object
                Dr = cmd.ExecuteReader
                Dr.Read()
                Try
                    ' emp_dayoff is a "|"-separated list of day codes. For example, "0|5" maps to
                    ' Saturday and Thursday and is compared with the English DayOfWeek name of the
                    ' picked date. If the field is null, the Split fails and the outer Catch skips
                    ' the whole day-off check.
                    day_off = Split(Dr.Item("emp_dayoff"), "|")
                    For i = 0 To (day_off.Length - 1)
                        Try
                            ' Codes start at 0 for Saturday. A code outside 0 to 6 falls to Case
                            ' Else and is compared unchanged, and a non-numeric entry throws and
                            ' is skipped by the inner Catch.
                            Select Case day_off(i)
                                Case 0
                                    day_off(i) = "Saturday"
                                Case 1
                                    day_off(i) = "Sunday"
                                Case 2
                                    day_off(i) = "Monday"
                                Case 3
                                    day_off(i) = "Tuesday"
                                Case 4
                                    day_off(i) = "Wednesday"
                                Case 5
                                    day_off(i) = "Thursday"
                                Case 6
                                    day_off(i) = "Friday"
                                Case Else
                            End Select
                            If day_off(i) = DtPicker.Value.DayOfWeek.ToString Then
                                MsgBox("That Day Is Day Off For That Provider", MsgBoxStyle.Information, Clinic)
                                ' Resetting to index 0 raises this handler again for the
                                ' placeholder entry before this call closes the reader and
                                ' returns.
                                cmbDoctor.SelectedIndex = 0
                                Me.Cursor = Cursors.Default
                                Dr.Close()
                                Exit Sub
                            End If
                        Catch ex As Exception

                        End Try

                    Next


                Catch ex As Exception

                End Try

                Dr.Close()
                State()

                '=========Check Provider Holiday Day Off
                If Not Dr.IsClosed Then Dr.Close()
                Strsql = "select * from Holidays "
                cmd.CommandText = Strsql
                Dim Options As Byte
                Dim From_Date As Date
                Dim To_Date As Date
                Dim apply
                Dr = cmd.ExecuteReader
                While Dr.Read

                    Options = Dr.Item("options")
                    From_Date = Dr.Item("DateFrom")
                    To_Date = Dr.Item("DateTo")

                    Try
                        ' ApplyTo is a comma-separated list of doctor ids. Empty pieces, such as
                        ' one left by a trailing comma, are skipped, and GoTo out moves past ids
                        ' that do not match DocID.
                        apply = Split(Dr.Item("ApplyTo"), ",")
                        r = DtPicker.Value.DayOfWeek
                        For i = 0 To (apply.Length - 1)
                            If apply(i) = "" Then

                            Else
                                If apply(i) <> DocID Then GoTo out
                                Select Case Options
                                    ' Option 1 blocks the picked value only when it falls between
                                    ' DateFrom and DateTo, both ends included.
                                    Case 1
                                        If DtPicker.Value >= From_Date And DtPicker.Value <= To_Date Then
                                            MsgBox("This Provider Is In Holiday", MsgBoxStyle.Information, Clinic)
                                            cmbDoctor.SelectedIndex = 0
                                        Else
                                        End If


                                    Case 2
                                        ' Options 2 compares only the day of the month, so any
                                        ' month and year match. For example, DateFrom on the 10th
                                        ' and DateTo on the 12th block the 10th to the 12th of
                                        ' every month; DateFrom on the 28th and DateTo on the 2nd
                                        ' block the 28th to the 2nd of the next month.
                                        If (DtPicker.Value.Day >= From_Date.Day And DtPicker.Value.Day <= To_Date.Day) Or (From_Date.Day > To_Date.Day And (DtPicker.Value.Day >= From_Date.Day Or DtPicker.Value.Day <= To_Date.Day)) Then
                                            MsgBox("This Provider Is In Holiday", MsgBoxStyle.Information, Clinic)
                                            cmbDoctor.SelectedIndex = 0
                                        Else

                                        End If

                                    ' Option 3 repeats the option 2 day-of-month test and adds a
                                    ' year rule. In DateFrom's own year, only dates on or after
                                    ' DateFrom are blocked, while in any other year the
                                    ' day-of-month match alone blocks. For example, with DateFrom
                                    ' on the 10th of March, the 11th of February in the same year
                                    ' passes, but the same day in a later year is blocked.
                                    Case 3
                                        If (DtPicker.Value.Day >= From_Date.Day And DtPicker.Value.Day <= To_Date.Day) Or (From_Date.Day > To_Date.Day And (DtPicker.Value.Day >= From_Date.Day Or DtPicker.Value.Day <= To_Date.Day)) Then
                                            If DtPicker.Value.Year = From_Date.Year And DtPicker.Value >= From_Date Then
                                                MsgBox("This Provider Is In Holiday", MsgBoxStyle.Information, Clinic)
                                                cmbDoctor.SelectedIndex = 0
                                            ElseIf DtPicker.Value.Year <> From_Date.Year Then
                                                MsgBox("This Provider Is In Holiday", MsgBoxStyle.Information, Clinic)
                                                cmbDoctor.SelectedIndex = 0
                                            Else

                                            End If
                                        End If

                                End Select
                            End If
out:
                        Next



                    Catch ex As Exception

                    End Try

                End While
                Dr.Close()
                ErrProvider.Clear()
            End If
            ' Slots are rebuilt even after a holiday message, because the holiday branch only
            ' resets the doctor index and does not exit.
            State()
            LoadTime()
            ' Index 0 is the "-Select-" placeholder that LoadTime adds to both lists.
            CmbFrom.SelectedIndex = 0
            CmbTo.SelectedIndex = 0


        Catch ex As Exception

        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub LoadTime()
        State()
        If Dr.IsClosed = False Then Dr.Close()
        'Creating a Table to collect old Appointment time.
        cmd.CommandText = "Drop Table TIMINGS"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
        cmd.ExecuteNonQuery()
        Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, EMPLOYEES.emp_starttime, EMPLOYEES.emp_closetime, EMPLOYEES.emp_appointment, EMPLOYEES.emp_Break_from, EMPLOYEES.emp_Break_to FROM EMPLOYEES where EMPLOYEES.empId = " & DocID
        cmd.CommandText = Strsql
        Dim ToTArray As Integer
        Dim StartWorkTime, CloseWorkTime As Date, Doctor_Cut_Total As Double
        Dr = cmd.ExecuteReader
        Dr.Read()

        ' With no employee row, the time lists keep their previous items.
        If Not Dr.HasRows Then Dr.Close() : Exit Sub

        ' Times are formatted as HH:mm and converted back to Date, so later comparisons depend on
        ' the time of day only.
        StartWorkTime = Format(Dr.Item("emp_starttime"), "HH:mm")
        CloseWorkTime = Format(Dr.Item("emp_closetime"), "HH:mm")
        Dim min_per_apps As Integer = Dr.Item("emp_appointment")
        DocID = Dr.Item("empid")
        Dim break_time_from, break_time_to As Date
        break_time_from = Format(Dr.Item("emp_Break_from"), "HH:mm")
        break_time_to = Format(Dr.Item("emp_Break_to"), "HH:mm")
        ' Codes 0 to 4 become 10, 15, 20, 30 and 60 minutes, and any other value is used as
        ' minutes unchanged.
        Select Case min_per_apps
            Case 0
                min_per_apps = 10
            Case 1
                min_per_apps = 15
            Case 2
                min_per_apps = 20
            Case 3
                min_per_apps = 30
            Case 4
                min_per_apps = 60
        End Select
        Dim TimeDiff As Double
        Dim CurTime As TimeSpan

        Dim SpanCloseWork, SpanStartWork As TimeSpan
        SpanCloseWork = CloseWorkTime.TimeOfDay
        SpanStartWork = StartWorkTime.TimeOfDay
        CurTime = SpanCloseWork - SpanStartWork
        TimeDiff = CurTime.TotalMinutes
        ' Slot count is the working minutes divided by the slot length. For example, 09:00 to
        ' 13:00 with code 1 gives 240 / 15, which is 16 slots.
        Doctor_Cut_Total = (TimeDiff / min_per_apps)
        CmbFrom.Items.Clear()
        CmbTo.Items.Clear()
        CmbFrom.Items.Add("-Select-")
        CmbTo.Items.Add("-Select-")

        If Dr.IsClosed = False Then Dr.Close()

        ' Counts the same rows that the next query reads, with the same filter, so the arrays
        ' below are sized to fit. Status 3 rows are left out.
        Strsql = "SELECT  count(appointments.app_doctor) as Total FROM appointments where  app_status <> 3 And app_doctor= " & DocID & "  And app_date_modified = #" & Format(DtPicker.Value, LocalFormat) & "#"
        cmd.CommandText = Strsql
        ToTArray = cmd.ExecuteScalar
        If Dr.IsClosed = False Then Dr.Close()
        Strsql = "SELECT appointments.appId, appointments.app_doctor, appointments.app_time_from, appointments.app_time_to FROM appointments where app_status <> 3 And app_doctor= " & DocID & "  And app_date_modified = #" & Format(DtPicker.Value, LocalFormat) & "#"
        cmd.CommandText = Strsql
        Dim ToTime, ActualTime As Date

        Dr = cmd.ExecuteReader
        ' allArray holds each booking's from and to times interleaved, so it has two entries per
        ' row. allArray2 and allArray3 hold the from times and the to times separately, by row.
        Dim allArray(ToTArray * 2 - 1) As String
        Dim allArray2(ToTArray - 1) As String
        Dim allArray3(ToTArray - 1) As String
        Dim i2, i As Integer
        i = 0
        i2 = 0
        While Dr.Read

            allArray(i) = Format(Dr.Item("app_time_from"), "HH:mm")
            i += 1
            allArray(i) = Format(Dr.Item("app_time_to"), "HH:mm")
            i += 1
            'Values for other verical
            allArray2(i2) = Format(Dr.Item("app_time_from"), "HH:mm")
            allArray3(i2) = Format(Dr.Item("app_time_to"), "HH:mm")
            i2 += 1
        End While




        If Dr.IsClosed = False Then Dr.Close()
        State()
        ' A close time earlier than the start gives a negative count. For example, 22:00 to 02:00
        ' gives -240 / 30, which is -8, flipped to 8 slots from 22:00 to 01:30, wrapping past
        ' midnight.
        If Doctor_Cut_Total < 0 Then
            Doctor_Cut_Total *= -1
        End If
        ActualTime = StartWorkTime
        ToTime = CloseWorkTime
        Dim j As Short

        For j = 0 To Doctor_Cut_Total - 1

            ToTime = ActualTime.AddMinutes(min_per_apps)
            Dim tempFrom As String = Format(ActualTime, "HH:mm")
            Dim tempTo As String = Format(ToTime, "HH:mm")
            ActualTime = ToTime
            Dim CrtTime As Date = CDate(tempFrom)
            ' A slot is skipped when its start lies inside the break, both ends included. For
            ' example, a 12:00 to 12:30 break with 15-minute slots drops the 12:00, 12:15 and
            ' 12:30 starts.
            If CrtTime >= break_time_from And CrtTime <= break_time_to Then
            Else

                CmbFrom.Items.Add(tempFrom)
                CmbTo.Items.Add(tempTo)
            End If
        Next

    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged, cmbPatient.LostFocus

    End Sub

End Class
