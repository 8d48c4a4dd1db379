' Filters and lists patient records in the form's grid. gridView turns the search controls into a
' SQL condition, with one AND-joined term for each control that is filled in. It then picks one of
' three SELECT statements that share the same column list and differ only in whether the Basic
' version caps the result at 50 rows. The query runs through the form-level cmd and ad into ds,
' replacing the table an earlier call left there, and the new table is bound to gridPatient.
' Column headers and visibility are set after binding and by position, so they depend on the order
' of the SELECT list.
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call rebuilds the whole condition from the current control values and reloads the grid;
    ''' it returns nothing and shows its result only through gridPatient.
    ''' </summary>
    Public Sub gridView()
        ' strWhere gathers condition terms without the WHERE keyword; each term after the first is
        ' prefixed with " and ", so the finished string is a plain conjunction that is later
        ' wrapped in parentheses.
        Dim strWhere As String
        ' counter holds the total patient count, which only the Basic version uses to decide
        ' whether to cap the list.
        Dim counter As Integer
        strWhere = ""

        ' Because of Trim, a box holding only spaces counts as empty and adds no name term; when
        ' there is text, the combo box decides how it is matched.
        If Trim(txtSePatient.Text) <> "" Then
            Select Case cmbSePatient.SelectedIndex
                ' Index 0 is an exact match on both names: the first name comes from txtSePatient,
                ' the last name from PatLastName, and both must equal the stored values. Replace
                ' doubles each single quote, so O'Neil becomes 'O''Neil' and stays one SQL
                ' literal.
                Case 0
                    If strWhere = "" Then
                        strWhere = "PATIENT_DETAILS.patient_firstname='" & Replace(Trim(txtSePatient.Text), "'", "''") & "' and PATIENT_DETAILS.patient_lastname =  '" & Replace(Trim(PatLastName.Text), "'", "''") & "'"
                    Else
                        strWhere = " and PATIENT_DETAILS.patient_firstname='" & Replace(Trim(txtSePatient.Text), "'", "''") & "' and PATIENT_DETAILS.patient_lastname =  '" & Replace(Trim(PatLastName.Text), "'", "''") & "'"
                    End If
                ' Index 1 matches names that start with the typed text: "Ann" gives LIKE 'Ann%',
                ' which matches a stored "Ann Lee" built from first name, a space and last name.
                Case 1
                    If strWhere = "" Then
                        ' Because + joins the two columns, a NULL first or last name makes the
                        ' whole expression NULL, and that patient never matches cases 1 to 3.
                        strWhere = "PATIENT_DETAILS.patient_firstname + ' ' + PATIENT_DETAILS.patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                    Else
                        strWhere = " and PATIENT_DETAILS.patient_firstname + ' ' + PATIENT_DETAILS.patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                    End If
                ' Index 2 matches the end of the full name: "Lee" gives LIKE '%Lee', so "Ann Lee"
                ' matches but "Lee Ann" does not.
                Case 2
                    If strWhere = "" Then

                        strWhere = "PATIENT_DETAILS.patient_firstname + ' ' + PATIENT_DETAILS.patient_lastname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "'"
                    Else
                        strWhere = " and PATIENT_DETAILS.patient_firstname + ' ' + PATIENT_DETAILS.patient_lastname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "'"
                    End If
                ' Index 3 matches the text anywhere in the full name: "nn L" gives LIKE '%nn L%',
                ' which finds "Ann Lee".
                Case 3
                    If strWhere = "" Then
                        strWhere = "PATIENT_DETAILS.patient_firstname + ' ' + PATIENT_DETAILS.patient_lastname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                    Else
                        strWhere = " and PATIENT_DETAILS.patient_firstname + ' ' + PATIENT_DETAILS.patient_lastname like '%" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                    End If

                ' Any other index, including -1 when nothing is selected, adds no name term even
                ' when the text box is filled.
                Case Else
            End Select
        End If

        ' Index 0 of each filter combo is treated as no filter, and only a later selection adds an
        ' equality term; the doctor filter is the one step that always adds a term.
        If cmbSeDoctor.SelectedIndex > 0 Then
            If strWhere = "" Then
                ' GetItemData's result is appended without quotes, so the column is compared with
                ' it as a bare value rather than as a string literal.
                strWhere = "patient_doctor=" & GetItemData(cmbSeDoctor, -1)

            Else
                strWhere = strWhere & " and patient_doctor=" & GetItemData(cmbSeDoctor, -1)
            End If
        Else
            ' With no doctor chosen, the list is limited to Doctors_Ava.allEmp; that text is
            ' placed verbatim inside In(...), so it has to form a SQL value list such as 3,7,12.
            If strWhere = "" Then
                strWhere = "patient_doctor In(" & Doctors_Ava.allEmp & ")"
            Else
                strWhere = strWhere & " and patient_doctor In(" & Doctors_Ava.allEmp & ")"
            End If
        End If


        ' Group, insurance, sex and country each add at most one term, combined with AND, so
        ' choosing both a group and a sex keeps only patients that match both.
        If cmbSeGroup.SelectedIndex > 0 Then
            If strWhere = "" Then
                strWhere = "patient_group=" & GetItemData(cmbSeGroup, -1)
            Else
                strWhere = strWhere & " and patient_group=" & GetItemData(cmbSeGroup, -1)
            End If
        End If


        If cmbSeInsuCo.SelectedIndex > 0 Then
            If strWhere = "" Then
                strWhere = "patient_insurance=" & GetItemData(cmbSeInsuCo, -1)
            Else
                strWhere = strWhere & " and patient_insurance=" & GetItemData(cmbSeInsuCo, -1)
            End If
        End If

        If cmbSeSex.SelectedIndex > 0 Then
            If strWhere = "" Then
                strWhere = "patient_sex=" & GetItemData(cmbSeSex, -1)
            Else
                strWhere = strWhere & " and patient_sex=" & GetItemData(cmbSeSex, -1)
            End If
        End If

        If cmbSeCountry.SelectedIndex > 0 Then
            If strWhere = "" Then
                strWhere = "patient_country=" & GetItemData(cmbSeCountry, -1)
            Else
                strWhere = strWhere & " and patient_country=" & GetItemData(cmbSeCountry, -1)
            End If
        End If


        ' This exclusion is appended on every call, so the finished condition is never empty and
        ' always ends with this term.
        If strWhere = "" Then
            strWhere = "patientId<>14"
        Else
            strWhere = strWhere & " and patientId<>14"
        End If
        ' State() runs after the condition is built and before any data is reset or loaded.
        State()

        ' Clearing the tables lets Fill create PATIENT_DETAILS afresh; without it, Fill would add
        ' the new rows to the table from the previous search.
        ds.Tables.Clear()
        ' Only the Basic version counts rows and may cap the list; every other version runs the
        ' uncapped query below.
        If MyVersion = Version_Type.Basic Then

            ' A connection can have only one open data reader, so Dr is closed before the count
            ' runs through cmd.
            If Not Dr.IsClosed Then Dr.Close()
            ' The count covers the whole PATIENT_DETAILS table with no filter, so the cap depends
            ' on the total number of patients, not on how many match the search.
            Sql = "SELECT Count(PATIENT_DETAILS.patientId) AS COP FROM PATIENT_DETAILS"
            cmd.CommandText = Sql
            ' ExecuteScalar returns an Object holding the first column of the first row, and it is
            ' converted implicitly to Integer here.
            counter = cmd.ExecuteScalar
            If Not Dr.IsClosed Then Dr.Close()

            ' With 120 patients in the table, the capped query is used; with 49, the full query
            ' runs; at exactly 50, the cap applies but changes nothing.
            If counter >= 50 Then

                ' TOP 50 is applied after the WHERE and ORDER BY appended below, so the list shows
                ' the first 50 matching patients by registration number. Each of the nine LEFT
                ' OUTER JOINs closes one of the nine leading parentheses, so adding or removing a
                ' join means adding or removing its parenthesis too. Left joins keep patients
                ' whose title, doctor or other lookup has no matching row, with NULL in those
                ' columns.
                Sql = "Select top 50 Patient_Details.patientId," _
                 & "Patient_Details.patient_regno," _
                 & "Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname as PatientNameo," _
                 & "Patient_Details.patient_regno," _
                 & "Patient_Details.patient_phone," _
                 & "Patient_Details.patient_mobile," _
                 & "Patient_Details.patient_mobile," _
                 & "Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_mi+' '+Patient_Details.patient_lastname as PatientName," _
                 & "Patient_Details.patient_firstname," _
                 & "Patient_Details.patient_mi," _
                 & "Patient_Details.patient_lastname," _
                 & "Titles.TitleId," _
                 & "Patient_Details.patient_fax," _
                 & "SEX.SexId," _
                 & "Employees.empId," _
                 & "Patient_Details.patient_dob ," _
                 & "Patient_Details.patient_dob," _
                 & "Patient_Details.patient_address1," _
                 & "Patient_Details.patient_address2," _
                 & "Patient_Details.patient_zip," _
                 & "Patient_Details.patient_city," _
                 & "Patient_Details.patient_state," _
                 & "Country.locationId," _
                 & "PATIENT_NATIONALITY.locationId," _
                 & "Patient_Details.patient_email," _
                 & "Patient_Insurances.InsId," _
                 & "Patient_Details.patient_insurance_no," _
                 & "Referral.refId," _
                 & "groubs.groub_id," _
                 & "Patient_Details.patient_medication," _
                 & "Genitic.Id," _
                 & "Patient_Details.patient_disease," _
                 & "Patient_Details.patient_image," _
                 & "Patient_Details.patinet_notes," _
                 & "Sex.Sex," _
                 & "Employees.emp_firstname+' '+employees.emp_lastname as Doctor ," _
                 & "Country.Location," _
                 & "Patient_Nationality.Location," _
                 & "Patient_Insurances.Ins_name," _
                 & "Referral.ref_name," _
                 & "groubs.groub_name," _
                 & "Genitic.Genitic," _
                 & "patient_details.patient_marital," _
                 & "patient_details.patient_employeer," _
                 & "patient_details.patient_occupation " _
                 & " from (((((((((Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId)" _
                 & "left outer join Sex on Sex.SexId = Patient_Details.patient_sex)" _
                 & "LEFT OUTER JOIN Employees on Employees.empId = Patient_Details.patient_doctor)" _
                 & "left outer join Country on Country.countryId = Patient_Details.patient_country)" _
                 & "left outer join PATIENT_NATIONALITY on PATIENT_NATIONALITY.locationId = Patient_Details.patient_nationality)" _
                 & "left outer join Patient_Insurances on Patient_Insurances.InsId = Patient_Details.patient_insurance)" _
                 & "left outer join Referral on Referral.refId = Patient_Details.patient_reference)" _
                 & "left outer join groubs on groubs.groub_id = Patient_Details.patient_group)" _
                 & "left outer join Genitic on Genitic.Id = Patient_Details.patient_genitic)"
            Else
                ' Same column list and joins as the capped query, without TOP; all three SELECT
                ' texts must keep one column order, because the grid setup below addresses columns
                ' by position.
                Sql = "Select Patient_Details.patientId," _
                           & "Patient_Details.patient_regno," _
                           & "Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname as PatientNameo," _
                           & "Patient_Details.patient_regno," _
                           & "Patient_Details.patient_phone," _
                           & "Patient_Details.patient_mobile," _
                           & "Patient_Details.patient_mobile," _
                           & "Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_mi+' '+Patient_Details.patient_lastname as PatientName," _
                           & "Patient_Details.patient_firstname," _
                           & "Patient_Details.patient_mi," _
                           & "Patient_Details.patient_lastname," _
                           & "Titles.TitleId," _
                           & "Patient_Details.patient_fax," _
                           & "SEX.SexId," _
                           & "Employees.empId," _
                           & "Patient_Details.patient_dob ," _
                           & "Patient_Details.patient_dob," _
                           & "Patient_Details.patient_address1," _
                           & "Patient_Details.patient_address2," _
                           & "Patient_Details.patient_zip," _
                           & "Patient_Details.patient_city," _
                           & "Patient_Details.patient_state," _
                           & "Country.locationId," _
                           & "PATIENT_NATIONALITY.locationId," _
                           & "Patient_Details.patient_email," _
                           & "Patient_Insurances.InsId," _
                           & "Patient_Details.patient_insurance_no," _
                           & "Referral.refId," _
                           & "groubs.groub_id," _
                           & "Patient_Details.patient_medication," _
                           & "Genitic.Id," _
                           & "Patient_Details.patient_disease," _
                           & "Patient_Details.patient_image," _
                           & "Patient_Details.patinet_notes," _
                           & "Sex.Sex," _
                           & "Employees.emp_firstname+' '+employees.emp_lastname as Doctor ," _
                           & "Country.Location," _
                           & "Patient_Nationality.Location," _
                           & "Patient_Insurances.Ins_name," _
                           & "Referral.ref_name," _
                           & "groubs.groub_name," _
                           & "Genitic.Genitic," _
                           & "patient_details.patient_marital," _
                           & "patient_details.patient_employeer," _
                           & "patient_details.patient_occupation " _
                           & " from (((((((((Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId)" _
                           & "left outer join Sex on Sex.SexId = Patient_Details.patient_sex)" _
                           & "LEFT OUTER JOIN Employees on Employees.empId = Patient_Details.patient_doctor)" _
                           & "left outer join Country on Country.countryId = Patient_Details.patient_country)" _
                           & "left outer join PATIENT_NATIONALITY on PATIENT_NATIONALITY.locationId = Patient_Details.patient_nationality)" _
                           & "left outer join Patient_Insurances on Patient_Insurances.InsId = Patient_Details.patient_insurance)" _
                           & "left outer join Referral on Referral.refId = Patient_Details.patient_reference)" _
                           & "left outer join groubs on groubs.groub_id = Patient_Details.patient_group)" _
                           & "left outer join Genitic on Genitic.Id = Patient_Details.patient_genitic)"
            End If

        Else
            ' Versions other than Basic always load every matching patient.
            Sql = "Select Patient_Details.patientId," _
                               & "Patient_Details.patient_regno," _
                               & "Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname as PatientNameo," _
                               & "Patient_Details.patient_regno," _
                               & "Patient_Details.patient_phone," _
                               & "Patient_Details.patient_mobile," _
                               & "Patient_Details.patient_mobile," _
                               & "Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_mi+' '+Patient_Details.patient_lastname as PatientName," _
                               & "Patient_Details.patient_firstname," _
                               & "Patient_Details.patient_mi," _
                               & "Patient_Details.patient_lastname," _
                               & "Titles.TitleId," _
                               & "Patient_Details.patient_fax," _
                               & "SEX.SexId," _
                               & "Employees.empId," _
                               & "Patient_Details.patient_dob ," _
                               & "Patient_Details.patient_dob," _
                               & "Patient_Details.patient_address1," _
                               & "Patient_Details.patient_address2," _
                               & "Patient_Details.patient_zip," _
                               & "Patient_Details.patient_city," _
                               & "Patient_Details.patient_state," _
                               & "Country.locationId," _
                               & "PATIENT_NATIONALITY.locationId," _
                               & "Patient_Details.patient_email," _
                               & "Patient_Insurances.InsId," _
                               & "Patient_Details.patient_insurance_no," _
                               & "Referral.refId," _
                               & "groubs.groub_id," _
                               & "Patient_Details.patient_medication," _
                               & "Genitic.Id," _
                               & "Patient_Details.patient_disease," _
                               & "Patient_Details.patient_image," _
                               & "Patient_Details.patinet_notes," _
                               & "Sex.Sex," _
                               & "Employees.emp_firstname+' '+employees.emp_lastname as Doctor ," _
                               & "Country.Location," _
                               & "Patient_Nationality.Location," _
                               & "Patient_Insurances.Ins_name," _
                               & "Referral.ref_name," _
                               & "groubs.groub_name," _
                               & "Genitic.Genitic," _
                               & "patient_details.patient_marital," _
                               & "patient_details.patient_employeer," _
                               & "patient_details.patient_occupation " _
                               & " from (((((((((Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId)" _
                               & "left outer join Sex on Sex.SexId = Patient_Details.patient_sex)" _
                               & "LEFT OUTER JOIN Employees on Employees.empId = Patient_Details.patient_doctor)" _
                               & "left outer join Country on Country.countryId = Patient_Details.patient_country)" _
                               & "left outer join PATIENT_NATIONALITY on PATIENT_NATIONALITY.locationId = Patient_Details.patient_nationality)" _
                               & "left outer join Patient_Insurances on Patient_Insurances.InsId = Patient_Details.patient_insurance)" _
                               & "left outer join Referral on Referral.refId = Patient_Details.patient_reference)" _
                               & "left outer join groubs on groubs.groub_id = Patient_Details.patient_group)" _
                               & "left outer join Genitic on Genitic.Id = Patient_Details.patient_genitic)"
        End If
        ' The condition is wrapped in parentheses before ORDER BY is added, so the whole AND chain
        ' forms one WHERE expression and the rows sort by registration number.
        If strWhere <> "" Then
            Sql = Sql & " where (" & strWhere & ") ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql = Sql & " ORDER BY Patient_Details.patientId Desc"
        End If
        ' The same cmd that ran the count is reused as the adapter's select command.
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ' Fill names the resulting table PATIENT_DETAILS, the name used to bind the grid below.
        ' Duplicate names in the select list, such as the two patient_regno columns, get numbered
        ' names in the table, but their positions stay the same.
        ad.Fill(ds, "PATIENT_DETAILS")
        ' Mono sizes every column as each one is bound and then fails on the new-record row, so
        ' the columns are sized only once they are all bound.
        gridPatient.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        gridPatient.DataSource = ds.Tables("PATIENT_DETAILS")
        ' AllCells sizes each column to fit its header and every cell, so with the uncapped query
        ' the sizing work grows with the number of rows loaded.
        gridPatient.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Positions follow the select list: 0 patientId, 1 and 3 regno, 5 and 6 mobile, 15 and 16
        ' date of birth, 35 doctor name, 43 employer. After this block, the only bound columns
        ' left visible are 1, 2, 5, 16, 20, 24, 35 and 43: file number, title-prefixed name,
        ' mobile, date of birth, city, email, provider and employer.
        With gridPatient
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "File#"
            .Columns(2).HeaderCell.Value = "Customer Name"
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).HeaderCell.Value = "Mobile"
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).HeaderCell.Value = "Date of Birth"
            ' DateFormate is applied as a display format to the second date-of-birth column, which
            ' is the visible one; the stored values are unchanged.
            .Columns(16).DefaultCellStyle.Format = DateFormate
            .Columns(17).HeaderCell.Value = "Address"
            .Columns(17).Visible = False
            .Columns(18).Visible = False
            ' Column 20 is patient_city and stays visible under the City header; column 19, the
            ' zip code, is hidden on the next line.
            .Columns(20).HeaderCell.Value = "City"
            .Columns(19).Visible = False
            .Columns(21).Visible = False
            .Columns(22).Visible = False
            .Columns(23).Visible = False
            ' Column 24 is patient_email and stays visible.
            .Columns(24).HeaderCell.Value = "Email"
            .Columns(25).Visible = False
            .Columns(26).HeaderCell.Value = "Insurance Number"
            .Columns(26).Visible = False
            .Columns(27).Visible = False
            .Columns(28).Visible = False
            .Columns(29).HeaderCell.Value = "Medication"
            .Columns(29).Visible = False
            .Columns(30).Visible = False
            .Columns(31).Visible = False
            .Columns(32).Visible = False
            .Columns(29).Visible = False
            .Columns(33).Visible = False
            ' Several columns get a header and are then hidden, so their header text only appears
            ' if the matching Visible line is removed.
            .Columns(34).HeaderCell.Value = "Sex"
            .Columns(34).Visible = False
            .Columns(35).HeaderCell.Value = "Provider"
            .Columns(36).HeaderCell.Value = "Country"
            .Columns(36).Visible = False
            .Columns(37).Visible = False
            .Columns(38).HeaderCell.Value = "Insurance"
            .Columns(38).Visible = False
            .Columns(39).HeaderCell.Value = "Referral"
            ' Column 39 is ref_name and is hidden further down; 40 holds groub_name and 41 the
            ' Genitic text, and both are hidden.
            .Columns(40).HeaderCell.Value = "Provider"
            .Columns(40).Visible = False
            .Columns(41).HeaderCell.Value = "Ethnic"
            .Columns(41).Visible = False
            .Columns(39).Visible = False
            .Columns(18).Visible = False
            .Columns(42).Visible = False
            ' Column 43 is patient_employeer, the last visible column; column 44, occupation, gets
            ' a label but is hidden.
            .Columns(43).HeaderCell.Value = "Employeer"
            .Columns(44).HeaderCell.Value = "Occupation"
            .Columns(44).Visible = False
        End With
    End Sub

End Class
