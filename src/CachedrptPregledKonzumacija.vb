' Exposes the rptPregledKonzumacija report as a component that the Crystal Reports caching layer
' can use. CreateReport builds a new report on each call. The fixed properties mark it as
' cacheable, turn off shared database logon info, and set the library's default cache timeout.
Imports System.ComponentModel

<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedrptPregledKonzumacija
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

    ''' <summary>
    ''' Like the other setters here, this one ignores its value, so assignments never change the
    ''' reported setting.
    ''' </summary>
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

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        Dim rpt As rptPregledKonzumacija = New rptPregledKonzumacija

        ' The new report gets this component's Site, so it joins the same container context.
        rpt.Site = Me.Site
        Return rpt

    End Function

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)

        End Set
    End Property

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' The key stays Nothing, so no customized key is supplied for any request.
        Dim key As String = Nothing

        Return key
    End Function


End Class
