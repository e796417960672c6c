' Stands in for System.Data.OleDb with the Microsoft Jet provider, which Mono lacks (its
' OleDbConnection constructor throws NotImplementedException): the licence database of
' 003_ZalveVan is an SQLite file, read and written through Mono.Data.Sqlite with the same
' connection, command, data adapter and command builder calls. ZalveVan compiles this file
' itself: Visual Basic takes a type declared in the compilation before the same-named type of
' System.Data.dll, so the OleDb names in its files reach these classes unchanged.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Takes a Jet connection string: Data Source names the database file ("\" read as the path
    ''' separator), Mode=Read opens it read-only; the other Jet keys have no SQLite counterpart.
    ''' </summary>
    Friend NotInheritable Class OleDbConnection
        Inherits DbConnection

        Friend ReadOnly Inner As New SqliteConnection()
        Private c_strConnectionString As String = ""

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return c_strConnectionString
            End Get
            Set(value As String)
                Dim jet As New DbConnectionStringBuilder With {.ConnectionString = value}
                Dim sqlite As New DbConnectionStringBuilder
                sqlite("Data Source") = CStr(jet("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
                sqlite("FailIfMissing") = True
                ' Only the part of Mode before "|" is read: Read|Share Exclusive opens the file
                ' read-only, but nothing here keeps other connections out the way Jet's Share
                ' Exclusive does.
                If jet.ContainsKey("Mode") AndAlso CStr(jet("Mode")).Split("|"c)(0).Trim() = "Read" Then sqlite("Read Only") = True
                Inner.ConnectionString = sqlite.ConnectionString
                c_strConnectionString = value
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Inner.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Friend NotInheritable Class OleDbCommand
        Inherits DbCommand

        Friend ReadOnly Inner As New SqliteCommand()
        Private c_Connection As OleDbConnection

        ''' <summary>
        ''' Only this two-argument constructor exists; System.Data.OleDb.OleDbCommand also offers
        ''' parameterless and text-only ones.
        ''' </summary>
        Public Sub New(ByVal strSQL As String, ByVal connection As OleDbConnection)
            Inner.CommandText = strSQL
            DbConnection = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return Inner.CommandTimeout
            End Get
            Set(value As Integer)
                Inner.CommandTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return Inner.CommandType
            End Get
            Set(value As CommandType)
                Inner.CommandType = value
            End Set
        End Property

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return Inner.UpdatedRowSource
            End Get
            Set(value As UpdateRowSource)
                Inner.UpdatedRowSource = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return c_Connection
            End Get
            Set(value As DbConnection)
                c_Connection = CType(value, OleDbConnection)
                Inner.Connection = If(c_Connection Is Nothing, Nothing, c_Connection.Inner)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Inner.Transaction
            End Get
            Set(value As DbTransaction)
                Inner.Transaction = CType(value, SqliteTransaction)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return Inner.Parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return Inner.CreateParameter()
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return Inner.ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Inner.ExecuteScalar()
        End Function

        Public Overrides Sub Prepare()
            Inner.Prepare()
        End Sub

        Public Overrides Sub Cancel()
            Inner.Cancel()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Friend NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        ''' <summary>Lets the command builder supply a command Update has none for.</summary>
        Public Event RowUpdating As EventHandler(Of RowUpdatingEventArgs)

        ''' <summary>
        ''' Only two constructors are offered; the OleDb adapter's parameterless one and the one
        ''' taking a connection string are missing here.
        ''' </summary>
        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal strSQL As String, ByVal connection As OleDbConnection)
            Me.SelectCommand = New OleDbCommand(strSQL, connection)
        End Sub

        Protected Overrides Sub OnRowUpdating(value As RowUpdatingEventArgs)
            RaiseEvent RowUpdating(Me, value)
        End Sub
    End Class

    ''' <summary>
    ''' Builds INSERT, UPDATE and DELETE from the adapter's SELECT and the key columns SQLite
    ''' reports for it; names are bracketed as in Jet, values passed as parameters.
    ''' </summary>
    Friend NotInheritable Class OleDbCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New(ByVal adapter As OleDbDataAdapter)
            QuotePrefix = "["
            QuoteSuffix = "]"
            DataAdapter = adapter
        End Sub

        Protected Overrides Sub ApplyParameterInfo(parameter As DbParameter, row As DataRow, statementType As StatementType, whereClause As Boolean)
            parameter.DbType = CType(row(SchemaTableColumn.ProviderType), DbType)
        End Sub

        Protected Overrides Function GetParameterName(parameterOrdinal As Integer) As String
            Return "@param" & parameterOrdinal
        End Function

        Protected Overrides Function GetParameterName(parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(parameterOrdinal As Integer) As String
            Return GetParameterName(parameterOrdinal)
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(adapter As DbDataAdapter)
            If adapter Is DataAdapter Then
                RemoveHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            Else
                AddHandler CType(adapter, OleDbDataAdapter).RowUpdating, AddressOf OnRowUpdating
            End If
        End Sub

        Private Sub OnRowUpdating(sender As Object, e As RowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class

End Namespace
