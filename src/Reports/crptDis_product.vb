''' <summary>
''' Typed wrapper for the crptDis_product.rpt report layout.
''' </summary>
Public Class crptDis_product
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The setter ignores its value, so the engine always loads this layout name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "crptDis_product.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

End Class
