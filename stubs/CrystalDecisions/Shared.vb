' Stand-in for the Crystal Reports shared types (CrystalDecisions.Shared): parameter fields, export
' options and destinations, page margins and data source connections, as the program uses them.
' Written for this project from the program's calls; not the maker's code.
Namespace CrystalDecisions.Shared

    ''' <summary>A report parameter: a name and the value handed to it.</summary>
    Public Interface IParameterField
        ReadOnly Property Name As String
        Property CurrentValue As Object
    End Interface

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    ''' <summary>Every format is written as the same plain text (the stand-in renders no layout).</summary>
    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 1
        Text = 2
    End Enum

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

    ''' <summary>Handed to ICachedReport.GetCustomizedCacheKey; the stand-in keeps no request data.</summary>
    Public Class RequestContext
    End Class

    ''' <summary>Page margins in twips.</summary>
    Public Structure PageMargins
        Public leftMargin As Integer
        Public topMargin As Integer
        Public rightMargin As Integer
        Public bottomMargin As Integer

        Public Sub New(ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer, ByVal bottomMargin As Integer)
            Me.leftMargin = leftMargin
            Me.topMargin = topMargin
            Me.rightMargin = rightMargin
            Me.bottomMargin = bottomMargin
        End Sub
    End Structure

    ''' <summary>One database logon of a report; the stand-in only keeps what is set.</summary>
    Public Class ConnectionInfo
        Public Property IntegratedSecurity As Boolean
    End Class

    ''' <summary>The report's database logons; an index past the end adds a logon.</summary>
    Public Class DataSourceConnections
        Private ReadOnly mItems As New List(Of ConnectionInfo)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ConnectionInfo
            Get
                While mItems.Count <= index
                    mItems.Add(New ConnectionInfo())
                End While
                Return mItems(index)
            End Get
        End Property

        Public Sub Clear()
            mItems.Clear()
        End Sub
    End Class

End Namespace
