' Stand-in for the report engine's CrystalDecisions.Shared namespace: the logon and option types
' the program names. They only hold what is assigned to them.
Namespace CrystalDecisions.Shared

    ''' <summary>
    ''' Where a report table reads its data from.
    ''' </summary>
    Public Class ConnectionInfo
        Public Property DatabaseName() As String = ""
    End Class

    ''' <summary>
    ''' The logon details of one report table.
    ''' </summary>
    Public Class TableLogOnInfo
        Public Property ConnectionInfo() As New ConnectionInfo
    End Class

    ''' <summary>
    ''' A set of table logon details. The program only creates it.
    ''' </summary>
    Public Class TableLogOnInfos
    End Class

    ''' <summary>
    ''' Export settings. The program only names the type, in an attribute.
    ''' </summary>
    Public Class ExportOptions
    End Class

    ''' <summary>
    ''' The request a cached report is built for. The program only passes it on.
    ''' </summary>
    Public Class RequestContext
    End Class

End Namespace
