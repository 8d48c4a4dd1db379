''' <summary>
''' Tests the follow-up call form and the package form by driving their controls the way a user
''' would. Each test runs inside Ui.Run. It seeds the database with Exec and Reset, then opens the
''' form from Main's menu, and checks results in three places: the form's controls, the tables
''' (through Scalar), and the message texts collected in Boxes. The follow-up tests share
''' OnFollowups, which seeds and opens the form before setting Access_Follow, and puts the flag, the
''' form and the extra provider back in a Finally block. The package tests first drop their tables,
''' so the form itself has to create them when it opens.
''' </summary>
Public Class FollowupPackageTests

    ''' <summary>
    ''' Compared for exact equality with the texts in Boxes, so it must match the prompt character
    ''' for character.
    ''' </summary>
    Private Const Upgrade As String = "This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!"

    ' Clicks a grid cell as the user does: the cell becomes current, then CellClick runs.
    Private Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        ' OnCellClick is protected, so it is reached by reflection. Setting CurrentCell first
        ' means a handler that reads the current cell or row sees the clicked one and not the
        ' previous one.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ' Opens a form as the user does, from Main's menu.
    Private Sub OpenFromMenu(ByVal item As ToolStripItem, ByVal form As Form)
        ' Main must be showing before its menu item is clicked. The two asserts then prove that
        ' the menu handler showed the form as an MDI child of Main.
        Forms.Main.Show()
        ClickMenu(item)
        Assert.True(form.Visible)
        Assert.Same(Forms.Main, form.MdiParent)
    End Sub

    ' Two customers of two providers, each with a call today, and Ann's call tomorrow; then the
    ' form opens from the menu.
    Private Sub OpenFollowups()
        ' The tests need ids that start at 1. follow_patientid 1 and 2 below point at the two
        ' customers inserted next, and the save test expects the first new call to get follow_id
        ' 4, after the three seeded calls.
        Reset("followup_call", "PATIENT_DETAILS")
        ' Deleting before inserting keeps the insert from failing on a key already left behind by
        ' an earlier run.
        Exec("delete from EMPLOYEES where empId=2")
        Exec("insert into EMPLOYEES(empId,emp_firstname,emp_lastname,emp_designation) values (2,'Second','Provider',1)")
        ' Runs after the EMPLOYEES change, and OnFollowups runs it again after removing provider
        ' 2.
        MainModule.ConnectClinic()
        Exec("insert into PATIENT_DETAILS(patient_firstname,patient_mi,patient_lastname,patient_doctor) values ('Ann','M','Lee',1),('Bob','K','Ray',2)")
        ' Two calls today, at 15:30 and 16:45, and one tomorrow. The list test expects 2 rows
        ' today and 1 tomorrow, and the other tests count 3 rows in the table.
        Exec("insert into followup_call(follow_patientid,follow_doctorid,follow_date,follow_time,follow_notes) values (1,1,curdate(),'15:30','call Ann'),(2,2,curdate(),'16:45','call Bob'),(1,1,curdate()+interval 1 day,'09:00','Ann again')")
        ' Opened only after seeding, so the grid and the lists load the rows inserted above.
        OpenFromMenu(Forms.Main.mnuFollowup, Forms.frmfollowupcall)
    End Sub

    ' Runs a test on the opened form, the module flag set to withModule, then puts all back.
    Private Sub OnFollowups(ByVal withModule As Boolean, ByVal test As Action(Of frmfollowupcall))
        OpenFollowups()
        ' Set after the form opens; the tests show the flag is read when Save or Edit is clicked,
        ' not when the form loads.
        Access_Follow = withModule
        Try
            test(Forms.frmfollowupcall)
        Finally
            ' Runs even when an assertion fails, so the next test always starts with the module
            ' off and without provider 2.
            Access_Follow = False
            Forms.frmfollowupcall.Close()
            Exec("delete from EMPLOYEES where empId=2")
            MainModule.ConnectClinic()
        End Try
    End Sub

    ' Picks the customer and the provider (list positions) and the day of a new call.
    Private Sub NewCall(ByVal f As frmfollowupcall, ByVal customer As Integer, ByVal provider As Integer, ByVal day As Date)
        ' These are list positions, not ids. In the list test, position 0 shows calls of every
        ' customer or provider, position 1 is the first customer, and position 2 in the provider
        ' list is provider 2.
        f.cmbpatient.SelectedIndex = customer
        f.cmbdoctor.SelectedIndex = provider
        f.Dtdate.Value = day
    End Sub

    ' The day's calls, narrowed by customer and by provider; a row click loads the call.
    <Fact>
    Public Sub FollowupListsTheDaysCallsFiltersAndLoadsARow()
        Ui.Run(Sub()
                   OnFollowups(False, Sub(f)
                       With f
                           ' Two rows, because only today's calls are listed; tomorrow's call is
                           ' left out.
                           Assert.Equal(2, .gridfollowup.Rows.Count)
                           ' The grid refilters as soon as the selection changes, with no search
                           ' button.
                           .cmbpatient.SelectedIndex = 1
                           Assert.Equal(1, .gridfollowup.Rows.Count)
                           Assert.Equal("Ann Lee", .gridfollowup.Rows(0).Cells(1).Value)
                           ' FormattedValue is checked because the cell holds a time that the grid
                           ' shows as HH:mm.
                           Assert.Equal("15:30", .gridfollowup.Rows(0).Cells(4).FormattedValue)
                           .cmbpatient.SelectedIndex = 0
                           .cmbdoctor.SelectedIndex = 2
                           Assert.Equal(1, .gridfollowup.Rows.Count)
                           Assert.Equal("Second Provider", .gridfollowup.Rows(0).Cells(2).Value)
                           .cmbdoctor.SelectedIndex = 0
                           ' Changing the date reloads the grid for that day; only tomorrow's
                           ' single call is listed.
                           .Dtdate.Value = Date.Today.AddDays(1)
                           Assert.Equal(1, .gridfollowup.Rows.Count)
                           .Dtdate.Value = Date.Today
                           ' The order of today's two rows is not fixed, so the second customer's
                           ' row is found by its name.
                           Dim bobRow = If(.gridfollowup.Rows(0).Cells(1).Value = "Bob Ray", 0, 1)
                           ClickCell(.gridfollowup, bobRow, 1)
                           Assert.Equal("call Bob", .txtNotes.Text)
                           Assert.Equal("Bob Ray", .cmbpatient.Text)
                           Assert.Equal("Second Provider", .cmbdoctor.Text)
                           Assert.Equal("16:45", Format(.dttime.Value, "HH:mm"))
                           ' Loading a row turns Save off, leaving Edit and Delete for the loaded
                           ' call.
                           Assert.False(.cmdsave.Enabled)
                       End With
                   End Sub)
               End Sub)
    End Sub

    ' In the Basic edition, Save and Edit end at the upgrade prompt and change nothing.
    <Fact>
    Public Sub FollowupSaveAndEditStopAtTheEditionPrompt()
        Ui.Run(Sub()
                   OnFollowups(False, Sub(f)
                       With f
                           ' Two days ahead, so the date and time checks pass and only the edition
                           ' check can stop the save.
                           NewCall(f, 1, 1, Date.Today.AddDays(2))
                           .cmdsave.PerformClick()
                           ' Exactly one message, and it is the upgrade prompt; no success text
                           ' follows it.
                           Assert.Equal({Upgrade}, Boxes)
                           Assert.Equal(3, CInt(Scalar("select count(*) from followup_call")))
                           ' Back to today and to all customers, so the grid has a row to click.
                           .Dtdate.Value = Date.Today
                           .cmbpatient.SelectedIndex = 0
                           ClickCell(.gridfollowup, 0, 1)
                           .txtNotes.Text = "changed"
                           .cmdedit.PerformClick()
                           Assert.Equal({Upgrade, Upgrade}, Boxes)
                           ' The like pattern also catches notes that were stored with trailing
                           ' text.
                           Assert.Equal(0, CInt(Scalar("select count(*) from followup_call where follow_notes like 'changed%'")))
                       End With
                   End Sub)
               End Sub)
    End Sub

    ' With the module: a call is saved with its date and time, edited, then deleted.
    <Fact>
    Public Sub FollowupSavesEditsAndDeletesWithTheModule()
        Ui.Run(Sub()
                   OnFollowups(True, Sub(f)
                       With f
                           Dim day = Date.Today.AddDays(3)
                           ' Second customer and provider 2, three days ahead, so the new call is
                           ' the only one on that day.
                           NewCall(f, 2, 2, day)
                           ' 10.25 hours after midnight is 10:15. The query below shows that only
                           ' the time part of dttime is stored, as follow_time '10:15:00'.
                           .dttime.Value = day.AddHours(10.25)
                           .txtNotes.Text = "new call"
                           .cmdsave.PerformClick()
                           Assert.Equal({msgSuccess}, Boxes)
                           ' The ? is bound to day, so the stored date is compared as a date and
                           ' not as formatted text.
                           Assert.Equal(1, CInt(Scalar("select count(*) from followup_call where follow_patientid=2 and follow_doctorid=2 and follow_date=? and follow_time='10:15:00' and follow_notes='new call'", day)))
                           ' After a save the customer list goes back to position 0.
                           Assert.Equal(0, .cmbpatient.SelectedIndex)
                           ' Setting the date again reloads the grid, which now holds only the new
                           ' call.
                           .Dtdate.Value = day
                           Assert.Equal(1, .gridfollowup.Rows.Count)
                           ClickCell(.gridfollowup, 0, 1)
                           .txtNotes.Text = "moved call"
                           .dttime.Value = day.AddHours(11)
                           .cmdedit.PerformClick()
                           Assert.Equal(msgEdited, Boxes.Last)
                           ' follow_id 4 is the new call, because the three seeded rows took ids 1
                           ' to 3.
                           Assert.Equal(1, CInt(Scalar("select count(*) from followup_call where follow_id=4 and follow_time='11:00:00' and follow_notes like 'moved call%'")))
                           ' Clear lets go of the row: Delete then has nothing to delete.
                           .Dtdate.Value = day
                           ClickCell(.gridfollowup, 0, 1)
                           .cmdClear.PerformClick()
                           ' The Yes answer is queued so that any confirmation the form asks for
                           ' is answered.
                           Ui.Answers.Enqueue(DialogResult.Yes)
                           .cmddelete.PerformClick()
                           ' The row is still there, because the Clear before Delete left no call
                           ' loaded.
                           Assert.Equal(1, CInt(Scalar("select count(*) from followup_call where follow_id=4")))
                           .Dtdate.Value = day
                           ClickCell(.gridfollowup, 0, 1)
                           Ui.Answers.Enqueue(DialogResult.Yes)
                           .cmddelete.PerformClick()
                           Assert.Equal(msgDeleted, Boxes.Last)
                           Assert.Equal(0, CInt(Scalar("select count(*) from followup_call where follow_id=4")))
                       End With
                   End Sub)
               End Sub)
    End Sub

    ' A call before today, or today before now, is refused by Save and by Edit, also just after
    ' the form opens (the date picker then holds the time of day).
    <Fact>
    Public Sub FollowupRefusesADateOrTimeBeforeNow()
        Ui.Run(Sub()
                   OnFollowups(True, Sub(f)
                       With f
                           ' The picker's own value is passed back, so the date stays what the
                           ' form opened with.
                           NewCall(f, 1, 1, .Dtdate.Value)
                           ' Date.Today is midnight, so on today's date the time is before now,
                           ' which gives the time message.
                           .dttime.Value = Date.Today
                           .cmdsave.PerformClick()
                           ' Yesterday gives the date message.
                           .Dtdate.Value = Date.Today.AddDays(-1)
                           .cmdsave.PerformClick()
                           .Dtdate.Value = Date.Today
                           ClickCell(.gridfollowup, 0, 1)
                           .dttime.Value = Date.Today
                           .cmdedit.PerformClick()
                           .Dtdate.Value = Date.Today.AddDays(-1)
                           .cmdedit.PerformClick()
                           ' One message per click, in click order. Save and Edit both check the
                           ' date and the time.
                           Assert.Equal({"Cannot enter time befor now", "Cannot enter date befor today", "Cannot enter time befor now", "Cannot enter date befor today"}, Boxes)
                           Assert.Equal(3, CInt(Scalar("select count(*) from followup_call")))
                           ' Nothing was stored with a past date or with midnight as its time.
                           Assert.Equal(0, CInt(Scalar("select count(*) from followup_call where follow_date<curdate() or follow_time='00:00'")))
                       End With
                   End Sub)
               End Sub)
    End Sub

    ' Print rebuilds reminder_follow for the chosen day and opens the reminder report.
    <Fact>
    Public Sub FollowupPrintRebuildsTheReminderView()
        Ui.Run(Sub()
                   OnFollowups(False, Sub(f)
                       ' Tomorrow has only one call, so the rebuilt view holds exactly one row.
                       f.Dtdate.Value = Date.Today.AddDays(1)
                       f.cmdprint.PerformClick()
                       ' The name is built from first name, middle initial and last name, joined
                       ' by single spaces. group_concat over the whole view shows that no other
                       ' row is in it.
                       Assert.Equal("Ann M Lee", Scalar("select group_concat(name) from reminder_follow"))
                       ' The view's date is the day that was picked, not today.
                       Assert.Equal(Date.Today.AddDays(1), Scalar("select follow_date from reminder_follow"))
                       Assert.True(Forms.frmReport.Visible)
                       Assert.Contains("crpt_remind_follow.rpt", Forms.frmReport.rptViewer.Text)
                       Forms.frmReport.Close()
                   End Sub)
               End Sub)
    End Sub

    ' Packages start from no tables: the form creates PackageData and PackageDetailes and
    ' rebuilds PackageTemp. Two services and one product are the charges.
    Private Sub OpenPackages()
        ' All three tables are dropped in one statement, so opening the form must run its create
        ' path.
        Exec("drop table if exists PackageData, PackageDetailes, PackageTemp")
        Reset("Treatments", "Products")
        Exec("insert into Products(Product_Id,Item_Name) values (7,'Brush')")
        ' Charge_Id 0 rows are services with no product. The row with Charge_Id 1 is a product
        ' linked to Products id 7, and the grid lists it as the product's Item_Name "Brush", not
        ' as "brush sale".
        Exec("insert into Treatments(treatId,treat_name,treat_price,Charge_Id,Product_Id) values (1,'Cleaning',50,0,0),(2,'Whitening',80,0,0),(3,'brush sale',20,1,7)")
        OpenFromMenu(Forms.Main.mnuPackage, Forms.PackageForm)
    End Sub

    ' The charge names a grid shows, in its order.
    Private Function Names(ByVal grid As DataGridView) As String
        ' TreatGrid keeps the charge name in column 1; the package grids keep it in column 2.
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(If(grid.Name = "TreatGrid", 1, 2)).Value)))
    End Function

    ' Adds (Button1) or removes (Button2) the charge on a row of the given grid.
    Private Sub Move(ByVal button As Button, ByVal grid As DataGridView, ByVal row As Integer)
        ' Only the target row is left selected, because the buttons act on the selection.
        grid.ClearSelection()
        grid.Rows(row).Cells(2).Selected = True
        button.PerformClick()
    End Sub

    ' The form opens with its tables, the charges list filtered All/Service/Product.
    <Fact>
    Public Sub PackageOpensWithItsTablesAndFiltersCharges()
        Ui.Run(Sub()
                   OpenPackages()
                   With Forms.PackageForm
                       ' The table names are compared in lower case.
                       Assert.Equal(3, CInt(Scalar("select count(*) from information_schema.tables where table_schema=database() and table_name in ('packagedata','packagedetailes','packagetemp')")))
                       ' "All" lists the charges sorted by name. Position 1 of CmbCharge keeps
                       ' only services and position 2 only products.
                       Assert.Equal("Brush,Cleaning,Whitening", Names(.TreatGrid))
                       .CmbCharge.SelectedIndex = 1
                       Assert.Equal("Cleaning,Whitening", Names(.TreatGrid))
                       .CmbCharge.SelectedIndex = 2
                       Assert.Equal("Brush", Names(.TreatGrid))
                       ' Neither the package list nor the charges of a package is filled until
                       ' something is added or searched.
                       Assert.Equal(0, .DataGridView1.Rows.Count)
                       Assert.Equal(0, .DataGridView2.Rows.Count)
                       .Close()
                   End With
               End Sub)
    End Sub

    ' Adding a charge twice raises its quantity and price; removing steps it down, then out.
    <Fact>
    Public Sub PackageChargeQuantityStepsUpAndDown()
        Ui.Run(Sub()
                   OpenPackages()
                   With Forms.PackageForm
                       ' Row 1 of TreatGrid is Cleaning (the list is Brush, Cleaning, Whitening).
                       ' It is added twice; Brush, at row 0, is added once.
                       Move(.Button1, .TreatGrid, 1)
                       Move(.Button1, .TreatGrid, 1)
                       Move(.Button1, .TreatGrid, 0)
                       Assert.Equal("Brush,Cleaning", Names(.DataGridView2))
                       Assert.Equal(2, CInt(.DataGridView2.Rows(1).Cells(4).Value))
                       ' The price grows with the quantity: 2 × 50 = 100.
                       Assert.Equal(100, CDbl(.DataGridView2.Rows(1).Cells(3).Value))
                       ' One removal steps the quantity from 2 to 1; a second removal takes the
                       ' row out.
                       Move(.Button2, .DataGridView2, 1)
                       Assert.Equal(1, CInt(.DataGridView2.Rows(1).Cells(4).Value))
                       Move(.Button2, .DataGridView2, 1)
                       Assert.Equal("Brush", Names(.DataGridView2))
                       .Close()
                   End With
               End Sub)
    End Sub

    ' A package is saved with its charges, found by name and price, edited and deleted.
    <Fact>
    Public Sub PackageSavesSearchesEditsAndDeletes()
        Ui.Run(Sub()
                   OpenPackages()
                   With Forms.PackageForm
                       ' Row 2 is Whitening and row 1 is Cleaning, so the package gets TratIds 2
                       ' and 1.
                       Move(.Button1, .TreatGrid, 2)
                       Move(.Button1, .TreatGrid, 1)
                       .TXTPackageName.Text = "Smile"
                       ' The price is typed with a thousands separator and is stored as 1090.5.
                       .txtPrice.Text = "1,090.5"
                       .cmdSave.PerformClick()
                       Assert.Equal({msgSuccess}, Boxes)
                       Assert.Equal(1090.5, CDbl(Scalar("select Price from PackageData where PackageName='Smile'")))
                       ' Pairs of Quantity:TratId ordered by TratId, so "1:1,1:2" means one
                       ' Cleaning and one Whitening. The Packageid is 1 because the table is new.
                       Assert.Equal("1:1,1:2", Scalar("select group_concat(concat(Quantity,':',TratId) order by TratId) from PackageDetailes where Packageid=1"))
                       ' Saving clears the charges grid.
                       Assert.Equal(0, .DataGridView2.Rows.Count)
                       ' Inserted directly, so there is a second package to search among.
                       Exec("insert into PackageData(PackageName,Price) values ('Fresh',30)")
                       ' The name search matches part of the name and ignores case: "smi" finds
                       ' "Smile".
                       .TextBox2.Text = "smi"
                       Assert.Equal(1, .DataGridView1.Rows.Count)
                       .TextBox2.Text = ""
                       ' A price search lists only "Fresh".
                       .TextBox3.Text = "30"
                       Assert.Equal("Fresh", .DataGridView1.Rows(0).Cells(1).Value)
                       ' Searching for the saved price leaves the saved package as row 0 to click.
                       .TextBox3.Text = "1,090.5"
                       ClickCell(.DataGridView1, 0, 1)
                       Assert.Equal("Smile", .TXTPackageName.Text)
                       Assert.Equal("Cleaning,Whitening", Names(.DataGridView2))
                       ' Row 1 of the loaded charges is Whitening, so after the edit only Cleaning
                       ' (TratId 1) remains.
                       Move(.Button2, .DataGridView2, 1)
                       .TXTPackageName.Text = "Big smile"
                       .txtPrice.Text = "1,100"
                       .cmdEdit.PerformClick()
                       Assert.Equal(msgEdited, Boxes.Last)
                       Assert.Equal(1, CInt(Scalar("select TratId from PackageDetailes where Packageid=1")))
                       Assert.Equal("Big smile", Scalar("select PackageName from PackageData where id=1"))
                       Assert.Equal(1100, CDbl(Scalar("select Price from PackageData where id=1")))
                       ClickCell(.DataGridView1, 0, 1)
                       Ui.Answers.Enqueue(DialogResult.Yes)
                       .cmdDelete.PerformClick()
                       Assert.Equal(msgDeleted, Boxes.Last)
                       ' Only the directly inserted package is left, and no detail rows remain.
                       Assert.Equal("Fresh", Scalar("select group_concat(PackageName) from PackageData"))
                       Assert.Equal(0, CInt(Scalar("select count(*) from PackageDetailes")))
                       .Close()
                   End With
               End Sub)
    End Sub

    ' Save refuses a blank name, a price that is no number, and a package without charges.
    <Fact>
    Public Sub PackageSaveRefusesBlankNameBadPriceAndNoCharges()
        Ui.Run(Sub()
                   OpenPackages()
                   With Forms.PackageForm
                       ' A valid price is given, so the only failing check is the blank name.
                       .txtPrice.Text = "10"
                       .cmdSave.PerformClick()
                       ' Errors go to the Err provider and not to message boxes.
                       ' Assert.Empty(Boxes) at the end confirms that.
                       Assert.Equal("Cannot leave this Field blank", .Err.GetError(.TXTPackageName))
                       .TXTPackageName.Text = "Smile"
                       .txtPrice.Text = "ten"
                       .cmdSave.PerformClick()
                       Assert.Equal("Please enter a valid price", .Err.GetError(.txtPrice))
                       .txtPrice.Text = "10"
                       .cmdSave.PerformClick()
                       Assert.Equal("Please Fill Charges To Make This Package", .Err.GetError(.DataGridView2))
                       Assert.Equal(0, CInt(Scalar("select count(*) from PackageData")))
                       Assert.Empty(Boxes)
                       .Close()
                   End With
               End Sub)
    End Sub

End Class
