' Exposes a report class to the Crystal Reports cache by implementing ICachedReport on a
' component. The getters return fixed answers: the report is cacheable, database logon is not
' shared, and the timeout is CachedReportConstants.DEFAULT_TIMEOUT. CreateReport supplies a new
' report instance when the cache asks for one.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptRekapitulacijaDetaljnoVPC_SLO
    Inherits Component
    Implements ICachedReport
    Public Sub New()
    End Sub

#Region " ICachedReport Methods "

    ' Indicates if the report is cacheable
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Always False, and the empty setter discards any assigned value, so database logon
            ' info is not shared.
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property
    ' Duration to retrieve a cached report from the cache. 
    ' If the duration exceeds the specified CacheTimeOut, the report is refreshed.
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As rptRekapitulacijaDetaljnoVPC_SLO = New rptRekapitulacijaDetaljnoVPC_SLO()
        ' Copies this component's Site onto each report so it is sited in the same container as
        ' the component.
        report.Site = Me.Site
        Return report
    End Function
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing gives no custom cache key; the request argument is never read.
        Return Nothing
    End Function

#End Region
End Class
