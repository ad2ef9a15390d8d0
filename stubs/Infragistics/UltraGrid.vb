' Stand-in for the Infragistics grid (Infragistics.Win.UltraWinGrid.UltraGrid and UltraCombo). UltraGrid
' is a DataGridView that shows its data source: each time a data source is bound it lists the data's
' columns in band 0, raises InitializeLayout, puts the layout on its columns and raises InitializeRow for
' each row. Its rows, cells and events are wrappers over the DataGridView's; the sums its layout adds are a
' line of labels under it. UltraCombo is a ComboBox.
' Written for this project from the program's calls; not the maker's code.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinGrid

    Public Class UltraGrid
        Inherits DataGridView

        Private mLayoutPending As Boolean
        Private mRowChanged As Boolean
        Private mDefaults As Boolean
        Private mAdding As Boolean
        Private mReentered As Boolean
        Private mEnding As Boolean
        Private mFooter As Panel

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event InitializeRow As EventHandler(Of InitializeRowEventArgs)
        Public Event ClickCellButton As EventHandler(Of CellEventArgs)
        Public Event DoubleClickRow As EventHandler(Of DoubleClickRowEventArgs)
        Public Event BeforeRowUpdate As EventHandler(Of CancelableRowEventArgs)
        Public Event BeforeRowsDeleted As EventHandler(Of BeforeRowsDeletedEventArgs)
        Public Event AfterRowInsert As EventHandler(Of RowEventArgs)

        Public ReadOnly Property DisplayLayout As New UltraGridLayout()

        ''' <summary>The data rows (the DataGridView's new-row line left out).</summary>
        Public Shadows ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(Me)
            End Get
        End Property

        ''' <summary>The current row; setting it moves the current cell to that row.</summary>
        Public Property ActiveRow As UltraGridRow
            Get
                If CurrentRow Is Nothing Then Return Nothing
                Return New UltraGridRow(Me, CurrentRow)
            End Get
            Set(ByVal value As UltraGridRow)
                If value Is Nothing Then
                    CurrentCell = Nothing
                    Return
                End If
                Dim r As DataGridViewRow = value.GridRow
                Dim col As DataGridViewColumn = If(CurrentCell IsNot Nothing AndAlso CurrentCell.OwningColumn.Visible, CurrentCell.OwningColumn, Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).FirstOrDefault())
                If col IsNot Nothing Then CurrentCell = r.Cells(col.Index)
            End Set
        End Property

        Public ReadOnly Property ActiveCell As UltraGridCell
            Get
                If CurrentCell Is Nothing Then Return Nothing
                Return New UltraGridCell(New UltraGridRow(Me, CurrentCell.OwningRow), CurrentCell)
            End Get
        End Property

        Friend Function GridColumn(ByVal key As String) As DataGridViewColumn
            For Each c As DataGridViewColumn In Columns
                If String.Equals(ColumnKey(c), key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Friend Shared Function ColumnKey(ByVal c As DataGridViewColumn) As String
            Return If(String.IsNullOrEmpty(c.DataPropertyName), c.Name, c.DataPropertyName)
        End Function

        ''' <summary>The band-0 column of a grid column; one the layout does not list yet is added.</summary>
        Friend Function LayoutColumn(ByVal c As DataGridViewColumn) As UltraGridColumn
            Dim band As UltraGridBand = DisplayLayout.Bands(0)
            Dim key As String = ColumnKey(c)
            Return If(band.Columns.Find(key), band.Columns.Add(key))
        End Function

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            mLayoutPending = True
            mRowChanged = False
            MyBase.OnDataSourceChanged(e)
            CompleteBinding()
        End Sub

        Protected Overrides Sub OnDataBindingComplete(ByVal e As DataGridViewBindingCompleteEventArgs)
            MyBase.OnDataBindingComplete(e)
            CompleteBinding()
        End Sub

        ' Runs once the data's columns are there (Mono binds before DataSourceChanged, .NET may bind later):
        ' the layout once per data source, then InitializeRow for each row.
        Private Sub CompleteBinding()
            If DataSource Is Nothing OrElse Columns.Count = 0 Then Return
            If mLayoutPending Then
                mLayoutPending = False
                ApplyLayout()
            End If
            For Each r As DataGridViewRow In MyBase.Rows
                If Not r.IsNewRow Then RaiseInitializeRow(r)
            Next
            ShowSums()
        End Sub

        Private Sub ApplyLayout()
            For Each c As DataGridViewColumn In Columns
                LayoutColumn(c)
            Next
            RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))

            Dim ov As UltraGridOverride = DisplayLayout.Override
            If ov.RowSelectors <> DefaultableBoolean.Default Then RowHeadersVisible = (ov.RowSelectors = DefaultableBoolean.True)
            If ov.CellClickAction = CellClickAction.RowSelect Then SelectionMode = DataGridViewSelectionMode.FullRowSelect
            If ov.AllowAddNew <> AllowAddNew.Default Then AllowUserToAddRows = (ov.AllowAddNew <> AllowAddNew.No)
            If ov.AllowDelete <> DefaultableBoolean.Default Then AllowUserToDeleteRows = (ov.AllowDelete = DefaultableBoolean.True)
            If ov.HasAppearance("Cell") Then ov.CellAppearance.ApplyTo(DefaultCellStyle, Font)
            If ov.HasAppearance("Row") Then ov.RowAppearance.ApplyTo(RowsDefaultCellStyle, Font)

            For Each c As DataGridViewColumn In Columns
                Dim lc As UltraGridColumn = LayoutColumn(c)
                If Not String.IsNullOrEmpty(lc.Header.Caption) Then c.HeaderText = lc.Header.Caption
                c.Visible = Not lc.Hidden
                If lc.Hidden Then c.DisplayIndex = Columns.Count - 1
                If lc.Width > 0 Then c.Width = lc.Width
                If Not String.IsNullOrEmpty(lc.Format) Then c.DefaultCellStyle.Format = lc.Format
                If lc.CellActivation <> Activation.AllowEdit Then c.ReadOnly = True
                If lc.HasCellAppearance Then lc.CellAppearance.ApplyTo(c.DefaultCellStyle, Font)
                If lc.SortIndicator = SortIndicator.Ascending Then Sort(c, System.ComponentModel.ListSortDirection.Ascending)
                If lc.SortIndicator = SortIndicator.Descending Then Sort(c, System.ComponentModel.ListSortDirection.Descending)
            Next
            If DisplayLayout.AutoFitStyle = AutoFitStyle.ExtendLastColumn Then
                Dim last As DataGridViewColumn = Columns.GetLastColumn(DataGridViewElementStates.Visible, DataGridViewElementStates.None)
                If last IsNot Nothing Then last.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End If
        End Sub

        ' The sums of band 0 (Summaries) stand in a footer, one Label a sum, under the column each names.
        ' Mono's DataGridView counts the rows it shows, and how far it scrolls, by its own height
        ' (ClientSize), so a line laid over its rows would hide the last ones: the footer stands in
        ' the grid's parent below it, and the grid gives up the footer's height (docked, it is done by
        ' docking the footer under it). The sums are worked out at binding and again at each paint,
        ' which Mono asks for whenever rows are added, removed or changed.
        Private Sub ShowSums()
            Dim sums As SummarySettingsCollection = DisplayLayout.Bands(0).Summaries
            If sums.Count = 0 OrElse Parent Is Nothing Then Return
            If mFooter Is Nothing Then
                mFooter = New Panel With {.Bounds = New Rectangle(Left, Bottom, Width, Font.Height + 8)}
                Parent.Controls.Add(mFooter)
                Parent.Controls.SetChildIndex(mFooter, Parent.Controls.GetChildIndex(Me) + 1)
                If Dock = DockStyle.None Then
                    Height -= mFooter.Height
                    mFooter.Top = Bottom
                    mFooter.Anchor = If((Anchor And AnchorStyles.Bottom) <> 0, Anchor And Not AnchorStyles.Top, Anchor)
                Else
                    mFooter.Dock = DockStyle.Bottom
                End If
            End If
            If mFooter.Controls.Count <> sums.Count Then
                mFooter.Controls.Clear()
                For Each s As SummarySettings In sums
                    ' The font and alignment as a cell takes them (right where none is set); the two
                    ' alignment enums share their values.
                    Dim style As New DataGridViewCellStyle With {.Font = Font, .Alignment = DataGridViewContentAlignment.MiddleRight}
                    s.Appearance.ApplyTo(style, Font)
                    Dim l As New Label With {.Tag = s, .AutoSize = False, .ForeColor = ForeColor, .Visible = False, .Font = style.Font, .TextAlign = CType(style.Alignment, ContentAlignment)}
                    s.Appearance.ApplyTo(l)
                    mFooter.Controls.Add(l)
                Next
            End If
            For Each l As Label In mFooter.Controls
                Dim s As SummarySettings = CType(l.Tag, SummarySettings)
                Dim c As DataGridViewColumn = GridColumn(s.SourceColumn.Key)
                Dim sum As Decimal = 0D
                For Each r As DataGridViewRow In MyBase.Rows
                    Dim v As Object = If(c Is Nothing OrElse r.IsNewRow, Nothing, r.Cells(c.Index).Value)
                    If v IsNot Nothing AndAlso v IsNot DBNull.Value Then sum += Convert.ToDecimal(v)
                Next
                l.Text = String.Format(If(s.DisplayFormat, "{0}"), sum)
            Next
            PlaceSums()
        End Sub

        ''' <summary>Puts each sum under its column as the grid shows it (SummaryPositionColumn, else the summed one).</summary>
        Private Sub PlaceSums()
            If mFooter Is Nothing Then Return
            ' A column cut by the grid's right edge shows its sum in the part that is seen.
            Dim right As Integer = ClientSize.Width - If(VerticalScrollBar.Visible, VerticalScrollBar.Width, 0)
            For Each l As Label In mFooter.Controls
                Dim s As SummarySettings = CType(l.Tag, SummarySettings)
                Dim c As DataGridViewColumn = GridColumn(If(s.SummaryPositionColumn, s.SourceColumn).Key)
                Dim r As Rectangle = If(c Is Nothing OrElse Not c.Visible, Rectangle.Empty, GetColumnDisplayRectangle(c.Index, False))
                l.Visible = r.Width > 0 AndAlso r.X < right
                If l.Visible Then l.SetBounds(r.X, 0, Math.Min(r.Right, right) - r.X, mFooter.Height)
            Next
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mFooter IsNot Nothing Then ShowSums()
        End Sub

        Protected Overrides Sub OnScroll(ByVal e As ScrollEventArgs)
            MyBase.OnScroll(e)
            PlaceSums()
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(ByVal e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            PlaceSums()
        End Sub

        Private Sub RaiseInitializeRow(ByVal r As DataGridViewRow)
            Dim row As New UltraGridRow(Me, r)
            RaiseEvent InitializeRow(Me, New InitializeRowEventArgs(row))
            row.ApplyAppearance()
        End Sub

        Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim r As DataGridViewRow = MyBase.Rows(e.RowIndex)
            If r.IsNewRow Then Return
            If LayoutColumn(Columns(e.ColumnIndex)).Style = ColumnStyle.Button Then
                RaiseEvent ClickCellButton(Me, New CellEventArgs(New UltraGridCell(New UltraGridRow(Me, r), r.Cells(e.ColumnIndex))))
            End If
        End Sub

        Protected Overrides Sub OnCellDoubleClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            If e.RowIndex < 0 Then Return
            Dim r As DataGridViewRow = MyBase.Rows(e.RowIndex)
            If Not r.IsNewRow Then RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs(New UltraGridRow(Me, r)))
        End Sub

        ' Mono's DataGridView raises no RowValidating and keeps no dirty state past the cell's edit: a
        ' row whose values changed is handed on before the current cell leaves it, while it is still the
        ' active row. A handler that binds the grid again ends the move at the same place, or the last
        ' row (not the new-row line, which would add one), and the move asked for is refused so that
        ' no other cell is selected. An add row left unchanged is dropped, as the grid drops it, where
        ' Mono would commit it empty. The edit is ended first, refusing the moves asked for meanwhile:
        ' Mono's EndEdit in a row added in the new-row line moves into the new-row line below it, even
        ' amid a move within the row, which would hand the row on half typed.
        Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellValueChanged(e)
            If Not mDefaults AndAlso e.RowIndex >= 0 AndAlso e.RowIndex = CurrentCellAddress.Y Then mRowChanged = True
        End Sub

        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            If mEnding Then Return False
            If rowIndex >= 0 AndAlso CurrentCell IsNot Nothing AndAlso (rowIndex <> CurrentCellAddress.Y OrElse columnIndex <> CurrentCellAddress.X) Then
                mEnding = True
                Dim ended As Boolean = EndEdit()
                mEnding = False
                If Not ended Then Return False
            End If
            If rowIndex >= 0 AndAlso CurrentCell IsNot Nothing AndAlso rowIndex <> CurrentCellAddress.Y Then
                If mRowChanged Then
                    mRowChanged = False
                    Dim source As Object = DataSource
                    Dim args As New CancelableRowEventArgs(ActiveRow)
                    RaiseEvent BeforeRowUpdate(Me, args)
                    If args.Cancel Then Return False
                    If DataSource IsNot source Then
                        MyBase.SetCurrentCellAddressCore(columnIndex, Math.Max(0, Math.Min(rowIndex, Rows.Count - 1)), setAnchorCellAddress, validateCurrentCell, throughMouseClick)
                        Return False
                    End If
                ElseIf TypeOf CurrentRow.DataBoundItem Is DataRowView AndAlso DirectCast(CurrentRow.DataBoundItem, DataRowView).IsNew Then
                    Dim drv As DataRowView = DirectCast(CurrentRow.DataBoundItem, DataRowView)
                    If rowIndex > CurrentCellAddress.Y Then rowIndex -= 1
                    MyBase.SetCurrentCellAddressCore(-1, -1, setAnchorCellAddress, validateCurrentCell, False)
                    drv.CancelEdit()
                End If
            End If
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function

        ' Mono makes no row current on a click on its row selector, where the grid makes it the active
        ' row (which a BeforeRowsDeleted handler reads), and its Delete key removes the selected rows
        ' without UserDeletingRow. So the selected rows go to BeforeRowsDeleted first: cancelled they
        ' stay, and after a handler has bound the grid again (its delete done) nothing more is removed.
        ' Otherwise the current cell leaves them first: Mono would move it from a removed last row into
        ' the new-row line, which adds a row amid the removal and leaves the current cell on a row the
        ' grid no longer has (the grid then fails as it loses the focus).
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Dim hit As HitTestInfo = HitTest(e.X, e.Y)
            If hit.Type = DataGridViewHitTestType.RowHeader Then ActiveRow = New UltraGridRow(Me, MyBase.Rows(hit.RowIndex))
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            If e.KeyCode <> Keys.Delete OrElse Not AllowUserToDeleteRows Then Return MyBase.ProcessDataGridViewKey(e)
            Dim selected() As UltraGridRow = SelectedRows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) New UltraGridRow(Me, r)).ToArray()
            If selected.Length = 0 Then Return MyBase.ProcessDataGridViewKey(e)
            Dim source As Object = DataSource
            Dim args As New BeforeRowsDeletedEventArgs(selected)
            RaiseEvent BeforeRowsDeleted(Me, args)
            If args.Cancel OrElse DataSource IsNot source Then Return True
            If CurrentRow IsNot Nothing AndAlso CurrentRow.Selected Then
                mRowChanged = False
                SetCurrentCellAddressCore(-1, -1, False, False, False)
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        ' Mono raises no DefaultValuesNeeded: it adds a row to the data as the user enters the new-row
        ' line, and that row, the current one, takes the defaults. Its move to the row it added enters
        ' the line again, which would commit that row empty and add another: the new-row line is put
        ' back under the first instead.
        Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
            If mAdding Then
                mReentered = True
                Return
            End If
            mAdding = True
            mReentered = False
            Try
                MyBase.OnUserAddedRow(e)
            Finally
                mAdding = False
            End Try
            If mReentered Then
                AllowUserToAddRows = False
                AllowUserToAddRows = True
            End If
            If CurrentRow Is Nothing Then Return
            mDefaults = True
            Try
                RaiseEvent AfterRowInsert(Me, New RowEventArgs(New UltraGridRow(Me, CurrentRow)))
            Finally
                mDefaults = False
            End Try
        End Sub
    End Class

    Public Class RowsCollection
        Implements IEnumerable(Of UltraGridRow)

        Private ReadOnly mGrid As UltraGrid

        Friend Sub New(ByVal grid As UltraGrid)
            mGrid = grid
        End Sub

        Private ReadOnly Property Base As DataGridViewRowCollection
            Get
                Return DirectCast(mGrid, DataGridView).Rows
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Base.Count - If(mGrid.AllowUserToAddRows AndAlso Base.Count > 0 AndAlso Base(Base.Count - 1).IsNewRow, 1, 0)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As UltraGridRow
            Get
                If index < 0 OrElse index >= Count Then Throw New ArgumentOutOfRangeException("index")
                Return New UltraGridRow(mGrid, Base(index))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of UltraGridRow) Implements IEnumerable(Of UltraGridRow).GetEnumerator
            Return Enumerable.Range(0, Count).Select(Function(i) Item(i)).GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class UltraGridRow
        Private ReadOnly mGrid As UltraGrid
        Private ReadOnly mRow As DataGridViewRow
        Private mAppearance As Appearance

        Friend Sub New(ByVal grid As UltraGrid, ByVal row As DataGridViewRow)
            mGrid = grid
            mRow = row
        End Sub

        Public ReadOnly Property Cells As New CellsCollection(Me)

        ''' <summary>The grid shows one band: the data's, band 0.</summary>
        Public ReadOnly Property Band As UltraGridBand
            Get
                Return mGrid.DisplayLayout.Bands(0)
            End Get
        End Property

        Friend ReadOnly Property Grid As UltraGrid
            Get
                Return mGrid
            End Get
        End Property

        Friend ReadOnly Property GridRow As DataGridViewRow
            Get
                Return mRow
            End Get
        End Property

        ''' <summary>True for the new-row line and for a row added and not yet saved (new, or Added in its table).</summary>
        Public ReadOnly Property IsAddRow As Boolean
            Get
                Dim drv As DataRowView = TryCast(mRow.DataBoundItem, DataRowView)
                Return mRow.IsNewRow OrElse (drv IsNot Nothing AndAlso (drv.IsNew OrElse drv.Row.RowState = DataRowState.Added))
            End Get
        End Property

        Public Property Appearance As Appearance
            Get
                If mAppearance Is Nothing Then mAppearance = New Appearance()
                Return mAppearance
            End Get
            Set(ByVal value As Appearance)
                mAppearance = value
                ApplyAppearance()
            End Set
        End Property

        Friend Sub ApplyAppearance()
            If mAppearance IsNot Nothing Then mAppearance.ApplyTo(mRow.DefaultCellStyle, mGrid.Font)
        End Sub
    End Class

    Public Class CellsCollection
        Private ReadOnly mRow As UltraGridRow

        Friend Sub New(ByVal row As UltraGridRow)
            mRow = row
        End Sub

        Default Public ReadOnly Property Item(ByVal key As String) As UltraGridCell
            Get
                Dim c As DataGridViewColumn = mRow.Grid.GridColumn(key)
                If c Is Nothing Then Throw New ArgumentException("Key not found: " & key, "key")
                Return New UltraGridCell(mRow, mRow.GridRow.Cells(c.Index))
            End Get
        End Property

    End Class

    Public Class UltraGridCell
        Private ReadOnly mRow As UltraGridRow
        Private ReadOnly mCell As DataGridViewCell

        Friend Sub New(ByVal row As UltraGridRow, ByVal cell As DataGridViewCell)
            mRow = row
            mCell = cell
        End Sub

        Public ReadOnly Property Row As UltraGridRow
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property Column As UltraGridColumn
            Get
                Return mRow.Grid.LayoutColumn(mCell.OwningColumn)
            End Get
        End Property

        Public Property Value As Object
            Get
                Return mCell.Value
            End Get
            Set(ByVal v As Object)
                mCell.Value = v
            End Set
        End Property

        ''' <summary>The value as the grid shows it.</summary>
        Public ReadOnly Property Text As String
            Get
                Dim v As Object = mCell.FormattedValue
                Return If(v Is Nothing OrElse v Is DBNull.Value, "", v.ToString())
            End Get
        End Property
    End Class

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Public Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub

        Public ReadOnly Property Layout As UltraGridLayout
    End Class

    Public Class RowEventArgs
        Inherits EventArgs

        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class InitializeRowEventArgs
        Inherits RowEventArgs

        Public Sub New(ByVal row As UltraGridRow)
            MyBase.New(row)
        End Sub
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits RowEventArgs

        Public Sub New(ByVal row As UltraGridRow)
            MyBase.New(row)
        End Sub
    End Class

    Public Class CancelableRowEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Public Sub New(ByVal row As UltraGridRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As UltraGridRow
    End Class

    Public Class BeforeRowsDeletedEventArgs
        Inherits System.ComponentModel.CancelEventArgs

        Public Sub New(ByVal rows As UltraGridRow())
            Me.Rows = rows
        End Sub

        Public ReadOnly Property Rows As UltraGridRow()
        ''' <summary>The DataGridView asks no question of its own, so this is kept only.</summary>
        Public Property DisplayPromptMsg As Boolean = True
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Public Sub New(ByVal cell As UltraGridCell)
            Me.Cell = cell
        End Sub

        Public ReadOnly Property Cell As UltraGridCell
    End Class

    ''' <summary>A drop-down list bound like a ComboBox; DisplayLayout keeps what the designer sets.</summary>
    Public Class UltraCombo
        Inherits ComboBox
        Implements System.ComponentModel.ISupportInitialize

        ' The designer brackets its settings with BeginInit/EndInit; nothing waits for the end here.
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
        End Sub

        Public ReadOnly Property DisplayLayout As New UltraGridLayout()
    End Class

End Namespace
