' Stands in for the row side of Infragistics.Win.UltraWinGrid: the grid's rows in display order,
' a row's cells, and the selected rows.

Namespace Infragistics.Win.UltraWinGrid

    ''' <summary>The rows in display order.</summary>
    Public Class RowsCollection
        Friend Items As New List(Of UltraGridRow)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return Items(index)
            End Get
        End Property

        ''' <summary>Every row, as an UltraGridRow array.</summary>
        Public ReadOnly Property All As Object()
            Get
                Return Items.ToArray()
            End Get
        End Property
    End Class

    ''' <summary>A row of the grid over one data row.</summary>
    Public Class UltraGridRow
        Private ReadOnly grid As UltraGrid
        Friend ReadOnly DataRow As DataRow
        ''' <summary>Its place in the grid's rows.</summary>
        Friend Index As Integer
        Friend IsSelected As Boolean

        Friend Sub New(grid As UltraGrid, dataRow As DataRow)
            Me.grid = grid
            Me.DataRow = dataRow
            Cells = New CellsCollection(Me)
        End Sub

        Public ReadOnly Property Cells As CellsCollection

        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(value As Boolean)
                grid.SetRowSelected(Me, value)
            End Set
        End Property

        ''' <summary>Deletes the data row and takes the row off the grid; displayPrompt True asks first.</summary>
        Public Sub Delete(displayPrompt As Boolean)
            If displayPrompt AndAlso MessageBox.Show("Delete this row?", "Delete", MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
            grid.DeleteRow(Me)
        End Sub

        ''' <summary>Commits an edit of the data row.</summary>
        Public Sub Update()
            DataRow.EndEdit()
        End Sub
    End Class

    Public Class CellsCollection
        Private ReadOnly row As UltraGridRow

        Friend Sub New(row As UltraGridRow)
            Me.row = row
        End Sub

        ''' <summary>The cell of the column with this key.</summary>
        Default Public ReadOnly Property Item(key As String) As UltraGridCell
            Get
                Return New UltraGridCell(row, key)
            End Get
        End Property
    End Class

    Public Class UltraGridCell
        Private ReadOnly row As UltraGridRow
        Private ReadOnly key As String

        Friend Sub New(row As UltraGridRow, key As String)
            Me.row = row
            Me.key = key
        End Sub

        ''' <summary>The data row's value in this column; setting it writes the data row.</summary>
        Public Property Value As Object
            Get
                Return row.DataRow(key)
            End Get
            Set(value As Object)
                row.DataRow(key) = value
            End Set
        End Property
    End Class

    ''' <summary>The grid's selection.</summary>
    Public Class Selected
        Friend Sub New(grid As UltraGrid)
            Rows = New SelectedRowsCollection(grid)
        End Sub

        Public ReadOnly Property Rows As SelectedRowsCollection
    End Class

    ''' <summary>The selected rows in display order.</summary>
    Public Class SelectedRowsCollection
        Private ReadOnly grid As UltraGrid

        Friend Sub New(grid As UltraGrid)
            Me.grid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Enumerable.Count(grid.Rows.Items, Function(r) r.IsSelected)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UltraGridRow
            Get
                Return grid.Rows.Items.Where(Function(r) r.IsSelected).ElementAt(index)
            End Get
        End Property

        Public Sub Clear()
            grid.ChangeSelection(Function(r) False)
        End Sub

        ''' <summary>Selects these rows too.</summary>
        Public Sub AddRange(rows As UltraGridRow())
            Dim adding As New HashSet(Of UltraGridRow)(rows)
            grid.ChangeSelection(Function(r) r.IsSelected OrElse adding.Contains(r))
        End Sub
    End Class

End Namespace
