' Stand-in for the Infragistics grid enumerations (Infragistics.Win.UltraWinGrid) that the program's
' designer and layout code set. Written for this project from the program's calls; not the maker's code.
Namespace Infragistics.Win.UltraWinGrid

    Public Enum AutoFitStyle
        None = 0
        ExtendLastColumn
    End Enum

    Public Enum AllowAddNew
        [Default] = 0
        No
        FixedAddRowOnBottom
    End Enum

    Public Enum AllowRowSummaries
        [Default] = 0
        [True]
        [False]
    End Enum

    Public Enum CellClickAction
        [Default] = 0
        Edit
        EditAndSelectText
        RowSelect
    End Enum

    Public Enum RowSelectorNumberStyle
        None = 0
        RowIndex
        VisibleIndex
    End Enum

    Public Enum RowSelectorHeaderStyle
        [Default] = 0
        ExtendFirstColumn
    End Enum

    Public Enum RowSizingArea
        [Default] = 0
        EntireRow
    End Enum

    <Flags>
    Public Enum SummaryDisplayAreas
        None = 0
        BottomFixed = 16
        InGroupByRows = 32
        GroupByRowsFooter = 64
        HideDataRowFooters = 128
    End Enum

    Public Enum ViewStyle
        MultiBand = 0
        SingleBand
    End Enum

    Public Enum ViewStyleBand
        Vertical = 0
        Horizontal
        OutlookGroupBy
    End Enum

    Public Enum ScrollStyle
        Deferred = 0
        Immediate
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem = 0
        ScrollToFill
    End Enum

    Public Enum HeaderClickAction
        [Default] = 0
        SortSingle
        SortMulti
    End Enum

    Public Enum Activation
        AllowEdit = 0
        ActivateOnly
        NoEdit
        Disabled
    End Enum

    Public Enum ColumnStyle
        [Default] = 0
        Button
    End Enum

    Public Enum ButtonDisplayStyle
        OnMouseEnter = 0
        Always
    End Enum

    Public Enum SummaryType
        ''' <summary>
        ''' Only Sum is defined in this stub, while the Infragistics enumeration also has other
        ''' summaries such as Average, Minimum, Maximum and Count.
        ''' </summary>
        Sum = 0
    End Enum

    Public Enum SummaryPosition
        [Default] = 0
        UseSummaryPositionColumn
    End Enum

    Public Enum SortIndicator
        None = 0
        Ascending
        Descending
    End Enum

    <Flags>
    Public Enum SpecialRowSeparator
        None = 0
        TemplateAddRow = 1
    End Enum

End Namespace
