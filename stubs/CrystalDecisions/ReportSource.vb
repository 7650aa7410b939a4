' Stand-in for CrystalDecisions.ReportSource (Crystal Reports runtime): the cached-report
' interface that the typed reports (crpt*.vb) implement.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.ReportSource

    Public Class RequestContext
    End Class

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(5)
    End Class

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As ReportDocument
        Function GetCustomizedCacheKey(ByVal request As RequestContext) As String
    End Interface

End Namespace
