' Stand-in for the report engine's CrystalDecisions.Windows.Forms namespace. With no layout to draw,
' the viewer shows as plain text which report was asked for, with which filter and parameter values.
Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' A read-only text box filling the control shows the report it holds. The same text is the
    ''' control's Text, and it is rebuilt when ReportSource, SelectionFormula or the zoom changes.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly mBox As New System.Windows.Forms.TextBox
        Private mReportSource As Object
        Private mSelectionFormula As String = ""
        Private mZoom As Integer = 100

        Public Sub New()
            mBox.Multiline = True
            mBox.ReadOnly = True
            mBox.WordWrap = False
            mBox.TabStop = False
            mBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
            mBox.Dock = System.Windows.Forms.DockStyle.Fill
            Controls.Add(mBox)
            ShowReport()
        End Sub

        Public Property ActiveViewIndex() As Integer
        Public Property DisplayGroupTree() As Boolean = True
        Public Property ShowGroupTreeButton() As Boolean = True
        Public Property ViewTimeSelectionFormula() As String = ""

        Public Property SelectionFormula() As String
            Get
                Return mSelectionFormula
            End Get
            Set(ByVal value As String)
                mSelectionFormula = value
                ShowReport()
            End Set
        End Property

        ''' <summary>
        ''' A ReportDocument, or Nothing for none.
        ''' </summary>
        Public Property ReportSource() As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                ShowReport()
            End Set
        End Property

        ''' <summary>
        ''' Sets the zoom factor in percent. It is only shown.
        ''' </summary>
        Public Sub Zoom(ByVal zoomLevel As Integer)
            mZoom = zoomLevel
            ShowReport()
        End Sub

        Private Sub ShowReport()
            Dim doc As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(mReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            Dim shown As String = "Report: "
            If doc IsNot Nothing Then
                shown &= doc.ResourceName
            ElseIf mReportSource IsNot Nothing Then
                shown &= mReportSource.ToString()
            Else
                shown &= "(none)"
            End If
            shown &= vbCrLf & "Selection formula: " & If(mSelectionFormula = "", "(none)", mSelectionFormula) & vbCrLf
            If doc IsNot Nothing Then shown &= doc.Describe("")
            shown &= "Zoom: " & mZoom & "%"
            mBox.Text = shown
            Text = shown
        End Sub
    End Class

End Namespace
