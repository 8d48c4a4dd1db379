' Stand-in for the report engine's CrystalDecisions.CrystalReports.Engine namespace. No layout is
' read and nothing is printed: a document only records what the program asks of it (layout name,
' parameter values, data tables, subreports) so that a viewer can show it.
Namespace CrystalDecisions.CrystalReports.Engine

    ''' <summary>
    ''' One report. It remembers the layout name, the parameter values set on it and the tables of
    ''' the data source it was given.
    ''' </summary>
    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        ' Both keep the order in which names were first used.
        Private ReadOnly mParameters As New System.Collections.Specialized.OrderedDictionary
        Private ReadOnly mSubreports As New System.Collections.Specialized.OrderedDictionary

        ''' <summary>
        ''' The layout file name, for example "crptTreatment.rpt".
        ''' </summary>
        Public Overridable Property ResourceName() As String = ""

        Public ReadOnly Property Database() As New Database

        Public ReadOnly Property ReportDefinition() As New ReportDefinition

        ''' <summary>
        ''' The same name gives back the same subreport each time.
        ''' </summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            If Not mSubreports.Contains(subreportName) Then
                Dim subreport As New ReportDocument
                subreport.ResourceName = subreportName
                mSubreports.Add(subreportName, subreport)
            End If
            Return CType(mSubreports(subreportName), ReportDocument)
        End Function

        ''' <summary>
        ''' A DataSet gives one table for each of its DataTables, a DataTable gives one table, and
        ''' anything else gives none. The tables replace those of an earlier call.
        ''' </summary>
        Public Sub SetDataSource(ByVal dataSet As Object)
            Database.Tables.Clear()
            If TypeOf dataSet Is DataSet Then
                For Each dt As DataTable In CType(dataSet, DataSet).Tables
                    Database.Tables.Add(New Table(dt.TableName))
                Next
            ElseIf TypeOf dataSet Is DataTable Then
                Database.Tables.Add(New Table(CType(dataSet, DataTable).TableName))
            End If
        End Sub

        ''' <summary>
        ''' Setting a name again replaces its value.
        ''' </summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            mParameters(name) = val
        End Sub

        ''' <summary>
        ''' Text lines for a viewer: the parameter values, the table names and each subreport, every
        ''' line starting with indent.
        ''' </summary>
        Friend Function Describe(ByVal indent As String) As String
            Dim text As String = ""
            For Each name As String In mParameters.Keys
                text &= indent & "Parameter " & name & " = " & Convert.ToString(mParameters(name)) & vbCrLf
            Next
            If Database.Tables.Count > 0 Then
                Dim names As New List(Of String)
                For Each tbl As Table In Database.Tables
                    names.Add(tbl.Name)
                Next
                text &= indent & "Tables: " & String.Join(", ", names.ToArray()) & vbCrLf
            End If
            For Each subreport As ReportDocument In mSubreports.Values
                text &= indent & "Subreport: " & subreport.ResourceName & vbCrLf
                text &= subreport.Describe(indent & "    ")
            Next
            Return text
        End Function
    End Class

    ''' <summary>
    ''' A report class of the program: a ReportDocument whose subclass names its layout.
    ''' </summary>
    Public Class ReportClass
        Inherits ReportDocument
    End Class

    ''' <summary>
    ''' The data side of a report: its tables.
    ''' </summary>
    Public Class Database
        Public ReadOnly Property Tables() As New Tables
    End Class

    ''' <summary>
    ''' The tables of a report, empty until SetDataSource gives some.
    ''' </summary>
    Public Class Tables
        Implements IEnumerable

        Private ReadOnly mList As New List(Of Table)

        Public ReadOnly Property Count() As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                Return mList(index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function

        Friend Sub Add(ByVal tbl As Table)
            mList.Add(tbl)
        End Sub

        Friend Sub Clear()
            mList.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' One table of a report. Logon info and location are kept but not used.
    ''' </summary>
    Public Class Table
        Private mLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        Friend ReadOnly Name As String

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property LogOnInfo() As CrystalDecisions.Shared.TableLogOnInfo
            Get
                Return mLogOnInfo
            End Get
        End Property

        Public Sub ApplyLogOnInfo(ByVal logOnInfo As CrystalDecisions.Shared.TableLogOnInfo)
            mLogOnInfo = logOnInfo
        End Sub

        Public Property Location() As String = ""
    End Class

    ''' <summary>
    ''' The layout side of a report: its sections.
    ''' </summary>
    Public Class ReportDefinition
        Public ReadOnly Property Sections() As New Sections
    End Class

    ''' <summary>
    ''' With no layout to read, every report has the same five empty sections, enough for the
    ''' index look-ups of the report classes.
    ''' </summary>
    Public Class Sections
        Private ReadOnly mList As New List(Of Section)

        Friend Sub New()
            For i As Integer = 1 To 5
                mList.Add(New Section)
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return mList(index)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One band of a layout. It has nothing in it.
    ''' </summary>
    Public Class Section
        Friend Sub New()
        End Sub
    End Class

End Namespace
