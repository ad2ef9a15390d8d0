' Stand-in for the Infragistics grid layout objects (Infragistics.Win.UltraWinGrid): layout, override,
' bands, columns, headers and summaries. They keep what the program sets; UltraGrid puts the parts a
' DataGridView has (captions, visibility, widths, formats, read-only, colours, row selectors) on its
' columns. Written for this project from the program's calls; not the maker's code.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>An Appearance made when first read, as the layout properties are read and then set.</summary>
    Friend Class LazyAppearance
        Private mValue As Appearance

        Public Property Value As Appearance
            Get
                If mValue Is Nothing Then mValue = New Appearance()
                Return mValue
            End Get
            Set(ByVal v As Appearance)
                mValue = v
            End Set
        End Property

        Public ReadOnly Property IsSet As Boolean
            Get
                Return mValue IsNot Nothing
            End Get
        End Property
    End Class

    Public Class UltraGridLayout
        Private ReadOnly mAppearance As New LazyAppearance()

        Public ReadOnly Property Bands As New BandsCollection()
        Public ReadOnly Property Override As New UltraGridOverride()
        Public ReadOnly Property Appearances As New AppearancesCollection()
        Public ReadOnly Property GroupByBox As New GroupByBox()
        Public ReadOnly Property ColScrollRegions As New ColScrollRegionsCollection()

        ''' <summary>The designer adds its bands through this; they are the layout's bands.</summary>
        Public ReadOnly Property BandsSerializer As BandsCollection
            Get
                Return Bands
            End Get
        End Property

        Public Property Appearance As Appearance
            Get
                Return mAppearance.Value
            End Get
            Set(ByVal value As Appearance)
                mAppearance.Value = value
            End Set
        End Property

        Public Property AutoFitStyle As AutoFitStyle
        Public Property BorderStyle As UIElementBorderStyle
        Public Property BorderStyleCaption As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollStyle As ScrollStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ViewStyle As ViewStyle
        Public Property ViewStyleBand As ViewStyleBand
    End Class

    Public Class GroupByBox
        Private ReadOnly mAppearance As New LazyAppearance()
        Private ReadOnly mBandLabel As New LazyAppearance()
        Private ReadOnly mPrompt As New LazyAppearance()

        Public Property Hidden As Boolean
        Public Property BorderStyle As UIElementBorderStyle

        Public Property Appearance As Appearance
            Get
                Return mAppearance.Value
            End Get
            Set(ByVal value As Appearance)
                mAppearance.Value = value
            End Set
        End Property

        Public Property BandLabelAppearance As Appearance
            Get
                Return mBandLabel.Value
            End Get
            Set(ByVal value As Appearance)
                mBandLabel.Value = value
            End Set
        End Property

        Public Property PromptAppearance As Appearance
            Get
                Return mPrompt.Value
            End Get
            Set(ByVal value As Appearance)
                mPrompt.Value = value
            End Set
        End Property
    End Class

    Public Class ColScrollRegion
        Public Sub New(ByVal extent As Integer)
            Me.Extent = extent
        End Sub

        Public ReadOnly Property Extent As Integer
    End Class

    Public Class ColScrollRegionsCollection
        Private ReadOnly mItems As New List(Of ColScrollRegion)

        Public Function Add(ByVal region As ColScrollRegion) As Integer
            mItems.Add(region)
            Return mItems.Count - 1
        End Function
    End Class

    ''' <summary>Settings for all rows, cells and headers of the grid.</summary>
    Public Class UltraGridOverride
        Private ReadOnly mAppearances As New Dictionary(Of String, LazyAppearance)

        Private Function GetAppearance(ByVal name As String) As Appearance
            Return Slot(name).Value
        End Function

        Private Sub SetAppearance(ByVal name As String, ByVal value As Appearance)
            Slot(name).Value = value
        End Sub

        Private Function Slot(ByVal name As String) As LazyAppearance
            Dim a As LazyAppearance = Nothing
            If Not mAppearances.TryGetValue(name, a) Then
                a = New LazyAppearance()
                mAppearances.Add(name, a)
            End If
            Return a
        End Function

        Friend Function HasAppearance(ByVal name As String) As Boolean
            Dim a As LazyAppearance = Nothing
            Return mAppearances.TryGetValue(name, a) AndAlso a.IsSet
        End Function

        Public Property AllowAddNew As AllowAddNew
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowRowFiltering As DefaultableBoolean
        Public Property AllowRowSummaries As AllowRowSummaries
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property NullText As String
        Public Property RowSelectorHeaderStyle As RowSelectorHeaderStyle
        Public Property RowSelectorNumberStyle As RowSelectorNumberStyle
        Public Property RowSelectors As DefaultableBoolean
        Public Property RowSelectorStyle As HeaderStyle
        Public Property RowSizingArea As RowSizingArea
        Public Property SpecialRowSeparator As SpecialRowSeparator
        Public Property SummaryDisplayArea As SummaryDisplayAreas
        Public Property SummaryFooterCaptionVisible As DefaultableBoolean

        Public Property ActiveCellAppearance As Appearance
            Get
                Return GetAppearance("ActiveCell")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("ActiveCell", value)
            End Set
        End Property

        Public Property ActiveRowAppearance As Appearance
            Get
                Return GetAppearance("ActiveRow")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("ActiveRow", value)
            End Set
        End Property

        Public Property AddRowAppearance As Appearance
            Get
                Return GetAppearance("AddRow")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("AddRow", value)
            End Set
        End Property

        Public Property CardAreaAppearance As Appearance
            Get
                Return GetAppearance("CardArea")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("CardArea", value)
            End Set
        End Property

        Public Property CellAppearance As Appearance
            Get
                Return GetAppearance("Cell")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("Cell", value)
            End Set
        End Property

        Public Property GroupByRowAppearance As Appearance
            Get
                Return GetAppearance("GroupByRow")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("GroupByRow", value)
            End Set
        End Property

        Public Property HeaderAppearance As Appearance
            Get
                Return GetAppearance("Header")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("Header", value)
            End Set
        End Property

        Public Property RowAppearance As Appearance
            Get
                Return GetAppearance("Row")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("Row", value)
            End Set
        End Property

        Public Property SelectedRowAppearance As Appearance
            Get
                Return GetAppearance("SelectedRow")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("SelectedRow", value)
            End Set
        End Property

        Public Property SpecialRowSeparatorAppearance As Appearance
            Get
                Return GetAppearance("SpecialRowSeparator")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("SpecialRowSeparator", value)
            End Set
        End Property

        Public Property SummaryFooterAppearance As Appearance
            Get
                Return GetAppearance("SummaryFooter")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("SummaryFooter", value)
            End Set
        End Property

        Public Property SummaryValueAppearance As Appearance
            Get
                Return GetAppearance("SummaryValue")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("SummaryValue", value)
            End Set
        End Property

        Public Property TemplateAddRowAppearance As Appearance
            Get
                Return GetAppearance("TemplateAddRow")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("TemplateAddRow", value)
            End Set
        End Property

        Public Property TemplateAddRowPromptAppearance As Appearance
            Get
                Return GetAppearance("TemplateAddRowPrompt")
            End Get
            Set(ByVal value As Appearance)
                SetAppearance("TemplateAddRowPrompt", value)
            End Set
        End Property
    End Class

    Public Class BandsCollection
        Implements IEnumerable(Of UltraGridBand)

        Private ReadOnly mItems As New List(Of UltraGridBand)

        ''' <summary>A band past the end (the data's first band before any was declared) is added.</summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridBand
            Get
                ' Unlike the Infragistics collection, which does not grow when read, an index past
                ' the end adds bands here until it exists. Each new band takes its key from the
                ' count at that moment and a parent index one below it, so reading index 1 from
                ' empty adds "Band 0" with parent -1, then "Band 1" with parent 0.
                While mItems.Count <= index
                    mItems.Add(New UltraGridBand("Band " & mItems.Count, mItems.Count - 1))
                End While
                Return mItems(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public Sub Add(ByVal band As UltraGridBand)
            mItems.Add(band)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridBand) Implements IEnumerable(Of UltraGridBand).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridBand
        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            Me.Key = key
            Me.ParentIndex = parentIndex
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property ParentIndex As Integer
        Public ReadOnly Property Columns As New ColumnsCollection()
        Public ReadOnly Property Summaries As New SummarySettingsCollection()
        Public Property SummaryFooterCaption As String
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable(Of UltraGridColumn)

        Private ReadOnly mItems As New List(Of UltraGridColumn)

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridColumn
            Get
                Dim c As UltraGridColumn = Find(key)
                If c Is Nothing Then Throw New ArgumentException("Key not found: " & key, "key")
                Return c
            End Get
        End Property

        Friend Function Find(ByVal key As String) As UltraGridColumn
            Return mItems.Find(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Function Add(ByVal key As String) As UltraGridColumn
            Dim c As New UltraGridColumn(key)
            mItems.Add(c)
            Return c
        End Function

        Public Sub AddRange(ByVal columns As Object())
            For Each c As UltraGridColumn In columns
                mItems.Add(c)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of UltraGridColumn) Implements IEnumerable(Of UltraGridColumn).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridColumn
        Private ReadOnly mCellAppearance As New LazyAppearance()
        Private ReadOnly mButtonAppearance As New LazyAppearance()

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As New ColumnHeader()
        Public Property Hidden As Boolean
        Public Property Width As Integer
        Public Property Format As String
        Public Property DefaultCellValue As Object
        Public Property CellActivation As Activation
        Public Property Style As ColumnStyle
        Public Property ButtonDisplayStyle As ButtonDisplayStyle
        Public Property SortIndicator As SortIndicator
        ''' <summary>The control the designer names as this column's editor; kept only.</summary>
        Public Property EditorComponent As Object
        Public Property ForceApplyResources As String

        Public Property CellAppearance As Appearance
            Get
                Return mCellAppearance.Value
            End Get
            Set(ByVal value As Appearance)
                mCellAppearance.Value = value
            End Set
        End Property

        Friend ReadOnly Property HasCellAppearance As Boolean
            Get
                Return mCellAppearance.IsSet
            End Get
        End Property

        Public Property CellButtonAppearance As Appearance
            Get
                Return mButtonAppearance.Value
            End Get
            Set(ByVal value As Appearance)
                mButtonAppearance.Value = value
            End Set
        End Property
    End Class

    Public Class ColumnHeader
        Private ReadOnly mAppearance As New LazyAppearance()

        Public Property Caption As String
        Public Property VisiblePosition As Integer
        Public Property Enabled As Boolean = True
        Public Property TextOrientation As TextOrientationInfo

        Public Property Appearance As Appearance
            Get
                Return mAppearance.Value
            End Get
            Set(ByVal value As Appearance)
                mAppearance.Value = value
            End Set
        End Property
    End Class

    Public Class SummarySettings
        Private ReadOnly mAppearance As New LazyAppearance()

        Friend Sub New(ByVal key As String, ByVal summaryType As SummaryType, ByVal sourceColumn As UltraGridColumn)
            Me.Key = key
            Me.SummaryType = summaryType
            Me.SourceColumn = sourceColumn
        End Sub

        Public ReadOnly Property Key As String
        Public ReadOnly Property SummaryType As SummaryType
        Public ReadOnly Property SourceColumn As UltraGridColumn
        Public Property SummaryPositionColumn As UltraGridColumn
        Public Property SummaryPosition As SummaryPosition
        Public Property DisplayFormat As String

        Public Property Appearance As Appearance
            Get
                Return mAppearance.Value
            End Get
            Set(ByVal value As Appearance)
                mAppearance.Value = value
            End Set
        End Property
    End Class

    Public Class SummarySettingsCollection
        Implements IEnumerable(Of SummarySettings)

        Private ReadOnly mItems As New List(Of SummarySettings)

        Public Function Add(ByVal key As String, ByVal summaryType As SummaryType, ByVal sourceColumn As UltraGridColumn) As SummarySettings
            Dim s As New SummarySettings(key, summaryType, sourceColumn)
            mItems.Add(s)
            Return s
        End Function

        Public Function Exists(ByVal key As String) As Boolean
            Return mItems.Exists(Function(s) String.Equals(s.Key, key, StringComparison.OrdinalIgnoreCase))
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of SummarySettings) Implements IEnumerable(Of SummarySettings).GetEnumerator
            Return mItems.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
