' Stand-in for the Access database engine (ACE OLE DB) behind System.Data.OleDb.
' Mono has no OleDb provider, so these classes, compiled into Collec, hand the work to SQLite
' (Mono.Data.Sqlite). They keep what the program relies on from OLE DB: parameters bound by
' position whatever their names, parameters kept when CommandText changes, a reader that stays
' readable after its connection is closed or reassigned, Nothing as NULL, a date given as text
' stored as a date, and true affected-row counts.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        BigInt = 20
        Binary = 128
        [Boolean] = 11
        BStr = 8
        [Char] = 129
        Currency = 6
        [Date] = 7
        DBDate = 133
        [Double] = 5
        [Integer] = 3
        LongVarBinary = 205
        LongVarChar = 201
        LongVarWChar = 203
        [Single] = 4
        SmallInt = 2
        VarBinary = 204
        VarChar = 200
        VarWChar = 202
        WChar = 130
    End Enum

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _sqlite As SqliteConnection
        Private Shared ReadOnly Ouvertes As New List(Of WeakReference)

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                ' Setting the string on an open connection closes it here, whereas
                ' System.Data.OleDb throws InvalidOperationException.
                If State = ConnectionState.Open Then Close()
                _connectionString = If(value, "")
            End Set
        End Property

        ' The file named by "Data Source=", with Windows separators turned into "/"; the Provider
        ' and "Jet OLEDB:" keys mean nothing to SQLite.
        Public Overrides ReadOnly Property DataSource As String
            Get
                For Each part As String In _connectionString.Split(";"c)
                    Dim kv() As String = part.Split(New Char() {"="c}, 2)
                    If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        ' Backslashes become "/" here, whereas OleDb returns the data source
                        ' exactly as written.
                        Return kv(1).Trim().Replace("\", "/")
                    End If
                Next
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Always "SQLite" here, whereas OleDb reports the provider's version.
                Return "SQLite"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If _sqlite Is Nothing Then Return ConnectionState.Closed
                Return _sqlite.State
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If State <> ConnectionState.Open Then Throw New OleDbException("La connexion n'est pas ouverte.")
                Return _sqlite
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Return
            Dim file As String = DataSource
            If file = "" OrElse Not IO.File.Exists(file) Then
                Throw New OleDbException("Fichier de base de données introuvable : " & file)
            End If
            _sqlite = New SqliteConnection("Data Source=" & file & ";Version=3;Pooling=False")
            _sqlite.Open()
            SyncLock Ouvertes
                Ouvertes.Add(New WeakReference(Me))
            End SyncLock
        End Sub

        ' Closes every connection still open, so that the database file may be replaced.
        Public Shared Sub ReleaseObjectPool()
            ' Closes every connection still open, whereas OleDb's ReleaseObjectPool closes no open
            ' connection and only frees pooled resources once they are unused.
            SyncLock Ouvertes
                For Each reference As WeakReference In Ouvertes
                    Dim connexion As OleDbConnection = TryCast(reference.Target, OleDbConnection)
                    If connexion IsNot Nothing Then connexion.Close()
                Next
                Ouvertes.Clear()
            End SyncLock
        End Sub

        Public Overrides Sub Close()
            If _sqlite IsNot Nothing Then
                _sqlite.Close()
                _sqlite.Dispose()
                _sqlite = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' Transactions always throw NotSupportedException here, whereas OleDb starts a
            ' transaction on the provider.
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function
    End Class

    Public Class OleDbException
        Inherits DbException

        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        ''' <summary>
        ''' The timeout is stored but never passed to SQLite, whereas OleDb ends a command that runs
        ''' longer than this many seconds.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        Public Overrides Property DesignTimeVisible As Boolean

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = CType(value, OleDbConnection)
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

        Protected Overrides Property DbTransaction As DbTransaction

        ''' <summary>
        ''' Does nothing here, whereas OleDb tries to cancel the running command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing here, whereas OleDb prepares the command on the provider.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        ' Placeholders ("?" or "@name"), and the "&" that joins texts, outside quotes and brackets,
        ' in their order.
        Private Shared ReadOnly Placeholder As New Regex("'[^']*'|""[^""]*""|\[[^\]]*\]|(\?|@[\p{L}\p{N}_]+)|(&)")

        ' A new SQLite command for each run: the OLE DB command may have changed connection, text
        ' or parameters since the last one. Placeholders become @p0, @p1... bound by position.
        Private Function Build() As SqliteCommand
            If _connection Is Nothing Then Throw New OleDbException("La commande n'a pas de connexion.")
            Dim cmd As SqliteCommand = _connection.Sqlite.CreateCommand()
            Dim n As Integer = 0
            Dim sql As String = CommandText
            If CommandType = CommandType.TableDirect Then sql = "SELECT * FROM [" & sql & "]"
            ' SQLite keeps a value of any type in any column: changing a column's type is only
            ' checked to name a column that exists.
            Dim alter As Match = AlterColumn.Match(sql)
            If alter.Success Then sql = "SELECT " & alter.Groups(2).Value & " FROM " & alter.Groups(1).Value & " LIMIT 0"
            ' The number that the connection's last insert gave its row (SQLite knows Access's
            ' IIf).
            sql = Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
            cmd.CommandText = Placeholder.Replace(sql,
                Function(m As Match)
                    ' Access joins texts with "&" and SQLite with "||", so the sign is rewritten
                    ' outside quotes and brackets.
                    If m.Groups(2).Success Then Return "||"
                    If Not m.Groups(1).Success Then Return m.Value
                    n += 1
                    Return "@p" & (n - 1)
                End Function)
            If n > _parameters.Count Then Throw New OleDbException("Aucune valeur donnée pour un ou plusieurs des paramètres requis.")
            Dim dateColumns As HashSet(Of Integer) = InsertedDateColumns(sql)
            For i As Integer = 0 To n - 1
                Dim v As Object = _parameters(i).Value
                If v Is Nothing Then v = DBNull.Value
                If TypeOf v Is String AndAlso (dateColumns.Contains(i) OrElse _parameters(i).OleDbType = OleDbType.Date) Then
                    Dim d As Date
                    If Date.TryParse(CStr(v), d) Then v = d Else If CStr(v).Trim() = "" Then v = DBNull.Value
                End If
                cmd.Parameters.Add(New SqliteParameter("@p" & i, v))
            Next
            Return cmd
        End Function

        Private Shared ReadOnly AlterColumn As New Regex("^\s*ALTER\s+TABLE\s+(\[[^\]]+\]|\S+)\s+ALTER\s+COLUMN\s+(\[[^\]]+\]|\S+)", RegexOptions.IgnoreCase)
        Private Shared ReadOnly InsertColumns As New Regex("^\s*INSERT\s+INTO\s+(\[[^\]]+\]|\S+?)\s*\((?<cols>[^)]*)\)\s*VALUES", RegexOptions.IgnoreCase)

        ' Positions of the values of an INSERT whose columns are declared as dates: Access turns a
        ' date given as text into a date, so this stand-in does too.
        Private Function InsertedDateColumns(sql As String) As HashSet(Of Integer)
            Dim result As New HashSet(Of Integer)
            Dim m As Match = InsertColumns.Match(sql)
            If Not m.Success Then Return result
            Dim table As String = m.Groups(1).Value.Trim("["c, "]"c)
            Dim dates As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using info As SqliteCommand = _connection.Sqlite.CreateCommand()
                info.CommandText = "PRAGMA table_info(""" & table.Replace("""", """""") & """)"
                Using r As SqliteDataReader = info.ExecuteReader()
                    While r.Read()
                        If CStr(r("type")).ToUpperInvariant().Contains("DATE") Then dates.Add(CStr(r("name")))
                    End While
                End Using
            End Using
            Dim cols() As String = m.Groups("cols").Value.Split(","c)
            For i As Integer = 0 To cols.Length - 1
                If dates.Contains(cols(i).Trim().Trim("["c, "]"c)) Then result.Add(i)
            Next
            Return result
        End Function

        Private Function Run(Of T)(work As Func(Of SqliteCommand, T)) As T
            Try
                Using cmd As SqliteCommand = Build()
                    Return work(cmd)
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Run(Function(cmd) cmd.ExecuteNonQuery())
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Dim table As DataTable = Run(AddressOf Load)
            If table.Rows.Count = 0 OrElse table.Columns.Count = 0 Then Return Nothing
            Return table.Rows(0)(0)
        End Function

        ' The rows are read at once, so the reader outlives its connection.
        Private Shared Function Load(cmd As SqliteCommand) As DataTable
            Dim table As New DataTable()
            Using r As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To r.FieldCount - 1
                    Dim type As Type = GetType(Object)
                    Try
                        type = r.GetFieldType(i)
                    Catch ex As Exception
                    End Try
                    If type Is GetType(Long) Then type = GetType(Integer)
                    Dim column As New DataColumn("c" & i, GetType(Object)) With {.Caption = r.GetName(i)}
                    column.ExtendedProperties("type") = type
                    table.Columns.Add(column)
                Next
                Dim values(r.FieldCount - 1) As Object
                While r.Read()
                    For i As Integer = 0 To r.FieldCount - 1
                        values(i) = ReadValue(r, i)
                    Next
                    table.Rows.Add(values)
                End While
            End Using
            Return table
        End Function

        ' SQLite's own type of each value; a text that a date column cannot parse stays text.
        Private Shared Function ReadValue(r As SqliteDataReader, i As Integer) As Object
            If r.IsDBNull(i) Then Return DBNull.Value
            Try
                Dim v As Object = r.GetValue(i)
                If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then Return CInt(v)
                Return v
            Catch ex As FormatException
                Return r.GetString(i)
            End Try
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Run(AddressOf Load))
        End Function

        ''' <summary>
        ''' The behaviour is ignored here, so CommandBehavior.CloseConnection leaves the connection
        ''' open, unlike OleDb.
        ''' </summary>
        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Return ExecuteReader()
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader()
        End Function
    End Class

    ' Holds the rows of one query; reading it needs no connection.
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _table As DataTable
        Private _row As Integer = -1
        Private _closed As Boolean

        Friend Sub New(table As DataTable)
            _table = table
        End Sub

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _table.Rows.Count > 0
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            ' A closed reader returns False here, whereas OleDb throws InvalidOperationException
            ' when Read is called after Close.
            If _closed OrElse _row >= _table.Rows.Count Then Return False
            _row += 1
            Return _row < _table.Rows.Count
        End Function

        Public Overrides Sub Close()
            _closed = True
        End Sub

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _table.Columns.Count
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return -1
            End Get
        End Property

        Public Overrides Function NextResult() As Boolean
            Return False
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _table.Columns(ordinal).Caption
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            For Each column As DataColumn In _table.Columns
                If String.Equals(column.Caption, name, StringComparison.OrdinalIgnoreCase) Then Return column.Ordinal
            Next
            Throw New IndexOutOfRangeException(name)
        End Function

        ' The column's declared type in the database.
        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return CType(_table.Columns(ordinal).ExtendedProperties("type"), Type)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return GetFieldType(ordinal).Name
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            If _row < 0 OrElse _row >= _table.Rows.Count Then Throw New InvalidOperationException("Aucune donnée pour la ligne courante.")
            Return _table.Rows(_row)(ordinal)
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return GetValue(ordinal) Is DBNull.Value
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Dim data() As Byte = CType(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return data.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            Array.Copy(data, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Dim data() As Char = GetString(ordinal).ToCharArray()
            If buffer Is Nothing Then Return data.Length
            Dim n As Integer = CInt(Math.Max(0, Math.Min(length, data.Length - dataOffset)))
            Array.Copy(data, dataOffset, buffer, bufferOffset, n)
            Return n
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private _type As OleDbType = OleDbType.VarWChar

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The type stays VarWChar here whatever the value, whereas OleDb infers OleDbType from the
        ''' value given.
        ''' </summary>
        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType, Optional size As Integer = 0, Optional sourceColumn As String = Nothing)
            ParameterName = name
            _type = dataType
            Me.Size = size
            Me.SourceColumn = sourceColumn
        End Sub

        ' The form of the designer's parameters.
        Public Sub New(name As String, dataType As OleDbType, size As Integer, direction As ParameterDirection, precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion, sourceColumnNullMapping As Boolean, value As Object)
            ' Precision and scale are dropped here, whereas OleDb keeps them on the parameter.
            Me.New(name, dataType, size, sourceColumn)
            Me.Direction = direction
            Me.SourceVersion = sourceVersion
            Me.SourceColumnNullMapping = sourceColumnNullMapping
            Me.Value = value
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _type
            End Get
            Set(value As OleDbType)
                _type = value
            End Set
        End Property

        ''' <summary>
        ''' DbType is independent of OleDbType here, whereas in OleDb setting one changes the other.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean = True
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)

        Friend Sub New()
        End Sub

        Public Overloads Function Add(parameter As OleDbParameter) As OleDbParameter
            _items.Add(parameter)
            Return parameter
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType, Optional size As Integer = 0, Optional sourceColumn As String = Nothing) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType, size, sourceColumn))
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, value))
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(value As OleDbParameter)
                _items(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(name As String) As OleDbParameter
            Get
                Return _items(IndexOf(name))
            End Get
            Set(value As OleDbParameter)
                _items(IndexOf(name)) = value
            End Set
        End Property

        Public Overloads Overrides Function Add(value As Object) As Integer
            _items.Add(CType(value, OleDbParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub Remove(value As Object)
            _items.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        ' Raised after each row that Update writes, on the connection that wrote it.
        Public Event RowUpdated As OleDbRowUpdatedEventHandler

        Protected Overrides Function CreateRowUpdatedEvent(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As Common.DataTableMapping) As RowUpdatedEventArgs
            Return New OleDbRowUpdatedEventArgs(dataRow, command, statementType, tableMapping)
        End Function

        Protected Overrides Sub OnRowUpdated(value As RowUpdatedEventArgs)
            RaiseEvent RowUpdated(Me, CType(value, OleDbRowUpdatedEventArgs))
        End Sub
    End Class

    Public Delegate Sub OleDbRowUpdatedEventHandler(sender As Object, e As OleDbRowUpdatedEventArgs)

    Public NotInheritable Class OleDbRowUpdatedEventArgs
        Inherits RowUpdatedEventArgs

        Public Sub New(dataRow As DataRow, command As IDbCommand, statementType As StatementType, tableMapping As Common.DataTableMapping)
            MyBase.New(dataRow, command, statementType, tableMapping)
        End Sub

        Public Shadows ReadOnly Property Command As OleDbCommand
            Get
                Return CType(MyBase.Command, OleDbCommand)
            End Get
        End Property
    End Class

End Namespace
