Imports CrystalDecisions.ReportSource
Imports System.ComponentModel


<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")>  _
Public Class Cachedrpt_promet_artikli_indexi
Inherits Component
Implements ICachedReport
<Browsable(false)> _
Public Overridable Property IsCacheable As Boolean Implements ICachedReport.IsCacheable
  Get
      Return True
  End Get
  Set(value As Boolean)

  End Set
End Property

<Browsable(false)> _
Public Overridable Property ShareDBLogonInfo As Boolean Implements ICachedReport.ShareDBLogonInfo
  Get
      Return False
  End Get
  Set(value As Boolean)

  End Set
End Property

<Browsable(false)> _
Public Overridable Property CacheTimeOut As TimeSpan Implements ICachedReport.CacheTimeOut
  Get
      Return CachedReportConstants.DEFAULT_TIMEOUT
  End Get
  Set(value As TimeSpan)

  End Set
End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rpt_promet_artikli_indexi = New rpt_promet_artikli_indexi
        rpt.Site = Me.Site
        Return rpt
    End Function


    Public Overridable Function GetCustomizedCacheKey(request As CrystalDecisions.Shared.RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        Dim key As String
        'key = Nothing to use the default cache key(SQL command)
        key = Nothing

        Return key
    End Function
End Class
