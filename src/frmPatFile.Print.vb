' Builds patient reports for the patient file form from the search controls. The list button calls
' DO_Search, which turns the combos and text boxes into a WHERE clause in the shared SCond.
' DO_Search then either stores the matching patient IDs in PatientRelation under a RelID code or
' recreates the PatDet view, and records which of the two it did in NoName. cmdPriList_Click uses
' NoName and groupType to pick a report type and opens frmReport. The single-patient button loads
' the patient's image file into an in-memory DataSet for a subreport. The selection handlers
' decide which of the two print buttons is enabled.
Imports PelraRio.MainModule
Imports System.IO
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the CREATE VIEW statement for PatDet, built from SelectQ plus the current SCond.
    ''' </summary>
    Dim SelectQ1 As String
    ''' <summary>
    ''' Cleared whenever the patient search mode is anything other than exact first-and-last name.
    ''' </summary>
    Dim clickS As Boolean
    ''' <summary>
    ''' Set by DO_Search from the cmbGroupBy index, with no selection counted as 0. On the
    ''' PatientRelation path only values 0 to 4 have a report, and on the PatDet path 0 to 8. Any
    ''' other value opens nothing.
    ''' </summary>
    Dim groupType As Integer
    ''' <summary>
    ''' Set to 1 when DO_Search took the PatDet view path and to 0 when it filled PatientRelation.
    ''' cmdPriList_Click chooses between its two report families on this value.
    ''' </summary>
    Dim NoName As Byte
    Private Sub cmdPriList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriList.Click
        ReportState()
        Gs_SelectionFormula = ""
        ' If the report is to be displayed
        Me.Cursor = Cursors.WaitCursor
        ' DO_Search runs here and leaves behind SCond, NoName, NameS and groupType, which the
        ' branches below read.
        gridView()
        DO_Search()
        ' After the doctor step DO_Search always appends a clause, either a single doctor or the
        ' allEmp list. So SCond is empty here only when one of its failure branches has reset it.
        If SCond = "" Then
            ' DO_Search found no customer and said so: no report opens.
        ElseIf NoName = 0 Then
            ' DO_Search clears Gs_SelectionFormula when it starts, so normally the first form is
            ' used. For example, NameS = 1 gives {PatientRelation.RelID}=1, which limits the
            ' report to the IDs inserted under that code.
            If Gs_SelectionFormula = "" Then Gs_SelectionFormula = "{PatientRelation.RelID}=" & NameS Else Gs_SelectionFormula = Gs_SelectionFormula & " and {PatientRelation.RelID}=" & NameS
            If groupType = 0 Then 'StateName
                Gd_Report = ReportsType.customer
                frmReport.Show()
            ElseIf groupType = 1 Then 'Sponosors
                ' Clearing the formula drops the RelID filter, so this report gets no
                ' PatientRelation restriction from this form.
                Gs_SelectionFormula = ""
                Gd_Report = ReportsType.PATIENTS_LIST_DOCTOR
                frmReport.Show()
            ElseIf groupType = 3 Then  'Referral By 
                Gd_Report = ReportsType.PATIENTS_LIST_referral
                frmReport.Show()
            ElseIf groupType = 4 Then 'Nationality
                Gd_Report = ReportsType.PATIENTS_LIST_COUNTRY
                frmReport.Show()
            ElseIf groupType = 2 Then 'city
                Gd_Report = ReportsType.PATIENTS_LIST_City
                frmReport.Show()
            End If
        Else
            ' This is the PatDet view path. No RelID formula is set because the view already
            ' carries the full WHERE clause.
            If groupType = 0 Then
                Gd_Report = ReportsType.PATIENTFILE_BRIEF
                frmReport.Show()
            ElseIf groupType = 1 Then
                Gd_Report = ReportsType.PATIENTS_LIST_DOCTOR_View
                frmReport.Show()
            ElseIf groupType = 2 Then
                Gd_Report = ReportsType.PATIENTS_LIST_INSURANCE_view
                frmReport.Show()
            ElseIf groupType = 3 Then
                Gd_Report = ReportsType.PATIENTS_LIST_NATIONALITY_View
                frmReport.Show()
            ElseIf groupType = 4 Then
                Gd_Report = ReportsType.PATIENTS_LIST_DISEASE_view
                frmReport.Show()
            ElseIf groupType = 5 Then
                Gd_Report = ReportsType.PATIENTS_LIST_referral_View
                frmReport.Show()
            ElseIf groupType = 6 Then
                Gd_Report = ReportsType.PATIENTS_LIST_group_view
                frmReport.Show()
            ElseIf groupType = 7 Then
                Gd_Report = ReportsType.PATIENTS_LIST_GENETIC_VIEW
                frmReport.Show()
            ElseIf groupType = 8 Then
                Gd_Report = ReportsType.PATIENTS_LIST_COUNTRY_VIEW
                frmReport.Show()
            End If
        End If
        ' The cursor is restored and the search controls and grid are refreshed once the report
        ' form has been shown or skipped.
        Me.Cursor = Cursors.Default
        clearME()
        gridView()
    End Sub
    ''' <summary>
    ''' Doubles single quotes so that a value like O'Neil becomes O''Neil inside a '...' SQL
    ''' literal. Percent signs and underscores pass through unchanged and so keep their LIKE meaning
    ''' in the pattern searches.
    ''' </summary>
    Private Function EscapeSql(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    ''' <summary>
    ''' Appends clauses to the shared SCond rather than starting a new string, so any text already
    ''' in SCond stays at the front. The first clause added starts with "where" and each later one
    ''' with " and". Later, NameS is the RelID code written to PatientRelation, and NoName records
    ''' which output path was taken.
    ''' </summary>
    Private Sub DO_Search()
        Dim Doctor, InsuranceCo, Country, Sex, Group As Boolean
        Dim Lcond_string, DCond_String, GCond_String As Boolean
        Dim NId As Integer
        Dim nm As Integer
        Dim NameF, NameL As String
        Dim IDList As ArrayList
        Dim NameI As Boolean
        Dim j As Integer
        Gs_SelectionFormula = ""
        ' Index 0 is an exact match that needs both first and last name to be non-blank. If either
        ' is blank, no name clause is added and NameI stays False.
        If cmbSePatient.SelectedIndex = 0 Then
            If Trim(txtSePatient.Text) = "" Or Trim(PatLastName.Text) = "" Then
                NameI = False
            Else
                NameF = EscapeSql(Trim(txtSePatient.Text))
                NameL = EscapeSql(Trim(PatLastName.Text))
                NameI = True
            End If
            If NameI = True Then
                If SCond = "" Then
                    SCond = "where patient_firstname = '" & NameF & "' and patient_lastname = '" & NameL & "' "
                Else
                    SCond = SCond & " and patient_firstname = '" & NameF & "' and patient_lastname = '" & NameL & " '"
                End If
            End If
        ElseIf cmbSePatient.SelectedIndex = 1 Then
            If Trim(txtSePatient.Text) = "" Then
                Lcond_string = False
            Else
                If SCond = "" Then
                    ' Index 1 is a first-name prefix match: text "Al" gives like 'Al%'.
                    SCond = "where patient_firstname like '" & EscapeSql(Trim(txtSePatient.Text)) & "%'"
                Else
                    SCond = SCond & " and patient_firstname like '" & EscapeSql(Trim(txtSePatient.Text)) & "%'"
                End If
                Lcond_string = True
            End If
        ElseIf cmbSePatient.SelectedIndex = 2 Then
            If Trim(txtSePatient.Text) = "" Then
                DCond_String = False
            Else
                If SCond = "" Then
                    ' Index 2 puts the wildcard in front, so it matches last names that end with
                    ' the typed text.
                    SCond = "where patient_lastname like '%" & EscapeSql(Trim(txtSePatient.Text)) & "' "
                Else
                    SCond = SCond & " and patient_lastname like '%" & EscapeSql(Trim(txtSePatient.Text)) & "' "
                End If
                DCond_String = True
            End If
        ElseIf cmbSePatient.SelectedIndex = 3 Then
            If Trim(txtSePatient.Text) = "" Then
                GCond_String = False
            Else
                If SCond = "" Then
                    ' Index 3 matches either name containing the text. The parentheses keep the OR
                    ' from spreading into the surrounding AND clauses.
                    SCond = "where (patient_firstname like '%" & EscapeSql(Trim(txtSePatient.Text)) & "%' or patient_lastname like '%" & EscapeSql(Trim(txtSePatient.Text)) & "%')"
                Else
                    SCond = SCond & " and (patient_firstname like '%" & EscapeSql(Trim(txtSePatient.Text)) & "%' or patient_lastname like '%" & EscapeSql(Trim(txtSePatient.Text)) & "%')"
                End If
                GCond_String = True
            End If
        End If
        ' GetItemData with -1 supplies the ID stored for the selected item. A selected index of 0
        ' counts as no choice, the same as no selection.
        If cmbSeDoctor.SelectedIndex > 0 Then
            Doctor = True
            NId = GetItemData(cmbSeDoctor, -1)
            If Doctor = True Then
                If SCond = "" Then
                    SCond = "where Patient_doctor = " & NId
                Else
                    SCond = SCond & " and patient_doctor = " & NId
                End If
            End If
        Else
            Doctor = False
            If SCond = "" Then
                ' With no doctor chosen, results are still limited to the doctors in allEmp.
                ' Doctor stays False, so this clause alone does not move the search onto the view
                ' path.
                SCond = "where patient_doctor in (" & allEmp & ")"
            Else
                SCond = SCond & " and patient_doctor in (" & allEmp & ")"
            End If
        End If
        If cmbSeGroup.SelectedIndex > 0 Then
            Group = True
            NId = GetItemData(cmbSeGroup, -1)
            If Group = True Then
                If SCond = "" Then
                    SCond = "where patient_group = " & NId
                Else
                    SCond = SCond & " and patient_group = " & NId
                End If
            End If
        Else
            Group = False
        End If
        If cmbSeInsuCo.SelectedIndex > 0 Then
            InsuranceCo = True
            NId = GetItemData(cmbSeInsuCo, -1)
            If InsuranceCo = True Then
                If SCond = "" Then
                    SCond = "where patient_insurance = " & NId
                Else
                    SCond = SCond & " and patient_insurance = " & NId
                End If
            End If
        Else
            InsuranceCo = False
        End If
        If cmbSeSex.SelectedIndex > 0 Then
            Sex = True
            NId = GetItemData(cmbSeSex, -1)
            If Sex = True Then
                If SCond = "" Then
                    SCond = "where patient_sex = " & NId
                Else
                    SCond = SCond & " and patient_sex = " & NId
                End If
            End If
        Else
            Sex = False
        End If
        If cmbSeCountry.SelectedIndex > 0 Then
            Country = True
            NId = GetItemData(cmbSeCountry, -1)
            If Country = True Then
                If SCond = "" Then
                    SCond = "where patient_country = " & NId
                Else
                    SCond = SCond & " and patient_country = " & NId
                End If
            End If
        Else
            Country = False
        End If
        ' A SelectedIndex of -1 and one of 0 both give groupType 0.
        If cmbGroupBy.SelectedIndex > 0 Then
            groupType = cmbGroupBy.SelectedIndex
        Else
            groupType = 0
        End If
        ' The pattern modes are checked first and win over any combo filters. For example, a
        ' first-name prefix plus a chosen doctor still gives NameS = 1 and the PatientRelation
        ' path. NameS = 4 is used only when no name and no combo filter is set at all.
        If Lcond_string = True Then
            NameS = 1
        ElseIf DCond_String = True Then
            NameS = 2
        ElseIf GCond_String = True Then
            NameS = 3
        ElseIf NameI = False And Lcond_string = False And DCond_String = False And GCond_String = False And Doctor = False And Group = False And InsuranceCo = False And Sex = False And Country = False Then
            NameS = 4
        Else
            ' This branch is reached by an exact name search, or by any combo filter without a
            ' pattern name. The results go into the PatDet view instead of PatientRelation.
            NoName = 1
            Sql = SelectQ & SCond
            cmd.CommandText = Sql
            ' The query is run once only to find out whether anything matches before the view is
            ' replaced.
            Dr = cmd.ExecuteReader
            If Dr.HasRows = True Then
                ' The reader must be closed before ExecuteNonQuery can run on the same OleDb
                ' connection.
                If Not Dr.IsClosed Then Dr.Close()
                ' The old view is dropped so that the same PatDet name can be created again with
                ' the new SCond.
                Sql = "Drop view PatDet"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                SelectQ1 = "create view PatDet as " & SelectQ & SCond
                cmd.CommandText = SelectQ1
                cmd.ExecuteNonQuery()
            Else
                ' On no match, SCond and the formula are emptied. cmdPriList_Click sees the empty
                ' SCond and opens no report.
                MsgBox("Sorry, Your Search was Failed. Try Again Later  .... ", vbInformation, Clinic)
                txtSePatient.Focus()
                Dr.Close()
                SCond = ""
                Gs_SelectionFormula = ""
                Exit Sub
            End If
            ' Returns early so the PatientRelation code below runs only for NameS values 1 to 4.
            Exit Sub
        End If
        NoName = 0
        IDList = New ArrayList()
        Sql = SelectQ & SCond
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.HasRows = True Then
            ' All IDs are read into IDList first, because the reader has to be closed before the
            ' delete and insert commands below can run.
            While Dr.Read()
                nm = Dr("patientId")
                IDList.Add(nm)
            End While
            Dr.Close()
            ' Rows for codes 0 to 4 are removed, so each list run holds only the current search's
            ' IDs, whatever code an earlier run used.
            Sql = "Delete * from PatientRelation where RelId = " & 0
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 1
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 2
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 3
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = " & 4
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            For j = 0 To IDList.Count - 1
                ' One row is inserted per matching patient under the code NameS. For example, IDs
                ' 5 and 9 with NameS = 2 give rows (2,5) and (2,9).
                Sql = "insert into PatientRelation(RelID,patientId) values (" & NameS & "," & IDList(j) & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
        Else
            ' On no match, SCond and Gs_SelectionFormula are reset and NameS is set to Nothing, so
            ' the caller opens no report.
            MsgBox("Sorry, Your Search was Failed. Try Again Later  .... ", vbInformation, Clinic)
            txtSePatient.Focus()
            Dr.Close()
            SCond = ""
            NameI = False
            Lcond_string = False
            DCond_String = False
            GCond_String = False
            Doctor = False
            Group = False
            InsuranceCo = False
            Sex = False
            Country = False
            NameS = Nothing
            Gs_SelectionFormula = ""
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' The photo is looked up by the registration number in txtFile, but the report is filtered by
    ''' the shared patientId. Both must refer to the same patient for the photo and the details to
    ''' match.
    ''' </summary>
    Private Sub cmdPriPatient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriPatient.Click
        Dim PatientPhoto() As Byte
        ReportState()
        Gs_SelectionFormula = ""
        State()
        If Not Dr.IsClosed Then Dr.Close()
        Sql = "select PATIENT_DETAILS.patient_image from PATIENT_DETAILS where patient_regno='" & EscapeSql(txtFile.Text) & "'"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim patientphotoo As String
        patientphotoo = ""
        ' Only the last row read is kept, so with duplicate registration numbers the last image
        ' value returned wins.
        Do While Dr.Read()
            patientphotoo = Dr(0).ToString

        Loop
        ' A stored "0" or a blank value means no photo, and the stock null.jpg under the
        ' application folder is used instead.
        If patientphotoo = "0" Or patientphotoo = "" Then
            patientphotoo = AppDomain.CurrentDomain.BaseDirectory & "\Images\null.jpg"

        End If
        ' These two stock images are stored as relative paths and are made absolute here. Any
        ' other stored value is opened exactly as stored.
        If patientphotoo = "Images\PatPhoto\man-face-1.jpg" Or patientphotoo = "Images\PatPhoto\woman_Face-1.jpg" Then patientphotoo = AppDomain.CurrentDomain.BaseDirectory & patientphotoo
        ' FileStream with FileMode.Open throws if the file does not exist, and then no report is
        ' built.
        Dim fs As New FileStream(patientphotoo, FileMode.Open, FileAccess.Read)
        Dim br As New BinaryReader(fs)
        ' The whole file is read into memory as one byte array.
        PatientPhoto = br.ReadBytes(CInt(fs.Length))
        Dim dt As New DataTable
        dt.TableName = "phototo"
        ' A single Byte[] column named pho holds the image. The table name phototo and the column
        ' name must match what the subreport expects.
        dt.Columns.Add("pho", System.Type.GetType("System.Byte[]"))
        Dim photoRow As DataRow = dt.NewRow()
        photoRow(0) = PatientPhoto
        dt.Rows.Add(photoRow)
        br = Nothing
        fs.Close()
        fs = Nothing
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        ' The DataSet schema is written to database\DSphoto.xsd under the application folder,
        ' replacing any copy already there.
        ds.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory & "\database\DSphoto.xsd")

        ' If the report is to be displayed
        Me.Cursor = Cursors.WaitCursor
        Dim rpt As New crptPatientInfo
        ' The subreport crpttest.rpt receives the in-memory photo DataSet. The main report keeps
        ' its own database tables.
        rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds)
        ' Setup Data Source
        Dim ConnInfo As New ConnectionInfo
        Dim tblLogonInfos As New TableLogOnInfos
        Dim tblLogonInfo As New TableLogOnInfo
        With ConnInfo
            .DatabaseName = "BCG08.mdb"
        End With

        Dim CrTables As Tables ' The Report's Tables
        Dim Table As Table
        Dim tbl As Object

        ' We need to iterate through the Report's Table objects,
        ' and assign connection info so that the report points
        ' to the correct database.
        CrTables = rpt.Database.Tables
        ' Each main-report table gets logon info that names the database file before its location
        ' is set below.
        For Each Table In CrTables
            tblLogonInfo = Table.LogOnInfo
            tblLogonInfo.ConnectionInfo = ConnInfo
            Table.ApplyLogOnInfo(tblLogonInfo)
        Next


        With rpt
            For Each tbl In .Database.Tables
                ' Late binding through Object sets each table's Location to appPath, pointing it
                ' at the application's database path.
                tbl.Location = appPath
            Next
        End With
        ' The viewer's selection formula restricts the report to the single patient held in
        ' patientId.
        Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}=" & patientId
        frmphotoreport.CrystalReportViewer1.ReportSource = rpt
        frmphotoreport.CrystalReportViewer1.SelectionFormula = Gs_SelectionFormula
        frmphotoreport.Text = "Customers File"
        frmphotoreport.Show()
        Me.Cursor = Cursors.Arrow

    End Sub
    Private Sub cmbSePatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSePatient.SelectedIndexChanged
        ' On the first change event, only the flag is set and the layout is applied. From then on,
        ' the same layout is applied and txtSePatient is also re-enabled.
        If firstLoad1 = 0 Then
            firstLoad1 = 1
            ' Index 0, the exact name mode, shows the last-name box and narrows the first-name box
            ' to 95. Other modes hide and clear the last-name box so stale text is not used, and
            ' widen the text box to 191.
            If cmbSePatient.SelectedIndex = 0 Then
                PatLastName.Visible = True
                txtSePatient.Width = 95
                PatLastName.Visible = True
            Else
                clickS = False
                PatLastName.Visible = False
                txtSePatient.Width = 191
                PatLastName.Text = ""
            End If
            ' Changing the search makes a list run the next valid action and disables the
            ' single-patient print.
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        Else
            If cmbSePatient.SelectedIndex = 0 Then
                PatLastName.Visible = True
                txtSePatient.Width = 95
                txtSePatient.Enabled = True
            Else
                clickS = False
                PatLastName.Visible = False
                txtSePatient.Width = 191
                PatLastName.Text = ""
            End If
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If
    End Sub
    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        ' In a single-line If, every statement after Else, colon-joined ones included, belongs to
        ' the Else. So the first event only sets firstLoad2, and each later event toggles both
        ' buttons.
        If firstLoad2 = 0 Then firstLoad2 = 1 Else cmdPriList.Enabled = True : cmdPriPatient.Enabled = False
    End Sub
    Private Sub cmbSeGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeGroup.SelectedIndexChanged
        If firstLoad3 = 0 Then firstLoad3 = 1 Else cmdPriList.Enabled = True : cmdPriPatient.Enabled = False
    End Sub
    Private Sub cmbSeInsuCo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeInsuCo.SelectedIndexChanged
        If firstLoad4 = 0 Then firstLoad4 = 1 Else cmdPriList.Enabled = True : cmdPriPatient.Enabled = False
    End Sub
    Private Sub cmbSeSex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeSex.SelectedIndexChanged
        If firstLoad5 = 0 Then firstLoad5 = 1 Else cmdPriList.Enabled = True : cmdPriPatient.Enabled = False
    End Sub
    Private Sub cmbSeCountry_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeCountry.SelectedIndexChanged
        If firstLoad6 = 0 Then firstLoad6 = 1 Else cmdPriList.Enabled = True : cmdPriPatient.Enabled = False
    End Sub
    Private Sub txtSePatient_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSePatient.Enter
        ' Entering the search text means a new search is starting, so only the list print is
        ' offered.
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
    End Sub
End Class
