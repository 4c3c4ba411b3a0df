' Stands in for the layout side of Infragistics.Win.UltraWinGrid: the grid's DisplayLayout with its
' Override, band, columns, column headers and sorted columns, and the UltraWinGrid enums that
' frmMAIN's designer and code set.

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>Settings store these as integers.</summary>
    Public Enum SortIndicator
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum ColumnStyle
        [Default]
        CheckBox
    End Enum

    Public Enum SelectType
        None
        Extended
        SingleAutoDrag
        ExtendedAutoDrag
    End Enum

    Public Enum AllowAddNew
        No
    End Enum

    Public Enum AllowColMoving
        WithinGroup
    End Enum

    Public Enum AllowColSizing
        Free
    End Enum

    Public Enum CellClickAction
        RowSelect
    End Enum

    Public Enum ColumnAutoSizeMode
        AllRowsInBand
    End Enum

    Public Enum HeaderClickAction
        SortMulti
    End Enum

    Public Enum RowSizing
        Fixed
    End Enum

    Public Enum RowConnectorStyle
        None
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
    End Enum

    Public Enum ScrollStyle
        Immediate
    End Enum

    Public Enum TabNavigation
        NextControl
    End Enum

    Public Enum ViewStyle
        MultiBand
    End Enum

    ''' <summary>The grid's DisplayLayout: its look, the settings for every band, and the band.</summary>
    Public Class UltraGridLayout
        Private ReadOnly grid As UltraGrid
        Private _appearance As Appearance

        Friend Sub New(grid As UltraGrid)
            Me.grid = grid
            Override = New UltraGridOverride(grid)
            Bands = New BandsCollection(grid)
            Appearance = New Appearance
        End Sub

        ''' <summary>The colours of the grid's cells and background.</summary>
        Public Property Appearance As Appearance
            Get
                Return _appearance
            End Get
            Set(value As Appearance)
                _appearance = grid.Watch(_appearance, value)
            End Set
        End Property

        Public ReadOnly Property Override As UltraGridOverride
        Public ReadOnly Property Bands As BandsCollection

        ' Kept only: the DataGridView underneath has no border, and the rest has nothing to show
        ' in a grid of one band.
        Public Property BorderStyle As UIElementBorderStyle
        Public Property RowConnectorColor As Color
        Public Property RowConnectorStyle As RowConnectorStyle
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property TabNavigation As TabNavigation
        Public Property ViewStyle As ViewStyle
    End Class

    ''' <summary>How rows are selected, and the looks of cells, headers, alternate and selected rows.</summary>
    Public Class UltraGridOverride
        Private ReadOnly grid As UltraGrid
        Private _cellAppearance As Appearance
        Private _headerAppearance As Appearance
        Private _rowAlternateAppearance As Appearance
        Private _selectedRowAppearance As Appearance

        Friend Sub New(grid As UltraGrid)
            Me.grid = grid
            CellAppearance = New Appearance
            HeaderAppearance = New Appearance
            RowAlternateAppearance = New Appearance
            SelectedRowAppearance = New Appearance
        End Sub

        ''' <summary>Extended and ExtendedAutoDrag select several rows, SingleAutoDrag one; the
        ''' AutoDrag kinds raise SelectionDrag when selected rows are dragged.</summary>
        Public Property SelectTypeRow As SelectType

        Public Property CellAppearance As Appearance
            Get
                Return _cellAppearance
            End Get
            Set(value As Appearance)
                _cellAppearance = grid.Watch(_cellAppearance, value)
            End Set
        End Property

        Public Property HeaderAppearance As Appearance
            Get
                Return _headerAppearance
            End Get
            Set(value As Appearance)
                _headerAppearance = grid.Watch(_headerAppearance, value)
            End Set
        End Property

        Public Property RowAlternateAppearance As Appearance
            Get
                Return _rowAlternateAppearance
            End Get
            Set(value As Appearance)
                _rowAlternateAppearance = grid.Watch(_rowAlternateAppearance, value)
            End Set
        End Property

        Public Property SelectedRowAppearance As Appearance
            Get
                Return _selectedRowAppearance
            End Get
            Set(value As Appearance)
                _selectedRowAppearance = grid.Watch(_selectedRowAppearance, value)
            End Set
        End Property

        ' Kept only: the DataGridView underneath is set up the way the designer sets these (rows
        ' read-only and selected whole, no row selectors or row sizing, columns sized and moved
        ' by the user, a header click sorts), and has no card area.
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowColMoving As AllowColMoving
        Public Property AllowColSizing As AllowColSizing
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowRowFiltering As DefaultableBoolean
        Public Property AllowUpdate As DefaultableBoolean
        Public Property CardAreaAppearance As Appearance
        Public Property CellClickAction As CellClickAction
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property HeaderClickAction As HeaderClickAction
        Public Property RowSelectorAppearance As Appearance
        Public Property RowSelectors As DefaultableBoolean
        Public Property RowSizing As RowSizing
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeCol As SelectType
    End Class

    ''' <summary>The grid has one band, Bands(0).</summary>
    Public Class BandsCollection
        Private ReadOnly band As UltraGridBand

        Friend Sub New(grid As UltraGrid)
            band = New UltraGridBand(grid)
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As UltraGridBand
            Get
                If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return band
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One column per data column. The columns are kept while the grid is bound again to data with
    ''' the same columns, and made anew when the columns differ.
    ''' </summary>
    Public Class UltraGridBand
        Friend ReadOnly Grid As UltraGrid
        ''' <summary>The columns in their visible order.</summary>
        Friend Order As New List(Of UltraGridColumn)

        Friend Sub New(grid As UltraGrid)
            Me.Grid = grid
            Columns = New ColumnsCollection
            SortedColumns = New SortedColumnsCollection(Me)
        End Sub

        Public ReadOnly Property Columns As ColumnsCollection
        Public ReadOnly Property SortedColumns As SortedColumnsCollection

        ''' <summary>Takes the data's columns; returns False when they are the ones it has.</summary>
        Friend Function SetColumns(dataColumns As DataColumnCollection) As Boolean
            Dim keys = dataColumns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToList()
            If keys.SequenceEqual(Columns.Items.Select(Function(c) c.Key)) Then Return False
            Columns.Items = keys.Select(Function(k) New UltraGridColumn(Me, k)).ToList()
            Order = Columns.Items.ToList()
            SortedColumns.Items.Clear()
            Return True
        End Function

        ''' <summary>Sets a column's sort: a column sorted anew goes after those already sorted.</summary>
        Friend Sub SetSort(column As UltraGridColumn, indicator As SortIndicator)
            If indicator = SortIndicator.None Then
                SortedColumns.Items.Remove(column)
            ElseIf Not SortedColumns.Items.Contains(column) Then
                SortedColumns.Items.Add(column)
            End If
            Grid.SortRows()
        End Sub
    End Class

    Public Class ColumnsCollection
        Friend Items As New List(Of UltraGridColumn)

        Default Public ReadOnly Property Item(key As String) As UltraGridColumn
            Get
                Dim column = Items.Find(Function(c) String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase))
                If column Is Nothing Then Throw New ArgumentException("No column '" & key & "' in the band.", NameOf(key))
                Return column
            End Get
        End Property
    End Class

    ''' <summary>The columns the rows are sorted by, first key first.</summary>
    Public Class SortedColumnsCollection
        Private ReadOnly band As UltraGridBand
        Friend ReadOnly Items As New List(Of UltraGridColumn)

        Friend Sub New(band As UltraGridBand)
            Me.band = band
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridColumn
            Get
                Return Items(index)
            End Get
        End Property

        ''' <summary>Unsorts every column; the rows keep their order until the next sort.</summary>
        Public Sub Clear()
            For Each column In Items
                column.Indicator = SortIndicator.None
            Next
            Items.Clear()
            band.Grid.ShowSortGlyphs()
        End Sub
    End Class

    Public Class UltraGridColumn
        Private ReadOnly band As UltraGridBand
        Private _width As Integer = 100
        Private _hidden As Boolean
        Private _style As ColumnStyle
        Friend Indicator As SortIndicator
        ''' <summary>The DataGridView column that shows it.</summary>
        Friend GridColumn As DataGridViewColumn

        Friend Sub New(band As UltraGridBand, key As String)
            Me.band = band
            Me.Key = key
            Header = New ColumnHeader(band, Me)
        End Sub

        ''' <summary>The data column's name.</summary>
        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As ColumnHeader

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                band.Grid.LayoutColumns()
            End Set
        End Property

        Friend Sub TakeWidth(value As Integer)
            _width = value
        End Sub

        Public Property Hidden As Boolean
            Get
                Return _hidden
            End Get
            Set(value As Boolean)
                _hidden = value
                band.Grid.LayoutColumns()
            End Set
        End Property

        ''' <summary>CheckBox shows a Boolean column as check boxes.</summary>
        Public Property Style As ColumnStyle
            Get
                Return _style
            End Get
            Set(value As ColumnStyle)
                If value = _style Then Exit Property
                _style = value
                band.Grid.BuildColumns()
            End Set
        End Property

        ''' <summary>Ascending or Descending sorts the rows by this column after the columns already
        ''' sorted; None takes it out of the sort.</summary>
        Public Property SortIndicator As SortIndicator
            Get
                Return Indicator
            End Get
            Set(value As SortIndicator)
                Indicator = value
                band.SetSort(Me, value)
            End Set
        End Property
    End Class

    Public Class ColumnHeader
        Private ReadOnly band As UltraGridBand
        Private ReadOnly column As UltraGridColumn

        Friend Sub New(band As UltraGridBand, column As UltraGridColumn)
            Me.band = band
            Me.column = column
        End Sub

        ''' <summary>The column's place among the band's columns, hidden ones counted; setting it
        ''' moves the column there and the ones after it one place on.</summary>
        Public Property VisiblePosition As Integer
            Get
                Return band.Order.IndexOf(column)
            End Get
            Set(value As Integer)
                band.Order.Remove(column)
                band.Order.Insert(Math.Max(0, Math.Min(value, band.Order.Count)), column)
                band.Grid.LayoutColumns()
            End Set
        End Property
    End Class

End Namespace
