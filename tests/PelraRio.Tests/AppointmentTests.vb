Imports System.Reflection

''' <summary>
''' The appointments: FrmAPP_Info, the list frmApp and the invoice hand-over, driven
''' through their controls over the clinic database, and the rules they rest on.
''' </summary>
Public Class AppointmentTests

    ' A Monday: the provider's day-off codes run 0 Saturday .. 6 Friday, so Monday is 2.
    Private Shared ReadOnly Day As Date = #1/7/2030#
    ' The customers' ids after FreshBooked or FreshPair.
    Private Const Ann As Integer = 1
    ''' <summary>
    ''' VB is case-insensitive, so the lowercase ann and ray in the tests below mean these
    ''' constants, except in tests that declare a local of the same name, which then shadows the
    ''' constant.
    ''' </summary>
    Private Const Ray As Integer = 2

    ''' <summary>
    ''' Empties the tables these tests use, puts back the seeded provider (09:00-17:00, 30-minute
    ''' slots, break 13:00-14:00) and closes the forms inside Main.
    ''' </summary>
    Private Shared Sub Fresh()
        ' Wiping these five tables gives every test the same starting data; App_Status and setup
        ' are not in the list, so a test that changes them must put them back itself.
        Reset("appointments", "PATIENT_DETAILS", "patient_diseases", "Holidays", "EMPLOYEES")
        ' Day-off is empty and emp_appointment is 3, the slot code behind the 30-minute slots;
        ' ProviderAndDayBuildSlots checks the slot list this row yields.
        Exec("insert into EMPLOYEES (empId, emp_firstname, emp_lastname, emp_designation, emp_dayoff, emp_starttime, emp_closetime, emp_appointment, emp_Break_from, emp_Break_to) values (1, 'Clinic', 'Doctor', 1, '', '09:00', '17:00', 3, '13:00', '14:00')")
        ' Connects after the tables are rewritten, so the forms read the fresh rows.
        MainModule.ConnectClinic()
        Forms.Main.Show()
        ' Children left open by an earlier test are closed, so each test reaches a form through
        ' its menu and sees it freshly loaded.
        For Each f As Form In Forms.Main.MdiChildren
            f.Close()
        Next
    End Sub

    Private Shared Function Num(ByVal query As String, ParamArray values() As Object) As Integer
        ' Scalar returns an Object; CInt turns a count or stored value into an Integer so it can
        ' be compared with Assert.Equal.
        Return CInt(Scalar(query, values))
    End Function

    Private Shared Function Customer(ByVal first As String, ByVal last As String, ByVal mobile As String, Optional ByVal status As Integer = 1) As Integer
        ' The mobile is stored as both patient_mobile and patient_regno, and every customer is
        ' assigned to provider 1 with title 1; a status of 0 makes the row click open PnlPatient,
        ' as PanelOpensCustomerFile shows.
        Scalar("insert into PATIENT_DETAILS (patient_firstname, patient_mi, patient_lastname, patient_mobile, patient_doctor, patient_status, patient_title, patient_regno) values (?, '', ?, ?, 1, ?, 1, ?)", first, last, mobile, status, mobile)
        ' Takes the highest id as the new row's id, which holds only while rows are inserted one
        ' at a time.
        Return Scalar("select max(patientId) from PATIENT_DETAILS")
    End Function

    Private Shared Function App(ByVal patient As Integer, ByVal from As String, ByVal till As String, Optional ByVal status As Integer = 1, Optional ByVal days As Integer = 0) As Integer
        ' The appointment's day goes in app_date_modified as Day plus days; the tests query that
        ' column for the booked day, while app_date_created is just today. Notes is always 'note',
        ' which ListFiltersRefreshesAndOpensRow reads back.
        Scalar("insert into appointments (app_patientId, app_doctor, app_status, app_date_created, app_date_modified, app_time_from, app_time_to, Notes) values (?, 1, ?, ?, ?, ?, ?, 'note')", patient, status, Date.Today, Day.AddDays(days), from, till)
        Return Scalar("select max(appId) from appointments")
    End Function

    ''' <summary>
    ''' Fresh, then Ann Lee (customer 1) booked at 10:00-10:30 on Day; returns the appointment's id.
    ''' </summary>
    Private Shared Function FreshBooked() As Integer
        Fresh()
        ' Ann gets id 1 here because Fresh emptied PATIENT_DETAILS just before, which the Ann
        ' constant relies on.
        Return App(Customer("Ann", "Lee", "0551"), "10:00", "10:30")
    End Function

    Private Shared Sub FreshPair()
        ' Ann is inserted before Ray, so Ann holds id 1 and Ray holds id 2.
        Fresh()
        Customer("Ann", "Lee", "0551")
        Customer("Ray", "Moss", "0552")
    End Sub

    Private Shared Function Count(ByVal table As String) As Integer
        ' The table name is pasted into the SQL, so only the fixed names used in these tests go
        ' through here.
        Return Num("select count(*) from " & table)
    End Function

    Private Shared Function OpenForm() As FrmAPP_Info
        ' Goes through Main's menu, so the form is shown the way a user opens it, inside Main.
        ClickMenu(Forms.Main.mnuAppointment)
        Assert.True(Forms.FrmAPP_Info.Visible)
        Return Forms.FrmAPP_Info
    End Function

    ''' <summary>
    ''' Clicks (or double-clicks) a grid row as the user does.
    ''' </summary>
    Private Shared Sub ClickRow(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal handler As String = "OnCellClick")
        ' Column 1 is used because column 0 holds the id and is not among the search grid's
        ' visible columns; the row becomes current before the event fires, as with a real click.
        grid.CurrentCell = grid.Rows(row).Cells(1)
        ' OnCellClick and OnCellDoubleClick are protected, so reflection calls them to raise the
        ' grid's CellClick or CellDoubleClick handlers for that cell.
        GetType(DataGridView).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
    End Sub

    Private Shared Sub Slots(ByVal f As FrmAPP_Info, ByVal from As String, ByVal till As String)
        ' FindStringExact returns -1 for a time not in the list, which leaves the combo with no
        ' selection instead of throwing.
        f.CmbFrom.SelectedIndex = f.CmbFrom.FindStringExact(from)
        f.CmbTo.SelectedIndex = f.CmbTo.FindStringExact(till)
    End Sub

    ''' <summary>
    ''' Fills the booking as the user does: the day, the provider, the customer typed by last name
    ''' and picked in the grid, the slots and the status.
    ''' </summary>
    Private Shared Sub Fill(ByVal f As FrmAPP_Info, ByVal last As String, ByVal from As String, ByVal till As String, Optional ByVal status As Integer = 1)
        ' The day is set before the provider, so the day-off and holiday checks on the provider's
        ' selection run against Day.
        f.DtPicker.Value = Day
        ' Picks the provider by its item data 1, not by its position, which is 2 behind "-Select-"
        ' and "-Add New-".
        SelectCombo(f.cmbDoctor, 1, "")
        ' Typing fills the search grid, and the click on row 0 takes the first match, so the last
        ' name must be unique in the test data.
        f.Txtpatient.Text = last
        ClickRow(f.grdpatient, 0)
        Slots(f, from, till)
        ' Status positions equal the saved status codes, so 1 here is stored as app_status 1.
        f.CmbStatus.SelectedIndex = status
    End Sub

    Private Shared Function Pick(ByVal f As FrmAPP_Info) As FrmAPP_Info
        f.DtPicker.Value = Day
        ' Going through index 0 makes the provider's reselection a real change, so the slot build
        ' and the day-off and holiday checks run again even when the provider was already
        ' selected, as in the holiday loop.
        f.cmbDoctor.SelectedIndex = 0
        SelectCombo(f.cmbDoctor, 1, "")
        Return f
    End Function

    ''' <summary>
    ''' A test body run under a day-first culture that writes two-digit years (07-01-30).
    ''' </summary>
    Private Shared Function DayFirst(ByVal body As Action) As Action
        ' The body runs later, inside Ui.Run, so the culture wraps the whole test body and not
        ' just its setup.
        Return Sub() InCulture("fr-BE", body)
    End Function

    ''' <summary>
    ''' Opens the list and the appointment from it, as the user does.
    ''' </summary>
    Private Shared Function OpenApp(ByVal id As Integer) As FrmAPP_Info
        ClickMenu(Forms.Main.mnuAppList)
        Dim grid = Forms.frmApp.grdApp
        ' First throws when no row carries the id in column 0, so a missing appointment fails the
        ' test here.
        ClickRow(grid, grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = id).Index, "OnCellDoubleClick")
        Assert.True(Forms.FrmAPP_Info.Visible)
        Return Forms.FrmAPP_Info
    End Function

    ' The form opens inside Main with the provider, title, status, sex and doctor lists, and
    ' the status list's positions are the status codes that are saved.
    <Fact>
    Public Sub FormOpensWithLists()
        Ui.Run(Sub()
                   Fresh()
                   Dim f = OpenForm()
                   ' The form must be an MDI child of Main, which is what Fresh closes between
                   ' tests.
                   Assert.Same(Forms.Main, f.MdiParent)
                   ' The doctor list always starts with the two fixed entries, so the seeded
                   ' provider sits at index 2.
                   Assert.Equal({"-Select-", "-Add New-", "Clinic Doctor"}, f.cmbDoctor.Items.Cast(Of Object).Select(Function(i) i.ToString))
                   Assert.Equal(6, f.cmbTitle.Items.Count)
                   Assert.Equal(3, f.cmbSex.Items.Count)
                   Assert.Equal(2, f.ComboBox2.Items.Count)
                   ' Reads each status item's data, proving position i stores code i, with 3 being
                   ' Cancelled.
                   Assert.Equal({0, 1, 2, 3}, Enumerable.Range(0, f.CmbStatus.Items.Count).Select(Function(i) GetItemData(f.CmbStatus, i)))
                   Assert.Equal("Cancelled", f.CmbStatus.Items(3).ToString)
                   ' A new booking can only be saved, not edited.
                   Assert.False(f.cmdEdit.Enabled)
                   Assert.True(f.cmdSave.Enabled)
               End Sub)
    End Sub

    ' Picking the provider and day rebuilds TIMINGS and lists the slots of the working hours,
    ' leaving out those starting within the break, ends included.
    <Fact>
    Public Sub ProviderAndDayBuildSlots()
        Ui.Run(Sub()
                   Fresh()
                   ' A stale row planted before the pick shows that picking empties TIMINGS; the
                   ' table holds no rows once the slots are built.
                   Exec("insert into TIMINGS (Time_From, Time_To) values ('09:00', '09:30')")
                   Dim f = Pick(OpenForm())
                   Assert.Equal(0, Count("TIMINGS"))
                   Dim froms = f.CmbFrom.Items.Cast(Of Object).Select(Function(i) i.ToString).ToList
                   ' From 09:00 to 16:30 in 30-minute steps, 13:00, 13:30 and 14:00 are dropped:
                   ' each starts within the 13:00-14:00 break, counting both ends, so 14:30 is the
                   ' first slot after it.
                   Assert.Equal({"-Select-", "09:00", "09:30", "10:00", "10:30", "11:00", "11:30", "12:00", "12:30", "14:30", "15:00", "15:30", "16:00", "16:30"}, froms)
                   ' Each To entry is its From entry plus 30 minutes: index 8 pairs with From
                   ' 12:30, so it is 13:00.
                   Assert.Equal("13:00", f.CmbTo.Items(8).ToString)
                   ' Index 13 pairs with From 16:30, giving the closing time 17:00.
                   Assert.Equal("17:00", f.CmbTo.Items(13).ToString)
                   Assert.Equal(0, f.CmbFrom.SelectedIndex)
                   Assert.Empty(Boxes)
               End Sub)
    End Sub

    ' A day off (codes 0 Saturday .. 6 Friday) and each holiday option turn the provider away.
    <Fact>
    Public Sub DayOffAndHolidaysTurnProviderAway()
        Ui.Run(Sub()
                   Fresh()
                   ' Day-off codes are stored as a pipe-separated list; '5|2' contains 2, Monday,
                   ' so picking the provider on Day is refused and the selection goes back to
                   ' "-Select-".
                   Exec("update EMPLOYEES set emp_dayoff='5|2' where empId=1")
                   Dim f = Pick(OpenForm())
                   Assert.Equal({"That Day Is Day Off For That Provider"}, Boxes)
                   Assert.Equal(0, f.cmbDoctor.SelectedIndex)
                   ' Code 1 is not Monday, so from here on only the holiday rows can turn the
                   ' provider away.
                   Exec("update EMPLOYEES set emp_dayoff='1' where empId=1")
                   ' Each case is options, DateFrom, DateTo, ApplyTo, and whether the provider is
                   ' refused. Option 1 blocks over 6-8 January 2030 for ApplyTo "1" but not "2".
                   ' Option 2 blocks with ",1" although its March 2029 range does not contain Day.
                   ' Option 3 blocks for a February 2029 range but not for February 2030.
                   Dim cases = {New Object() {1, #1/6/2030#, #1/8/2030#, "1", True},
                                New Object() {1, #1/6/2030#, #1/8/2030#, "2", False},
                                New Object() {2, #3/5/2029#, #3/9/2029#, ",1", True},
                                New Object() {3, #2/5/2030#, #2/9/2030#, "1", False},
                                New Object() {3, #2/5/2029#, #2/9/2029#, "1", True}}
                   For Each c In cases
                       ' Only one holiday row exists per case, so each outcome comes from that row
                       ' alone.
                       Reset("Holidays")
                       Scalar("insert into Holidays (options, DateFrom, DateTo, ApplyTo) values (?, ?, ?, ?)", c(0), c(1), c(2), c(3))
                       Boxes.Clear()
                       Pick(f)
                       Assert.Equal(If(c(4), "This Provider Is In Holiday", ""), String.Join("", Boxes))
                       ' When refused the provider reverts to index 0; otherwise it stays at 2.
                       Assert.Equal(If(c(4), 0, 2), f.cmbDoctor.SelectedIndex)
                   Next
               End Sub)
    End Sub

    ' Typing a name or a mobile lists matches by last or first name and record count; a row
    ' click fills the customer, or tells that it cannot.
    <Fact>
    Public Sub SearchGridFindsAndRowClickFills()
        Ui.Run(Sub()
                   Fresh()
                   For i = 1 To 12
                       ' Twelve customers share the last name Lee and the first-name prefix Ann,
                       ' more than the grid's default row count of 10.
                       Customer("Ann" & i, "Lee", "0551" & i)
                   Next
                   Dim ray = Customer("Ray", "Annan", "0777")
                   Dim f = OpenForm()
                   f.Txtpatient.Text = "Ann"
                   Assert.True(f.Panel1.Visible)
                   Assert.Equal({"Customer Name", "Mobile", "File#"}, f.grdpatient.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
                   ' By default the search matches last names, so "Ann" finds only Ray Annan and
                   ' none of the Ann1..Ann12 customers.
                   Assert.Equal({ray}, f.grdpatient.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells(0).Value)))
                   f.cmbpn.SelectedIndex = 0
                   ' With cmbpn at 0 the first names match, and the twelve Ann customers are cut
                   ' to 10 rows.
                   Assert.Equal(10, f.grdpatient.RowCount)
                   f.cmbrec.SelectedIndex = 0
                   ' With cmbrec at 0 the cap is lifted and all 12 matches are shown.
                   Assert.Equal(12, f.grdpatient.RowCount)
                   f.Txtpatient.Text = "077"
                   ' A digit string is matched against the mobile, so "077" finds only Ray's 0777.
                   Assert.Equal(1, f.grdpatient.RowCount)
                   ClickRow(f.grdpatient, 0)
                   Assert.Equal(ray, f.patientId)
                   ' The filled name is first name, space, last name.
                   Assert.Equal("Ray Annan", f.Txtpatient.Text)
                   Assert.Equal("0777", f.TxtMobile.Text)
                   Assert.False(f.Panel1.Visible)
                   Assert.True(f.CmdInvoice.Enabled)
                   ' With the status null the row can no longer be loaded, and the click reports
                   ' it in a message box instead of filling the booking.
                   Exec("update PATIENT_DETAILS set patient_status=null")
                   f.Txtpatient.Text = "077"
                   ClickRow(f.grdpatient, 0)
                   Assert.StartsWith("Cannot load this customer: ", Assert.Single(Boxes))
               End Sub)
    End Sub

    ' A complete booking of a known customer, picked in the grid or typed by full name, is
    ' saved with its day, slots and status.
    <Fact>
    Public Sub SaveBooksAppointment()
        Ui.Run(Sub()
                   Fresh()
                   Dim ann = Customer("Ann", "Lee", "0551")
                   Dim f = OpenForm()
                   Fill(f, "Lee", "10:00", "11:00")
                   f.TxtNotes.Text = "first visit"
                   ' After a successful save the form hides itself, so the next booking reopens it
                   ' from the menu.
                   f.cmdSave.PerformClick()
                   Assert.Equal({"Data Saved Successfully!!!"}, Boxes)
                   Assert.False(f.Visible)
                   ' Every saved field is checked in one query; the booked day is matched on
                   ' app_date_modified.
                   Assert.Equal(1, Num("select count(*) from appointments where app_patientId=? and app_doctor=1 and app_status=1 and app_date_modified=? and app_time_from='10:00' and app_time_to='11:00' and Notes='first visit'", ann, Day))
                   f = Pick(OpenForm())
                   ' Typing the full name and mobile of a known customer, without a grid click,
                   ' must find Ann again, so no second customer is created.
                   f.Txtpatient.Text = "Ann Lee"
                   f.TxtMobile.Text = "0551"
                   Slots(f, "11:00", "11:30")
                   f.CmbStatus.SelectedIndex = 1
                   f.cmdSave.PerformClick()
                   Assert.Equal(1, Count("PATIENT_DETAILS"))
                   Assert.Equal(2, Num("select count(*) from appointments where app_patientId=?", ann))
               End Sub)
    End Sub

    ' CmdSave_Click stops at each missing or wrong field in turn (a typed time that is none
    ' too), and a Cancelled status first.
    <Fact>
    Public Sub SaveRefusesIncompleteOrCancelled()
        Ui.Run(Sub()
                   Fresh()
                   Customer("Ann", "Lee", "0551")
                   Dim f = OpenForm()
                   ' A new booking with status 3, Cancelled, is refused by message box before any
                   ' field check runs.
                   f.CmbStatus.SelectedIndex = 3
                   f.cmdSave.PerformClick()
                   Assert.Equal({"Cannot make status Cancelled without making it Booked or Waiting!"}, Boxes)
                   f.CmbStatus.SelectedIndex = 0
                   Dim fields As Control() = {f.cmbDoctor, f.CmbFrom, f.Txtpatient, f.TxtMobile, f.CmbStatus, f.CmbTo}
                   Dim errors = {"Please Select Provider", "Please Select From Time", "Please Enter Patient Name", "Please Enter Customer Mobile", "Please Select Status", "Please Select right From:To time"}
                   ' mend(i) corrects the field whose error was just checked, so the next save
                   ' stops at the following field in the order provider, From, name, mobile,
                   ' status, To.
                   Dim mend As Action() = {Sub() Pick(f), Sub() Slots(f, "10:00", "10:30"), Sub() f.Txtpatient.Text = "Ann Lee",
                                           Sub() f.TxtMobile.Text = "0551", Sub() f.CmbStatus.SelectedIndex = 1, Sub() Slots(f, "10:00", "09:30")}
                   For i = 0 To fields.Length - 1
                       ' The last case is not a missing field: From 10:00 with To 09:30 runs
                       ' backwards, so it is set before the save it must fail.
                       If i = 5 Then mend(i)()
                       f.cmdSave.PerformClick()
                       Assert.Equal(errors(i), f.ErrProvider.GetError(fields(i)))
                       If i < 5 Then mend(i)()
                   Next
                   Slots(f, "10:00", "10:30")
                   ' The letter O makes the typed To text match no time, and the same From:To
                   ' error is given.
                   f.CmbTo.Text = "1O:30"
                   f.cmdSave.PerformClick()
                   Assert.Equal("Please Select right From:To time", f.ErrProvider.GetError(f.CmbTo))
                   ' None of the refused saves wrote a row.
                   Assert.Equal(0, Count("appointments"))
               End Sub)
    End Sub

    ' CmdSave_Click's clash rules: the customer's own overlapping appointment (inside, around,
    ' partly), the provider's (new inside, old inside, old starting inside, old ending inside),
    ' booked while waiting; a cancelled one never blocks, and back-to-back slots pass; also where
    ' dates are written day first with two-digit years.
    <Fact>
    Public Sub SaveClashRules()
        Ui.Run(DayFirst(Sub()
                   FreshPair()
                   ' Ann holds 10:00-11:00 booked and 09:00-09:30 waiting (status 2); Ray holds
                   ' 16:00-16:30 cancelled (status 3), all with provider 1 on Day.
                   App(ann, "10:00", "11:00")
                   App(ann, "09:00", "09:30", 2)
                   App(ray, "16:00", "16:30", 3)
                   Dim f = OpenForm()
                   ' Each try is the customer's last name, From, To and the one expected message.
                   ' Ann's tries hit her own appointments: inside, around, partly, and the slot of
                   ' her waiting one. Ray's tries hit Ann's 10:00-11:00 as new inside old, old
                   ' inside new, old starting inside and old ending inside.
                   Dim tries = {New String() {"Lee", "10:00", "10:30", "This Customer Has An Appointment with Another Provider,please select another time"},
                                New String() {"Lee", "09:30", "11:30", "This Customer Has An Appointment with Another Provider,please select another time"},
                                New String() {"Lee", "10:30", "11:30", "This Customer Has An Appointment with Another Provider,please select another time"},
                                New String() {"Lee", "09:00", "09:30", "This Customer is waiting now and cannot make a booked Appointment ,Try again later!"},
                                New String() {"Moss", "10:00", "10:30", "This Provider Has An Appointment with Customer,please select another time"},
                                New String() {"Moss", "09:30", "11:30", "This Provider Has An Appointment with Another Customer,please select another time"},
                                New String() {"Moss", "09:30", "10:30", "This Provider Has An Appointment with Another Customer,please select another time"},
                                New String() {"Moss", "10:30", "11:30", "This Provider Has An Appointment with Another Customer,please select another time"}}
                   For Each t In tries
                       ' Cleared each time, so every try must give exactly its one message.
                       Boxes.Clear()
                       Fill(f, t(0), t(1), t(2))
                       f.cmdSave.PerformClick()
                       Assert.Equal({t(3)}, Boxes)
                   Next
                   Assert.Equal(3, Count("appointments"))
                   ' Lee 11:00-11:30 starts just as her 10:00-11:00 ends. Moss 09:30-10:00 fits
                   ' between the waiting and the booked slot. Moss 16:00-16:30 is Ray's own
                   ' cancelled slot, which never blocks.
                   For Each t In {New String() {"Lee", "11:00", "11:30"}, New String() {"Moss", "09:30", "10:00"}, New String() {"Moss", "16:00", "16:30"}}
                       Boxes.Clear()
                       ' The form hides after each successful save, so it is reopened from the
                       ' menu each time.
                       Fill(OpenForm(), t(0), t(1), t(2))
                       Forms.FrmAPP_Info.cmdSave.PerformClick()
                       Assert.Equal({"Data Saved Successfully!!!"}, Boxes)
                   Next
                   Assert.Equal(6, Count("appointments"))
               End Sub))
    End Sub

    ' An unknown name opens the new-customer panel; its save registers the customer with
    ' the next file number and the default disease, fills the booking, which then saves.
    <Fact>
    Public Sub NewCustomerPanelRegistersAndBooks()
        Ui.Run(Sub()
                   Fresh()
                   ' The setup counter is set to 2 with an empty prefix, yet the regno expected
                   ' below is "10", one past the nine customers already on file.
                   Exec("update setup set setup_patient_file_no=2, setup_patient_file_prefix=''")
                   For i = 1 To 9
                       Customer("Old" & i, "One", CStr(i))
                   Next
                   Dim f = Pick(OpenForm())
                   f.Txtpatient.Text = "Eve Stone"
                   f.TxtMobile.Text = "0999"
                   Slots(f, "09:00", "09:30")
                   f.CmbStatus.SelectedIndex = 1
                   ' Saving with a name that matches no customer opens PnlPatient, pre-filled from
                   ' the booking, instead of booking.
                   f.cmdSave.PerformClick()
                   Assert.True(f.PnlPatient.Visible)
                   Assert.Equal("Eve", f.TXTFirst.Text)
                   ' Trim is applied because the last name may carry extra spacing after the name
                   ' is split.
                   Assert.Equal("Stone", Trim(f.TXTLast.Text))
                   Assert.Equal("0999", f.TXTMob.Text)
                   SelectCombo(f.cmbTitle, 2, "")
                   f.cmbSex.SelectedIndex = 1
                   SelectCombo(f.ComboBox2, 1, "")
                   ' Button4 saves the new customer; it also links disease 28, which is checked
                   ' below.
                   f.Button4.PerformClick()
                   Assert.Equal({"Data Saved Successfully!!!"}, Boxes)
                   Assert.Equal(10, Count("PATIENT_DETAILS"))
                   Dim eve = CInt(Scalar("select max(patientId) from PATIENT_DETAILS"))
                   Assert.Equal("10", Scalar("select patient_regno from PATIENT_DETAILS where patientId=?", eve))
                   Assert.Equal(1, Num("select count(*) from patient_diseases where patientid=? and diseaseid=28", eve))
                   Assert.False(f.PnlPatient.Visible)
                   ' After registering, the booking holds the new customer's id and keeps provider
                   ' 1.
                   Assert.Equal(eve, f.patientId)
                   Assert.Equal(1, GetItemData(f.cmbDoctor))
                   ' The slots and status are set again before the booking itself is saved.
                   Slots(f, "09:00", "09:30")
                   f.CmbStatus.SelectedIndex = 1
                   f.cmdSave.PerformClick()
                   Assert.Equal(1, Num("select count(*) from appointments where app_patientId=?", eve))
               End Sub)
    End Sub

    ' The trial edition keeps at most 10 customers: the 11th is refused and nothing is saved.
    <Fact>
    Public Sub NewCustomerRefusedPastTrialLimit()
        Ui.Run(Sub()
                   Fresh()
                   ' Ten customers already reach the trial limit, so the new one would be the
                   ' eleventh.
                   For i = 1 To 10
                       Customer("Old" & i, "One", CStr(i))
                   Next
                   Dim f = OpenForm()
                   ' Button6 opens the new-customer panel directly, with no booking filled in.
                   f.Button6.PerformClick()
                   f.TXTFirst.Text = "Eve"
                   f.TXTLast.Text = "Stone"
                   f.TXTMob.Text = "0999"
                   f.Button4.PerformClick()
                   Assert.Equal({"Only 10 Records  allowed in the trial version!, Would you like to register your version now?!"}, Boxes)
                   Assert.Equal(10, Count("PATIENT_DETAILS"))
               End Sub)
    End Sub

    ' The panel's Button3 opens the customer's full file in frmPatFile, filled (also with no
    ' middle initial), as an existing one.
    <Fact>
    Public Sub PanelOpensCustomerFile()
        Ui.Run(Sub()
                   Fresh()
                   ' Status 0 makes the row click open PnlPatient, and the null middle initial
                   ' checks that the file still loads.
                   Dim ann = Customer("Ann", "Lee", "0551", 0)
                   Exec("update PATIENT_DETAILS set patient_mi=null")
                   Dim f = Pick(OpenForm())
                   f.Txtpatient.Text = "Lee"
                   ClickRow(f.grdpatient, 0)
                   Assert.True(f.PnlPatient.Visible)
                   f.Button3.PerformClick()
                   Assert.True(Forms.frmPatFile.Visible)
                   Assert.Equal("Ann", Forms.frmPatFile.txtFirstname.Text)
                   Assert.Equal("Lee", Forms.frmPatFile.txtLastName.Text)
                   Assert.Equal(ann, Forms.frmPatFile.patientId)
                   ' frmPatFile opens an existing customer read-only: save is off and edit is on.
                   Assert.False(Forms.frmPatFile.cmdSave.Enabled)
                   Assert.True(Forms.frmPatFile.cmdEdit.Enabled)
               End Sub)
    End Sub

    ' The list shows the appointments, filters by customer, shows a newly saved one, and a
    ' double-click loads one into the appointment form for edit.
    <Fact>
    Public Sub ListFiltersRefreshesAndOpensRow()
        Ui.Run(Sub()
                   FreshPair()
                   ' Ann's appointment is Waiting (status 2), which the form must show when it is
                   ' loaded.
                   Dim id = App(ann, "10:00", "10:30", 2)
                   App(ray, "11:00", "11:30")
                   ClickMenu(Forms.Main.mnuAppList)
                   Dim list = Forms.frmApp
                   Assert.Equal(2, list.grdApp.RowCount)
                   ' Filters by the customer's item data, Ray's id.
                   SelectCombo(list.CmbSePatient, ray, "")
                   Assert.Equal("Ray Moss", list.grdApp.Rows(0).Cells(1).Value)
                   Assert.Equal(1, list.grdApp.RowCount)
                   ' Index 0 removes the filter, so the list shows all rows again.
                   list.CmbSePatient.SelectedIndex = 0
                   Dim f = OpenForm()
                   Fill(f, "Moss", "12:00", "12:30")
                   f.cmdSave.PerformClick()
                   ' The list stayed open, and saving from the booking form refreshed it to three
                   ' rows.
                   Assert.Equal(3, list.grdApp.RowCount)
                   f = OpenApp(id)
                   Assert.Equal(id, f.AppID)
                   ' Loading from the list puts the form in edit mode for that AppID.
                   Assert.True(f.ISEDIT)
                   Assert.Equal("Ann Lee", f.Txtpatient.Text)
                   Assert.Equal(ann, f.patientId)
                   Assert.Equal(ann, GetItemData(f.cmbPatient))
                   Assert.Equal("0551", f.TxtMobile.Text)
                   Assert.Equal(1, GetItemData(f.cmbDoctor))
                   Assert.Equal(Day, f.DtPicker.Value.Date)
                   Assert.Equal("10:00", f.CmbFrom.Text)
                   Assert.Equal("10:30", f.CmbTo.Text)
                   Assert.Equal("Waiting", f.CmbStatus.Text)
                   Assert.Equal("note", f.TxtNotes.Text)
                   Assert.False(f.cmdSave.Enabled)
                   ' A loaded appointment can be edited, followed up or invoiced, but not saved as
                   ' new.
                   Assert.True(f.cmdEdit.Enabled And f.CmdFollow.Enabled And f.CmdInvoice.Enabled)
                   Assert.False(f.Panel1.Visible)
               End Sub)
    End Sub

    ' Editing moves the appointment and refreshes the list.
    <Fact>
    Public Sub EditMovesAppointment()
        Ui.Run(Sub()
                   Dim id = FreshBooked()
                   Dim f = OpenApp(id)
                   ' The move to 11:00-12:00 does not clash with anything, since the only
                   ' appointment is the one being edited.
                   Slots(f, "11:00", "12:00")
                   f.TxtNotes.Text = "moved"
                   f.cmdEdit.PerformClick()
                   Assert.Equal({"Data Edited Successfully!!!"}, Boxes)
                   Assert.Equal(1, Num("select count(*) from appointments where appId=? and app_time_from='11:00' and app_time_to='12:00' and Notes='moved'", id))
                   ' The list's column 4 holds the start time; its time of day shows the list was
                   ' refreshed after the edit.
                   Assert.Equal(New TimeSpan(11, 0, 0), CDate(Forms.frmApp.grdApp.Rows(0).Cells(4).Value).TimeOfDay)
               End Sub)
    End Sub

    ' CmdEdit_Click's clash rules: the customer's other appointment (inside, partly), the
    ' provider's (new inside, the same slot, old starting inside, old ending inside); back-to-back
    ' slots and appointments on other days pass; a typed time that is none is refused.
    <Fact>
    Public Sub EditClashRules()
        Ui.Run(Sub()
                   Dim id = FreshBooked()
                   Customer("Ray", "Moss", "0552")
                   App(ann, "11:00", "12:00")
                   App(ray, "15:00", "16:00")
                   ' Ann's 16:00-16:30 is seven days after Day, so it must not block the same slot
                   ' on Day.
                   App(ann, "16:00", "16:30", 1, 7)
                   Dim f = OpenApp(id)
                   ' A To text matching no time is refused by CmdEdit_Click as well.
                   f.CmbTo.Text = "1O:30"
                   f.cmdEdit.PerformClick()
                   Assert.Equal("Please Select right From:To time", f.ErrProvider.GetError(f.CmbTo))
                   ' Each try is From, To and the one expected message. 11:00-11:30 and
                   ' 11:30-12:30 hit Ann's 11:00-12:00. The rest hit Ray's 15:00-16:00: new
                   ' inside, the same slot, old starting inside, old ending inside.
                   Dim tries = {New String() {"11:00", "11:30", "This Customer Has An Appointment with Another Provider,please select another time"},
                                New String() {"11:30", "12:30", "This Customer Has An Appointment with Another Provider,please select another time"},
                                New String() {"15:00", "15:30", "This Provider Has An Appointment with Customer,please select another time"},
                                New String() {"15:00", "16:00", "This Provider Has An Appointment with Customer,please select another time"},
                                New String() {"14:30", "15:30", "This Provider Has An Appointment with Customer,please select another time"},
                                New String() {"15:30", "16:30", "This Provider Has An Appointment with Customer,please select another time"}}
                   For Each t In tries
                       Boxes.Clear()
                       Slots(f, t(0), t(1))
                       f.cmdEdit.PerformClick()
                       Assert.Equal({t(2)}, Boxes)
                   Next
                   Boxes.Clear()
                   Slots(f, "16:00", "16:30")
                   ' 16:00-16:30 passes: it starts as Ray's slot ends, and Ann's own 16:00
                   ' appointment is on another day.
                   f.cmdEdit.PerformClick()
                   Assert.Equal({"Data Edited Successfully!!!"}, Boxes)
                   Assert.Equal(1, Num("select count(*) from appointments where appId=? and app_time_from='16:00'", id))
               End Sub)
    End Sub

    ' A follow-up books the same customer and provider on a later day.
    <Fact>
    Public Sub FollowUpBooksLaterDay()
        Ui.Run(Sub()
                   Dim f = OpenApp(FreshBooked())
                   f.DtPicker.Value = Day.AddDays(7)
                   Slots(f, "10:00", "10:30")
                   ' The follow-up is a new row for the loaded customer and provider at the picked
                   ' day and slots; the loaded appointment stays as it was.
                   f.CmdFollow.PerformClick()
                   Assert.Equal({"Data Saved Successfully!!!"}, Boxes)
                   Assert.Equal(1, Num("select count(*) from appointments where app_patientId=? and app_doctor=1 and app_date_modified=? and app_time_from='10:00'", ann, Day.AddDays(7)))
               End Sub)
    End Sub

    ' CmdFollow_Click refuses an earlier day, the appointment's own slot, and the customer's
    ' overlapping appointment (inside, partly) and a typed time that is none, also where dates
    ' are written day first with two-digit years.
    <Fact>
    Public Sub FollowUpRules()
        Ui.Run(DayFirst(Sub()
                   Dim id = FreshBooked()
                   App(ann, "11:00", "12:00", 1, 7)
                   Dim f = OpenApp(id)
                   ' A day before the appointment's own is refused, and the picker is put back to
                   ' today.
                   f.DtPicker.Value = Day.AddDays(-7)
                   f.CmdFollow.PerformClick()
                   Assert.Equal(Date.Today, f.DtPicker.Value.Date)
                   f.DtPicker.Value = Day
                   Slots(f, "10:00", "10:30")
                   ' Day with 10:00-10:30 is the loaded appointment's own slot.
                   f.CmdFollow.PerformClick()
                   f.DtPicker.Value = Day.AddDays(7)
                   ' 11:00-11:30 falls inside Ann's 11:00-12:00 on Day plus 7, and 11:30-12:30
                   ' overlaps it partly.
                   Slots(f, "11:00", "11:30")
                   f.CmdFollow.PerformClick()
                   Slots(f, "11:30", "12:30")
                   f.CmdFollow.PerformClick()
                   ' Boxes is not cleared between these four clicks, so the messages are checked
                   ' together, in click order.
                   Assert.Equal({"Con not make follow up for previous date", "This Provider already has an appointment at this time!!,please select another time",
                                 "This Customer Has An Appointment with Another Provider,please select another time",
                                 "This Customer Has An Appointment with Another Provider,please select another time"}, Boxes)
                   f.CmbTo.Text = "1O:30"
                   f.CmdFollow.PerformClick()
                   ' With the To text matching no time, the refusal is flagged on CmbFrom.
                   Assert.Equal("Please Select From Time", f.ErrProvider.GetError(f.CmbFrom))
                   ' Only FreshBooked's and Ann's week-later appointments remain; none of the
                   ' follow-ups was saved.
                   Assert.Equal(2, Count("appointments"))
               End Sub))
    End Sub

    ' The invoice opens inside Main with the customer and provider filled and locked; a
    ' cancelled appointment gets no invoice and no follow-up.
    <Fact>
    Public Sub InvoiceFromAppointment()
        Ui.Run(Sub()
                   Dim id = FreshBooked()
                   Dim f = OpenApp(id)
                   ' The invoice opens as a child of Main, tied to this appointment through
                   ' PaidApp.
                   f.CmdInvoice.PerformClick()
                   Dim inv = Forms.frmInvoice
                   Assert.True(inv.Visible)
                   Assert.Same(Forms.Main, inv.MdiParent)
                   Assert.Equal(id, inv.PaidApp)
                   Assert.Equal(ann, inv.patientId)
                   Assert.Equal("Ann Lee", inv.Txtpatient.Text)
                   ' Customer, add and provider are all locked, so the invoice stays bound to the
                   ' appointment's customer and provider.
                   Assert.False(inv.Txtpatient.Enabled Or inv.cmdAdd.Enabled Or inv.cmbDoctor.Enabled)
                   Assert.Equal(1, GetItemData(inv.cmbDoctor))
                   inv.Close()
                   ' Only the combo is changed to Cancelled, without saving, and that alone blocks
                   ' both the invoice and the follow-up.
                   f.CmbStatus.SelectedIndex = 3
                   f.CmdInvoice.PerformClick()
                   Assert.Equal({"Cannot make Invoice for Cancelled Appointments!"}, Boxes)
                   Assert.False(Forms.frmInvoice.Visible)
                   Slots(f, "11:00", "11:30")
                   f.CmdFollow.PerformClick()
                   Assert.Equal("Cannot make Follow for Cancelled Appointment", f.ErrProvider.GetError(f.CmbStatus))
                   ' Only the FreshBooked appointment exists, so nothing was added.
                   Assert.Equal(1, Count("appointments"))
               End Sub)
    End Sub

    ' Choosing a status shows its colour; a colour picked for it is saved in App_Status.
    <Fact>
    Public Sub StatusColourShownAndSaved()
        Ui.Run(Sub()
                   Fresh()
                   ' App_Status is not reset by Fresh, so this colour is set here and restored at
                   ' the end.
                   Exec("update App_Status set Color=-256 where StatusId=2")
                   Dim f = OpenForm()
                   f.CmbStatus.SelectedIndex = 2
                   ' Selecting status 2 shows its stored ARGB value in LblTest.
                   Assert.Equal(-256, f.LblTest.BackColor.ToArgb)
                   f.Button1.PerformClick()
                   Assert.True(f.PnlStatus.Visible)
                   f.CDStatus.Color = Drawing.Color.Blue
                   ' CmdColor opens a modal window; this timer ticks inside its modal loop and
                   ' answers Cancel to every modal form, so the click returns instead of blocking
                   ' the test.
                   Dim closer As New System.Windows.Forms.Timer With {.Interval = 200}
                   AddHandler closer.Tick, Sub()
                                               For Each d In System.Windows.Forms.Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                                   Answer(d, DialogResult.Cancel)
                                               Next
                                           End Sub
                   closer.Start()
                   ' The colour set on CDStatus beforehand survives the cancelled window, so that
                   ' colour is the one saved next.
                   f.CmdColor.PerformClick()
                   ' Stopped at once, so later windows are not cancelled by mistake.
                   closer.Stop()
                   f.cmdStatus.PerformClick()
                   Assert.Equal({"Edited successfully"}, Boxes)
                   Assert.Equal(Drawing.Color.Blue.ToArgb, Num("select Color from App_Status where StatusId=2"))
                   ' Restores the value set at the start for later tests, since App_Status is kept
                   ' between them.
                   Exec("update App_Status set Color=-256 where StatusId=2")
               End Sub)
    End Sub

    ' Clear empties the booking, back to a new one, and rebuilds TIMINGS.
    <Fact>
    Public Sub ClearResetsForm()
        Ui.Run(Sub()
                   Dim f = OpenApp(FreshBooked())
                   ' A stale TIMINGS row shows that Clear empties the table again.
                   Exec("insert into TIMINGS (Time_From, Time_To) values ('09:00', '09:30')")
                   f.PnlPatient.Visible = True
                   ' PerformClick raises Click only when the button can be selected, so CmdClear
                   ' is made visible first.
                   f.CmdClear.Visible = True
                   f.CmdClear.PerformClick()
                   Assert.Equal(0, Count("TIMINGS"))
                   Assert.Equal("", f.Txtpatient.Text & f.TxtMobile.Text)
                   Assert.Equal(0, f.patientId)
                   ' A cleared form has no provider, status or slots.
                   Assert.Equal(0, f.cmbDoctor.SelectedIndex + f.CmbStatus.SelectedIndex + f.CmbFrom.Items.Count)
                   Assert.Equal(Date.Today, f.DtPicker.Value.Date)
                   Assert.True(f.cmdSave.Enabled)
                   ' After Clear the form is a new booking again, so edit and follow-up are
                   ' disabled.
                   Assert.False(f.cmdEdit.Enabled Or f.CmdFollow.Enabled)
               End Sub)
    End Sub

End Class
