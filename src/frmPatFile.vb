' Sets up the patient registration form by filling every lookup combo box and the disease
' checklist from the database, then resetting the search state and the per-list first-load flags.
' The load handler calls loadClinicData in the middle of its work. That method reads the setup row
' to decide how patient file numbers are made, fills txtFile, sets the search defaults and calls
' gridView. Once it returns, the load handler disables Edit and Delete, applies the insurance and
' group access limits, and sets the quick-search defaults last.
Imports MySql.Data.MySqlClient

Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    Public patientId As Integer
    Public firstLoad1 As Integer
    Public firstLoad2 As Integer
    Public firstLoad3 As Integer
    Public firstLoad4 As Integer
    Public firstLoad5 As Integer
    Public firstLoad6 As Integer
    Public firstLoad7 As Integer

    ''' <summary>
    ''' SelectQ holds the base query on Patient_Details and SCond an extra condition, both reset on
    ''' every load, so a new search starts with no filter.
    ''' </summary>
    Dim SelectQ As String
    Dim SCond As String
    Dim NameS As Integer

    Friend WithEvents cmbInsurance As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReferral As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cmbGroupBy As System.Windows.Forms.ComboBox
    Friend WithEvents PatLastName As System.Windows.Forms.TextBox
    Friend WithEvents Cmbgraph As System.Windows.Forms.ComboBox
    Friend WithEvents cmdgr As System.Windows.Forms.Button
    Friend WithEvents cmbgrpat As System.Windows.Forms.ComboBox
    Friend WithEvents cmbmarital As System.Windows.Forms.ComboBox
    Friend WithEvents Dtto As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button

    Private Sub frmPatFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdEmail.BackColor = Color.White
        cmdSearch.BackColor = cmd_search
        cmdPriList.BackColor = cmd_print
        cmdPriPatient.BackColor = cmd_print

        cmdDelete.BackColor = cmd_delete
        cmdgr.BackColor = cmd_print

        'Controls
        ApplyFormat(dtpBirth)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)

        ' Combos that also pass an "-Add New-" label use LoadComboAdd, while read-only lists use
        ' LoadCombo with only the placeholder text.
        LoadComboAdd(cmbGroup, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)
        LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "Select", 0)
        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
        LoadCombo(cmbNationality, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
        ' allEmp is pasted straight into the In (...) list, so it must hold at least one id, or
        ' the query text becomes In (). Employees with designation 2 are left out of the doctor
        ' list.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & allEmp & ")   order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadComboAdd(cmbInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", "-Add New-", 0)
        LoadComboAdd(cmbReferral, "Referral", "select refId as code,ref_name as name from Referral order by ref_name", "-Select-", "-Add New-", 0)

        ' Unlike the combos, the disease checklist gets "Select All" as its leading entry.
        LoadCombo(clbDisease, "DISEASES", "select diseaseId as code,disease_name as name from DISEASES order by disease_name", "Select All", 0)
        LoadCombo(cmbmarital, "Marital_status", "select Id as code,Marital as name from Marital_status order by Marital", "-Select-", 0)

        SelectQ = "Select * from Patient_Details "
        SCond = ""

        'firstLoad (to indicate that the filling of this listbox hasn't been done before)
        firstLoad1 = 0
        firstLoad2 = 0
        firstLoad3 = 0
        firstLoad4 = 0
        firstLoad5 = 0
        firstLoad6 = 0
        firstLoad7 = 0
        NameS = 0

        ' i is an Object, hence the CInt calls. The first loop checks every item and the second
        ' unchecks every item, so all diseases end up unchecked.
        Dim i As Object
        For i = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(CInt(i), True)
        Next i
        For i = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(CInt(i), False)
        Next i

        ' Only patients whose doctor id appears in allEmp are offered, which is the same filter
        ' the doctor lists use.
        LoadCombo(cmbgrpat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ") order by patient_firstname", "-Select-", 0)

        LoadComboAdd(cmbGenitic, "Genitic", "select id as code,Genitic as name from Genitic order by Genitic", "-Select-", "-Add New-", 0)

        ' These search-panel combos reuse the same queries as the entry combos but have no "-Add
        ' New-" entry.
        LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2  And empId In (" & allEmp & ") order by emp_firstname", "-Select-", 0)
        LoadCombo(cmbSeGroup, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "-Select-", 0)
        LoadCombo(cmbSeInsuCo, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", 0)
        LoadCombo(cmbSeSex, "sex", "select sexid as code,sex as name from sex order by sex", "-Select-", 0)
        LoadCombo(cmbSeCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)

        '====================Clinic_data==============================================================
        loadClinicData()

        '=============================================================================================
        Cmbgraph.SelectedIndex = 0
        FormValidate(Me)
        ' This runs after loadClinicData, and no patient record is loaded at this point, so Edit
        ' and Delete stay off.
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False

        'Allow NO Access (Insurance , Group)  
        If Access_Insurance = False Then
            ' Without insurance access the combo stays filled but cannot be changed.
            cmbInsurance.Enabled = False
        End If
        If Access_Providers = False Then
            cmbGroup.Enabled = False
        End If

        '==================================================================

        'Enable Date Time in Patient Registration
        ApplyFormat(dtpBirth)
        ' These calls repeat the formatting after loadClinicData has called CL_DateFormat on
        ' dtpBirth, so ApplyFormat is the last format step on each picker.
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)

        ' The quick search starts at 10 records, by last name
        cmbrec.SelectedIndex = 1
        ' Index 1 is the second entry in each list.
        cmbpn.SelectedIndex = 1


    End Sub
    ''' <summary>
    ''' Reads the clinic setup, prepares the file-number box and search panel, refreshes the grid
    ''' and puts the buttons into new-record mode.
    ''' </summary>
    Private Sub loadClinicData()

        State()
        cmd.CommandText = "select * from setup"

        ' Read is called before HasRows is checked, and only the first setup row is used.
        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows Then

            Gd_Patient_File_No = Dr("setup_patient_file_no")
            Gs_Patient_File_Prefix = Dr("setup_patient_file_prefix")

        Else

            ' With no setup row, file numbering falls back to FileNoNone with an empty prefix.
            Gd_Patient_File_No = FileNoType.FileNoNone
            Gs_Patient_File_Prefix = ""

        End If

        ' The file number can be typed only in manual mode. In every other mode txtFile just shows
        ' the generated value.
        txtFile.Enabled = (Gd_Patient_File_No = FileNoType.FileNoManual)

        '====================================
        txtFile.Text = Gfn_GenerateFileNo("patient_details", "patient_regno", Gd_Patient_File_No, Gs_Patient_File_Prefix)

        CL_DateFormat(dtpBirth)
        CL_DateFormat(dtpEntry)


        ' The search defaults to the second entry of cmbSePatient and the first grouping option,
        ' with the single wide text box shown instead of PatLastName.
        cmbSePatient.SelectedIndex = 1
        cmbGroupBy.SelectedIndex = 0

        txtSePatient.Width = 191
        txtSePatient.Visible = True
        PatLastName.Visible = False
        gridView()

        ' Save and list printing are available, while Edit and single-patient printing wait until
        ' a record exists.
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False


    End Sub
End Class
