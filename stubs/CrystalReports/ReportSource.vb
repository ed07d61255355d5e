' Stand-in for CrystalDecisions.ReportSource.ICachedReport and CachedReportConstants (Crystal Reports
' report caching), which the Cached*.vb wrappers implement and read.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As ReportDocument
        Function GetCustomizedCacheKey(ByVal request As RequestContext) As String
    End Interface

    Public NotInheritable Class CachedReportConstants

        Private Sub New()
        End Sub

        ''' <summary>
        ''' How long a cached report is kept; there is no cache here to keep it in.
        ''' </summary>
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(5)

    End Class

End Namespace
