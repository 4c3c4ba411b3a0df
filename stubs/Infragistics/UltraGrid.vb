' Stands in for Infragistics.Win.UltraWinGrid.UltraGrid, frmMAIN's song grid (ugTitles), and the
' event arguments of its events: a control holding a DataGridView in virtual mode that shows the
' grid's own list of rows, keeps the selection and the sort itself, and passes the DataGridView's
' key and mouse events on as its own.

Namespace Infragistics.Win.UltraWinGrid

    Public Class BeforeSortChangeEventArgs
        Inherits EventArgs
    End Class

    Public Class DoubleClickRowEventArgs
        Inherits EventArgs
    End Class

    Public Class AfterSelectChangeEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Shows the rows of a DataTable or DataView. The grid keeps its own rows in display order; a
    ''' change of a row's values leaves it in its place until the next sort change or bind. Rows
    ''' added to the data source are put in sort order, deleted ones taken off.
    ''' </summary>
    Public Class UltraGrid
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>Raised before a click on a column header sorts by that column.</summary>
        Public Event BeforeSortChange(sender As Object, e As BeforeSortChangeEventArgs)
        ''' <summary>Raised whenever the selected rows change.</summary>
        Public Event AfterSelectChange(sender As Object, e As AfterSelectChangeEventArgs)
        Public Event DoubleClickRow(sender As Object, e As DoubleClickRowEventArgs)
        ''' <summary>Raised when the user drags selected rows, with an AutoDrag SelectTypeRow.</summary>
        Public Event SelectionDrag(sender As Object, e As CancelEventArgs)

        Friend ReadOnly View As GridView
        Private _dataSource As Object
        Private _list As DataView
        Private _activeRow As UltraGridRow
        ''' <summary>The row a Shift selection runs from.</summary>
        Private shiftFrom As UltraGridRow
        Private updating As Integer
        ''' <summary>True while the grid itself sets the DataGridView's selection or columns.</summary>
        Friend Syncing As Boolean

        Public Sub New()
            View = New GridView(Me)
            DisplayLayout = New UltraGridLayout(Me)
            Rows = New RowsCollection
            Selected = New Selected(Me)
            Controls.Add(View)
            ApplyLook()
        End Sub

        Public ReadOnly Property DisplayLayout As UltraGridLayout
        Public ReadOnly Property Rows As RowsCollection
        Public ReadOnly Property Selected As Selected

        ''' <summary>The row last clicked or moved to with the keys, or else the first row a
        ''' selection set in code took in.</summary>
        Public ReadOnly Property ActiveRow As UltraGridRow
            Get
                Return If(IsShown(_activeRow), _activeRow, Nothing)
            End Get
        End Property

        ''' <summary>A DataTable or DataView; setting it binds the grid to it.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                DataBind()
            End Set
        End Property

        ''' <summary>Shows the data source's rows anew, sorted, none selected.</summary>
        Public Sub DataBind()
            If _list IsNot Nothing Then RemoveHandler _list.ListChanged, AddressOf ListChanged
            _list = If(TryCast(_dataSource, DataView), TryCast(TryCast(_dataSource, IListSource)?.GetList(), DataView))
            If _list Is Nothing Then Exit Sub
            AddHandler _list.ListChanged, AddressOf ListChanged
            If DisplayLayout.Bands(0).SetColumns(_list.Table.Columns) Then BuildColumns()
            LoadRows()
        End Sub

        Public Sub BeginUpdate()
            updating += 1
        End Sub

        ''' <summary>Shows what changed since BeginUpdate.</summary>
        Public Sub EndUpdate()
            updating -= 1
            RefreshView()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

#Region " Rows "

        Private Sub LoadRows()
            Dim hadSelection = Rows.Items.Any(Function(r) r.IsSelected)
            Rows.Items = _list.Cast(Of DataRowView).Select(Function(v) New UltraGridRow(Me, v.Row)).ToList()
            _activeRow = Nothing
            shiftFrom = Nothing
            SortRows()
            If hadSelection Then OnAfterSelectChange()
        End Sub

        Private Sub ListChanged(sender As Object, e As ListChangedEventArgs)
            Select Case e.ListChangedType
                Case ListChangedType.ItemAdded
                    AddRow(_list(e.NewIndex).Row)
                Case ListChangedType.ItemDeleted
                    ' A data row was deleted. (A row whose values no longer pass the view's filter
                    ' stays until the next bind, like any row whose values change.)
                    For Each row In Rows.Items.Where(Function(r) r.DataRow.RowState = DataRowState.Deleted OrElse r.DataRow.RowState = DataRowState.Detached).ToList()
                        RemoveRow(row)
                    Next
                Case ListChangedType.Reset
                    LoadRows()
                Case Else
                    View.Invalidate()
            End Select
        End Sub

        ''' <summary>Puts a row the data source added after the rows that sort before it or with it.</summary>
        Private Sub AddRow(dataRow As DataRow)
            ' A row that left the view's filter and passes it again is shown already.
            If Rows.Items.Any(Function(r) r.DataRow Is dataRow) Then Exit Sub
            Dim row As New UltraGridRow(Me, dataRow)
            Dim sorted = SortKeys()
            Dim low = 0, high = Rows.Items.Count
            While low < high
                Dim middle = (low + high) \ 2
                If CompareRows(Rows.Items(middle), row, sorted) <= 0 Then low = middle + 1 Else high = middle
            End While
            Rows.Items.Insert(low, row)
            Renumber(low)
            If updating > 0 Then Exit Sub
            Syncing = True
            View.RowCount += 1
            Syncing = False
            MirrorSelection(low)
            View.Invalidate()
        End Sub

        Friend Sub DeleteRow(row As UltraGridRow)
            ' Not heard as a deletion from outside, which looks through every row.
            RemoveHandler _list.ListChanged, AddressOf ListChanged
            row.DataRow.Delete()
            AddHandler _list.ListChanged, AddressOf ListChanged
            RemoveRow(row)
        End Sub

        Private Sub RemoveRow(row As UltraGridRow)
            Dim index = row.Index
            Rows.Items.RemoveAt(index)
            Renumber(index)
            If updating = 0 Then
                Syncing = True
                ' Mono's DataGridView keeps a selected row it drops, so it is unselected first.
                View.SelectRow(View.RowCount - 1, False)
                View.RowCount -= 1
                Syncing = False
                MirrorSelection(index)
                View.Invalidate()
            End If
            If row.IsSelected Then OnAfterSelectChange()
        End Sub

        Private Sub Renumber(start As Integer)
            For i = start To Rows.Items.Count - 1
                Rows.Items(i).Index = i
            Next
        End Sub

        Private Function IsShown(row As UltraGridRow) As Boolean
            Return row IsNot Nothing AndAlso row.Index < Rows.Items.Count AndAlso Rows.Items(row.Index) Is row
        End Function

#End Region

#Region " Sorting "

        ''' <summary>Orders the rows by the sorted columns in turn; rows that tie keep their order.</summary>
        Friend Sub SortRows()
            Dim sorted = SortKeys()
            Renumber(0)
            If sorted.Count > 0 Then
                Rows.Items.Sort(Function(a, b)
                                    Dim result = CompareRows(a, b, sorted)
                                    Return If(result <> 0, result, a.Index.CompareTo(b.Index))
                                End Function)
                Renumber(0)
            End If
            RefreshView()
        End Sub

        Private Function SortKeys() As List(Of UltraGridColumn)
            Return DisplayLayout.Bands(0).SortedColumns.Items
        End Function

        Private Shared Function CompareRows(a As UltraGridRow, b As UltraGridRow, sorted As List(Of UltraGridColumn)) As Integer
            For Each column In sorted
                Dim result = CompareValues(a.DataRow(column.Key), b.DataRow(column.Key))
                If result <> 0 Then Return If(column.Indicator = SortIndicator.Descending, -result, result)
            Next
            Return 0
        End Function

        ''' <summary>Empty values first; text ignoring case, then by case, so equal texts stay together.</summary>
        Private Shared Function CompareValues(x As Object, y As Object) As Integer
            If x Is DBNull.Value OrElse y Is DBNull.Value Then
                If x Is y Then Return 0
                Return If(x Is DBNull.Value, -1, 1)
            End If
            If TypeOf x Is String Then
                Dim result = String.Compare(CStr(x), CStr(y), StringComparison.CurrentCultureIgnoreCase)
                Return If(result <> 0, result, String.CompareOrdinal(CStr(x), CStr(y)))
            End If
            Return DirectCast(x, IComparable).CompareTo(y)
        End Function

        ''' <summary>A header click sorts by that column alone, or after the others with Ctrl held;
        ''' a second click turns the order round.</summary>
        Friend Sub HeaderClicked(column As UltraGridColumn)
            RaiseEvent BeforeSortChange(Me, New BeforeSortChangeEventArgs)
            Dim indicator = If(column.Indicator = SortIndicator.Ascending, SortIndicator.Descending, SortIndicator.Ascending)
            If (ModifierKeys And Keys.Control) = 0 Then DisplayLayout.Bands(0).SortedColumns.Clear()
            column.SortIndicator = indicator
        End Sub

#End Region

#Region " Selection "

        Friend Sub SetRowSelected(row As UltraGridRow, value As Boolean)
            If row.IsSelected = value Then Exit Sub
            row.IsSelected = value
            If updating = 0 AndAlso IsShown(row) Then
                Syncing = True
                View.SelectRow(row.Index, value)
                Syncing = False
            End If
            ActivateSelected()
            OnAfterSelectChange()
        End Sub

        ''' <summary>Selects the rows the caller picks and no others.</summary>
        Friend Sub ChangeSelection(selects As Func(Of UltraGridRow, Boolean))
            Dim changed = False
            Syncing = True
            For Each row In Rows.Items
                Dim value = selects(row)
                If value <> row.IsSelected Then
                    row.IsSelected = value
                    If updating = 0 Then View.SelectRow(row.Index, value)
                    changed = True
                End If
            Next
            Syncing = False
            If Not changed Then Exit Sub
            ActivateSelected()
            OnAfterSelectChange()
        End Sub

        ''' <summary>A selection set in code makes its first row the active one when no row is.</summary>
        Private Sub ActivateSelected()
            If Not IsShown(_activeRow) Then _activeRow = Rows.Items.FirstOrDefault(Function(r) r.IsSelected)
        End Sub

        ''' <summary>
        ''' Makes the row active and selects as SelectTypeRow allows: the row alone; with an Extended
        ''' kind, Ctrl adds or takes off the row and Shift selects the rows from the last one picked.
        ''' </summary>
        Friend Sub PickRow(row As UltraGridRow, shift As Boolean, ctrl As Boolean)
            _activeRow = row
            Dim type = DisplayLayout.Override.SelectTypeRow
            If type = SelectType.None Then Exit Sub
            Dim extended = (type = SelectType.Extended OrElse type = SelectType.ExtendedAutoDrag)
            If extended AndAlso shift AndAlso IsShown(shiftFrom) Then
                Dim first = Math.Min(shiftFrom.Index, row.Index), last = Math.Max(shiftFrom.Index, row.Index)
                ChangeSelection(Function(r) (r.Index >= first AndAlso r.Index <= last) OrElse (ctrl AndAlso r.IsSelected))
            Else
                shiftFrom = row
                If extended AndAlso ctrl Then
                    ChangeSelection(Function(r) r.IsSelected Xor r Is row)
                Else
                    ChangeSelection(Function(r) r Is row)
                End If
            End If
        End Sub

        ''' <summary>
        ''' A press on a row: returns True when it is a selected row the selection is kept for (to
        ''' drag it with an AutoDrag kind, or for the context menu on a right press); else picks it.
        ''' </summary>
        Friend Function PressRow(row As UltraGridRow, button As MouseButtons) As Boolean
            Dim shift = (ModifierKeys And Keys.Shift) <> 0, ctrl = (ModifierKeys And Keys.Control) <> 0
            If row.IsSelected AndAlso Not shift AndAlso Not ctrl AndAlso (AutoDrag() OrElse button <> MouseButtons.Left) Then
                _activeRow = row
                Return True
            End If
            PickRow(row, shift And button = MouseButtons.Left, ctrl And button = MouseButtons.Left)
            Return False
        End Function

        Friend Function AutoDrag() As Boolean
            Dim type = DisplayLayout.Override.SelectTypeRow
            Return type = SelectType.SingleAutoDrag OrElse type = SelectType.ExtendedAutoDrag
        End Function

        ''' <summary>Up, Down, Page Up, Page Down, Home and End move to a row and pick it.</summary>
        Friend Sub MoveActiveRow(key As Keys, shift As Boolean)
            If Rows.Count = 0 Then Exit Sub
            Dim index = If(IsShown(_activeRow), _activeRow.Index, -1)
            Dim page = Math.Max(1, View.DisplayedRowCount(False))
            Select Case key
                Case Keys.Up : index -= 1
                Case Keys.Down : index += 1
                Case Keys.PageUp : index -= page
                Case Keys.PageDown : index += page
                Case Keys.Home : index = 0
                Case Keys.End : index = Rows.Count - 1
            End Select
            index = Math.Max(0, Math.Min(Rows.Count - 1, index))
            PickRow(Rows(index), shift, False)
            If index < View.FirstDisplayedScrollingRowIndex Then
                View.FirstDisplayedScrollingRowIndex = index
            ElseIf index >= View.FirstDisplayedScrollingRowIndex + page Then
                View.FirstDisplayedScrollingRowIndex = index - page + 1
            End If
        End Sub

        ''' <summary>Sets the DataGridView's selection to the grid's, from this row on.</summary>
        Friend Sub MirrorSelection(start As Integer)
            If updating > 0 Then Exit Sub
            Syncing = True
            For i = start To Rows.Items.Count - 1
                Dim shown = (View.Rows.GetRowState(i) And DataGridViewElementStates.Selected) <> 0
                If shown <> Rows.Items(i).IsSelected Then View.SelectRow(i, Rows.Items(i).IsSelected)
            Next
            Syncing = False
        End Sub

        Private Sub OnAfterSelectChange()
            RaiseEvent AfterSelectChange(Me, New AfterSelectChangeEventArgs)
        End Sub

        Friend Sub OnDoubleClickRow()
            RaiseEvent DoubleClickRow(Me, New DoubleClickRowEventArgs)
        End Sub

        Friend Sub OnSelectionDrag()
            RaiseEvent SelectionDrag(Me, New CancelEventArgs)
        End Sub

#End Region

#Region " The DataGridView "

        ''' <summary>Makes the DataGridView's columns anew from the band's.</summary>
        Friend Sub BuildColumns()
            ClearViewRows()
            Syncing = True
            View.Columns.Clear()
            For Each column In DisplayLayout.Bands(0).Columns.Items
                column.GridColumn = If(column.Style = ColumnStyle.CheckBox, New DataGridViewCheckBoxColumn, New DataGridViewTextBoxColumn)
                column.GridColumn.Name = column.Key
                column.GridColumn.HeaderText = column.Key
                column.GridColumn.SortMode = DataGridViewColumnSortMode.Programmatic
                View.Columns.Add(column.GridColumn)
            Next
            Syncing = False
            LayoutColumns()
            RefreshView()
        End Sub

        ''' <summary>Gives the DataGridView's columns the band's widths, visibility and order.</summary>
        Friend Sub LayoutColumns()
            Dim band = DisplayLayout.Bands(0)
            If band.Columns.Items.Any(Function(c) c.GridColumn Is Nothing) Then Exit Sub
            Syncing = True
            For Each column In band.Order
                Dim shown = column.GridColumn, place = band.Order.IndexOf(column)
                shown.Width = Math.Max(shown.MinimumWidth, column.Width)
                shown.Visible = Not column.Hidden
                shown.DisplayIndex = place
                If shown.DisplayIndex <> place Then
                    ' Mono's DataGridView puts columns of the same DisplayIndex in Index order:
                    ' the column that kept this place goes past the end, and this one comes to it.
                    View.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DisplayIndex = place).DisplayIndex = band.Order.Count
                End If
            Next
            Syncing = False
        End Sub

        ''' <summary>Empties the DataGridView, unselecting its rows first: Mono's keeps the selected
        ''' rows it drops.</summary>
        Private Sub ClearViewRows()
            Syncing = True
            View.ClearSelection()
            View.Rows.Clear()
            Syncing = False
        End Sub

        ''' <summary>Takes a width or order the user gave a column with the mouse.</summary>
        Friend Sub TakeColumnLayout()
            If Syncing Then Exit Sub
            Dim band = DisplayLayout.Bands(0)
            For Each column In band.Columns.Items
                column.TakeWidth(column.GridColumn.Width)
            Next
            band.Order = band.Columns.Items.OrderBy(Function(c) c.GridColumn.DisplayIndex).ToList()
        End Sub

        Friend Sub ShowSortGlyphs()
            For Each column In DisplayLayout.Bands(0).Columns.Items
                If column.GridColumn Is Nothing Then Continue For
                column.GridColumn.HeaderCell.SortGlyphDirection = If(column.Indicator = SortIndicator.Ascending, SortOrder.Ascending,
                    If(column.Indicator = SortIndicator.Descending, SortOrder.Descending, SortOrder.None))
            Next
        End Sub

        ''' <summary>Shows the rows, their selection and the sort in the DataGridView.</summary>
        Private Sub RefreshView()
            If updating > 0 OrElse View.Columns.Count = 0 Then Exit Sub
            If View.RowCount <> Rows.Items.Count Then
                ClearViewRows()
                Syncing = True
                View.RowCount = Rows.Items.Count
                Syncing = False
            End If
            MirrorSelection(0)
            ShowSortGlyphs()
            View.Invalidate()
        End Sub

        ''' <summary>Follows changes of this Appearance; returns it.</summary>
        Friend Function Watch(old As Appearance, value As Appearance) As Appearance
            If old IsNot Nothing Then RemoveHandler old.Changed, AddressOf AppearanceChanged
            AddHandler value.Changed, AddressOf AppearanceChanged
            ApplyLook()
            Return value
        End Function

        Private Sub AppearanceChanged(sender As Object, e As EventArgs)
            ApplyLook()
        End Sub

        ''' <summary>Gives the DataGridView the colours and fonts of the grid's appearances.</summary>
        Private Sub ApplyLook()
            If DisplayLayout Is Nothing Then Exit Sub
            Dim o = DisplayLayout.Override
            Dim grid = DisplayLayout.Appearance
            If Not grid.BackColor.IsEmpty Then View.BackgroundColor = grid.BackColor
            PaintStyle(View.DefaultCellStyle, grid)
            PaintStyle(View.DefaultCellStyle, o.CellAppearance)
            PaintStyle(View.AlternatingRowsDefaultCellStyle, o.RowAlternateAppearance)
            PaintStyle(View.ColumnHeadersDefaultCellStyle, o.HeaderAppearance)
            If Not o.SelectedRowAppearance.BackColor.IsEmpty Then View.DefaultCellStyle.SelectionBackColor = o.SelectedRowAppearance.BackColor
            If Not o.SelectedRowAppearance.ForeColor.IsEmpty Then View.DefaultCellStyle.SelectionForeColor = o.SelectedRowAppearance.ForeColor
            View.DefaultCellStyle.Font = o.CellAppearance.FontData.Apply(Font)
            View.ColumnHeadersDefaultCellStyle.Font = o.HeaderAppearance.FontData.Apply(Font)
            View.ColumnHeadersDefaultCellStyle.Alignment = CType(o.HeaderAppearance.TextAlign(1), DataGridViewContentAlignment)
            View.ColumnHeadersHeight = View.ColumnHeadersDefaultCellStyle.Font.Height + 8
            ' Mono's DataGridView draws a cell's text only if a whole line fits inside the cell's
            ' borders, and a line can be a pixel taller than Font.Height: size by the measured line.
            Dim rowHeight = TextRenderer.MeasureText("Ag", View.DefaultCellStyle.Font).Height + 4
            If View.RowTemplate.Height <> rowHeight Then
                ' Rows already made keep their height: make them anew.
                View.RowTemplate.Height = rowHeight
                If View.RowCount > 0 AndAlso updating = 0 Then
                    ClearViewRows()
                    RefreshView()
                End If
            End If
        End Sub

        Private Shared Sub PaintStyle(style As DataGridViewCellStyle, look As Appearance)
            If Not look.BackColor.IsEmpty Then style.BackColor = look.BackColor
            If Not look.ForeColor.IsEmpty Then style.ForeColor = look.ForeColor
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' Mono's DataGridView fails to dispose of itself while rows are selected.
            If disposing Then ClearViewRows()
            ' A grid gone stops following its data source, which outlives it (modMain's dtFiles).
            If disposing AndAlso _list IsNot Nothing Then RemoveHandler _list.ListChanged, AddressOf ListChanged
            MyBase.Dispose(disposing)
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            ApplyLook()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            View.Focus()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            View.ContextMenuStrip = ContextMenuStrip
        End Sub

        ' The DataGridView's key and mouse events, raised as the grid's own.
        Friend Sub PassKeyDown(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        Friend Sub PassMouseDown(e As MouseEventArgs)
            OnMouseDown(e)
        End Sub

        Friend Sub PassMouseEnter(e As EventArgs)
            OnMouseEnter(e)
        End Sub

        Friend Sub PassMouseLeave(e As EventArgs)
            OnMouseLeave(e)
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The DataGridView underneath the grid: in virtual mode it shows the grid's rows by their
    ''' place, and it hands the clicks on rows and headers and the keys to the grid.
    ''' </summary>
    Friend Class GridView
        Inherits DataGridView

        Private ReadOnly grid As UltraGrid
        ''' <summary>The row the left button went down on, until it comes up or a drag starts.</summary>
        Private pressedRow As UltraGridRow
        ''' <summary>True when that press kept the selection, so a click picks the row on release.</summary>
        Private pickOnRelease As Boolean
        Private dragBox As Rectangle

        Public Sub New(grid As UltraGrid)
            Me.grid = grid
            Dock = DockStyle.Fill
            VirtualMode = True
            [ReadOnly] = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            AllowUserToOrderColumns = True
            RowHeadersVisible = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = True
            BorderStyle = BorderStyle.None
            StandardTab = True
            EnableHeadersVisualStyles = False
        End Sub

        Friend Sub SelectRow(index As Integer, selected As Boolean)
            SetSelectedRowCore(index, selected)
        End Sub

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            If e.RowIndex < grid.Rows.Count Then e.Value = grid.Rows(e.RowIndex).DataRow(Columns(e.ColumnIndex).Name)
            MyBase.OnCellValueNeeded(e)
        End Sub

        ' The selection is the grid's: whatever the DataGridView selects by itself is set back.
        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If Not grid.Syncing Then grid.MirrorSelection(0)
        End Sub

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    grid.MoveActiveRow(e.KeyCode, e.Shift)
                    Return True
            End Select
            Return False
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            grid.PassKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim hit = HitTest(e.X, e.Y)
            If hit.Type = DataGridViewHitTestType.Cell Then
                Focus()
                Dim row = grid.Rows(hit.RowIndex)
                pickOnRelease = grid.PressRow(row, e.Button)
                pressedRow = If(e.Button = MouseButtons.Left, row, Nothing)
                dragBox = New Rectangle(e.X - SystemInformation.DragSize.Width \ 2, e.Y - SystemInformation.DragSize.Height \ 2,
                                        SystemInformation.DragSize.Width, SystemInformation.DragSize.Height)
            Else
                MyBase.OnMouseDown(e)
            End If
            grid.PassMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If pressedRow IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso Not dragBox.Contains(e.Location) Then
                Dim dragged = pressedRow.IsSelected AndAlso grid.AutoDrag()
                pressedRow = Nothing
                If dragged Then grid.OnSelectionDrag()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If pressedRow IsNot Nothing AndAlso pickOnRelease Then grid.PickRow(pressedRow, False, False)
            pressedRow = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            If HitTest(e.X, e.Y).Type = DataGridViewHitTestType.Cell Then
                grid.OnDoubleClickRow()
            Else
                MyBase.OnMouseDoubleClick(e)
            End If
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If e.Button = MouseButtons.Left Then grid.HeaderClicked(grid.DisplayLayout.Bands(0).Columns(Columns(e.ColumnIndex).Name))
        End Sub

        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            grid.TakeColumnLayout()
        End Sub

        Protected Overrides Sub OnColumnDisplayIndexChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnDisplayIndexChanged(e)
            grid.TakeColumnLayout()
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            MyBase.OnMouseEnter(e)
            grid.PassMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            grid.PassMouseLeave(e)
        End Sub
    End Class

End Namespace
