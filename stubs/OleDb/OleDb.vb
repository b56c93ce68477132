' Stand-in for System.Data.OleDb, which Mono leaves unimplemented, and for the Access engine behind
' it, which runs on Windows alone. The site's SQL runs on SQLite through Mono.Data.Sqlite, on the file
' that the connection string's Data Source names (|DataDirectory| being App_Data). Each command loads
' its whole result and lets go of SQLite at once, so a connection or reader left open locks nothing.
' As in OLE DB, every @name or ? placeholder takes the next parameter, whatever its name.
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
    End Enum

    ''' <summary>Lets SqlDataSource controls with ProviderName System.Data.OleDb use this stand-in.</summary>
    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OleDbFactory()

        Public Overrides Function CreateConnection() As DbConnection
            Return New OleDbConnection()
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New OleDbCommand()
        End Function

        Public Overrides Function CreateParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New OleDbDataAdapter()
        End Function
    End Class

    ''' <summary>
    ''' The SqlDataSource that Web.config's tagMapping puts on every page: Mono's DbProviderFactories
    ''' always answers System.Data.OleDb with its own unimplemented factory, whatever the config adds.
    ''' </summary>
    Public Class OleDbSqlDataSource
        Inherits SqlDataSource

        Protected Overrides Function GetDbProviderFactory() As DbProviderFactory
            Return If(ProviderName = "System.Data.OleDb", OleDbFactory.Instance, MyBase.GetDbProviderFactory())
        End Function
    End Class

    Public Class OleDbConnection
        Inherits DbConnection

        Private _state As ConnectionState = ConnectionState.Closed

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String

        ''' <summary>The path of the SQLite file.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Dim builder As New DbConnectionStringBuilder() With {.ConnectionString = ConnectionString}
                Return CStr(builder("Data Source")).Replace("|DataDirectory|", HttpRuntime.AppDomainAppPath & "App_Data/")
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String = ""

        Public Overrides ReadOnly Property ServerVersion As String = "SQLite"

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return _state
            End Get
        End Property

        ''' <summary>
        ''' Open and Close only flip State; the file is first touched when a command runs, whereas
        ''' the real OleDbConnection opens the provider here and throws at once on a bad connection
        ''' string or file.
        ''' </summary>
        Public Overrides Sub Open()
            _state = ConnectionState.Open
        End Sub

        Public Overrides Sub Close()
            _state = ConnectionState.Closed
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' Transactions are refused here, while the real OleDbConnection begins one.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand() With {.Connection = Me}
        End Function
    End Class

    Public Class OleDbCommand
        Inherits DbCommand

        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText As String
        ''' <summary>
        ''' CommandTimeout is stored but never applied, and defaults to 0 instead of the real
        ''' class's 30 seconds; Cancel and Prepare below do nothing.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbTransaction As DbTransaction
        Public Shadows Property Connection As OleDbConnection

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Connection
            End Get
            Set(value As DbConnection)
                Connection = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return CInt(Run(Function(command) command.ExecuteNonQuery()))
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Dim table = Load()
            Return If(table.Rows.Count = 0, Nothing, table.Rows(0)(0))
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Load())
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return New DataTableReader(Load())
        End Function

        ''' <summary>Runs the SQL on a SQLite connection of its own, closed again before returning.</summary>
        Private Function Run(work As Func(Of SqliteCommand, Object)) As Object
            Dim count = 0
            Dim sql = Regex.Replace(CommandText, "'[^']*'|@\w+|\?",
                Function(m)
                    If m.Value.StartsWith("'") Then Return m.Value
                    count += 1
                    Return "@p" & count
                End Function)
            ' Only a TOP at the very start of the text is rewritten, so a TOP in a subquery
            ' reaches SQLite unchanged, where Access would accept it.
            sql = Regex.Replace(sql, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", "SELECT $2 LIMIT $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Using sqlite As New SqliteConnection("Data Source=" & Connection.DataSource), command As New SqliteCommand(sql, sqlite)
                For i = 0 To Math.Min(count, _parameters.Count) - 1
                    Dim value = _parameters(i).Value
                    ' Dates go to SQLite as invariant text, such as 2026-12-24 18:30:00, not as
                    ' the typed values the real provider passes.
                    If TypeOf value Is Date Then value = CDate(value).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                    command.Parameters.AddWithValue("@p" & (i + 1), If(value, DBNull.Value))
                Next
                sqlite.Open()
                Return work(command)
            End Using
        End Function

        ''' <summary>The whole result, each column typed after its values.</summary>
        Private Function Load() As DataTable
            Return CType(Run(
                Function(command)
                    Dim table As New DataTable()
                    Using reader = command.ExecuteReader()
                        Dim rows As New List(Of Object())
                        While reader.Read()
                            Dim values(reader.FieldCount - 1) As Object
                            reader.GetValues(values)
                            rows.Add(values)
                        End While
                        For i = 0 To reader.FieldCount - 1
                            Dim column = i
                            ' Column types come from the values read, not from the table's schema
                            ' as in the real provider: a column with no non-null value becomes
                            ' String, and one mixing types becomes Object.
                            Dim types = rows.Select(Function(r) r(column)).Where(Function(v) Not IsDBNull(v)).Select(Function(v) v.GetType()).Distinct().ToList()
                            Dim name = reader.GetName(i)
                            ' A repeated column name gets its ordinal appended, so a second ID at
                            ' ordinal 3 is named ID3.
                            table.Columns.Add(If(table.Columns.Contains(name), name & i, name), If(types.Count = 1, types(0), If(types.Count = 0, GetType(String), GetType(Object))))
                        Next
                        For Each values In rows
                            table.Rows.Add(values)
                        Next
                    End Using
                    Return table
                End Function), DataTable)
        End Function
    End Class

    ''' <summary>A forward-only reader over a command's loaded result.</summary>
    Public Class OleDbDataReader
        Implements IEnumerable

        ''' <summary>
        ''' Unlike the real OleDbDataReader, this is no DbDataReader: it offers only the indexers,
        ''' Read, HasRows, Close and enumeration, with no FieldCount or typed getters such as
        ''' GetString.
        ''' </summary>
        Private ReadOnly _rows As DataTableReader

        Friend Sub New(table As DataTable)
            _rows = New DataTableReader(table)
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return _rows.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return _rows(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return _rows(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            Return _rows.Read()
        End Function

        Public Sub Close()
            _rows.Close()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _rows.GetEnumerator()
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of DbParameter)

        ''' <summary>
        ''' The OleDbType argument is ignored; the real collection sets the parameter's type from
        ''' it.
        ''' </summary>
        Public Overloads Function Add(parameterName As String, oleDbType As OleDbType) As OleDbParameter
            Dim parameter As New OleDbParameter() With {.ParameterName = parameterName}
            _items.Add(parameter)
            Return parameter
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As OleDbParameter
            Dim parameter As New OleDbParameter() With {.ParameterName = parameterName, .Value = value}
            _items.Add(parameter)
            Return parameter
        End Function

        Public Overrides Function Add(value As Object) As Integer
            _items.Add(CType(value, DbParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each value In values
                Add(value)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, DbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, DbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, CType(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _items.Remove(TryCast(value, DbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = value
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = value
        End Sub
    End Class

    ''' <summary>Fills DataSets from an OleDbCommand.</summary>
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
