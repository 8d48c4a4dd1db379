Imports System.Reflection

''' <summary>
''' Medical records (frmPatMedical) and the rules of its search, visit history and
''' edition prompt.
''' </summary>
Public Class MedicalTests
    ''' <summary>
    ''' Only the start of the prompt, which is why the tests use StartsWith.
    ''' </summary>
    Private Const Prompt As String = "This Module is allowed only in a higher version"

    ' Providers 1 and 2; customers 1 Ann (sex 1, A+) and 2 Bob (sex 2, O-) of provider 1. Opens the form inside Main.
    Private Shared Function Open() As frmPatMedical
        ' Closes any form an earlier test left open, so the menu click below opens the form on the
        ' freshly reset data.
        MainModule.closeall()
        ' The tables are reset so that ids start at 1; the later tests rely on RX rows getting
        ' rxId 1, 2 and 3 in insert order.
        Reset("RX", "PATIENT_DETAILS", "ICD9", "invoices", "inv_treatments", "Treatments", "EMPLOYEES")
        Exec("insert into EMPLOYEES (empId,emp_firstname,emp_lastname,emp_designation,emp_dayoff,emp_starttime,emp_closetime,emp_appointment,emp_Break_from,emp_Break_to) values (1,'Clinic','Doctor',1,'','09:00:00','17:00:00',3,'13:00:00','14:00:00'),(2,'Zed','Doc',1,'','09:00:00','17:00:00',3,'13:00:00','14:00:00')")
        ' The middle initials are empty, so full names show two spaces, as in "Bob  Ray". The sex
        ' values 1 and 2 feed the sex filter, and mobile "0501" is what the "050" search finds.
        ' Both customers belong to provider 1.
        Exec("insert into PATIENT_DETAILS (patient_regno,patient_firstname,patient_mi,patient_lastname,patient_mobile,patient_sex,patient_doctor,patient_Blood) values ('1','Ann','','Lee','0501',1,1,'A+'),('2','Bob','','Ray','0777',2,1,'O-')")
        MainModule.ConnectClinic()
        Forms.Main.Show()
        ClickMenu(Forms.Main.mnuPatMedical)
        Return Forms.frmPatMedical
    End Function

    ' A visit: customer, provider, days before today, weight, height, pulse, complaints.
    Private Shared Sub Visit(ByVal patient As Integer, ByVal doctor As Integer, ByVal daysAgo As Integer, ByVal weight As Double, ByVal height As Double, ByVal pulse As Double, ByVal complaints As String)
        ' The date is written as yyyy-MM-dd. rx_pres is "PRES" followed by the weight (70 gives
        ' "PRES70"), so prescriptions can be told apart. The complaint text goes into the SQL
        ' unescaped, so it must not contain a quote.
        Exec(String.Format("insert into RX (rx_patient,rx_doctor,rx_visited_date,rx_weight,rx_height,rx_pulse,rx_tempchk,rx_complaints,rx_pres,rx_weightch,rx_hieghtchk) values ({0},{1},'{2:yyyy-MM-dd}',{3},{4},{5},0,'{6}','PRES{3}',0,0)", patient, doctor, Date.Today.AddDays(-daysAgo), weight, height, pulse, complaints))
    End Sub

    ' Ann: two visits with provider 1 (70 kg ten days ago, 80 kg today); Bob: one with provider 2 (90 kg).
    Private Shared Function ThreeVisits() As frmPatMedical
        ' The visits are inserted after the form has loaded, so gridView is called at the end to
        ' reload the grid.
        ThreeVisits = Open()
        Visit(1, 1, 10, 70, 160, 60, "COUGH")
        Visit(1, 1, 0, 80, 170, 70, "FEVER")
        Visit(2, 2, 5, 90, 180, 80, "COLD")
        ThreeVisits.gridView()
    End Function

    ' The form with the three visits, the customer's latest visit clicked.
    Private Shared Function OpenAt(ByVal patient As Integer) As frmPatMedical
        Dim f = ThreeVisits()
        ' The row is found by customer id because the grid's row order is not relied on.
        ClickRow(f.gridPatMed, RowOf(f.gridPatMed, "rx_patient", patient))
        Return f
    End Function

    ' Runs the search and returns the weights of the visits the grid lists.
    Private Shared Function Search(ByVal f As frmPatMedical) As String
        f.cmdSearch.PerformClick()
        ' The weights are sorted as strings: "70,75" and "80,90" come out in numeric order only
        ' because they have the same number of digits.
        Return String.Join(",", CType(f.gridPatMed.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("rx_weight"))).OrderBy(Function(s) s))
    End Function

    ' Clicks a grid row as the user does.
    Private Shared Sub ClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        ' The first visible column is used because a hidden cell cannot be made the current cell;
        ' DataGridView throws if you try.
        Dim col = grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index
        grid.CurrentCell = grid.Rows(row).Cells(col)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ' The row of the grid whose column holds the value.
    Private Shared Function RowOf(ByVal grid As DataGridView, ByVal column As String, ByVal value As Object) As Integer
        ' Both sides are compared through ToString, so an integer id matches whatever type the
        ' cell holds. First throws if no row matches.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(column).Value.ToString = value.ToString).Index
    End Function

    ' Clicks a control the form keeps hidden or that has no PerformClick (picture boxes).
    Private Shared Sub Click(ByVal c As Control)
        ' OnClick is protected, so reflection raises Click even on a hidden control.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Function Report() As String
        Assert.True(Forms.frmReport.Visible)
        ' The viewer text carries the report name and the selection formula. The report form is
        ' closed so the next print opens it again.
        Report = Forms.frmReport.rptViewer.Text
        Forms.frmReport.Close()
    End Function

    ' The lists are filled, the grid shows each customer's latest visit with its count, the ICD9 grid is loaded.
    <Fact>
    Public Sub OpensWithListsAndLatestVisits()
        Ui.Run(Sub()
                   Dim f = Open()
                   ' The ICD9 row and the visits are added after the first open, so the form is
                   ' closed and opened again to load them.
                   Exec("insert into ICD9 (code,description,valid) values ('250','Diabetes','Y')")
                   Visit(1, 1, 10, 70, 160, 60, "COUGH")
                   Visit(1, 1, 0, 80, 170, 70, "FEVER")
                   f.Close()
                   ClickMenu(Forms.Main.mnuPatMedical)
                   f = Forms.frmPatMedical
                   Assert.True(f.Visible)
                   Assert.Same(Forms.Main, f.MdiParent)
                   ' Four entries: the two customers plus two more. In the provider list, position
                   ' 1 is "-Add New-".
                   Assert.Equal(4, f.cmbPatient.Items.Count)
                   Assert.Equal("-Add New-", f.cmbDoctor.Items(1).ToString)
                   Assert.Equal(4, f.cmbDoctor.Items.Count)
                   ' The placeholder new row is subtracted when the grid allows adding rows.
                   Assert.Equal(1, f.gridPatMed.Rows.Count - If(f.gridPatMed.AllowUserToAddRows, 1, 0))
                   ' One row per customer, showing the latest visit (80, from today, not 70) and a
                   ' visit count of 2.
                   Assert.Equal("80", f.gridPatMed.Rows(0).Cells("rx_weight").Value.ToString)
                   Assert.Equal("2", f.gridPatMed.Rows(0).Cells("Count_visit").Value.ToString)
                   Assert.Equal("A+", f.gridPatMed.Rows(0).Cells("Patient_Blood").Value.ToString)
                   Assert.Equal(1, CType(f.gridViewDiagnosis.DataSource, DataTable).Rows.Count)
                   ' Edit and Delete stay off until a row is picked.
                   Assert.False(f.cmdEdit.Enabled)
                   Assert.False(f.cmdDelete.Enabled)
                   f.Close()
               End Sub)
    End Sub

    ' Picking a customer shows today's invoiced treatments, the prescriptions and the blood class.
    <Fact>
    Public Sub PickCustomerShowsTreatmentsPrescriptionsBlood()
        Ui.Run(Sub()
                   Dim f = Open()
                   Exec("insert into Treatments (treatId,treat_name) values (1,'CLEANING'),(2,'XRAY')")
                   ' Invoice 1 is today and invoice 2 is three days ago. Only today's CLEANING
                   ' appears in txttreate; the older XRAY does not.
                   Exec(String.Format("insert into invoices (inv_id,inv_patientId,inv_date) values (1,1,'{0:yyyy-MM-dd}'),(2,1,'{1:yyyy-MM-dd}')", Date.Today, Date.Today.AddDays(-3)))
                   Exec("insert into inv_treatments (inv_id,inv_treatid,inv_qty) values (1,1,1),(2,2,1)")
                   Visit(1, 1, 10, 70, 160, 60, "COUGH")
                   ' Position 1 of cmbPatient is the first customer.
                   SelectCombo(f.cmbPatient, 1, "")
                   Assert.Equal("CLEANING", f.txttreate.Text)
                   Assert.Equal("PRES70", f.txtPrescri.Text)
                   Assert.Equal("A+", f.txtblood.Text)
                   f.Close()
               End Sub)
    End Sub

    ' Fills a new visit for Ann with provider 1.
    Private Shared Sub FillVisit(ByVal f As frmPatMedical)
        SelectCombo(f.cmbPatient, 1, "")
        SelectCombo(f.cmbDoctor, 1, "")
        f.txtWeight.Text = "75.5"
        f.txtPulse.Text = "66"
        f.txtCompla.Text = "HEADACHE"
        ' The blood class is changed to B+ so the tests can see whether it reaches
        ' PATIENT_DETAILS.
        f.txtblood.Text = "B+"
    End Sub

    ' In this edition Save stops at the prompt and stores nothing.
    <Fact>
    Public Sub SaveStopsAtEditionPrompt()
        Ui.Run(Sub()
                   Dim f = Open()
                   FillVisit(f)
                   f.cmdSave.PerformClick()
                   Assert.StartsWith(Prompt, Ui.Boxes.Single)
                   Assert.Equal(0L, CLng(Scalar("select count(*) from RX")))
                   ' The blood class kept its seeded value, so the prompt stopped this write too.
                   Assert.Equal("A+", Scalar("select patient_Blood from PATIENT_DETAILS where patientId=1"))
                   f.Close()
               End Sub)
    End Sub

    ' With the module allowed: the visit and the customer's blood class are stored.
    <Fact>
    Public Sub SaveStoresVisitAndBlood()
        Ui.Run(Sub()
                   Dim f = Open()
                   Try
                       ' Set inside Try so that Finally turns the module off even if the save
                       ' throws.
                       MoSch.Access_PatMedical = True
                       FillVisit(f)
                       ' de-DE uses a comma as its decimal sign. The stored 75.5 shows that the
                       ' "75.5" typed with a point is still read as seventy-five and a half.
                       InCulture("de-DE", AddressOf f.cmdSave.PerformClick)
                   Finally
                       MoSch.Access_PatMedical = False
                   End Try
                   Assert.Equal({msgSuccess}, Ui.Boxes.ToArray)
                   Assert.Equal(75.5, CDbl(Scalar("select rx_weight from RX where rx_patient=1 and rx_doctor=1 and rx_complaints='HEADACHE' and rx_visited_date=?", Date.Today)))
                   Assert.Equal("B+", Scalar("select patient_Blood from PATIENT_DETAILS where patientId=1"))
                   Assert.Equal(1, f.gridPatMed.Rows.Count - If(f.gridPatMed.AllowUserToAddRows, 1, 0))
                   f.Close()
               End Sub)
    End Sub

    ' A loaded visit is not changed in this edition.
    <Fact>
    Public Sub EditStopsAtEditionPrompt()
        Ui.Run(Sub()
                   Dim f = OpenAt(2)
                   f.txtWeight.Text = "95"
                   f.cmdEdit.PerformClick()
                   Assert.StartsWith(Prompt, Ui.Boxes.Single)
                   Assert.Equal(90.0, CDbl(Scalar("select rx_weight from RX where rx_patient=2")))
                   f.Close()
               End Sub)
    End Sub

    ' With the module allowed: a customer's only visit is updated at once, blood class too, on a comma-decimal machine.
    <Fact>
    Public Sub EditUpdatesVisitAndBlood()
        Ui.Run(Sub()
                   Dim f = ThreeVisits()
                   ' A fractional height checks that the decimal survives loading and saving under
                   ' de-DE.
                   Exec("update RX set rx_height=180.5 where rx_patient=2")
                   Try
                       MoSch.Access_PatMedical = True
                       InCulture("de-DE", Sub()
                                              ' The grid is reloaded and the row clicked under
                                              ' de-DE, so the fields are filled under that
                                              ' culture; they still show a decimal point.
                                              f.gridView()
                                              ClickRow(f.gridPatMed, RowOf(f.gridPatMed, "rx_patient", 2))
                                              Assert.Equal("90", f.txtWeight.Text)
                                              Assert.Equal("180.5", f.txtheight.Text)
                                              Assert.Equal("O-", f.txtblood.Text)
                                              f.txtWeight.Text = "95.5"
                                              f.txtblood.Text = "AB-"
                                              ' The second customer has one visit, so Edit updates
                                              ' it directly, without a history list.
                                              f.cmdEdit.PerformClick()
                                          End Sub)
                   Finally
                       MoSch.Access_PatMedical = False
                   End Try
                   Assert.Equal({msgSuccess}, Ui.Boxes.ToArray)
                   Assert.Equal(95.5, CDbl(Scalar("select rx_weight from RX where rx_patient=2")))
                   Assert.Equal(180.5, CDbl(Scalar("select rx_height from RX where rx_patient=2")))
                   ' The complaint is kept unchanged, so the update writes the loaded fields back
                   ' without clearing them.
                   Assert.Equal("COLD", Scalar("select rx_complaints from RX where rx_patient=2"))
                   Assert.Equal("AB-", Scalar("select patient_Blood from PATIENT_DETAILS where patientId=2"))
                   f.Close()
               End Sub)
    End Sub

    ' With several visits the first Edit only lists them; the visit picked there is the one updated.
    ' Ann's visits have no temperature unit; the older one is in feet, with a treatment.
    <Fact>
    Public Sub EditOfSeveralVisitsGoesThroughHistory()
        Ui.Run(Sub()
                   Dim f = ThreeVisits()
                   ' Both of the first customer's visits get a null temperature unit. The 70 kg
                   ' visit also gets the feet flag and a treatment, which the history click must
                   ' load.
                   Exec("update RX set rx_tempchk=null where rx_patient=1")
                   Exec("update RX set rx_hieghtchk=1, Treate='XRAY' where rx_weight=70")
                   f.gridView()
                   ClickRow(f.gridPatMed, RowOf(f.gridPatMed, "rx_patient", 1))
                   Try
                       MoSch.Access_PatMedical = True
                       f.cmdEdit.PerformClick()
                       Assert.True(f.gridViewVis.Visible)
                       Assert.False(f.gridPatMed.Visible)
                       Assert.Equal(2, CType(f.gridViewVis.DataSource, DataTable).Rows.Count)
                       Assert.Equal("Treatment", f.gridViewVis.Columns("Treate").HeaderText)
                       Assert.Equal(0, CInt(Scalar("select count(*) from RX where rx_weight not in (70,80,90)")))
                       ClickRow(f.gridViewVis, RowOf(f.gridViewVis, "rx_weight", 70))
                       Assert.Equal("COUGH", f.txtCompla.Text)
                       Assert.Equal("XRAY", f.txttreate.Text)
                       ' RDft is checked because rx_hieghtchk is 1 for this visit.
                       Assert.True(f.RDft.Checked)
                       f.txtWeight.Text = "72"
                       f.cmdEdit.PerformClick()
                   Finally
                       MoSch.Access_PatMedical = False
                   End Try
                   ' The rxIds 1 to 3 follow insert order. Only rxId 1, the 70 kg visit picked in
                   ' the history, changed to 72.
                   Assert.Equal("72,80,90", String.Join(",", {1, 2, 3}.Select(Function(id) CStr(Scalar("select rx_weight from RX where rxId=?", id)))))
                   Assert.False(f.gridViewVis.Visible)
                   f.Close()
               End Sub)
    End Sub

    ' A customer's only visit is deleted after the confirmation.
    <Fact>
    Public Sub DeleteVisit()
        Ui.Run(Sub()
                   Dim f = OpenAt(2)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdDelete.PerformClick()
                   ' The confirmation text comes first, then the deleted message; the queued Yes
                   ' answers the confirmation.
                   Assert.Equal({msgDeleteCo, msgDeleted}, Ui.Boxes.ToArray)
                   Assert.Equal(0, CInt(Scalar("select count(*) from RX where rx_patient=2")))
                   ' Only the second customer's row is gone; both of the first customer's visits
                   ' remain.
                   Assert.Equal(2, CInt(Scalar("select count(*) from RX")))
                   f.Close()
               End Sub)
    End Sub

    ' With several visits the first Delete lists them; the visit picked there is deleted.
    <Fact>
    Public Sub DeleteOfSeveralVisitsGoesThroughHistory()
        Ui.Run(Sub()
                   Dim f = OpenAt(1)
                   f.cmdDelete.PerformClick()
                   ' No message yet: with several visits, the first Delete only opens the history.
                   Assert.Empty(Ui.Boxes)
                   Assert.True(f.gridViewVis.Visible)
                   ' The double space comes from the empty middle initial.
                   Assert.Equal("All Visits For : Ann  Lee", f.Label11.Text)
                   Assert.Equal(3, CInt(Scalar("select count(*) from RX")))
                   ClickRow(f.gridViewVis, RowOf(f.gridViewVis, "rx_weight", 70))
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdDelete.PerformClick()
                   ' Only the picked 70 kg visit is deleted.
                   Assert.Equal("80,90", Scalar("select group_concat(rx_weight order by rx_weight) from RX"))
                   Assert.False(f.gridViewVis.Visible)
                   f.Close()
               End Sub)
    End Sub

    ' Provider filter, and a customer picked in the name search.
    <Fact>
    Public Sub SearchByProviderAndCustomer()
        Ui.Run(Sub()
                   Dim f = ThreeVisits()
                   ' Provider 2 has only the second customer's visit, weighing 90.
                   SelectCombo(f.cmbSeDoctor, 2, "")
                   Assert.Equal("90", Search(f))
                   f.txtsearchname.Text = "Ann"
                   ClickRow(f.Gridsepat, 0)
                   ' After the customer is picked from the name grid, the result is that
                   ' customer's latest visit, 80.
                   Assert.Equal("80", Search(f))
                   f.Close()
               End Sub)
    End Sub

    ' Each vital sign with each operator.
    <Fact>
    Public Sub SearchByVitalSigns()
        Ui.Run(Sub()
                   Dim f = ThreeVisits()
                   Dim found As New List(Of String)
                   ' Vital positions 1 to 3 are weight, height and pulse. The values 80, 170 and
                   ' 70 are the first customer's latest readings, and operators 1 to 3 return
                   ' results matching equal, greater and less. The empty third result shows that
                   ' the older 70 kg visit is not searched.
                   For vital = 1 To 3
                       For op = 1 To 3
                           f.Cmbvitals.SelectedIndex = vital
                           f.cmblogical.SelectedIndex = op
                           f.txtsevalue.Text = CStr(Choose(vital, 80, 170, 70))
                           found.Add(Search(f))
                       Next
                   Next
                   Assert.Equal({"80", "90", "", "80", "90", "", "80", "90", ""}, found.ToArray)
                   f.Cmbvitals.SelectedIndex = 1
                   f.cmblogical.SelectedIndex = 2
                   ' Under de-DE, "75,5" is read as 75.5, so greater-than finds both latest
                   ' visits.
                   f.txtsevalue.Text = "75,5"
                   InCulture("de-DE", Sub() Assert.Equal("80,90", Search(f)))
                   f.Cmbvitals.SelectedIndex = 1
                   ' Operator position 0 counts as no operator, so the search is refused with an
                   ' error on cmblogical.
                   f.cmblogical.SelectedIndex = 0
                   f.cmdSearch.PerformClick()
                   Assert.Equal("Cannot leave this Field blank", f.Err.GetError(f.cmblogical))
                   f.Close()
               End Sub)
    End Sub

    ' Blood class (no operator asked) and sex filters.
    <Fact>
    Public Sub SearchByBloodClassAndSex()
        Ui.Run(Sub()
                   Dim f = ThreeVisits()
                   ' Position 4 is the blood class, which turns the operator list off.
                   f.Cmbvitals.SelectedIndex = 4
                   Assert.False(f.cmblogical.Enabled)
                   f.txtsevalue.Text = "O-"
                   Assert.Equal("90", Search(f))
                   SelectCombo(f.cmbsesex, 1, "")
                   Assert.Equal("80", Search(f))
                   f.Close()
               End Sub)
    End Sub

    ' A text search lists every matching visit, not only the latest; Clear goes back to the latest.
    <Fact>
    Public Sub TextSearchListsEveryMatchingVisit()
        Ui.Run(Sub()
                   Dim f = ThreeVisits()
                   ' A fourth visit, three days ago, whose complaint also contains "cough".
                   Visit(1, 1, 3, 75, 165, 65, "DRY COUGH")
                   f.cmbsetxtsearch.SelectedIndex = 1
                   Assert.True(f.txtsearch.Enabled)
                   ' Lower-case "cough" finds both COUGH visits (70 and 75), older ones included;
                   ' today's FEVER visit is not among them.
                   f.txtsearch.Text = "cough"
                   Assert.Equal("70,75", Search(f))
                   f.cmdClear.PerformClick()
                   Assert.Equal("80,90", String.Join(",", CType(f.gridPatMed.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("rx_weight"))).OrderBy(Function(s) s)))
                   f.Close()
               End Sub)
    End Sub

    ' The name or mobile search grid lists matches; a click picks the customer.
    <Fact>
    Public Sub NameSearchGridPicksCustomer()
        Ui.Run(Sub()
                   Dim f = Open()
                   ' "ra" matches only "Ray"; the grid shows the full name with two spaces.
                   f.txtsearchname.Text = "ra"
                   Assert.True(f.Gridsepat.Visible)
                   Assert.Equal("Bob  Ray", f.Gridsepat.Rows(0).Cells(1).Value)
                   Assert.Equal(1, CType(f.Gridsepat.DataSource, DataTable).Rows.Count)
                   ' "050" matches the start of mobile "0501".
                   f.txtsearchname.Text = "050"
                   Assert.Equal("Ann  Lee", f.Gridsepat.Rows(0).Cells(1).Value)
                   ClickRow(f.Gridsepat, 0)
                   ' Picking copies the name into the search box and hides the panel.
                   Assert.Equal("Ann  Lee", f.txtsearchname.Text)
                   Assert.False(f.pansepat.Visible)
                   f.Close()
               End Sub)
    End Sub

    ' Typing looks up ICD9 codes, a click adds it to the diagnosis; add (Button2 and PicSave) and delete codes.
    <Fact>
    Public Sub Icd9LookupAddDelete()
        Ui.Run(Sub()
                   Dim f = Open()
                   Exec("insert into ICD9 (code,description,valid) values ('250','Diabetes','Y'),('401','Hypertension','Y')")
                   ' "Hyp" matches a description; "250" further down matches a code.
                   f.cmbDiagnosis.Text = "Hyp"
                   Assert.True(f.gridViewDiagnosis.Visible)
                   Assert.Equal(1, CType(f.gridViewDiagnosis.DataSource, DataTable).Rows.Count)
                   ClickRow(f.gridViewDiagnosis, 0)
                   ' The code and description are joined with no separator, and a newline is
                   ' added.
                   Assert.Equal("401Hypertension" & vbNewLine, f.txtDignosis.Text)
                   Assert.False(f.gridViewDiagnosis.Visible)

                   Click(f.PictureBox1)
                   Assert.True(f.PnlDiag.Visible)
                   f.txtdcode.Text = "100"
                   f.txtdisg.Text = "Fever"
                   ' Button2 and PicSave both save the new code, each giving one success message.
                   f.Button2.PerformClick()
                   Click(f.PictureBox1)
                   f.txtdcode.Text = "101"
                   f.txtdisg.Text = "Chill"
                   Click(f.PicSave)
                   Assert.Equal({msgSuccess, msgSuccess}, Ui.Boxes.ToArray)
                   ' Four valid codes: the two seeded plus the two added.
                   Assert.Equal(4, CInt(Scalar("select count(*) from ICD9 where valid='Y'")))

                   f.cmbDiagnosis.Text = "250"
                   ClickRow(f.gridViewDiagnosis, 0)
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   Click(f.PicDelete)
                   Assert.Equal(0, CInt(Scalar("select count(*) from ICD9 where code='250'")))
                   ' One row fewer in total, so the code is removed, not just marked invalid.
                   Assert.Equal(3, CInt(Scalar("select count(*) from ICD9")))
                   f.Close()
               End Sub)
    End Sub

    ' Medical report, prescriptions (view Doctor_Pat_Visit rebuilt) and weight graph open in frmReport.
    <Fact>
    Public Sub PrintReports()
        Ui.Run(Sub()
                   Dim f = ThreeVisits()
                   SelectCombo(f.cmbSeDoctor, 2, "")
                   Click(f.cmdPrintPres)
                   Dim shown = Report()
                   Assert.Contains("DocPresDiffPatnt.rpt", shown)
                   ' Choosing provider 2 makes the selection formula filter the rebuilt view on
                   ' rx_doctor 2.
                   Assert.Contains("{Doctor_Pat_Visit.rx_doctor}=2", shown)
                   Assert.Equal("Bob  Ray", Scalar("select patname from Doctor_Pat_Visit where rx_doctor=2"))

                   f.txtsearchname.Text = "Ann"
                   ClickRow(f.Gridsepat, 0)
                   f.cmdPrint.PerformClick()
                   shown = Report()
                   Assert.Contains("DoctorPatientMedReport.rpt", shown)
                   ' Picking the customer by name filters the medical report on rx_patient 1.
                   Assert.Contains("{rx.rx_patient}=1", shown)

                   ' The weight graph uses a clicked row of the main grid. Its formula puts spaces
                   ' around "=".
                   ClickRow(f.gridPatMed, 0)
                   f.Button1.PerformClick()
                   shown = Report()
                   Assert.Contains("crptGRWeight.rpt", shown)
                   Assert.Contains("{rx.rx_patient} = 1", shown)
                   f.Close()
               End Sub)
    End Sub

    ' The prints ask for a provider or customer when none is chosen.
    <Fact>
    Public Sub PrintsAskForProviderOrCustomer()
        Ui.Run(Sub()
                   Dim f = Open()
                   f.cmdPrint.PerformClick()
                   Click(f.cmdPrintPres)
                   ' With nothing chosen, each print shows its own message and no report opens.
                   Assert.Equal({"Please Select Doctor or  Patient ", "Please Select Doctor ,Patient from The Above Boxes "}, Ui.Boxes.ToArray)
                   Assert.False(Forms.frmReport.Visible)
                   f.Close()
               End Sub)
    End Sub
End Class
