' Exposes rptCjenikA4 to Crystal report caching through ICachedReport. Each cache setting is
' hard-wired in its getter, and CreateReport produces the report object on demand.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptCjenikA4
    Inherits Component
    Implements ICachedReport

#Region " Constructors "

	Public Sub New()
	End Sub

#End Region

#Region "ICachedReport Methods"

    ''' <summary>
    ''' The request argument is never read, so the result is Nothing for all requests.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        ' if key is null, the report will not be cached
		Return key
    End Function

    ''' <summary>
    ''' Only the True from the getter is usable, because the setter rejects every value with
    ''' NotSupportedException.
    ''' </summary>
    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            Throw New NotSupportedException()
        End Set
    End Property

    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            Throw New NotSupportedException()
        End Set
    End Property
	
	''' <summary>
	''' The timeout is always the shared CachedReportConstants.DEFAULT_TIMEOUT and can't be
	''' overridden per instance, because the setter throws.
	''' </summary>
	Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
			Throw New NotSupportedException()
		End Set
	End Property
		
		
    ''' <summary>
    ''' A new rptCjenikA4 is made on every call, and copying Site lets the report see the same
    ''' container services as this component.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rptCjenikA4 = New rptCjenikA4()
        rpt.Site = Site
        Return rpt
    End Function

#End Region

End Class
