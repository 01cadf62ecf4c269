' STAND-IN for Microsoft SQL Server Compact (System.Data.SqlServerCe), which no package registry serves.
' It keeps the classes and members that JalnoRo.Database calls and hands the work on to SQLite through
' Mono.Data.Sqlite: the .sdf file is a SQLite database file. The T-SQL of SQL Server CE that SQLite does
' not take is translated (IDENTITY columns, @@IDENTITY/SCOPE_IDENTITY(), ADD CONSTRAINT ... PRIMARY KEY,
' sysobjects, ISNULL, GETDATE()), and column values come back typed as SQL Server CE gives them.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public NotInheritable Class SqlCeConnection
        Inherits DbConnection

        Friend ReadOnly Inner As New SqliteConnection
        Private _ConnectionString As String = ""
        Friend CurrentTransaction As SqlCeTransaction

        Public Sub New()
        End Sub

        ''' <summary>Takes the Data Source of an SQL Server CE connection string; the password and other
        ''' SQL Server CE options have no SQLite counterpart.</summary>
        Public Overrides Property ConnectionString As String
            Get
                Return _ConnectionString
            End Get
            Set(ByVal value As String)
                _ConnectionString = value
                Dim b As New DbConnectionStringBuilder With {.ConnectionString = value}
                Dim file As String = ""
                If b.ContainsKey("Data Source") Then file = CStr(b("Data Source"))
                If IO.Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
                Inner.ConnectionString = "Data Source=" & file & ";Version=3;BinaryGUID=False;"
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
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

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException("SQL Server CE has one database per file.")
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Overrides Sub Open()
            ' When the Data Source file does not exist, SQLite creates an empty database file on
            ' Open, whereas SQL Server CE fails to open a missing .sdf file.
            Inner.Open()
        End Sub

        Public Shadows Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As SqlCeTransaction
            Return CType(BeginDbTransaction(isolationLevel), SqlCeTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' The isolationLevel argument is dropped, and IsolationLevel always reports
            ' ReadCommitted, whereas SQL Server CE begins and reports the level asked for.
            CurrentTransaction = New SqlCeTransaction(Me, Inner.BeginTransaction())
            Return CurrentTransaction
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlCeCommand("", Me)
        End Function
    End Class

    Public NotInheritable Class SqlCeTransaction
        Inherits DbTransaction

        Private ReadOnly _Connection As SqlCeConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal transaction As SqliteTransaction)
            _Connection = connection
            Inner = transaction
        End Sub

        Public Shadows ReadOnly Property Connection As SqlCeConnection
            Get
                Return _Connection
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _Connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.ReadCommitted
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
            If _Connection.CurrentTransaction Is Me Then _Connection.CurrentTransaction = Nothing
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
            If _Connection.CurrentTransaction Is Me Then _Connection.CurrentTransaction = Nothing
        End Sub
    End Class

    Public NotInheritable Class SqlCeCommand
        Inherits DbCommand

        Private _Connection As SqlCeConnection
        Private _Transaction As SqlCeTransaction
        Private ReadOnly _Parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            _Connection = connection
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction)
            Me.New(commandText, connection)
            _Transaction = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As SqlCeConnection
            Get
                Return _Connection
            End Get
            Set(ByVal value As SqlCeConnection)
                _Connection = value
            End Set
        End Property

        Public Shadows Property Transaction As SqlCeTransaction
            Get
                Return _Transaction
            End Get
            Set(ByVal value As SqlCeTransaction)
                _Transaction = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return _Parameters
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _Connection
            End Get
            Set(ByVal value As DbConnection)
                _Connection = CType(value, SqlCeConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _Transaction
            End Get
            Set(ByVal value As DbTransaction)
                _Transaction = CType(value, SqlCeTransaction)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _Parameters
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd = CreateInner()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Public Shadows Function ExecuteReader() As SqlCeDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As SqlCeDataReader
            Dim cmd = CreateInner()
            Return New SqlCeDataReader(cmd.ExecuteReader(behavior), cmd)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Private Function CreateInner() As SqliteCommand
            If _Connection Is Nothing Then Throw New InvalidOperationException("The command has no connection.")
            ' Any CommandType but Text throws, TableDirect included, though SQL Server CE runs
            ' TableDirect commands by opening the named table.
            If CommandType <> CommandType.Text Then Throw New NotSupportedException("SQL Server CE runs no stored procedures.")
            Dim cmd As New SqliteCommand(Translate(CommandText), _Connection.Inner)
            If _Transaction IsNot Nothing Then cmd.Transaction = _Transaction.Inner
            For Each p As SqlCeParameter In _Parameters
                Dim v As Object = p.Value
                If v Is Nothing Then v = DBNull.Value
                ' Decimal values go to SQLite as Double, so digits beyond about 15 significant
                ' places are rounded, where SQL Server CE stores numeric and money values exactly;
                ' 12345678901234567.89, for example, does not come back unchanged.
                If TypeOf v Is Decimal Then v = CDbl(v)
                Dim sp As New SqliteParameter(p.ParameterName, v)
                If Not TypeOf v Is DBNull Then
                    Select Case p.SqlDbType
                        Case SqlDbType.DateTime : sp.DbType = DbType.DateTime : sp.Value = Convert.ToDateTime(v, CultureInfo.CurrentCulture)
                        Case SqlDbType.Bit : sp.DbType = DbType.Int32 : sp.Value = If(Convert.ToBoolean(v, CultureInfo.CurrentCulture), 1, 0)
                        Case SqlDbType.Float : If IsNumericValue(v) Then sp.DbType = DbType.Double
                        Case SqlDbType.UniqueIdentifier : sp.DbType = DbType.String : sp.Value = v.ToString
                    End Select
                End If
                cmd.Parameters.Add(sp)
            Next
            Return cmd
        End Function

        Private Shared Function IsNumericValue(ByVal v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Single
        End Function

        ''' <summary>Rewrites the SQL Server CE dialect that SQLite does not take.</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            ' The IDENTITY rewrite drops seed and increment, so Id int NOT NULL IDENTITY(100,5)
            ' becomes Id INTEGER NOT NULL PRIMARY KEY AUTOINCREMENT and numbers rows 1, 2, 3
            ' rather than 100, 105, 110. A primary key added by ALTER TABLE becomes a unique
            ' index, which, unlike SQL Server CE's primary key, lets its columns hold NULL.
            Const opts As RegexOptions = RegexOptions.IgnoreCase
            ' An identity column becomes SQLite's auto-numbered rowid key.
            sql = Regex.Replace(sql, "\b\w+(\s+NOT\s+NULL)?\s+IDENTITY\s*\(\s*\d+\s*,\s*\d+\s*\)", "INTEGER$1 PRIMARY KEY AUTOINCREMENT", opts)
            ' A primary key added afterwards is a unique index in SQLite (an identity column already is the key).
            sql = Regex.Replace(sql, "ALTER\s+TABLE\s+(\S+)\s+ADD\s+CONSTRAINT\s+(\S+)\s+PRIMARY\s+KEY\s*(\([^)]*\))",
                                "CREATE UNIQUE INDEX IF NOT EXISTS $2 ON $1 $3", opts)
            ' last_insert_rowid() gives the rowid of the connection's latest insert into any table
            ' with a rowid, even one without an identity column, whereas SQL Server CE's
            ' @@IDENTITY is NULL after an insert that made no identity value.
            sql = Regex.Replace(sql, "@@IDENTITY|SCOPE_IDENTITY\s*\(\s*\)", "last_insert_rowid()", opts)
            sql = Regex.Replace(sql, "FROM\s+sysobjects\s+WHERE\s+xtype\s*=\s*'U'", "FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite_%'", opts)
            sql = Regex.Replace(sql, "\bISNULL\s*\(", "IFNULL(", opts)
            ' datetime('now','localtime') gives local time as text to the whole second, so the
            ' fractions of a second that SQL Server CE's GETDATE() keeps are lost.
            sql = Regex.Replace(sql, "\bGETDATE\s*\(\s*\)", "datetime('now','localtime')", opts)
            Return sql
        End Function
    End Class

    Public NotInheritable Class SqlCeParameter
        Inherits DbParameter

        Private _SqlDbType As SqlDbType = SqlDbType.NVarChar
        Private _Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
            ' The type inferred from the value differs from SQL Server CE, which gives Int for
            ' Integer and Decimal for Decimal. Here Integer gives BigInt and Decimal gives Float,
            ' and values of other types, such as Short or Byte(), keep NVarChar.
            If TypeOf value Is Decimal OrElse TypeOf value Is Double Then _SqlDbType = SqlDbType.Float
            If TypeOf value Is Integer OrElse TypeOf value Is Long Then _SqlDbType = SqlDbType.BigInt
            If TypeOf value Is Date Then _SqlDbType = SqlDbType.DateTime
            If TypeOf value Is Boolean Then _SqlDbType = SqlDbType.Bit
            If TypeOf value Is Guid Then _SqlDbType = SqlDbType.UniqueIdentifier
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
            Me.ParameterName = parameterName
            _SqlDbType = dbType
        End Sub

        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal sourceColumn As String)
            Me.New(parameterName, dbType)
            Me.Size = size
            Me.SourceColumn = sourceColumn
        End Sub

        Public Property SqlDbType As SqlDbType
            Get
                Return _SqlDbType
            End Get
            Set(ByVal value As SqlDbType)
                _SqlDbType = value
            End Set
        End Property

        Public Overrides Property DbType As DbType
            Get
                Select Case _SqlDbType
                    Case SqlDbType.BigInt : Return DbType.Int64
                    Case SqlDbType.Int : Return DbType.Int32
                    Case SqlDbType.Bit : Return DbType.Boolean
                    Case SqlDbType.DateTime : Return DbType.DateTime
                    Case SqlDbType.Float : Return DbType.Double
                    Case SqlDbType.Decimal, SqlDbType.Money : Return DbType.Decimal
                    Case SqlDbType.UniqueIdentifier : Return DbType.Guid
                    Case SqlDbType.Binary, SqlDbType.VarBinary, SqlDbType.Image : Return DbType.Binary
                    Case Else : Return DbType.String
                End Select
            End Get
            Set(ByVal value As DbType)
                Select Case value
                    Case DbType.Int64 : _SqlDbType = SqlDbType.BigInt
                    Case DbType.Int32, DbType.Int16 : _SqlDbType = SqlDbType.Int
                    Case DbType.Boolean : _SqlDbType = SqlDbType.Bit
                    Case DbType.DateTime, DbType.Date : _SqlDbType = SqlDbType.DateTime
                    Case DbType.Double, DbType.Single : _SqlDbType = SqlDbType.Float
                    Case DbType.Decimal, DbType.Currency : _SqlDbType = SqlDbType.Decimal
                    Case DbType.Guid : _SqlDbType = SqlDbType.UniqueIdentifier
                    Case DbType.Binary : _SqlDbType = SqlDbType.VarBinary
                    Case Else : _SqlDbType = SqlDbType.NVarChar
                End Select
            End Set
        End Property

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Shadows Property Precision As Byte
        Public Shadows Property Scale As Byte

        Public Overrides Property Value As Object
            Get
                Return _Value
            End Get
            Set(ByVal value As Object)
                _Value = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _SqlDbType = SqlDbType.NVarChar
        End Sub
    End Class

    Public NotInheritable Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _Items As New List(Of SqlCeParameter)

        Public Overloads Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
            _Items.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal parameterName As String, ByVal type As SqlDbType, ByVal size As Integer, ByVal sourceColumn As String) As SqlCeParameter
            Return Add(New SqlCeParameter(parameterName, type, size, sourceColumn))
        End Function

        Public Overloads Overrides Function Add(ByVal value As Object) As Integer
            _Items.Add(CType(value, SqlCeParameter))
            Return _Items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _Items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _Items
            End Get
        End Property

        Public Overrides Sub Clear()
            _Items.Clear()
        End Sub

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_Items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _Items.Insert(index, CType(value, SqlCeParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _Items.Remove(CType(value, SqlCeParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _Items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _Items.RemoveAt(IndexOf(parameterName))
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _Items.Contains(TryCast(value, SqlCeParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _Items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _Items.IndexOf(TryCast(value, SqlCeParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _Items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _Items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _Items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _Items(index) = CType(value, SqlCeParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _Items(IndexOf(parameterName)) = CType(value, SqlCeParameter)
        End Sub

        Public Shadows ReadOnly Property Item(ByVal index As Integer) As SqlCeParameter
            Get
                Return _Items(index)
            End Get
        End Property

        Public Shadows ReadOnly Property Item(ByVal parameterName As String) As SqlCeParameter
            Get
                Return _Items(IndexOf(parameterName))
            End Get
        End Property
    End Class

    ''' <summary>Reads SQLite rows with the column types SQL Server CE gives for the declared column types.</summary>
    Public NotInheritable Class SqlCeDataReader
        Inherits DbDataReader

        Private ReadOnly _Inner As SqliteDataReader
        Private ReadOnly _Command As SqliteCommand

        Friend Sub New(ByVal inner As SqliteDataReader, ByVal command As SqliteCommand)
            _Inner = inner
            _Command = command
        End Sub

        Private Shared Function CeType(ByVal declared As String) As Type
            Dim t As String = Regex.Replace(If(declared, "").ToLowerInvariant(), "\(.*$", "").Trim()
            Select Case t
                Case "bigint", "integer" : Return GetType(Long)
                Case "int" : Return GetType(Integer)
                Case "smallint" : Return GetType(Short)
                Case "tinyint" : Return GetType(Byte)
                Case "bit" : Return GetType(Boolean)
                Case "datetime" : Return GetType(Date)
                Case "numeric", "decimal", "money" : Return GetType(Decimal)
                Case "float", "real" : Return GetType(Double)
                Case "nvarchar", "nchar", "ntext", "varchar", "char", "text" : Return GetType(String)
                Case "uniqueidentifier" : Return GetType(Guid)
                Case "image", "varbinary", "binary" : Return GetType(Byte())
            End Select
            Return Nothing
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Dim t = CeType(_Inner.GetDataTypeName(ordinal))
            If t IsNot Nothing Then Return t
            Return _Inner.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Dim v As Object = _Inner.GetValue(ordinal)
            Dim t = CeType(_Inner.GetDataTypeName(ordinal))
            If t Is Nothing OrElse v Is Nothing OrElse TypeOf v Is DBNull OrElse t.IsInstanceOfType(v) Then Return v
            If t Is GetType(Guid) Then Return New Guid(v.ToString)
            If t Is GetType(Boolean) Then Return Convert.ToInt64(v, CultureInfo.InvariantCulture) <> 0
            If t Is GetType(Date) AndAlso TypeOf v Is String Then Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            Return Convert.ChangeType(v, t, CultureInfo.InvariantCulture)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim tb = _Inner.GetSchemaTable()
            If tb Is Nothing Then Return Nothing
            tb.Columns("DataType").ReadOnly = False
            For i = 0 To tb.Rows.Count - 1
                tb.Rows(i)("DataType") = GetFieldType(i)
            Next
            Return tb
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Sub Close()
            _Inner.Close()
            _Command.Dispose()
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _Inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _Inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _Inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _Inner.RecordsAffected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return _Inner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return _Inner.NextResult()
        End Function

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return _Inner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return _Inner.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return _Inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return _Inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _Inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return _Inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return CType(GetValue(ordinal), Guid)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
    End Class

    Public NotInheritable Class SqlCeRowUpdatingEventArgs
        Inherits RowUpdatingEventArgs

        Public Sub New(ByVal row As DataRow, ByVal command As IDbCommand, ByVal statementType As StatementType, ByVal tableMapping As DataTableMapping)
            MyBase.New(row, command, statementType, tableMapping)
        End Sub

        Public Shadows Property Command As SqlCeCommand
            Get
                Return CType(MyBase.Command, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.Command = value
            End Set
        End Property
    End Class

    Public Delegate Sub SqlCeRowUpdatingEventHandler(ByVal sender As Object, ByVal e As SqlCeRowUpdatingEventArgs)

    Public NotInheritable Class SqlCeDataAdapter
        Inherits DbDataAdapter

        Public Event RowUpdating As SqlCeRowUpdatingEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As SqlCeConnection)
            Me.SelectCommand = New SqlCeCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As SqlCeCommand
            Get
                Return CType(MyBase.SelectCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As SqlCeCommand
            Get
                Return CType(MyBase.InsertCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As SqlCeCommand
            Get
                Return CType(MyBase.UpdateCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As SqlCeCommand
            Get
                Return CType(MyBase.DeleteCommand, SqlCeCommand)
            End Get
            Set(ByVal value As SqlCeCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property

        Protected Overrides Function CreateRowUpdatingEvent(ByVal dataRow As DataRow, ByVal command As IDbCommand, ByVal statementType As StatementType, ByVal tableMapping As DataTableMapping) As RowUpdatingEventArgs
            Return New SqlCeRowUpdatingEventArgs(dataRow, command, statementType, tableMapping)
        End Function

        ''' <summary>A command given without a transaction runs inside its connection's open
        ''' transaction.</summary>
        Protected Overrides Sub OnRowUpdating(ByVal value As RowUpdatingEventArgs)
            Dim cmd = TryCast(value.Command, SqlCeCommand)
            If cmd IsNot Nothing AndAlso cmd.Transaction Is Nothing AndAlso cmd.Connection IsNot Nothing Then
                cmd.Transaction = cmd.Connection.CurrentTransaction
            End If
            RaiseEvent RowUpdating(Me, CType(value, SqlCeRowUpdatingEventArgs))
        End Sub
    End Class

    Public NotInheritable Class SqlCeCommandBuilder
        Inherits DbCommandBuilder

        Public Sub New(ByVal adapter As SqlCeDataAdapter)
            QuotePrefix = "["
            QuoteSuffix = "]"
            DataAdapter = adapter
        End Sub

        ''' <summary>
        ''' The body is empty, so parameters made by the builder keep the default NVarChar type,
        ''' where SQL Server CE's builder sets each parameter's type from its column's schema.
        ''' CreateInner then passes their values on without any type conversion.
        ''' </summary>
        Protected Overrides Sub ApplyParameterInfo(ByVal parameter As DbParameter, ByVal datarow As DataRow, ByVal statementType As StatementType, ByVal whereClause As Boolean)
        End Sub

        Protected Overrides Function GetParameterName(ByVal parameterOrdinal As Integer) As String
            Return "@p" & parameterOrdinal.ToString(CultureInfo.InvariantCulture)
        End Function

        Protected Overrides Function GetParameterName(ByVal parameterName As String) As String
            Return "@" & parameterName
        End Function

        Protected Overrides Function GetParameterPlaceholder(ByVal parameterOrdinal As Integer) As String
            Return GetParameterName(parameterOrdinal)
        End Function

        Protected Overrides Sub SetRowUpdatingHandler(ByVal adapter As DbDataAdapter)
            Dim a = CType(adapter, SqlCeDataAdapter)
            If a Is DataAdapter Then
                RemoveHandler a.RowUpdating, AddressOf OnRowUpdating
            Else
                AddHandler a.RowUpdating, AddressOf OnRowUpdating
            End If
        End Sub

        Private Sub OnRowUpdating(ByVal sender As Object, ByVal e As SqlCeRowUpdatingEventArgs)
            RowUpdatingHandler(e)
        End Sub
    End Class

End Namespace
