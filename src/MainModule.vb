''' <summary>
''' The program's shared data objects, values and helpers that every form uses, and the start.
''' </summary>
Module MainModule

#Region "Data"
    Public Con As MySql.Data.MySqlClient.MySqlConnection
    Public cmd As New Jet.JetCommand
    Public Dr As Jet.JetDataReader
    Public ad As New Jet.JetDataAdapter
    Public ds As New DataSet
    Public dbs As New DataSet
    Public Sql As String
#End Region

#Region "Enums"
    Public Enum FormName
        Appointment
        PatientFile
        PatientMedical
        Prescription
        PatPhoto
        Invoice
    End Enum

    Public Enum FileNoType
        FileNoNone = 0
        FileNoManual = 1
        FileNoGenerate = 2
    End Enum

    Public Enum Version_Type
        Basic
    End Enum
#End Region

#Region "Values"
    Public ReadOnly ISTrial As Boolean = True
    Public ReadOnly MyVersion As Version_Type = Version_Type.Basic
    Public Frm_Enum As FormName
    Public frmOpen As Boolean
    Public Gd_Report As ReportsType
    Public Gs_SelectionFormula As String = ""
    Public Gd_Patient_File_No As FileNoType = FileNoType.FileNoNone
    Public Gs_Patient_File_Prefix As String = ""
    Public Clinic As String = "Clinic"
    Public Company As String = "Clinic"
    Public msgTitle As String = "Clinic"
    Public msgSuccess As String = "Saved successfully"
    Public msgEdited As String = "Edited successfully"
    Public msgDeleted As String = "Deleted successfully"
    Public msgDeleteCo As String = "Are you sure you want to delete this record?"
    ' The date format that dates written into SQL text use.
    Public LocalFormat As String = "yyyy-MM-dd"
    ' The date format shown to the user.
    Public DateFormate As String = "dd/MM/yyyy"
    Public appPath As String = AppDomain.CurrentDomain.BaseDirectory & "database\BCG08.mdb"
    Public DataPath As String = ""
    Public All_Doctors As String = "0"
    Public imgname As String = ""
    Public r As Integer
    Public rec As Integer
    Public frec As Integer
    Public Employee As String = ""
    Public CrptDateFrom As Date
    Public CrptDateTo As Date
    Public CrptDoctor As String = ""
#End Region

#Region "Start"
    Public Sub Main()
        Application.EnableVisualStyles()
        Try
            ConnectClinic()
        Catch ex As Exception
            MsgBox("Cannot connect to the clinic database: " & ex.Message, MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End Try
        Application.Run(My.Forms.Main)
    End Sub

    ''' <summary>
    ''' Opens the clinic database named in clinic.config and reads what the forms expect before
    ''' they open: the setup row and the employee lists.
    ''' </summary>
    Public Sub ConnectClinic()
        Dim conf As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line As String In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "clinic.config"))
            If line.Contains("=") Then conf(Trim(line.Substring(0, line.IndexOf("=")))) = Trim(line.Substring(line.IndexOf("=") + 1))
        Next
        DataPath = conf("database")
        Con = New MySql.Data.MySqlClient.MySqlConnection("server=" & conf("host") & ";port=" & conf("port") & ";user id=" & conf("user") & _
            ";password=" & conf("password") & ";database=" & conf("database") & ";SslMode=None;Convert Zero Datetime=True;Allow User Variables=True")
        cmd.Connection = Con
        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        If Dr.Read Then
            Gd_Patient_File_No = Dr("setup_patient_file_no")
            Gs_Patient_File_Prefix = Dr("setup_patient_file_prefix").ToString
        End If
        Dr.Close()
        Doctors_Ava.allEmp = EmployeeIds("select empId from EMPLOYEES")
        All_Doctors = EmployeeIds("select empId from EMPLOYEES where emp_designation<>2")
    End Sub

    Private Function EmployeeIds(ByVal query As String) As String
        Dim ids As String = ""
        State()
        cmd.CommandText = query
        Dr = cmd.ExecuteReader
        While Dr.Read
            ids &= IIf(ids = "", "", ",") & Dr(0)
        End While
        Dr.Close()
        Return IIf(ids = "", "0", ids)
    End Function

    ''' <summary>
    ''' Opens the connection when needed and closes the shared reader, since a connection holds
    ''' one open reader at a time.
    ''' </summary>
    Public Sub State()
        If Con.State <> ConnectionState.Open Then Con.Open()
        If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
    End Sub
#End Region

#Region "Lists"
    ''' <summary>
    ''' An entry of a list: the name shown and the code behind it.
    ''' </summary>
    Public Class ItemData
        Public Code As Integer
        Public Name As String
        Public Sub New(ByVal code As Integer, ByVal name As String)
            Me.Code = code
            Me.Name = name
        End Sub
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Sub LoadCombo(ByVal list As Object, ByVal tableName As String, ByVal query As String, ByVal firstText As String, ByVal index As Integer)
        LoadComboAdd(list, tableName, query, firstText, "", index)
    End Sub

    ''' <summary>
    ''' Fills a ComboBox or CheckedListBox: firstText with code 0, addText (when not empty) at
    ''' index 1, then the rows' code and name. The rows are kept in dbs under tableName.
    ''' </summary>
    Public Sub LoadComboAdd(ByVal list As Object, ByVal tableName As String, ByVal query As String, ByVal firstText As String, ByVal addText As String, ByVal index As Integer)
        State()
        If dbs.Tables.Contains(tableName) Then dbs.Tables.Remove(tableName)
        cmd.CommandText = query
        ad.SelectCommand = cmd
        ad.Fill(dbs, tableName)
        list.Items.Add(New ItemData(0, firstText))
        If addText <> "" Then list.Items.Add(New ItemData(0, addText))
        For Each row As DataRow In dbs.Tables(tableName).Rows
            list.Items.Add(New ItemData(row("code"), row("name").ToString))
        Next
        If index < list.Items.Count Then list.SelectedIndex = index
    End Sub

    ''' <summary>
    ''' The code of the item at index, or of the selected item when index is -1; 0 when none.
    ''' </summary>
    Public Function GetItemData(ByVal list As Object, Optional ByVal index As Integer = -1) As Integer
        If index = -1 Then index = list.SelectedIndex
        If index < 0 OrElse index >= list.Items.Count Then Return 0
        Dim item As ItemData = TryCast(list.Items.Item(index), ItemData)
        If item Is Nothing Then Return 0
        Return item.Code
    End Function

    ''' <summary>
    ''' Selects the item with that code, or else the item named text.
    ''' </summary>
    Public Sub SelectCombo(ByVal list As Object, ByVal code As Integer, ByVal text As String)
        Dim i As Integer = FindItem(list, code, text)
        If i >= 0 Then list.SelectedIndex = i
    End Sub

    Public Sub CheckItem(ByVal list As CheckedListBox, ByVal state As Boolean, ByVal code As Integer, ByVal text As String)
        Dim i As Integer = FindItem(list, code, text)
        If i >= 0 Then list.SetItemChecked(i, state)
    End Sub

    Private Function FindItem(ByVal list As Object, ByVal code As Integer, ByVal text As String) As Integer
        For i As Integer = 0 To list.Items.Count - 1
            If GetItemData(list, i) = code Then Return i
        Next
        If text <> "" Then Return list.FindStringExact(text)
        Return -1
    End Function
#End Region

#Region "Forms"
    Private Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function

    ''' <summary>
    ''' Enables the form's command buttons; the caller then disables what does not apply.
    ''' </summary>
    Public Sub FormValidate(ByVal frm As Form)
        For Each c As Control In AllControls(frm)
            If TypeOf c Is Button Then c.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' The form-wide check before a save: no text box may hold more text than it allows.
    ''' </summary>
    Public Function TextValidation(ByVal frm As Form) As Boolean
        For Each c As Control In AllControls(frm)
            Dim box As TextBox = TryCast(c, TextBox)
            If box IsNot Nothing AndAlso box.Text.Length > box.MaxLength Then
                MsgBox("The text is longer than " & box.MaxLength & " characters", MsgBoxStyle.Information, Clinic)
                box.Focus()
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Keeps only the digits and the first decimal point of a box as it is typed.
    ''' </summary>
    Public Sub IsNumber(ByVal box As TextBox)
        Dim point As Integer = box.Text.IndexOf(".")
        Dim digits As String = New String(box.Text.Where(Function(ch, i) Char.IsDigit(ch) OrElse i = point).ToArray)
        If digits <> box.Text Then
            box.Text = digits
            box.SelectionStart = digits.Length
        End If
    End Sub

    Public Function upper(ByVal s As String) As String
        Return UCase(s)
    End Function

    Public Function ChkValidEmail(ByVal s As String) As Boolean
        Return Text.RegularExpressions.Regex.IsMatch(s, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
    End Function

    ''' <summary>
    ''' Empties the form's text boxes.
    ''' </summary>
    Public Sub Clear(ByVal frm As Form)
        For Each c As Control In AllControls(frm)
            If TypeOf c Is TextBox Then c.Text = ""
        Next
    End Sub

    Public Sub ApplyFormat(ByVal picker As DateTimePicker)
        picker.Format = DateTimePickerFormat.Custom
        picker.CustomFormat = DateFormate
    End Sub

    Public Sub CL_DateFormat(ByVal picker As DateTimePicker)
        ApplyFormat(picker)
    End Sub

    ''' <summary>
    ''' Closes the open forms inside Main.
    ''' </summary>
    Public Sub closeall()
        For Each frm As Form In My.Forms.Main.MdiChildren
            frm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Closes the forms inside Main but frm, and records which form opened the next one, so that
    ''' frmPatFile can reload that form's lists when it closes.
    ''' </summary>
    Public Sub closeallButNotThis(ByVal frm As Form, ByVal which As FormName, ByVal open As Boolean)
        For Each child As Form In My.Forms.Main.MdiChildren
            If child IsNot frm Then child.Close()
        Next
        Frm_Enum = which
        frmOpen = open
    End Sub

    Public Sub Normalizeall()
        For Each child As Form In My.Forms.Main.MdiChildren
            child.WindowState = FormWindowState.Normal
        Next
    End Sub

    ''' <summary>
    ''' Opens a form inside Main, filling it.
    ''' </summary>
    Public Sub frmLoad(ByVal frm As Form)
        frm.MdiParent = My.Forms.Main
        frm.WindowState = FormWindowState.Maximized
    End Sub

    ''' <summary>
    ''' Closes the report window left open, so that the next frmReport.Show() loads the report
    ''' just chosen.
    ''' </summary>
    Public Sub ReportState()
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf frm Is frmReport Then frm.Close()
        Next
    End Sub
#End Region

#Region "Customers"
    ''' <summary>
    ''' The quick customer search: numeric text matches mobile or file number, other text the
    ''' first (pn 0) or last (pn 1) name, each by prefix, for the doctors in allEmp; rec is the
    ''' index of All / 10 / 20 / 100 / 500 records.
    ''' </summary>
    Public Function PatientSearch(ByVal numeric As Boolean, ByVal pn As Integer, ByVal rec As Integer, ByVal text As String) As DataTable
        Dim top As String = Choose(rec + 1, "", "TOP 10 ", "TOP 20 ", "TOP 100 ", "TOP 500 ")
        Dim cond As String
        If numeric Then
            cond = "(patient_mobile like ? or patient_regno like ?)"
        ElseIf pn = 0 Then
            cond = "patient_firstname like ?"
        Else
            cond = "patient_lastname like ?"
        End If
        State()
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@text", text & "%")
        If numeric Then cmd.Parameters.AddWithValue("@text2", text & "%")
        cmd.CommandText = "select " & top & "patientId,patient_firstname+' '+patient_lastname as name,patient_mobile,patient_regno,patient_firstname,patient_lastname from patient_details where " & _
            cond & " and patient_doctor in (" & Doctors_Ava.allEmp & ") order by patient_firstname"
        Dim result As New DataTable
        ad.SelectCommand = cmd
        ad.Fill(result)
        cmd.Parameters.Clear()
        Return result
    End Function

    ''' <summary>
    ''' The next file number of a column: none in FileNoNone mode; else the prefix and one more than
    ''' the highest number that follows the prefix there (the manual mode proposes it).
    ''' </summary>
    Public Function Gfn_GenerateFileNo(ByVal table As String, ByVal column As String, ByVal mode As FileNoType, ByVal prefix As String) As String
        If mode = FileNoType.FileNoNone Then Return ""
        State()
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@prefix", prefix & "%")
        cmd.CommandText = "select " & column & " from " & table & " where " & column & " like ?"
        Dim highest As Long = 0
        Dr = cmd.ExecuteReader
        While Dr.Read
            Dim rest As String = Dr(0).ToString.Substring(prefix.Length)
            If rest <> "" AndAlso rest.All(Function(ch) Char.IsDigit(ch)) AndAlso CLng(rest) > highest Then highest = CLng(rest)
        End While
        Dr.Close()
        cmd.Parameters.Clear()
        Return prefix & (highest + 1)
    End Function
#End Region

End Module
