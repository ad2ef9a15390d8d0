' Lets the Crystal Reports caching layer get a report through the ICachedReport interface,
' implemented here on a component. Each property getter returns a constant and each setter ignores
' its value. As a result, caching behaviour cannot be changed at run time without overriding these
' Overridable members. When a report is needed, CreateReport builds a new one and gives it this
' component's Site.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptRekapitulacijaDokumenata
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
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property
    ' Duration to retrieve a cached report from the cache. 
    ' If the duration exceeds the specified CacheTimeOut, the report is refreshed.
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' The timeout comes from the shared CachedReportConstants.DEFAULT_TIMEOUT; the empty
            ' setter leaves it unchanged.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As rptRekapitulacijaDokumenata = New rptRekapitulacijaDokumenata()
        report.Site = Me.Site
        Return report
    End Function
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' No customized key is built from the request, and its contents are not consulted here.
        Return Nothing
    End Function

#End Region
End Class
