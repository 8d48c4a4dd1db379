''' <summary>
''' Typed wrapper for the crptTreatmentspec.rpt report layout.
''' </summary>
Public Class crptTreatmentspec
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The setter ignores its value, so the engine always loads this layout name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crptTreatmentspec.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

End Class
