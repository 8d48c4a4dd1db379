''' <summary>
''' Provides a strongly typed wrapper over Crystal Reports' ReportClass for the
''' Crpt_Inv_Pay_Graph.rpt layout, and CachedCrpt_Inv_Pay_Graph creates a new instance each time it
''' is asked. It stores nothing itself. The resource name is a constant, and each section property
''' fetches a section of the loaded layout by its position in ReportDefinition.Sections.
''' </summary>
Public Class Crpt_Inv_Pay_Graph
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The base class locates the layout through this name; writes are ignored, so renaming the
    ''' .rpt requires updating this string.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Crpt_Inv_Pay_Graph.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

#Region "Report Sections"

    ''' <summary>
    ''' Hidden from the Properties window and designer serialization. It reads index 0, the first
    ''' section in the layout, and the remaining properties continue at indexes 1 to 4.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 4 resolves only while the layout contains at least five sections in this
            ' order.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

#End Region

End Class
