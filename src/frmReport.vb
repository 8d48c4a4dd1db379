''' <summary>
''' Shows one Crystal report in a viewer window, chosen by the shared Gd_Report value when the form
''' loads. The load handler maps that value to a report class and a caption. It then points every
''' table of the report at DataPath and appPath, relocates the tables of one named subreport for six
''' purchase, sales-order and invoice layouts, and fills the date, provider or employee parameters
''' that a few report types expect. Gd_Report, Gs_SelectionFormula, DataPath, appPath, CrptDateFrom,
''' CrptDateTo, CrptDoctor and Employee are read but not set here, so callers must fill them before
''' showing the form. The viewer then holds the report, which is disposed when the form closes, and
''' leaving the form clears the shared selection formula.
''' </summary>
Public Class frmReport
    ''' <summary>
    ''' Loop variable of the second table loop in the load handler. Once loading finishes it still
    ''' refers to the report's last table, and nothing else in the class reads it.
    ''' </summary>
    Dim myTab As CrystalDecisions.CrystalReports.Engine.Table
    ''' <summary>
    ''' Caption stem picked by the report-type Select. It starts empty, so a type with no matching
    ''' case leaves the window titled with only a space and the word Report.
    ''' </summary>
    Dim myText As String = ""
    ''' <summary>
    ''' Working reference to the report for the current type. Once the report is handed to the
    ''' viewer this is set to Nothing, so the viewer's ReportSource is what the close handler
    ''' disposes.
    ''' </summary>
    Dim crpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Builds and displays the report in a fixed order: choose the report class, set the caption,
    ''' set table logon and location, relocate subreport tables, set parameters, then attach the
    ''' report to the viewer. Parameters and the selection formula are applied only after the tables
    ''' point at the data, and the report reaches the viewer last.
    ''' </summary>
    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each case creates one report class and sets a caption stem. Captions are not unique:
        ' several unrelated types share Provider & Stuff, Expenses or Customer File, so the title
        ' alone cannot tell them apart. A new ReportsType value needs its own case here, because
        ' every step after the Select reads crpt.Database.
        Select Case Gd_Report
            Case ReportsType.TREATMENT_LIST
                crpt = New crptTreatment
                myText = "Charges List"

            Case ReportsType.TREATMENTGR_LIST
                crpt = New crptTreatmentGR
                myText = "Charges List By Provider"

            Case ReportsType.TREATMENTTR_LIST
                crpt = New crptTreatmentTR
                myText = "Charges List By Services"

            Case ReportsType.TREATMENTINC_LIST
                crpt = New crptTreatmentINC
                myText = "Charges List By Insurance"

            Case ReportsType.TREATMENTSP_LIST
                crpt = New crptTreatmentspec
                myText = "Charges List By Specialty"

            Case ReportsType.DOCTOR_LST ' Providers and stuff --
                crpt = New crptDoctorStuff
                myText = "Provider & Stuff"

            Case ReportsType.INSURANCE_LIST
                crpt = New crptInsuranceCompanies
                myText = "Insurances' List"


            Case ReportsType.GROUPS_LIST
                crpt = New crptPatientGroup
                myText = "Customer Groups Details"


            Case ReportsType.SPECIALITY_LIST
                crpt = New crptSpecialities
                myText = "Specialties List"


            Case ReportsType.REFERRAL_LIST
                crpt = New crptReferral
                myText = "Referrals List"


            Case ReportsType.SUPPLIERS_LIST
                crpt = New crptSuppliers
                myText = "Suppliers List"


            Case ReportsType.DISEASE_LIST
                crpt = New crptDisease
                myText = "Disease"


            Case ReportsType.PATIENTFILE_BRIEF
                crpt = New crptPatientFile
                myText = "Customer File"

            ' Same caption as the brief customer file above, though a different report class is
            ' loaded.
            Case ReportsType.PATIENT_MEDICAL_HISTORY
                crpt = New crptPatientInfo
                myText = "Customer File"

            Case ReportsType.patientMedRpt
                crpt = New crptPatientMedical
                myText = "Provider & Stuff"

            Case ReportsType.prescription
                crpt = New crptPres
                myText = "Prescription"

            Case ReportsType.appointment
                crpt = New crptApp
                myText = "Appointments"

            Case ReportsType.appointment_detail
                crpt = New crptAppointmentAll
                myText = "Appointments By Provider"

            Case ReportsType.APPOINTMENT_DETAIL_DOc
                crpt = New crptAppointmentPatntl
                myText = "Provider & Stuff"

            Case ReportsType.APPOINTMENT_DETAIL_PATNT
                crpt = New crptAppointmentAllPatnt
                myText = "Provider & Stuff"

            Case ReportsType.patientMedRptAllPatnt
                crpt = New DoctorPatientMedReport
                myText = "Customer Medical Report"

            Case ReportsType.PresPatntDoc
                crpt = New DocPresDiffPatnt
                myText = "Prescriptions'"

            Case ReportsType.customer
                crpt = New crptPatFileStateName
                myText = "Customers List"

            Case ReportsType.PATIENTFILE_BRIEF_all_names
                crpt = New crptPatMidAllNames
                myText = "Customer Medical"

            Case ReportsType.DOCTOR_LST_all_names
                crpt = New crptDocMidAllNames
                myText = "Providers & Stuff"

            Case ReportsType.Expenses
                crpt = New crptexpenses
                myText = "Expenses List"

            Case ReportsType.ExpensesGrph
                crpt = New crptGRExp
                myText = "Expenses"

            Case ReportsType.ExpensesGrphyear
                crpt = New CrptGrExpYear
                myText = "Expenses"


            Case ReportsType.list_invoice
                crpt = New Crptinvoices
                myText = "Invoices List"

            Case ReportsType.invoice_provider ' for provider and stuff.
                crpt = New CRT_INVOICE_BRITISH
                myText = "Providers & Stuff"

            Case ReportsType.balance
                crpt = New CRT_BALANCES
                myText = "Invoices Balance"
            Case ReportsType.balance_reminder
                crpt = New CRT_BALANCES_reminder
                myText = "Invoices Balance"
            Case ReportsType.provider_revenue
                crpt = New CRT_PROFIT_LOSS
                myText = "Provider & Stuff"
            Case ReportsType.groups
                crpt = New Crptgroup
                myText = "Groups  List"
            Case ReportsType.ExpensesGrphcatg
                crpt = New crptGRExpcateg_month
                myText = "Expenses"
            Case ReportsType.patdocApp
                crpt = New crptGROneDocApp
                myText = "Appointments"

            Case ReportsType.oneDoctorAllPatnt
                crpt = New crptGRDoctorApp
                myText = "Appointments"

            Case ReportsType.SEX
                crpt = New crptGRSex
                myText = "Customers/Sex"

            Case ReportsType.PATDOC
                crpt = New crptGRPatProvider
                myText = "Customer/Provider"

            Case ReportsType.PATINSU
                crpt = New crptGRPatInsurance
                myText = "Customer/Insurance"

            Case ReportsType.WEIGHT
                crpt = New crptGRWeight
                myText = "Biologic"

            Case ReportsType.Treatment
                crpt = New crptGRTreatment
                myText = "Provider & Stuff"

            Case ReportsType.citizen
                crpt = New CrptGrNationality
                myText = "Customers/Nationality"

            Case ReportsType.PAT_City
                crpt = New CrptGrpat_City
                myText = "Customers/City"


            Case ReportsType.DIS
                crpt = New crptGRDisease
                myText = "Customers/Disease"

            Case ReportsType.prod
                crpt = New crptProduct
                myText = "Products List"

            Case ReportsType.prod_cat
                crpt = New crptProdCat
                myText = "Products List By Category"

            Case ReportsType.prod_form
                crpt = New crptProdForm
                myText = "Products List By Form"

            Case ReportsType.prod_size
                crpt = New crptProdSize
                myText = "Products List By Size"

            Case ReportsType.prod_strength
                crpt = New crptProdStrength
                myText = "Products List By Strength"

            Case ReportsType.prod_price
                crpt = New crptProdPrice
                myText = "Products List By Price"

            Case ReportsType.despense
                crpt = New crptDespense
                myText = "Sales Orders"

            Case ReportsType.despensebalance_info
                crpt = New crptDespence_info
                myText = "Sales Orders"

            Case ReportsType.desp_balance
                crpt = New crptdisp_balance
                myText = "Sales Balance"

            Case ReportsType.purchase
                crpt = New CrptPurchase
                myText = "Purchase"


            Case ReportsType.purchase_info
                crpt = New crptPurchase_info
                myText = "Purchase Order"


            Case ReportsType.purchase_prod
                crpt = New CrptPurchaseProduct
                myText = "Purchase Order"

            Case ReportsType.PATIENTS_LIST_DOCTOR
                crpt = New CRT_PATIENTS_DOCTOR
                myText = "Customers List By Providers"
            Case ReportsType.PATIENTS_LIST_INSURANCE
                crpt = New CRT_PATIENTS_INSURANCE
                myText = "Customers  List By Insurances"
            Case ReportsType.PATIENTS_LIST_NATIONALITY
                crpt = New CRT_PATIENTS_NATIONALITY
                myText = "Customers List By Nationalities"
            Case ReportsType.PATIENTS_LIST_City
                crpt = New CRT_PATIENTS_City
                myText = "Customers List By City"
            Case ReportsType.PATIENTS_LIST_DISEASE
                crpt = New CRT_PATIENTS_DISEASE
                myText = "Customers List By Diseases"
            Case ReportsType.PATIENTS_LIST_COUNTRY
                crpt = New Crt_Patient_Country
                myText = "Customers List By Countries"
            Case ReportsType.PATIENTS_LIST_GENETIC
                crpt = New Crt_Patient_Genitic
                myText = "Customers List By Genitics"
            Case ReportsType.PATIENTS_LIST_COUNTRY_VIEW
                crpt = New CRT_Patient_Country_view
                myText = "Customers List By Countries"
            Case ReportsType.PATIENTS_LIST_GENETIC_VIEW
                crpt = New CRT_Patient_Genitic_view
                myText = "Customers List By Genitics"
            Case ReportsType.PATIENTS_LIST_DISEASE_view
                crpt = New CRT_PATIENTS_DISEASE_View
                myText = "Customers List By Diseases"
            Case ReportsType.PATIENTS_LIST_INSURANCE_view
                crpt = New CRT_PATIENTS_INSURANCE_View
                myText = "Customers List By Insurances"
            Case ReportsType.PATIENTS_LIST_NATIONALITY_View
                crpt = New CRT_PATIENTS_NATIONALITY_View
                myText = "Customers List By Nationalities"
            Case ReportsType.PATIENTS_LIST_DOCTOR_View
                crpt = New CRT_PATIENTS_DOCTOR_View
                myText = "Customers List By Provider"
            Case ReportsType.PATIENTS_LIST_referral_View
                crpt = New CRT_Patient_Referral_view
                myText = "Customers List By Referral"
            Case ReportsType.PATIENTS_LIST_referral
                crpt = New Crt_Patients_Referral
                myText = "Customers List By Referral"
            Case ReportsType.PATIENTS_LIST_group
                crpt = New Crt_Patient_Group
                myText = "Customers List By Group"
            Case ReportsType.PATIENTS_LIST_group_view
                crpt = New CRT_Patient_Group_view
                myText = "Customers List By Group"
            Case ReportsType.PROFIT_LOSS
                crpt = New CrptProfit_Loss
                myText = "Profit & Loss"

            Case ReportsType.invoice_cat_provider
                crpt = New crptinvoice_doctor
                myText = "Invoices By Provider"


            Case ReportsType.invoice_cat_treatment
                crpt = New crptinvoice_dtreatment
                myText = "Invoices By Services"
            Case ReportsType.invoicecategoryinsurance
                crpt = New crptinvoice_insurance
                myText = "Invoices By Insurance"


            Case ReportsType.invoicecategoryprov
                crpt = New crptinvoice_provider
                myText = "Invoices By Provider"


            Case ReportsType.prod_Retail_price
                crpt = New CrptProdRetailPrice
                myText = "Products By Retail Price"
            Case ReportsType.prod_supplier
                crpt = New CrptProdsupp
                myText = "Products By Supplier"


            ' The _logo variants below load separate report classes from their plain counterparts;
            ' three of them also have subreport tables relocated further down.
            Case ReportsType.prescription_logo
                crpt = New crptPres_logo
                myText = "Prescription"
            Case ReportsType.PresPatntDoc_Logo
                crpt = New DocPresDiffPatnt_logo
                myText = "Prescription"

            Case ReportsType.purchase_info_Logo
                crpt = New crptPurchase_info_logo
                myText = "Purchase"
            Case ReportsType.despensebalance_info_Logo
                crpt = New crptDespence_info_logo
                myText = "Sales Orders"
            Case ReportsType.invoice_provider_Logo
                crpt = New CRT_INVOICE_BRITISH_logo
                myText = "Invoice"
            Case ReportsType.Qoutation_Provider_Logo
                crpt = New CRT_Qoutation_BRITISH_logo
                myText = "Qoutation"
                '----graphic
            Case ReportsType.invoicedoctor__graphic
                ' The graph cases that follow use the caption Invoices/Provider for two different
                ' report classes.
                crpt = New Crpt_Inv_Doc_Graph
                myText = "Invoices/Provider"
            Case ReportsType.invoicespeciality_graphic
                crpt = New Crpt_Inv_spec_Graph
                myText = "Invoices/Specialty"
            Case ReportsType.invoiceinsurance_graphic
                crpt = New Crpt_Inv_Insu_Graph
                myText = "Invoices/Insurance"
            Case ReportsType.invoiceprovider_graphic
                crpt = New Crpt_Inv_Prov_Graph
                myText = "Invoices/Provider"
            Case ReportsType.invoicepayment_graphic
                crpt = New Crpt_Inv_Pay_Graph
                myText = "Invoices/Payment Mode"
            Case ReportsType.invoicetreatment_graphic
                crpt = New Crpt_Inv_treat_Graph
                myText = "Invoices/Treatment"
            Case ReportsType.prescription_product_graph
                crpt = New Crpt_graph_pres_prod
                myText = "Product/Prescription"

                '----graphic
            Case ReportsType.list_invoice_patient
                crpt = New Crptinvoices_patient
                myText = "Invoices By Customer"
            Case ReportsType.list_invoice_type
                crpt = New Crptinvoices_type
                myText = "Invoices By Type"
            Case ReportsType.list_invoice_payment
                crpt = New Crptinvoices_pay
                myText = "Invoices By Payment Mode"
            Case ReportsType.list_invoice_status
                crpt = New Crptinvoices_status
                myText = "Invoices By Status"
            Case ReportsType.purchase_suppl
                crpt = New CrptPurchase_supplier
                myText = "Purchases By Supplier"

            Case ReportsType.purchase_doctor
                crpt = New CrptPurchase_doctor
                myText = "Purchases By Provider"
            Case ReportsType.despense_doctor
                crpt = New crptDespense_doctor
                myText = "Sales Orders By Provider"

            Case ReportsType.despense_patient
                crpt = New crptDespense_patient
                myText = "Sales Orders By Customer"
            Case ReportsType.despense_prod
                crpt = New crptDis_product
                myText = "Sales Orders By Product"


            Case ReportsType.stock
                crpt = New CrptStock
                myText = "Stock"

            Case ReportsType.remind_follow
                crpt = New crpt_remind_follow
                myText = "Reminder Follow up Calls"
            Case ReportsType.remind_event
                crpt = New crpt_remind_event
                myText = "Reminder Events"

            Case ReportsType.remind_unpaidexpenses
                crpt = New crpt_remind_unpaidexpenses
                myText = "Reminder Unpaid Expenses"

            Case ReportsType.remind_advanexpenses
                crpt = New crpt_remind_advanexpenses
                myText = "Reminder Advanced Expenses"
            Case ReportsType.remind_reorder
                crpt = New crpt_remind_reorder
                myText = "Reminder Reorders"
        End Select

        ' Window title is the stem plus a suffix, so Expenses List becomes Expenses List Report.
        Text = myText + " Report"

        '-----------------------------------------------------

        Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
        ' Only the database name is set on this connection. The same ConnectionInfo object is
        ' shared by the logon of every table in the loop below.
        myConnectionInfo.DatabaseName = DataPath

        Dim myTableLogonInfo As CrystalDecisions.Shared.TableLogOnInfo
        Dim myTableLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos
        ' This instance is never applied to anything; the loop replaces it with each table's own
        ' LogOnInfo.
        myTableLogonInfo = New CrystalDecisions.Shared.TableLogOnInfo
        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table

        ' Loop through each table in the report and reset the logon info.
        For Each myTable In crpt.Database.Tables
            ' Starting from the table's own logon info keeps its other settings and swaps only the
            ' connection. ApplyLogOnInfo is the step that hands the changed info back to the
            ' table.
            myTableLogonInfo = myTable.LogOnInfo
            myTableLogonInfo.ConnectionInfo = myConnectionInfo
            myTable.ApplyLogOnInfo(myTableLogonInfo)
        Next
        ' Sets each main-report table's Location to appPath. crpt.Database.Tables covers the main
        ' report only, so subreport tables keep their stored location unless a block below handles
        ' them.
        For Each myTab In crpt.Database.Tables
            myTab.Location = appPath
        Next myTab

        ' The shown report, under the one of these types that it is; the others stay Nothing, and
        ' the Try around each subreport loop passes them by.
        Dim crpt0 As crptPurchase_info_logo = TryCast(crpt, crptPurchase_info_logo)
        Dim crpt01 As crptPurchase_info = TryCast(crpt, crptPurchase_info)
        Dim crpt1 As crptDespence_info = TryCast(crpt, crptDespence_info)
        Dim crpt11 As crptDespence_info_logo = TryCast(crpt, crptDespence_info_logo)
        Dim crpt2 As CRT_INVOICE_BRITISH = TryCast(crpt, CRT_INVOICE_BRITISH)
        Dim crpt22 As CRT_INVOICE_BRITISH_logo = TryCast(crpt, CRT_INVOICE_BRITISH_logo)

        ' The skip happens at .OpenSubreport: on a Nothing target it raises
        ' NullReferenceException, which the empty Catch swallows. The same Catch also hides a
        ' missing subreport name or a failing table, which leaves earlier tables relocated and
        ' later ones unchanged.
        With crpt0
            Dim i
            Try
                ' OpenSubreport is called once for the loop bound and again inside each pass. i is
                ' declared without a type, so it is an Object that counts from 0 to Count minus 1.
                ' For example, three tables give passes 0, 1 and 2, while zero tables give a bound
                ' of -1 and no passes.
                For i = 0 To .OpenSubreport("Made").Database.Tables.Count() - 1

                    .OpenSubreport("Made").Database.Tables.Item(i).Location = appPath
                Next i
            Catch ex As Exception
            End Try
        End With
        ' Plain purchase-order report, with the same Made subreport handling as the logo version
        ' above.
        With crpt01
            Dim i
            Try
                For i = 0 To .OpenSubreport("Made").Database.Tables.Count() - 1

                    .OpenSubreport("Made").Database.Tables.Item(i).Location = appPath
                Next i
            Catch ex As Exception
            End Try
        End With
        ' Sales-order info reports keep these tables in the subreport named Despensepay. This
        ' block and the next differ only in the report class they match.
        With crpt1
            Dim i
            Try
                For i = 0 To .OpenSubreport("Despensepay").Database.Tables.Count() - 1

                    .OpenSubreport("Despensepay").Database.Tables.Item(i).Location = appPath
                Next i
            Catch ex As Exception
            End Try
        End With
        With crpt11
            Dim i
            Try
                For i = 0 To .OpenSubreport("Despensepay").Database.Tables.Count() - 1

                    .OpenSubreport("Despensepay").Database.Tables.Item(i).Location = appPath
                Next i
            Catch ex As Exception
            End Try
        End With
        ' Invoice reports use the ctr_payment subreport, and the plain and logo invoice classes
        ' each get their own block.
        With crpt2
            Dim i
            Try
                For i = 0 To .OpenSubreport("ctr_payment").Database.Tables.Count() - 1

                    .OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath
                Next i
            Catch ex As Exception
            End Try
        End With
        With crpt22
            Dim i
            Try
                For i = 0 To .OpenSubreport("ctr_payment").Database.Tables.Count() - 1

                    .OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath
                Next i
            Catch ex As Exception
            End Try
        End With
        ' Profit and loss takes a date range and a provider. The parameter names must match those
        ' defined in the report, and the values come from shared fields that the calling form
        ' sets.
        If Gd_Report = ReportsType.PROFIT_LOSS Then
            crpt.SetParameterValue("DateFrom", CrptDateFrom)
            crpt.SetParameterValue("DateTo", CrptDateTo)
            crpt.SetParameterValue("Doctor", CrptDoctor)
        End If
        ' The four appointment types take only the date range, not the provider.
        Select Case Gd_Report
            Case ReportsType.appointment, ReportsType.appointment_detail, ReportsType.patdocApp, ReportsType.oneDoctorAllPatnt
                crpt.SetParameterValue("DateFrom", CrptDateFrom)
                crpt.SetParameterValue("DateTo", CrptDateTo)
        End Select
        ' Only the expenses list takes an Employee parameter; the graph expense reports get none.
        If Gd_Report = ReportsType.Expenses Then
            crpt.SetParameterValue("Employee", Employee)
        End If
        ' The caller's shared filter applies to whichever report is shown. It is set on the viewer
        ' rather than on the report, and the Leave handler below clears it.
        rptViewer.SelectionFormula = Gs_SelectionFormula
        rptViewer.ReportSource = crpt
        ' Drops the form's reference, leaving the viewer's ReportSource as the remaining handle,
        ' which the close handler disposes.
        crpt = Nothing
        ' Opens the report at 75 percent zoom.
        rptViewer.Zoom(75)

    End Sub
    ''' <summary>
    ''' The viewer's report is disposed with the window, releasing what the engine holds for it.
    ''' </summary>
    Private Sub frmReport_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The cast relies on ReportSource holding a ReportDocument, which is the only type the
        ' load handler assigns. The Nothing check covers a form closed before any report was
        ' attached.
        If rptViewer.ReportSource IsNot Nothing Then CType(rptViewer.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Dispose()
    End Sub
    ''' <summary>
    ''' Resets the shared selection formula so the next report window does not start with this
    ''' report's filter. Callers that need a filter must set a new one before each showing.
    ''' </summary>
    Private Sub frmReport_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Gs_SelectionFormula = ""
    End Sub
End Class
