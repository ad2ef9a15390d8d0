Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel
''' <summary>
''' Cache wrapper that report viewers use to obtain rptSastavnicaUGO on demand.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptSastavnicaUGO
    Inherits Component
    Implements ICachedReport

#Region " ICachedReport Methods "

    ''' <summary>
    ''' Indicates if the report should be cached.
    ''' </summary>

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' This method returns a fresh instance of the report.
    ''' </summary>

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rptSastavnicaUGO = New rptSastavnicaUGO
        ' Site is passed on so the report shares this component's container, and each call still
        ' builds a new report instance.
        rpt.Site = Site
        Return rpt
    End Function


    ''' <summary>
    ''' Returns the unique string used to identify a particular instance of the report
    ''' </summary>
    ''' <returns>String to be used as Cache key</returns>


    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Nothing is returned for every request, so no request-specific key is supplied.
        Dim key As String = Nothing

        Return key
    End Function

    '' TimeSpan.Zero can be used to turn off time out

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Fixed value; assignments to CacheTimeOut are discarded, so the timeout can only
            ' change here.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Property that determines whether report needs the database credentials
    ''' to be shared between subreports.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always False, and the setter ignores the value.
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

#End Region

End Class
