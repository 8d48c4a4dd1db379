''' <summary>
''' This window shows the customer file report with the customer's photo. The caller puts the
''' report in CrystalReportViewer1 and sets the title before showing it.
''' </summary>
Public Class frmphotoreport

End Class
