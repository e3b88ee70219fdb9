' Stand-in for the database engines the programs use: the Access database engine (ACE OLE DB
' provider) behind System.Data.OleDb and SQL Server behind System.Data.SqlClient. The base
' classes below do the work of both on SQLite through Mono.Data.Sqlite; OleDb.vb and
' SqlClient.vb put the framework's names on them. One database is one SQLite file (rollback
' journal, no pooling, no lock held once closed): an Access site is the file its Data Source
' names, a SQL Server catalog X is Database\X.mdf beside the program. The statement rewrites
' cover what the programs send and SQLite lacks.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.DatabaseEngine

    ''' <summary>
    ''' A connection to one database file, or to an Excel workbook read whole on Open.
    ''' </summary>
    Public MustInherit Class EngineConnection
        Inherits DbConnection

        Private ConnectionText As String = ""
        Private OpenState As ConnectionState = ConnectionState.Closed
        Friend Sqlite As SqliteConnection
        Friend Workbook As DataSet
        Friend FilePath As String

        ''' <summary>
        ''' The file behind the connection string, or Nothing for a server's master database.
        ''' </summary>
        Protected MustOverride Function DatabaseFile(ByVal Keys As DbConnectionStringBuilder) As String
        Friend MustOverride ReadOnly Property BindsByName As Boolean

        Friend Shared ReadOnly Property ProgramFolder As String
            Get
                Return IO.Path.GetDirectoryName(GetType(EngineConnection).Assembly.Location)
            End Get
        End Property

        Friend Shared Function LocalPath(ByVal Path As String) As String
            Return Path.Replace("\"c, "/"c)
        End Function

        Public Overrides Property ConnectionString As String
            Get
                Return ConnectionText
            End Get
            Set(value As String)
                ConnectionText = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return OpenState
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return IO.Path.GetFileNameWithoutExtension(If(FilePath, "master"))
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return FilePath
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Always "SQLite" here, whereas the framework connections report the version of
                ' the provider or server they are connected to.
                Return "SQLite"
            End Get
        End Property

        Public Overrides Sub Open()
            If OpenState = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim Keys As New DbConnectionStringBuilder With {.ConnectionString = ConnectionText}
            FilePath = DatabaseFile(Keys)
            If FilePath IsNot Nothing AndAlso Not IO.File.Exists(FilePath) Then Throw New IO.FileNotFoundException($"Could not find file '{FilePath}'.", FilePath)
            If Keys.ContainsKey("Extended Properties") AndAlso Keys("Extended Properties").ToString.StartsWith("Excel", StringComparison.OrdinalIgnoreCase) Then
                Workbook = ExcelWorkbook.Read(FilePath)
            Else
                Sqlite = New SqliteConnection(SqliteConnectionString(If(FilePath, ":memory:"), True))
                Sqlite.Open()
            End If
            OpenState = ConnectionState.Open
        End Sub

        Public Overrides Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
            Workbook = Nothing
            OpenState = ConnectionState.Closed
        End Sub

        Friend Shared Function SqliteConnectionString(ByVal File As String, ByVal FailIfMissing As Boolean) As String
            Dim Keys As New DbConnectionStringBuilder From {{"Data Source", File}, {"FailIfMissing", FailIfMissing}, {"Pooling", False}, {"Journal Mode", "Delete"}}
            Return Keys.ConnectionString
        End Function

        ''' <summary>
        ''' Creates an empty database file; an existing one is an error, as in both engines.
        ''' </summary>
        Friend Shared Sub CreateDatabaseFile(ByVal File As String)
            If IO.File.Exists(File) Then Throw New InvalidOperationException($"Database '{IO.Path.GetFileNameWithoutExtension(File)}' already exists.")
            Using Connection As New SqliteConnection(SqliteConnectionString(File, False))
                Connection.Open()
                Using Command As SqliteCommand = Connection.CreateCommand()
                    Command.CommandText = "PRAGMA user_version = 1"
                    Command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' Transactions are not available: BeginTransaction throws NotSupportedException here,
            ' while the real OleDb and SqlClient connections start a transaction.
            Throw New NotSupportedException()
        End Function

        Public Overrides Sub ChangeDatabase(databaseName As String)
            ' Throws here, whereas a real SqlConnection switches the open connection to the named
            ' catalog.
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function CreateDbCommand() As DbCommand
            ' CreateCommand on this connection throws. The framework connections return a new
            ' command of their own type bound to themselves, so commands here must be built with
            ' their constructors.
            Throw New NotSupportedException()
        End Function
    End Class

    ''' <summary>
    ''' A statement on an EngineConnection. Values are bound as the provider does: by position
    ''' for OleDb (each ? or @name in turn), by name for SqlClient.
    ''' </summary>
    Public MustInherit Class EngineCommand
        Inherits DbCommand

        Private ReadOnly ParameterList As EngineParameterCollection
        Private Linked As EngineConnection

        Protected Sub New(ByVal Parameters As EngineParameterCollection, ByVal Text As String, ByVal Connection As EngineConnection)
            ParameterList = Parameters
            CommandText = Text
            Linked = Connection
        End Sub

        Public Overrides Property CommandText As String
        ''' <summary>
        ''' The timeout is kept but never read. A statement here is never stopped after this many
        ''' seconds, unlike in the framework commands.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        ' A data adapter runs its commands with ExecuteNonQuery; no command here returns rows
        ' to write back into the saved row.
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        Protected Overrides Property DbTransaction As DbTransaction

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Linked
            End Get
            Set(value As DbConnection)
                Linked = CType(value, EngineConnection)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return ParameterList
            End Get
        End Property

        ''' <summary>
        ''' Does nothing, whereas the framework commands try to stop a statement that is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing here; each execution translates and binds the statement anew instead.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            ' CreateParameter throws here, unlike the framework commands, which return a new
            ' parameter of their own type.
            Throw New NotSupportedException()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            If ServerStatement() Then Return -1
            Return Run(Function(Command) Command.ExecuteNonQuery())
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return EngineValue(Run(Function(Command) Command.ExecuteScalar()))
        End Function

        ''' <summary>
        ''' The rows are read whole into a table, with the engines' types: integers as Int32.
        ''' </summary>
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            If OpenConnection().Workbook IsNot Nothing Then Return ExcelWorkbook.SheetTable(Linked.Workbook, CommandText).CreateDataReader()
            Return Run(Function(Command)
                           Dim Table As New DataTable
                           Using Reader As SqliteDataReader = Command.ExecuteReader()
                               For i As Integer = 0 To Reader.FieldCount - 1
                                   Dim FieldType As Type = Reader.GetFieldType(i)
                                   Table.Columns.Add(Reader.GetName(i), If(FieldType Is GetType(Long), GetType(Integer), FieldType))
                               Next
                               While Reader.Read()
                                   Dim Values(Reader.FieldCount - 1) As Object
                                   For i As Integer = 0 To Reader.FieldCount - 1
                                       Values(i) = EngineValue(Reader.GetValue(i))
                                   Next
                                   Table.Rows.Add(Values)
                               End While
                           End Using
                           Return Table.CreateDataReader()
                       End Function)
        End Function

        Private Shared Function EngineValue(ByVal Value As Object) As Object
            Return If(TypeOf Value Is Long, CInt(Value), Value)
        End Function

        Private Function OpenConnection() As EngineConnection
            If Linked Is Nothing OrElse Linked.State <> ConnectionState.Open Then Throw New InvalidOperationException("The command requires an open and available Connection.")
            Return Linked
        End Function

        Private Function Run(Of T)(ByVal Work As Func(Of SqliteCommand, T)) As T
            Using Command As SqliteCommand = OpenConnection().Sqlite.CreateCommand()
                Command.CommandText = Translate(Command)
                Return Work(Command)
            End Using
        End Function

        ''' <summary>
        ''' Statements about the server rather than the data: CREATE DATABASE makes the catalog
        ''' file, BACKUP DATABASE copies it, logins, users and roles are accepted.
        ''' </summary>
        Private Function ServerStatement() As Boolean
            Dim Create As Match = Regex.Match(CommandText, "^\s*CREATE\s+DATABASE\s+\[?(\w+)\]?", RegexOptions.IgnoreCase)
            If Create.Success Then
                OpenConnection()
                EngineConnection.CreateDatabaseFile($"{EngineConnection.ProgramFolder}/Database/{Create.Groups(1).Value}.mdf")
                Return True
            End If
            Dim Backup As Match = Regex.Match(CommandText, "^\s*BACKUP\s+DATABASE\s+\S+\s+TO\s+DISK\s*=\s*(@\w+)", RegexOptions.IgnoreCase)
            If Backup.Success Then
                IO.File.Copy(OpenConnection().FilePath, EngineConnection.LocalPath(CStr(ParameterList(ParameterList.IndexOf(Backup.Groups(1).Value)).Value)), True)
                Return True
            End If
            ' These statements are accepted and do nothing, so no login, user or role membership
            ' is recorded. SQL Server creates them.
            Return Regex.IsMatch(CommandText, "^\s*(CREATE\s+(LOGIN|USER)\s|EXEC(UTE)?\s+sp_addrolemember\s)", RegexOptions.IgnoreCase)
        End Function

        Private Shared ReadOnly Tokens As New Regex("'(?:[^']|'')*'|#(\d{1,2})/(\d{1,2})/(\d{4})#|CONVERT\s*\(\s*DATETIME\s*,\s*'(\d{4})(\d{2})(\d{2})'\s*\)|@@IDENTITY|SCOPE_IDENTITY\s*\(\s*\)|\b(?:GETDATE|NOW)\s*\(\s*\)|\?|@\w+", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' The statement in SQLite's words, with its parameter values bound to Command.
        ''' </summary>
        Private Function Translate(ByVal Command As SqliteCommand) As String
            Dim Position As Integer = 0
            Dim Sql As String = Tokens.Replace(CommandText,
                Function(m)
                    If m.Value.StartsWith("'") Then Return m.Value
                    ' Access #M/d/yyyy# and T-SQL CONVERT(DATETIME,'yyyyMMdd') dates.
                    If m.Groups(1).Success Then Return $"'{m.Groups(3).Value}-{m.Groups(1).Value.PadLeft(2, "0"c)}-{m.Groups(2).Value.PadLeft(2, "0"c)}'"
                    If m.Groups(4).Success Then Return $"'{m.Groups(4).Value}-{m.Groups(5).Value}-{m.Groups(6).Value}'"
                    If m.Value.StartsWith("@@") OrElse m.Value.ToUpper.StartsWith("SCOPE") Then Return "last_insert_rowid()"
                    If m.Value.EndsWith(")") Then Return "(datetime('now','localtime'))"
                    Dim Index As Integer = If(Linked.BindsByName, ParameterList.IndexOf(m.Value), Position)
                    Position += 1
                    If Index < 0 OrElse Index >= ParameterList.Count Then Throw New InvalidOperationException(If(Linked.BindsByName, $"Must declare the scalar variable ""{m.Value}"".", "No value given for one or more required parameters."))
                    Return "@p" & Index
                End Function)
            Sql = Regex.Replace(Sql, "^(\s*SELECT\s+)TOP\s+(\d+)\s+(.*)$", "$1$3 LIMIT $2", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Sql = Regex.Replace(Sql, "^(\s*INSERT\s+)(?!INTO\s)", "$1INTO ", RegexOptions.IgnoreCase)
            If Regex.IsMatch(Sql, "^\s*CREATE\s+TABLE\s", RegexOptions.IgnoreCase) Then
                ' Counter and identity keys number themselves; text compares as both engines do,
                ' without regard to case.
                Sql = Regex.Replace(Sql, "\b(COUNTER|INT\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\))\s+PRIMARY\s+KEY\b", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
                Sql = Regex.Replace(Sql, "(?<!\[)\b(TEXT|MEMO|N?VARCHAR|N?CHAR)\b(\s*\(\s*\d+\s*\))?(\s*\(\s*MAX\s*\))?", "$1$2 COLLATE NOCASE", RegexOptions.IgnoreCase)
            End If
            For i As Integer = 0 To ParameterList.Count - 1
                Dim Value As Object = ParameterList(i).Value
                If Value Is Nothing Then Throw New InvalidOperationException($"The parameterized query expects the parameter '{ParameterList(i).ParameterName}', which was not supplied.")
                ' Dates are stored as the wall-clock time they show, whatever their Kind.
                If TypeOf Value Is Date Then Value = Date.SpecifyKind(CDate(Value), DateTimeKind.Unspecified)
                Command.Parameters.Add(New SqliteParameter("@p" & i, Value))
            Next
            Return Sql
        End Function
    End Class

    ''' <summary>
    ''' The framework's data adapter (Fill, and Update row by row with its checks), with the
    ''' provider's command type on its four commands.
    ''' </summary>
    Public MustInherit Class EngineDataAdapter(Of TCommand As EngineCommand)
        Inherits DbDataAdapter

        Public Shadows Property SelectCommand As TCommand
            Get
                Return CType(MyBase.SelectCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As TCommand
            Get
                Return CType(MyBase.InsertCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As TCommand
            Get
                Return CType(MyBase.UpdateCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As TCommand
            Get
                Return CType(MyBase.DeleteCommand, TCommand)
            End Get
            Set(value As TCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

    Public Class EngineParameter
        Inherits DbParameter

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        ''' <summary>
        ''' Does nothing here, whereas the framework parameters go back to inferring their type from
        ''' Value.
        ''' </summary>
        Public Overrides Sub ResetDbType()
        End Sub
    End Class

    ''' <summary>
    ''' The parameters of a command, in the order they were added; names are found without
    ''' regard to case or the leading @.
    ''' </summary>
    Public MustInherit Class EngineParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly Items As New List(Of DbParameter)

        Protected Function AddParameter(Of T As EngineParameter)(ByVal Parameter As T) As T
            Items.Add(Parameter)
            Return Parameter
        End Function

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return Items
            End Get
        End Property

        Public Overrides Function Add(value As Object) As Integer
            ' Nothing and parameters of any provider are accepted here. The framework collections
            ' throw ArgumentNullException for Nothing and InvalidCastException for a parameter of
            ' another provider's type.
            Items.Add(CType(value, DbParameter))
            Return Items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each Value As Object In values
                Add(Value)
            Next
        End Sub

        Public Overrides Sub Clear()
            Items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return Items.Contains(TryCast(value, DbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(Items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return Items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return Items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            ' A name that is not in the collection gives IndexOf -1, so Items(-1) throws
            ' ArgumentOutOfRangeException; the framework collections throw
            ' IndexOutOfRangeException. RemoveAt and SetParameter by name act the same way.
            Return Items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return Items.IndexOf(TryCast(value, DbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return Items.FindIndex(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), parameterName.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            Items.Insert(index, CType(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            Items.Remove(TryCast(value, DbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            Items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            Items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            Items(index) = value
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            Items(IndexOf(parameterName)) = value
        End Sub
    End Class

End Namespace
