Public Class ReportTests

    ' frmReport holds the report class its case names; the selection formula and the
    ' parameters reach the viewer, which shows them.
    <Fact>
    Public Sub ReportWindowShowsTheChosenReportWithFilterAndParameters()
        Ui.Run(Sub()
                   MainModule.ReportState()
                   MainModule.Gd_Report = ReportsType.PROFIT_LOSS
                   MainModule.Gs_SelectionFormula = "{invoices.inv_patientId} = 7"
                   MainModule.CrptDoctor = "Dr Lee"
                   Forms.frmReport.Show()
                   Assert.True(Forms.frmReport.Visible)
                   Dim shown As String = Forms.frmReport.rptViewer.Text
                   Assert.Contains("CrptProfit_Loss.rpt", shown)
                   Assert.Contains("{invoices.inv_patientId} = 7", shown)
                   Assert.Contains("Dr Lee", shown)
                   Assert.Equal("Profit & Loss Report", Forms.frmReport.Text)
                   ' A purchase order's subreport is pointed at the database on the report shown.
                   MainModule.ReportState()
                   MainModule.Gd_Report = ReportsType.purchase_info
                   Forms.frmReport.Show()
                   Assert.Contains("Subreport: Made", Forms.frmReport.rptViewer.Text)
               End Sub)
    End Sub

    ' ReportState closes the report left open, so the next Show loads the report just chosen.
    <Fact>
    Public Sub NextReportReplacesTheOpenOne()
        Ui.Run(Sub()
                   MainModule.Gd_Report = ReportsType.PROFIT_LOSS
                   Forms.frmReport.Show()
                   MainModule.ReportState()
                   MainModule.Gd_Report = ReportsType.SEX
                   MainModule.Gs_SelectionFormula = ""
                   Forms.frmReport.Show()
                   Assert.Contains("crptGRSex.rpt", Forms.frmReport.rptViewer.Text)
                   Assert.Contains("Selection formula: (none)", Forms.frmReport.rptViewer.Text)
                   MainModule.ReportState()
               End Sub)
    End Sub

End Class
