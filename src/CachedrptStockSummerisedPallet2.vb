Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' Cache wrapper component for the rptStockSummerisedPallet2 report; every member returns a fixed
''' value or a new report.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")>
Public Class CachedrptStockSummerisedPallet2
    Inherits Component
    Implements ICachedReport

#Region " Properties "
    ''' <summary>
    ''' Always True. The setter discards its value, so callers cannot turn caching off.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Always False. Assignments are ignored.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Always CachedReportConstants.DEFAULT_TIMEOUT. Assigning another TimeSpan has no effect.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Builds a new report on every call, so no two callers share an instance.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As ReportDocument = New rptStockSummerisedPallet2()
        ' The report gets this component's Site, which is Nothing when the component is not sited.
        rpt.Site = Me.Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As System.String Implements ICachedReport.GetCustomizedCacheKey
        ' The method should return a string that will used as the key in the
        ' report caching process. If sub class does not override this method Nothing will be returned
        ' and the default check will be performed.
        '
        ' Example: The key could be the entity ID that is used to generate this report. So
        ' if the ID is the cache key, the user does not need to pass in the parameter value
        ' generally used for the query. That is, there are easier ways then,
        ' to lookup the parameter values in the CrystalReportViewer1_Init event.
        '
        ' Note: Make sure the ID is enough for the complete identification of the report instance,
        ' (don't forget reports could be formatted differently based on the user permissions
        ' for instance).

        Return Nothing
    End Function

End Class
