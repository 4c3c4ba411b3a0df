''' <summary>
''' The list of files: a typed DataSet holding the one table Files. dtFiles in modMain is a
''' standalone FilesDataTable, and the list file is read and written with its ReadXml and WriteXml.
''' </summary>
Friend Class dsFiles
    Inherits DataSet

    ''' <summary>
    ''' The table that holds one row per listed file. All columns are added in the constructor, so
    ''' every new instance has the same schema.
    ''' </summary>
    Friend Class FilesDataTable
        Inherits DataTable

        Public Sub New()
            Me.TableName = "Files"
            ' FilesID numbers rows 1, 2, 3 and so on as rows are created. As the primary key, it
            ' makes Rows.Add reject a second row with the same value with a ConstraintException.
            Dim ID As DataColumn = Me.Columns.Add("FilesID", GetType(Integer))
            ID.AutoIncrement = True
            ID.AutoIncrementSeed = 1
            Me.PrimaryKey = New DataColumn() {ID}
            ' CP and VisFlag default to False, so a new row reads False for them until set. The
            ' other columns start as DBNull.
            Me.Columns.Add("CP", GetType(Boolean)).DefaultValue = False
            Me.Columns.Add("FileName", GetType(String))
            Me.Columns.Add("DiscID", GetType(String))
            Me.Columns.Add("Artist", GetType(String))
            Me.Columns.Add("Title", GetType(String))
            Me.Columns.Add("FileType", GetType(String))
            Me.Columns.Add("TitleFormat", GetType(String))
            ' Size is in kilobytes.
            Me.Columns.Add("Size", GetType(Integer))
            Me.Columns.Add("FullPath", GetType(String))
            Me.Columns.Add("iFileType", GetType(Integer))
            Me.Columns.Add("iTitleFormat", GetType(Integer))
            ' DupeSearch writes this flag for each grid row: True when the row matches a
            ' neighbour.
            Me.Columns.Add("VisFlag", GetType(Boolean)).DefaultValue = False
        End Sub

        ''' <summary>
        ''' Same as Rows.Count, so it also counts rows marked deleted that have not yet been
        ''' accepted.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' NewRow builds the row through NewRowFromBuilder below, which is why the cast to FilesRow
        ''' succeeds. The row stays detached until AddFilesRow adds it.
        ''' </summary>
        Public Function NewFilesRow() As FilesRow
            Return CType(Me.NewRow(), FilesRow)
        End Function

        ''' <summary>
        ''' Throws ConstraintException for a repeated FilesID, and ArgumentException if the row
        ''' already belongs to a table.
        ''' </summary>
        Public Sub AddFilesRow(ByVal row As FilesRow)
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New FilesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(FilesRow)
        End Function

        ''' <summary>
        ''' Clone and Copy create their new table through this method, so the copy is also a
        ''' FilesDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New FilesDataTable
        End Function
    End Class

    Friend Class FilesRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Each getter throws InvalidCastException while its column holds DBNull. Only CP has a
        ''' default among these properties, so FileName, Size and the rest must be set before they
        ''' are read.
        ''' </summary>
        Public Property CP() As Boolean
            Get
                Return CType(Me("CP"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("CP") = value
            End Set
        End Property

        Public Property FileName() As String
            Get
                Return CType(Me("FileName"), String)
            End Get
            Set(ByVal value As String)
                Me("FileName") = value
            End Set
        End Property

        Public Property FullPath() As String
            Get
                Return CType(Me("FullPath"), String)
            End Get
            Set(ByVal value As String)
                Me("FullPath") = value
            End Set
        End Property

        Public Property DiscID() As String
            Get
                Return CType(Me("DiscID"), String)
            End Get
            Set(ByVal value As String)
                Me("DiscID") = value
            End Set
        End Property

        Public Property Artist() As String
            Get
                Return CType(Me("Artist"), String)
            End Get
            Set(ByVal value As String)
                Me("Artist") = value
            End Set
        End Property

        Public Property Title() As String
            Get
                Return CType(Me("Title"), String)
            End Get
            Set(ByVal value As String)
                Me("Title") = value
            End Set
        End Property

        Public Property FileType() As String
            Get
                Return CType(Me("FileType"), String)
            End Get
            Set(ByVal value As String)
                Me("FileType") = value
            End Set
        End Property

        Public Property TitleFormat() As String
            Get
                Return CType(Me("TitleFormat"), String)
            End Get
            Set(ByVal value As String)
                Me("TitleFormat") = value
            End Set
        End Property

        ''' <summary>
        ''' Reading Size on a row whose size was never set throws, because an Integer cannot hold
        ''' DBNull.
        ''' </summary>
        Public Property Size() As Integer
            Get
                Return CType(Me("Size"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Size") = value
            End Set
        End Property

        Public Property iFileType() As Integer
            Get
                Return CType(Me("iFileType"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("iFileType") = value
            End Set
        End Property

        Public Property iTitleFormat() As Integer
            Get
                Return CType(Me("iTitleFormat"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("iTitleFormat") = value
            End Set
        End Property
    End Class

End Class
