' Wraps a report class as a component that the Crystal Reports caching framework can use through
' ICachedReport. The framework reads the properties to learn whether to cache, how long a cached
' copy stays valid and whether database logon info is shared. It then calls CreateReport whenever
' it needs a fresh report. No state is kept beyond the component's Site, which each new report
' takes on.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptRekapitulacijaDetaljnoVPC
    Inherits Component
    Implements ICachedReport
    Public Sub New()
    End Sub

#Region " ICachedReport Methods "

    ' Indicates if the report is cacheable
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Fixed at True; the setter below is empty, so assigning this property has no effect.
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
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim report As rptRekapitulacijaDetaljnoVPC = New rptRekapitulacijaDetaljnoVPC()
        ' Passes on this component's Site so the new report sits in the same container as the
        ' component.
        report.Site = Me.Site
        Return report
    End Function
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Return Nothing
    End Function

#End Region
End Class
