' Stand-in for the report engine's CrystalDecisions.ReportSource namespace: the contract of the
' program's cached report components.
Namespace CrystalDecisions.ReportSource

    ''' <summary>
    ''' A component that builds report documents on request and says how they may be cached.
    ''' </summary>
    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    ''' <summary>
    ''' Defaults for cached reports. Nothing caches here, so the value is only reported.
    ''' </summary>
    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(10)
    End Class

End Namespace
