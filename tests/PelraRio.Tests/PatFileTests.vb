Imports System.Reflection

''' <summary>
''' The customer file frmPatFile, opened from Main's menu over the clinic database.
''' </summary>
Public Class PatFileTests

    ' Closes the forms left open and empties the customers and the tables named.
    Private Sub Fresh(ParamArray tables() As String)
        ' Each test starts with every form closed and the opened-from-another flag cleared, so a
        ' form left by an earlier test can't answer a menu click or reload a list.
        ' AddNewOpensForms and ClosingReloadsTheOpener rely on frmOpen starting False.
        MainModule.closeall()
        MainModule.ReportState()
        MainModule.frmOpen = False
        ' patient_details is emptied on every call. The tables passed are emptied after it; with
        ' no arguments, tables is an empty array.
        Reset("patient_details")
        Reset(tables)
    End Sub

    ''' <summary>
    ''' Adds one customer and returns its id. The title, date of birth, disease '28', image '0',
    ''' nationality 1 and country 1 are fixed; tests override them with an update when they matter.
    ''' </summary>
    Private Function Customer(ByVal first As String, ByVal last As String, Optional ByVal mobile As String = "0500", Optional ByVal sex As Integer = 2, Optional ByVal doctor As Integer = 1) As Integer
        ' The strings are formatted straight into the SQL text, so callers pass plain letters and
        ' digits only. The file number is count(*)+1 taken in the same statement: on an empty
        ' table the first customer gets 1, the second 2.
        Exec(String.Format("insert into patient_details(patient_title,patient_firstname,patient_mi,patient_lastname,patient_regno,patient_mobile,patient_sex,patient_doctor,patient_dob,patient_disease,patient_image,patient_nationality,patient_country) " &
             "select 1,'{0}','','{1}',count(*)+1,'{2}',{3},{4},'1990-05-06','28','0',1,1 from patient_details", first, last, mobile, sex, doctor))
        ' Tests use the highest patientId as the id of the row just added.
        Return Scalar("select max(patientId) from patient_details")
    End Function

    Private Function Open() As frmPatFile
        ' Main is shown before the menu click because the file form opens inside it as an MDI
        ' child (checked in OpensWithListsFileNumberAndGrid).
        Forms.Main.Show()
        ClickMenu(Forms.Main.mnuPatFile)
        ' Failing here means the menu did not open the form, before any field is read.
        Assert.True(Forms.frmPatFile.Visible)
        Return Forms.frmPatFile
    End Function

    ' Opens the form and clicks the first customer of the grid.
    Private Function OpenPicked() As frmPatFile
        ' Row 0 is the customer added first in these tests (ANN LEE when present), as
        ' OpensWithListsFileNumberAndGrid shows.
        OpenPicked = Open()
        ClickRow(OpenPicked.gridPatient, 0)
    End Function

    Private Function Rows(ByVal grid As DataGridView) As Integer
        ' Counts the rows of the bound DataTable, not the grid's rows, so the grid's own new-row
        ' line never counts. The grid must be bound to a DataTable or the cast fails.
        Return CType(grid.DataSource, DataTable).Rows.Count
    End Function

    ' Clicks a cell of the row as the user does.
    Private Sub ClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        ' A DataGridView refuses an invisible cell as CurrentCell, and column 0 (the id) is
        ' hidden, so the first visible column is used.
        grid.CurrentCell = grid.Rows(row).Cells(grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index)
        ' OnCellClick is protected; calling it by reflection raises CellClick for the same column
        ' and row, as a mouse click would, without needing a real pointer.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, row)})
    End Sub

    Private Sub ClickControl(ByVal c As Control)
        ' PictureBox has no PerformClick, so the protected OnClick raises Click on any control.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Picks a photo in the file dialog that cmdUpload opens (a timer closes the dialog). The photo
    ' stands alone in its folder and the dialog is given a second: Mono's dialog hangs when closed
    ' while it still makes thumbnails of a folder's pictures.
    Private Function Upload(ByVal f As frmPatFile) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath, "patfile-photo")
        ' The folder is rebuilt each time so the photo stays alone in it, whatever an earlier run
        ' left there.
        If IO.Directory.Exists(folder) Then IO.Directory.Delete(folder, True)
        IO.Directory.CreateDirectory(folder)
        Dim photo As String = IO.Path.Combine(folder, "patfile-photo.jpg")
        ' The blank image shipped under the program's Images folder gives a real JPEG to upload.
        IO.File.Copy(AppDomain.CurrentDomain.BaseDirectory & "/Images/null.jpg", photo, True)
        ' UploadAndClearPhoto expects the picture box to show this path after the dialog is closed
        ' with Cancel, so the form takes the name preset here.
        f.ofdPatientPhoto.FileName = photo
        ' A Windows Forms timer ticks on the UI thread, and ShowDialog keeps pumping messages
        ' while the dialog is modal. So the tick runs while cmdUpload's click is still blocked in
        ' the dialog.
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 1000}
        AddHandler closer.Tick, Sub()
                                    ' The open forms are copied with ToList first because
                                    ' answering a dialog closes it and changes
                                    ' Application.OpenForms during the loop.
                                    For Each d As Form In System.Windows.Forms.Application.OpenForms.Cast(Of Form).ToList
                                        ' Only a modal form whose type is named DialogForm is
                                        ' answered, so the file form and Main are left alone.
                                        If d.Modal AndAlso d.GetType.Name = "DialogForm" Then Answer(d, DialogResult.Cancel)
                                    Next
                                End Sub
        ' Started before the click because PerformClick doesn't return until the dialog closes;
        ' started after, it would never tick in time.
        closer.Start()
        f.cmdUpload.PerformClick()
        ' Stopped at once so it can't cancel a later modal dialog in the same test.
        closer.Stop()
        Return photo
    End Function

    ' The customer form filled as for a save.
    Private Sub Fill(ByVal f As frmPatFile)
        ' Fills each field that Save checks. SaveNewCustomer then expects doctor 1 and the mobile
        ' 0555 in the stored row.
        SelectCombo(f.cmbTitle, 1, "")
        f.txtFirstname.Text = "ANN"
        f.txtLastName.Text = "LEE"
        SelectCombo(f.cmbCountry, 1, "")
        SelectCombo(f.cmbSex, 1, "")
        SelectCombo(f.cmbDoctor, 1, "")
        f.txtMobile.Text = "0555"
    End Sub

    ' The form opens inside Main with its lists, the proposed file number and the grid.
    <Fact>
    Public Sub OpensWithListsFileNumberAndGrid()
        Ui.Run(Sub()
                   Fresh()
                   ' Two customers take file numbers 1 and 2, so the form proposes 3 (checked
                   ' below).
                   Customer("ANN", "LEE")
                   Customer("BOB", "RAY")
                   Dim f = Open()
                   Assert.Same(Forms.Main, f.MdiParent)
                   ' Index 1 of the doctor list is the add entry; the doctor with id 1, used by
                   ' Customer, follows it.
                   Assert.Equal("-Add New-", f.cmbDoctor.Items(1).ToString)
                   Assert.Equal("Clinic Doctor", f.cmbDoctor.Items(2).ToString)
                   Assert.True(f.cmbCountry.FindStringExact("Other") > 0)
                   Assert.Equal("3", f.txtFile.Text)
                   Assert.Equal(2, Rows(f.gridPatient))
                   Assert.Equal("Customer Name", f.gridPatient.Columns(2).HeaderText)
                   ' Title 1 is rendered as Mr and joined to the first name without a space, then
                   ' a space and the last name.
                   Assert.Equal("MrANN LEE", f.gridPatient.Rows(0).Cells(2).Value)
                   ' Column 0 holds the patientId (RowClickFillsForm reads it there) and stays
                   ' hidden.
                   Assert.False(f.gridPatient.Columns(0).Visible)
                   f.Close()
               End Sub)
    End Sub

    ' The filter boxes narrow the grid on Search.
    <Fact>
    Public Sub FilterBoxesNarrowTheGrid()
        Ui.Run(Sub()
                   Fresh()
                   Customer("ANN", "LEE", sex:=1)
                   Customer("BOB", "RAY", sex:=2)
                   Dim f = Open()
                   ' Sex index 2 keeps BOB only, since ANN was added with sex 1. The doctor filter
                   ' keeps both, as both have doctor 1.
                   SelectCombo(f.cmbSeSex, 2, "")
                   SelectCombo(f.cmbSeDoctor, 1, "")
                   f.cmdSearch.PerformClick()
                   Assert.Equal(1, Rows(f.gridPatient))
                   ' Column 8 of the grid holds the first name.
                   Assert.Equal("BOB", f.gridPatient.Rows(0).Cells(8).Value)
                   f.Close()
               End Sub)
    End Sub

    ' gridView's name modes: 0 exact first and last name, 1 begins, 2 ends, 3 anywhere in "first last".
    <Fact>
    Public Sub GridNameModes()
        Ui.Run(Sub()
                   Fresh()
                   Customer("ANN", "LEE")
                   Customer("JOHN", "ANNSON")
                   Customer("MARK", "JOHNS")
                   Dim f = Open()
                   ' Each case is mode, first-name text, last-name text and expected rows. Mode 0
                   ' ANN LEE matches 1. Mode 1 ANN matches only ANN (JOHN ANNSON begins with
                   ' JOHN). Mode 2 JOHNS matches only MARK JOHNS. Mode 3 ANN matches ANN LEE and
                   ' JOHN ANNSON, so 2.
                   For Each c In {New Object() {0, "ANN", "LEE", 1}, New Object() {1, "ANN", "", 1}, New Object() {2, "JOHNS", "", 1}, New Object() {3, "ANN", "", 2}}
                       f.cmbSePatient.SelectedIndex = c(0)
                       f.txtSePatient.Text = c(1)
                       ' The last-name box is set on every pass so an earlier case's LEE can't
                       ' narrow a later search.
                       f.PatLastName.Text = c(2)
                       f.cmdSearch.PerformClick()
                       Assert.Equal(c(3), Rows(f.gridPatient))
                   Next
                   f.Close()
               End Sub)
    End Sub

    ' The Basic edition lists the first 50 customers once 50 or more exist.
    <Fact>
    Public Sub BasicEditionListsFifty()
        Ui.Run(Sub()
                   Fresh()
                   ' 55 customers, more than 50, so the cap on the grid shows (50 rows, not 55).
                   For i = 1 To 55
                       Customer("C" & i, "X")
                   Next
                   Dim f = Open()
                   Assert.Equal(50, Rows(f.gridPatient))
                   f.Close()
               End Sub)
    End Sub

    ' The quick search lists by name or number within the record limit; a click fills the
    ' exact-name search.
    <Fact>
    Public Sub QuickSearchAndClickFillsExactName()
        Ui.Run(Sub()
                   Fresh()
                   ' ADAM, AL1 to AL10 and ANN make twelve names beginning with A. Only ADAM and
                   ' ANN have mobiles beginning 055.
                   Customer("ADAM", "X", "0551")
                   For i = 1 To 10
                       Customer("AL" & i, "Y", "0700")
                   Next
                   Customer("ANN", "LEE", "0552")
                   Dim f = Open()
                   f.cmbpn.SelectedIndex = 0
                   f.txtSePatient.Text = "A"
                   ' Typing into the search box alone shows the quick-result grid; no Search click
                   ' is needed.
                   Assert.True(f.gridResult.Visible)
                   ' The default record limit shows 10 of the 12 matches; cmbrec index 0 lifts it,
                   ' giving all 12.
                   Assert.Equal(10, Rows(f.gridResult))
                   f.cmbrec.SelectedIndex = 0
                   Assert.Equal(12, Rows(f.gridResult))
                   ' 055 matches the mobiles 0551 and 0552; the ten 0700 numbers are left out.
                   f.txtSePatient.Text = "055"
                   Assert.Equal(2, Rows(f.gridResult))
                   ' The text is typed again so the list is rebuilt with all twelve rows under the
                   ' lifted limit, making index 11 exist.
                   f.txtSePatient.Text = "A"
                   ' Row 11, the last of the twelve, is ANN LEE.
                   ClickRow(f.gridResult, 11)
                   Assert.Equal("ANN", f.txtSePatient.Text)
                   Assert.Equal("LEE", f.PatLastName.Text)
                   ' The click switches the name mode to 0, exact first and last name, so the
                   ' Search that follows finds one row.
                   Assert.Equal(0, f.cmbSePatient.SelectedIndex)
                   Assert.False(f.gridResult.Visible)
                   f.cmdSearch.PerformClick()
                   Assert.Equal(1, Rows(f.gridPatient))
                   f.Close()
               End Sub)
    End Sub

    ' A grid row fills the form with that customer, the diseases checked; a customer with
    ' no insurance or referral then shows -Select- in both lists.
    <Fact>
    Public Sub RowClickFillsForm()
        Ui.Run(Sub()
                   Fresh("diseases", "Patient_Insurances", "Referral")
                   ' Disease ids 28, 30 and 31 give known names; 31 stays unchecked to show that
                   ' only stored ids are checked.
                   Exec("insert into diseases values(28,'NONE'),(30,'ASTHMA'),(31,'DIABETES')")
                   Exec("insert into Patient_Insurances values(1,'CARE')")
                   Exec("insert into Referral values(1,'FRIEND')")
                   ' BOB is added first and keeps no insurance or referral, so he can be clicked
                   ' after ANN to check that her values don't linger.
                   Dim other = Customer("BOB", "RAY")
                   Dim id = Customer("ANN", "LEE", "0555")
                   ' patient_disease holds comma-separated disease ids. '30,28' should check
                   ' ASTHMA and NONE and leave DIABETES unchecked.
                   Exec("update patient_details set patient_disease='30,28', patient_city='CAIRO', patient_insurance=1, patient_reference=1 where patientId=?", id)
                   Dim f = Open()
                   ' The row is found by the id in hidden column 0, not by position, so the grid's
                   ' sort order doesn't matter.
                   ClickRow(f.gridPatient, f.gridPatient.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = id).Index)
                   Assert.Equal(id, f.patientId)
                   Assert.Equal("ANN", f.txtFirstname.Text)
                   Assert.Equal("0555", f.txtMobile.Text)
                   Assert.Equal("CAIRO", f.txtCity.Text)
                   Assert.Equal("Clinic Doctor", f.cmbDoctor.Text)
                   Assert.Equal({"CARE", "FRIEND"}, {f.cmbInsurance.Text, f.cmbReferral.Text})
                   ' The checked names are sorted by length (NONE 4, ASTHMA 6), making the
                   ' comparison independent of list order.
                   Assert.Equal({"NONE", "ASTHMA"}, f.clbDisease.CheckedItems.Cast(Of Object).Select(Function(x) x.ToString).OrderBy(Function(x) x.Length).ToArray)
                   ' An existing customer can be edited but not saved again as new.
                   Assert.True(f.cmdEdit.Enabled)
                   Assert.False(f.cmdSave.Enabled)
                   ClickRow(f.gridPatient, f.gridPatient.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(0).Value) = other).Index)
                   Assert.Equal({"-Select-", "-Select-"}, {f.cmbInsurance.Text, f.cmbReferral.Text})
                   f.Close()
               End Sub)
    End Sub

    ' Save inserts the new customer with the checked diseases and clears the form.
    <Fact>
    Public Sub SaveNewCustomer()
        Ui.Run(Sub()
                   Fresh()
                   Dim f = Open()
                   Fill(f)
                   f.txtEmail.Text = "ann@lee.com"
                   ' Disease 28 is checked so the stored patient_disease is exactly '28'.
                   CheckItem(f.clbDisease, True, 28, "")
                   f.cmdSave.PerformClick()
                   Assert.Contains(MainModule.msgSuccess, Boxes)
                   ' concat_ws joins the fields in order: first, last, mobile, file number,
                   ' e-mail, disease, doctor, status. The table was empty, so the file number is
                   ' 1, and the status is 1.
                   Assert.Equal("ANN|LEE|0555|1|ann@lee.com|28|1|1", Scalar("select concat_ws('|',patient_firstname,patient_lastname,patient_mobile,patient_regno,patient_email,patient_disease,patient_doctor,patient_status) from patient_details"))
                   ' The entry date is set to today by the save itself.
                   Assert.Equal(Today, Scalar("select patient_entrydate from patient_details"))
                   Assert.Equal(1, Rows(f.gridPatient))
                   ' An empty first-name box shows the form was cleared after the save.
                   Assert.Equal("", f.txtFirstname.Text)
                   f.Close()
               End Sub)
    End Sub

    ' Save's checks: a missing field or a bad e-mail saves nothing; the trial copy refuses the 11th customer.
    <Fact>
    Public Sub SaveChecksAndTrialLimit()
        Ui.Run(Sub()
                   Fresh()
                   Dim f = Open()
                   Fill(f)
                   ' Title index 0 counts as nothing chosen, so the error provider marks the title
                   ' list.
                   f.cmbTitle.SelectedIndex = 0
                   f.cmdSave.PerformClick()
                   Assert.NotEqual("", f.Err.GetError(f.cmbTitle))
                   ' Filling again restores the title so the next save fails only on the e-mail.
                   Fill(f)
                   f.txtEmail.Text = "ann.lee"
                   f.cmdSave.PerformClick()
                   Assert.NotEqual("", f.Err.GetError(f.txtEmail))
                   ' count(*) comes back as a 64-bit value, hence 0L. Neither failed save wrote a
                   ' row.
                   Assert.Equal(0L, Scalar("select count(*) from patient_details"))
                   ' Ten customers added straight to the table reach the trial limit without going
                   ' through Save.
                   For i = 1 To 10
                       Customer("C" & i, "X")
                   Next
                   ' The form still holds Fill's values; clearing the bad e-mail leaves the limit
                   ' as the only reason to refuse.
                   f.txtEmail.Text = ""
                   f.cmdSave.PerformClick()
                   Assert.Contains("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", Boxes)
                   ' Still 10 after the refusal: the 11th customer was not stored.
                   Assert.Equal(10L, Scalar("select count(*) from patient_details"))
                   f.Close()
               End Sub)
    End Sub

    ' Edit checks the e-mail, then saves the fields, the diseases and the uploaded photo,
    ' copied under the program folder.
    <Fact>
    Public Sub EditCustomerWithPhoto()
        Ui.Run(Sub()
                   Fresh()
                   Dim id = Customer("ANN", "LEE")
                   ' Only ANN exists, so OpenPicked loads her into the form.
                   Dim f = OpenPicked()
                   f.txtEmail.Text = "bad"
                   f.cmdEdit.PerformClick()
                   Assert.NotEqual("", f.Err.GetError(f.txtEmail))
                   ' ifnull turns a never-set e-mail into an empty string, so this also holds when
                   ' the column is NULL. The failed edit left it unset.
                   Assert.Equal("", Scalar("select ifnull(patient_email,'') from patient_details"))
                   f.txtEmail.Text = "ann@lee.com"
                   f.txtMobile.Text = "0777"
                   CheckItem(f.clbDisease, True, 28, "")
                   ' Upload leaves the temp photo as the form's chosen picture; the edit that
                   ' follows copies it.
                   Upload(f)
                   f.cmdEdit.PerformClick()
                   Assert.Contains(MainModule.msgEdited, Boxes)
                   Assert.Equal("ann@lee.com|0777|28", Scalar("select concat_ws('|',patient_email,patient_mobile,patient_disease) from patient_details where patientId=?", id))
                   Dim image As String = Scalar("select patient_image from patient_details")
                   ' The stored path is the program folder without its trailing slash, then
                   ' Images\PatPhoto with backslashes, then the uploaded file's own name.
                   Assert.Equal(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "\Images\PatPhoto/patfile-photo.jpg", image)
                   Assert.True(IO.File.Exists(image))
                   f.Close()
               End Sub)
    End Sub

    ' Delete removes the customer with the appointments, visits, photos, dispensing and
    ' invoices, but not the shared default photo the customer had.
    <Fact>
    Public Sub DeleteWithLinkedRows()
        ' Every table that refers to a customer or that customer's invoice. Each gets one row per
        ' customer so deletion can be checked table by table.
        Dim linked = {"appointments", "rx", "rxphotos", "dispense", "invoices", "inv_amounts", "inv_payments", "inv_treatments"}
        ' A file in the shared photo folder stands for a default picture that customers may share
        ' and that deletion must keep.
        Dim facePhoto = AppDomain.CurrentDomain.BaseDirectory & "/Images/PatPhoto/man-face-1.jpg"
        Ui.Run(Sub()
                   Fresh(linked)
                   IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(facePhoto))
                   IO.File.Copy(AppDomain.CurrentDomain.BaseDirectory & "/Images/null.jpg", facePhoto, True)
                   Dim id = Customer("ANN", "LEE")
                   ' The update has no where clause but runs before BOB is added, so only ANN gets
                   ' the shared photo.
                   Exec("update patient_details set patient_image=?", "Images\PatPhoto\man-face-1.jpg")
                   Dim other = Customer("BOB", "RAY")
                   For Each p In {id, other}
                       Exec("insert into appointments(app_patientId) values(?)", p)
                       Exec("insert into rx(rx_patient) values(?)", p)
                       Exec("insert into rxphotos values(?)", p)
                       Exec("insert into dispense values(?)", p)
                       ' p*10 gives each customer its own invoice id (10 for id 1, for example).
                       ' The amounts, payments and treatments rows hang off that id, not off the
                       ' customer.
                       Exec("insert into invoices(inv_id,inv_patientId) values(" & p * 10 & "," & p & ")")
                       Exec("insert into inv_amounts values(?)", p * 10)
                       Exec("insert into inv_payments values(?)", p * 10)
                       Exec("insert into inv_treatments(inv_id) values(?)", p * 10)
                   Next
                   ' Row 0 is ANN, the customer to delete; BOB's rows must survive.
                   Dim f = OpenPicked()
                   ' The Yes is queued before the click so the delete confirmation finds its
                   ' answer.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   f.cmdDelete.PerformClick()
                   Assert.Contains("Data Was Deleted Successfuly", Boxes)
                   Assert.Equal(1L, Scalar("select count(*) from patient_details"))
                   For Each t In linked
                       ' The table name is prefixed to both sides so a failure shows which table
                       ' still holds the wrong count. One row, BOB's, must remain in each.
                       Assert.Equal(t & " 1", t & " " & Scalar("select count(*) from " & t))
                   Next
                   Assert.Equal(1, Rows(f.gridPatient))
                   ' The shared photo survives ANN's deletion and is then removed so it can't leak
                   ' into other tests.
                   Assert.True(IO.File.Exists(facePhoto))
                   IO.File.Delete(facePhoto)
                   f.Close()
               End Sub)
    End Sub

    ' An uploaded photo shows; a cleared one is deleted with the next edit. Neither reaches
    ' the photo of the customer edited next.
    <Fact>
    Public Sub UploadAndClearPhoto()
        Ui.Run(Sub()
                   Fresh()
                   Dim ann = Customer("ANN", "LEE")
                   Dim bob = Customer("BOB", "RAY")
                   ' BOB's photo is a temp text file holding "own". If an edit wrote ANN's
                   ' uploaded or cleared photo over it, its content or existence would change.
                   Dim own = IO.Path.Combine(IO.Path.GetTempPath, "patfile-own.jpg")
                   IO.File.WriteAllText(own, "own")
                   Exec("update patient_details set patient_image=? where patientId=?", own, bob)
                   ' Row 0 is ANN.
                   Dim f = OpenPicked()
                   Dim photo = Upload(f)
                   Assert.Equal(photo, f.pbPatient.ImageLocation)
                   f.cmdEdit.PerformClick()
                   Dim image As String = Scalar("select patient_image from patient_details where patientId=?", ann)
                   ' After the edit, ANN's stored image is the copy under the program folder.
                   Assert.True(IO.File.Exists(image))
                   ' Row 1 is BOB; editing him must leave his own file untouched by ANN's upload.
                   ClickRow(f.gridPatient, 1)
                   f.cmdEdit.PerformClick()
                   Assert.Equal("own", IO.File.ReadAllText(own))
                   ClickRow(f.gridPatient, 0)
                   ' Picking ANN again shows her stored copy, not the temp upload.
                   Assert.Equal(image, f.pbPatient.ImageLocation)
                   f.cmdClearPh.PerformClick()
                   Assert.Equal("", f.pbPatient.ImageLocation)
                   ' The edit after clearing deletes ANN's copied file and stores an empty image
                   ' path.
                   f.cmdEdit.PerformClick()
                   Assert.False(IO.File.Exists(image))
                   Assert.Equal("", Scalar("select patient_image from patient_details where patientId=?", ann))
                   ClickRow(f.gridPatient, 1)
                   ' Editing BOB after the clear must neither delete his file nor change his
                   ' stored path.
                   f.cmdEdit.PerformClick()
                   Assert.True(IO.File.Exists(own))
                   Assert.Equal(own, Scalar("select patient_image from patient_details where patientId=?", bob))
                   f.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' Sets the name mode and text, prints the list and returns the report viewer's Crystal Reports
    ''' selection formula. The formula shows which PatientRelation set the report reads.
    ''' </summary>
    Private Function PrintList(ByVal f As frmPatFile, ByVal mode As Integer, ByVal text As String) As String
        f.cmbSePatient.SelectedIndex = mode
        f.txtSePatient.Text = text
        f.cmdPriList.PerformClick()
        Return Forms.frmReport.rptViewer.SelectionFormula
    End Function

    ' With no filter the list prints every customer through PatientRelation (RelID 4).
    <Fact>
    Public Sub PrintListOfAll()
        Ui.Run(Sub()
                   Fresh("PatientRelation")
                   Customer("ANN", "LEE")
                   Customer("BOB", "RAY")
                   Dim f = Open()
                   ' Mode 1 with no text counts as no filter, and the formula selects relation id
                   ' 4.
                   Assert.Equal("{PatientRelation.RelID}=4", PrintList(f, 1, ""))
                   Assert.True(Forms.frmReport.Visible)
                   Assert.Equal(ReportsType.customer, MainModule.Gd_Report)
                   ' Every customer is written under RelID 4, so both appear.
                   Assert.Equal(2L, Scalar("select count(*) from PatientRelation where RelID=4"))
                   f.Close()
               End Sub)
    End Sub

    ' DO_Search's name modes: 1 first name begins, 2 last name ends, 3 either name holds the text;
    ' no match gives the failure message and no report.
    <Fact>
    Public Sub PrintListNameModes()
        Ui.Run(Sub()
                   Fresh("PatientRelation")
                   Customer("ANN", "LEE")
                   Customer("JOHN", "ANNSON")
                   Customer("MARK", "JOHNS")
                   Dim f = Open()
                   ' Each case is mode, text and expected matches. Mode 1 AN matches ANN only.
                   ' Mode 2 SON matches ANNSON only. Mode 3 ANN matches ANN and ANNSON, so 2. The
                   ' RelID in the formula equals the mode.
                   For Each c In {New Object() {1, "AN", 1}, New Object() {2, "SON", 1}, New Object() {3, "ANN", 2}}
                       Assert.Equal("{PatientRelation.RelID}=" & c(0), PrintList(f, c(0), c(1)))
                       Assert.Equal(c(2), CInt(Scalar("select count(*) from PatientRelation where RelID=?", c(0))))
                       ' The table's total equals this mode's matches, so each print leaves no
                       ' rows from the previous one.
                       Assert.Equal(CLng(c(2)), Scalar("select count(*) from PatientRelation"))
                   Next
                   ' The report is closed first so the Visible check after the failed search
                   ' proves no report opened.
                   Forms.frmReport.Close()
                   PrintList(f, 1, "ZED")
                   Assert.Contains("Sorry, Your Search was Failed. Try Again Later  .... ", Boxes)
                   Assert.False(Forms.frmReport.Visible)
                   f.Close()
               End Sub)
    End Sub

    ' DO_Search's view branch: an exact name or another filter rebuilds PatDet and picks the view reports.
    <Fact>
    Public Sub PrintListViewBranch()
        Ui.Run(Sub()
                   Fresh()
                   Customer("ANN", "LEE")
                   Customer("BOB", "RAY")
                   Dim f = Open()
                   f.PatLastName.Text = "LEE"
                   ' Mode 0 with first and last name takes the view branch. PatDet then holds only
                   ' LEE, and the brief report is chosen.
                   PrintList(f, 0, "ANN")
                   Assert.Equal(ReportsType.PATIENTFILE_BRIEF, MainModule.Gd_Report)
                   Assert.Equal("LEE", Scalar("select group_concat(patient_lastname) from PatDet"))
                   SelectCombo(f.cmbSeDoctor, 1, "")
                   ' A doctor filter plus grouping index 1 chooses the doctor-grouped view report;
                   ' PatDet holds both customers, who share doctor 1.
                   f.cmbGroupBy.SelectedIndex = 1
                   PrintList(f, 1, "")
                   Assert.Equal(ReportsType.PATIENTS_LIST_DOCTOR_View, MainModule.Gd_Report)
                   Assert.Equal(2L, Scalar("select count(*) from PatDet"))
                   f.Close()
               End Sub)
    End Sub

    ' One customer prints with the photo table (the blank photo when there is none).
    <Fact>
    Public Sub PrintOneCustomer()
        Ui.Run(Sub()
                   Fresh()
                   Dim id = Customer("ANN", "LEE")
                   Dim xsd = AppDomain.CurrentDomain.BaseDirectory & "/database/DSphoto.xsd"
                   ' The schema file is deleted first so finding it afterwards proves printing
                   ' wrote it again.
                   IO.File.Delete(xsd)
                   Dim f = OpenPicked()
                   f.cmdPriPatient.PerformClick()
                   Assert.True(Forms.frmphotoreport.Visible)
                   Assert.Contains("phototo", IO.File.ReadAllText(xsd))
                   Assert.Contains("crptPatientInfo", Forms.frmphotoreport.CrystalReportViewer1.Text)
                   ' The selection formula restricts the report to the picked customer's id.
                   Assert.Equal("{PATIENT_DETAILS.patientId}=" & id, Forms.frmphotoreport.CrystalReportViewer1.SelectionFormula)
                   Forms.frmphotoreport.Close()
                   f.Close()
               End Sub)
    End Sub

    ' The graph needs a kind; City opens its report for the date range.
    <Fact>
    Public Sub GraphReport()
        Ui.Run(Sub()
                   Fresh()
                   Dim f = Open()
                   f.cmdgr.PerformClick()
                   ' Without a graph kind, nothing opens and the error provider marks the list.
                   Assert.Equal("Select Patient Graph", f.Err.GetError(f.Cmbgraph))
                   f.Cmbgraph.SelectedIndex = 1
                   f.cmdgr.PerformClick()
                   Assert.True(Forms.frmReport.Visible)
                   Assert.Equal(ReportsType.PAT_City, MainModule.Gd_Report)
                   ' Crystal Reports date literals are wrapped in #; the formula starts with the
                   ' lower bound of the entry-date range.
                   Assert.StartsWith("{PATIENT_DETAILS.patient_entrydate} >=#", Forms.frmReport.rptViewer.SelectionFormula)
                   f.Close()
               End Sub)
    End Sub

    ' A nationality is added with the next id and listed.
    <Fact>
    Public Sub AddNationality()
        Ui.Run(Sub()
                   Fresh("PATIENT_NATIONALITY")
                   ' With only id 1 present, the next id is 2, checked below.
                   Exec("insert into PATIENT_NATIONALITY values(1,'Other')")
                   Dim f = Open()
                   ' The add picture has no PerformClick, so ClickControl raises its Click.
                   ClickControl(f.PictureBox4)
                   Assert.True(f.Panel1.Visible)
                   f.Button5.PerformClick()
                   ' An empty name is refused with an error on the text box before anything is
                   ' inserted.
                   Assert.NotEqual("", f.Err.GetError(f.TextBox2))
                   f.TextBox2.Text = "EGYPT"
                   f.Button5.PerformClick()
                   Assert.Equal("EGYPT", Scalar("select location from PATIENT_NATIONALITY where locationId=2"))
                   ' The new nationality is listed in the country list at index 1.
                   Assert.Equal("EGYPT", f.cmbCountry.Items(1).ToString)
                   f.Close()
               End Sub)
    End Sub

    ' Deleting a nationality resets the customers that use it to 0.
    <Fact>
    Public Sub DeleteNationalityResetsCustomers()
        Ui.Run(Sub()
                   Fresh("PATIENT_NATIONALITY")
                   Exec("insert into PATIENT_NATIONALITY values(1,'Other'),(2,'EGYPT')")
                   Dim egypt = Customer("ANN", "LEE")
                   Customer("BOB", "RAY")
                   ' ANN moves to nationality 2; BOB keeps 1 from Customer.
                   Exec("update patient_details set patient_nationality=2 where patientId=?", egypt)
                   Dim f = Open()
                   SelectCombo(f.cmbCountry, 2, "")
                   ' The Yes is queued for the delete confirmation before the click.
                   Ui.Answers.Enqueue(DialogResult.Yes)
                   ClickControl(f.PictureBox3)
                   ' Ordered by id: ANN was reset to 0 and BOB kept 1, so only customers using the
                   ' deleted nationality change.
                   Assert.Equal("0,1", Scalar("select group_concat(patient_nationality order by patientId) from patient_details"))
                   Assert.Equal(0L, Scalar("select count(*) from PATIENT_NATIONALITY where locationId=2"))
                   ' The country list is reloaded and holds two entries after the deletion.
                   Assert.Equal(2, f.cmbCountry.Items.Count)
                   f.Close()
               End Sub)
    End Sub

    ' The e-mail button tells when the customer has no e-mail.
    <Fact>
    Public Sub MailWithoutAddress()
        Ui.Run(Sub()
                   Fresh()
                   Dim f = Open()
                   ' No customer is picked, so there is no address to use.
                   f.cmdEmail.PerformClick()
                   Assert.Contains("This Patient has no Email", Boxes)
                   f.Close()
               End Sub)
    End Sub

    ' "-Add New-" opens the list's form and marks this form as the caller.
    <Fact>
    Public Sub AddNewOpensForms()
        Ui.Run(Sub()
                   Fresh()
                   Dim f = Open()
                   For Each c In {New Object() {f.cmbDoctor, "frmDoctorStuff"}, New Object() {f.cmbInsurance, "frmInsurance"},
                                  New Object() {f.cmbReferral, "frmReferral"}, New Object() {f.cmbGroup, "frmGroups"}, New Object() {f.cmbGenitic, "frmGenetic"}}
                       ' Cleared before each selection so the check below proves that this
                       ' selection set the flag.
                       MainModule.frmOpen = False
                       ' Index 1 is each list's "-Add New-" entry (as shown for doctors in
                       ' OpensWithListsFileNumberAndGrid).
                       c(0).SelectedIndex = 1
                       ' The opened form is found by its type name among the open forms.
                       Dim shown = System.Windows.Forms.Application.OpenForms.Cast(Of Form).First(Function(x) x.GetType.Name = c(1))
                       Assert.True(shown.Visible)
                       Assert.Equal(MainModule.FormName.PatientFile, MainModule.Frm_Enum)
                       Assert.True(MainModule.frmOpen)
                       shown.Close()
                       ' Set back to 0 so the list isn't left on "-Add New-" when the next list is
                       ' tried.
                       c(0).SelectedIndex = 0
                   Next
                   f.Close()
                   ' Closing the file form clears the flag again.
                   Assert.False(MainModule.frmOpen)
               End Sub)
    End Sub

    ' Closing the form opened from another (Frm_Enum, frmOpen) reloads that form's customer list.
    <Fact>
    Public Sub ClosingReloadsTheOpener()
        Ui.Run(Sub()
                   Fresh()
                   Dim f = Open()
                   ' ANN is added after the form opened, so only a reload can bring her into the
                   ' appointment form's list.
                   Customer("ANN", "LEE")
                   ' Marks the appointment form as the opener of the file form; closing the file
                   ' form then reloads that opener's customer list.
                   MainModule.closeallButNotThis(f, MainModule.FormName.Appointment, True)
                   f.Close()
                   ' Index 1 is ANN, showing the list was refilled from the database on close.
                   Assert.Equal("ANN  LEE", Forms.frmApp.CmbSePatient.Items(1).ToString)
                   Assert.False(MainModule.frmOpen)
                   Forms.frmApp.Close()
               End Sub)
    End Sub

    ' "Select All" checks and unchecks every disease (the click toggles the item, then the
    ' selection event runs).
    <Fact>
    Public Sub DiseaseSelectAll()
        Ui.Run(Sub()
                   Fresh("diseases")
                   ' Two diseases, yet three items get checked below: the list holds a Select All
                   ' entry at index 0 besides them.
                   Exec("insert into diseases values(28,'NONE'),(30,'ASTHMA')")
                   Dim f = Open()
                   Dim selectAll = Sub(state As Boolean)
                                       ' Setting index 0 raises SelectedIndexChanged only when the
                                       ' index changes, and that happens before the check state
                                       ' moves. So the event is raised again below.
                                       f.clbDisease.SelectedIndex = 0
                                       f.clbDisease.SetItemChecked(0, state)
                                       ' ListBox.OnSelectedIndexChanged is protected. Calling it
                                       ' after SetItemChecked lets the handler see the new state
                                       ' of Select All, as it does after a real click.
                                       GetType(ListBox).GetMethod("OnSelectedIndexChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.clbDisease, {EventArgs.Empty})
                                   End Sub
                   selectAll(True)
                   ' All three items, including Select All, end up checked.
                   Assert.Equal(3, f.clbDisease.CheckedItems.Count)
                   selectAll(False)
                   ' Unchecking Select All clears every disease too.
                   Assert.Equal(0, f.clbDisease.CheckedItems.Count)
                   f.Close()
               End Sub)
    End Sub


End Class
