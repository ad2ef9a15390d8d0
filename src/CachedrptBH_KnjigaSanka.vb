' Wraps the Crystal report class rptBH_KnjigaSanka in a component that report caching can query
' through ICachedReport. Its fixed cache settings come from the getters, and CreateReport builds a
' fresh report document whenever one is asked for.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedrptBH_KnjigaSanka
    Inherits Component
    Implements ICachedReport

#Region " Constructors "

	Public Sub New()
	End Sub

#End Region

#Region "ICachedReport Methods"

    ''' <summary>
    ''' Every request gets Nothing here, whatever the request context holds.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        ' if key is null, the report will not be cached
		Return key
    End Function

    ''' <summary>
    ''' The getter always answers True, and any assignment fails with NotSupportedException, so
    ''' callers can read this setting but never change it.
    ''' </summary>
    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            Throw New NotSupportedException()
        End Set
    End Property

    ''' <summary>
    ''' This is fixed at False, and like the other settings, assigning it throws.
    ''' </summary>
    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            Throw New NotSupportedException()
        End Set
    End Property
	
	Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
			Throw New NotSupportedException()
		End Set
	End Property
		
		
    ''' <summary>
    ''' Each call returns a new report instance that carries this component's Site, which is Nothing
    ''' while the component sits in no container.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As rptBH_KnjigaSanka = New rptBH_KnjigaSanka()
        rpt.Site = Site
        Return rpt
    End Function

#End Region

End Class
