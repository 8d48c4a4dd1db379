''' <summary>
''' The invoice form of the larger program, with the members the appointment form fills: the paid
''' appointment, the customer and the provider. Its own invoicing is not part of this program's files.
''' </summary>
Public Class frmInvoice

    Public PaidApp As Integer
    Public patientId As Integer

    Private Sub frmInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbDoctor.Items.Clear()
        cmbPatient.Items.Clear()
        cmbSePatient.Items.Clear()
        LoadCombo(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & All_Doctors & ") order by emp_firstname", "-Select-", 0)
        LoadComboAdd(cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSePatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
    End Sub

End Class
