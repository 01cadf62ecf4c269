' Wraps one SqlConnection and at most one pending SqlTransaction so callers can open a SQL Server
' connection, run text queries, stored procedures and parameterized statements, and write a
' DataTable's changes back. Every Connect overload ends in the parameterless Connect, which closes
' and reopens the shared connection with the stored connection string. Every command built here is
' given the current connection and transaction, so work done between BeginTransaction and
' CommitTransaction or RollbackTransaction runs inside that transaction. Most statements pass
' through TraceSQL before they run, and TraceSQL raises OnTrace when tracing is on.
' UpdateDataTable turns Added, Modified and Deleted rows into INSERT, UPDATE and DELETE statements
' and runs them through ExecuteSQL.
Imports System.Data.SqlClient

Public Class SQLClientLayer

    ''' <summary>
    ''' Holds the pieces that Connect(ConnectionProperties) turns into a connection string; empty
    ''' fields are left out of the string, and Options is appended as raw connection-string text.
    ''' </summary>
    Public Class ConnectionProperties
        Public DataSource As String
        Public Username As String
        Public Password As String
        Public Options As String

        Public Sub New()

        End Sub

        Public Sub New(ByVal tDataSource As String, ByVal tUserName As String, ByVal tPassword As String, Optional ByVal tOptions As String = "")
            DataSource = tDataSource
            Username = tUserName
            Password = tPassword
            Options = tOptions
        End Sub

        Private _Provider As String
        Public Property Provider() As String
            Get
                Return _Provider
            End Get
            Set(ByVal value As String)
                _Provider = value
            End Set
        End Property


    End Class

    ''' <summary>
    ''' Shared by every member and created by the first Connect, then reused. Close, Open, State and
    ''' the query helpers use it without checking for Nothing, so Connect must run first.
    ''' </summary>
    Private _Connection As SqlConnection
    ''' <summary>
    ''' Nothing when no transaction is pending. BeginTransaction sets it, and CommitTransaction or
    ''' RollbackTransaction clears it. Every command built here carries this value, because ADO.NET
    ''' refuses to run a command on a connection with a pending local transaction unless the command
    ''' carries that transaction.
    ''' </summary>
    Private _Transaction As SqlTransaction

    ''' <summary>
    ''' Read only by the parameterless Connect; the other Connect overloads fill it before calling
    ''' that one.
    ''' </summary>
    Private _ConnectionString As String

    Private _TraceEnabled As Boolean = False
    ''' <summary>
    ''' Raised with the statement text by TraceSQL, and only while TraceEnabled is True.
    ''' </summary>
    Public Event OnTrace(ByVal sender As Object, ByVal e As EventArgs, ByVal sql As String)

    Public Property Transaction() As SqlTransaction
        Get
            Return _Transaction
        End Get
        Set(ByVal value As SqlTransaction)
            _Transaction = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection replaces the one used by every later command; Connect will then reuse
    ''' it and overwrite its ConnectionString.
    ''' </summary>
    Public Property Connection() As SqlConnection
        Get
            Return _Connection
        End Get
        Set(ByVal value As SqlConnection)
            _Connection = value
        End Set
    End Property

    ''' <summary>
    ''' Setting it takes effect on the next parameterless Connect; a connection that is already open
    ''' keeps its current string.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Property TraceEnabled() As Boolean
        Get
            Return _TraceEnabled
        End Get
        Set(ByVal value As Boolean)
            _TraceEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a statement here is the trace hook called before execution. Nothing is stored, and
    ''' when tracing is off the assignment has no effect.
    ''' </summary>
    Public WriteOnly Property TraceSQL() As String
        Set(ByVal sql As String)
            If _TraceEnabled Then
                RaiseEvent OnTrace(Me, New EventArgs(), sql)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads the state straight from the connection, so it throws if Connect has never created one.
    ''' </summary>
    Public ReadOnly Property State() As ConnectionState
        Get
            Return _Connection.State
        End Get
    End Property

    ''' <summary>
    ''' Reuses the existing SqlConnection object instead of creating a new one on each call, then
    ''' opens it with the stored connection string.
    ''' </summary>
    Public Function Connect() As Boolean
        Try
            If _Connection Is Nothing Then
                _Connection = New SqlConnection()
            End If

            ' Closing first is required, because ADO.NET does not allow ConnectionString to be
            ' changed while the connection is open, and Open fails on an open connection.
            Disconnect()

            _Connection.ConnectionString = _ConnectionString
            _Connection.Open()

            Return True
        Catch ex As Exception
            ' The new exception's message is a fixed prefix, a line feed and the original message;
            ' the original exception is not attached as the inner exception.
            Throw New Exception("Greška u funkciji Connect." & vbLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the connection string with SqlConnectionStringBuilder, setting only non-empty fields,
    ''' then appends Options after a semicolon. For DataSource srv, Username u, Password p and
    ''' Options Initial Catalog=db, the result is Data Source=srv;User ID=u;Password=p;Initial
    ''' Catalog=db. With all three fields empty, the string is just Options.
    ''' </summary>
    Public Function Connect(ByVal tConnectionProperties As ConnectionProperties) As Boolean
        Try
            Dim str As String = ""
            Dim csb As New SqlConnectionStringBuilder()
            With tConnectionProperties
                If .DataSource <> "" Then
                    csb.DataSource = .DataSource
                End If

                If .Username <> "" Then
                    csb.UserID = .Username
                End If

                If .Password <> "" Then
                    csb.Password = .Password
                End If

                str = csb.ConnectionString
                If str <> "" Then
                    str &= ";"
                End If
                str &= .Options
            End With

            _ConnectionString = str

            Return Connect()

        Catch ex As Exception
            ' Rethrows as a plain Exception with the same message, so callers see only the message
            ' text, whatever the original exception type was.
            Throw New Exception(ex.Message)
        End Try
    End Function

    Public Function Connect(ByVal tDataSource As String, ByVal tUserName As String, ByVal tPassword As String, Optional ByVal tOptions As String = "") As Boolean
        Try
            Return Connect(New ConnectionProperties(tDataSource, tUserName, tPassword, tOptions))

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Stores the given string as is and opens with it, replacing any string built by an earlier
    ''' Connect.
    ''' </summary>
    Public Function Connect(ByVal tConnectionString As String) As Boolean
        Try
            _ConnectionString = tConnectionString

            Return Connect()

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Closes the connection only when it is open, and reports any failure as False instead of
    ''' throwing. This also covers a connection that was never created.
    ''' </summary>
    Public Function Disconnect() As Boolean
        Try
            If _Connection.State = ConnectionState.Open Then
                _Connection.Close()
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the connection pool for this connection's string, so pooled physical connections are
    ''' discarded rather than reused, then closes the connection. Errors give False, as in
    ''' Disconnect.
    ''' </summary>
    Public Function DisconnectAndClearPool() As Boolean
        Try
            SqlConnection.ClearPool(_Connection)
            If _Connection.State = ConnectionState.Open Then
                _Connection.Close()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Starts a transaction only when none is pending. A second call returns the same transaction
    ''' and ignores the requested isolation level, so transactions do not nest. The connection must
    ''' already be open.
    ''' </summary>
    Public Function BeginTransaction(Optional ByVal il As IsolationLevel = IsolationLevel.ReadCommitted) As SqlTransaction
        If _Transaction Is Nothing Then
            _Transaction = _Connection.BeginTransaction(il)
        End If
        Return _Transaction
    End Function

    ''' <summary>
    ''' Does nothing when no transaction is pending. Clearing the field afterwards lets the next
    ''' BeginTransaction start a fresh transaction.
    ''' </summary>
    Public Sub CommitTransaction()
        If _Transaction Is Nothing Then
            Return
        End If
        _Transaction.Commit()
        _Transaction = Nothing
    End Sub

    Public Sub RollbackTransaction()
        If _Transaction Is Nothing Then
            Return
        End If
        _Transaction.Rollback()
        _Transaction = Nothing
    End Sub

    Public Sub ChangeDatabase(ByVal databaseName As String)
        'Switch to a different database
        _Connection.ChangeDatabase(databaseName)
    End Sub

    Public Sub Close()
        _Connection.Close()
    End Sub

    ''' <summary>
    ''' Returns a command with empty text, already bound to the shared connection and the current
    ''' transaction; the caller sets CommandText and parameters.
    ''' </summary>
    Public Function CreateCommand() As SqlCommand
        Return New SqlCommand("", _Connection, _Transaction)
    End Function

    Public Sub Open()
        _Connection.Open()
    End Sub

    ''' <summary>
    ''' Uses CreateCommand as the adapter's select command, so the adapter also runs inside the
    ''' current transaction.
    ''' </summary>
    Public Function CreateDataAdapter() As SqlDataAdapter
        Return New SqlDataAdapter(CreateCommand())
    End Function


    ''' <summary>
    ''' Lists user tables by reading the sysobjects rows whose xtype is 'U'; the result has a single
    ''' column, table_name.
    ''' </summary>
    Public Function GetTableList() As DataTable
        Dim SQL As String = "SELECT DISTINCT name AS table_name " & _
         "FROM sysobjects " & _
         "WHERE xtype='U'"

        TraceSQL = SQL

        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)
        cmd.CommandType = CommandType.Text
        ' A CommandTimeout of 0 lets the command wait without limit; the other helpers here use
        ' the same setting.
        cmd.CommandTimeout = 0
        Dim TB As New DataTable

        Dim da As New SqlDataAdapter(cmd)
        da.Fill(TB)

        Return TB
    End Function


    ''' <summary>
    ''' Runs the text as given and returns every row it selects. DataAdapter.Fill opens the
    ''' connection itself if it is closed and closes it again afterwards.
    ''' </summary>
    Public Function GetDataTable(ByVal SQL As String) As DataTable
        Dim TB As New DataTable

        TraceSQL = SQL

        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)
        cmd.CommandTimeout = 0
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(TB)

        Return TB
    End Function

    ''' <summary>
    ''' Works like the overload above but binds Parameters to the command. The whole array is added,
    ''' so its names must match the @ names in the text.
    ''' </summary>
    Public Function GetDataTable(ByVal SQL As String, ByVal Parameters() As SqlParameter) As DataTable
        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)
        TraceSQL = SQL

        cmd.Parameters.AddRange(Parameters)

        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 0

        Dim TB As New DataTable

        Dim da As New SqlDataAdapter(cmd)
        da.Fill(TB)

        Return TB
    End Function

    Public Function GetDataTable(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataTable
        Dim SQL As String
        Dim WherePart As String = ""

        If PrimaryKeyValue <> "" Then
            WherePart = "WHERE " & PrimaryKeyName & "=@PrimaryKeyValue"
        End If

        SQL = String.Format("SELECT * FROM {0} {1}", TableName, WherePart)
        If PrimaryKeyValue <> "" Then
            Return GetDataTable(SQL, New SqlParameter() {CreateKeyParameter(PrimaryKeyValue)})
        End If
        Return GetDataTable(SQL)
    End Function

    ''' <summary>
    ''' Sends the key as a Decimal when it parses as a number, and as a string otherwise. Both
    ''' checks must pass: 42 becomes the Decimal 42, abc fails IsNumeric and goes as the string abc,
    ''' and 1,5 fails the invariant Float parse, which allows no comma, so it goes as the string
    ''' 1,5.
    ''' </summary>
    Private Function CreateKeyParameter(ByVal PrimaryKeyValue As String) As SqlParameter
        Dim number As Decimal
        If IsNumeric(PrimaryKeyValue) AndAlso Decimal.TryParse(PrimaryKeyValue, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number) Then
            Return New SqlParameter("@PrimaryKeyValue", number)
        End If
        Return New SqlParameter("@PrimaryKeyValue", PrimaryKeyValue)
    End Function

    ''' <summary>
    ''' Unlike GetDataTable, this fills the table through ExecuteReader and DataTable.Load, skips
    ''' Nothing entries in Parameters and does not call TraceSQL. ExecuteReader needs the connection
    ''' to be open already.
    ''' </summary>
    Public Function GetDataTableParams(ByVal SQL As String, ByVal Parameters() As SqlParameter) As DataTable
        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)

        For Each t As SqlParameter In Parameters
            If t IsNot Nothing Then
                cmd.Parameters.Add(t)
            End If
        Next

        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 0

        Dim dr As SqlDataReader = cmd.ExecuteReader

        Dim TB As New DataTable
        TB.Load(dr)

        Return TB
    End Function

    ''' <summary>
    ''' Returns the first row of the result, or Nothing when there is none; any later rows are
    ''' discarded.
    ''' </summary>
    Public Function GetDataRow(ByVal SQL As String) As DataRow
        Dim TB As DataTable = GetDataTable(SQL)
        TraceSQL = SQL
        If Not TB Is Nothing AndAlso TB.Rows.Count > 0 Then
            Return TB.Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Looks up by key through the matching GetDataTable overload. An empty PrimaryKeyValue selects
    ''' the whole table and yields its first row.
    ''' </summary>
    Public Function GetDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataRow
        Dim TB As DataTable = GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)
        If Not TB Is Nothing AndAlso TB.Rows.Count > 0 Then
            Return TB.Rows(0)
        Else
            Return Nothing
        End If
    End Function

    Public Function GetDataRow(ByVal SQL As String, ByVal Parameters() As SqlParameter) As DataRow
        Dim TB As DataTable = GetDataTable(SQL, Parameters)
        If Not TB Is Nothing AndAlso TB.Rows.Count > 0 Then
            Return TB.Rows(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows. It returns True on success and lets any exception
    ''' propagate, so False is never returned.
    ''' </summary>
    Public Function ExecuteSQL(ByVal SQL As String) As Boolean
        TraceSQL = SQL
        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)
        cmd.CommandTimeout = 0
        cmd.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Nothing entries in Parameters are skipped, which lets UpdateDataTable pass its fixed-size
    ''' array with unused slots.
    ''' </summary>
    Public Function ExecuteSQL(ByVal SQL As String, ByVal Parameters() As SqlParameter) As Boolean
        TraceSQL = SQL
        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)

        For Each t As SqlParameter In Parameters
            If t IsNot Nothing Then
                cmd.Parameters.Add(t)
            End If
        Next

        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 0
        cmd.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Runs ProcName as a stored procedure, binding every parameter that is not Nothing, and
    ''' returns the rows it selects as filled by a data adapter. The caller creates output
    ''' parameters and reads them after the call.
    ''' </summary>
    Public Function ExecuteProc(ByVal ProcName As String, Optional ByVal Parameters() As SqlParameter = Nothing) As DataTable
        Dim ParameterNames As String = ""
        Dim t As SqlParameter

        If Not Parameters Is Nothing Then
            For Each t In Parameters
                If t IsNot Nothing Then
                    ParameterNames &= "," & t.ParameterName
                End If
            Next
        End If

        If ParameterNames <> "" Then
            ParameterNames = Mid(ParameterNames, 2)
        End If


        Dim SQL As String = ProcName
        TraceSQL = SQL
        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)


        If Parameters IsNot Nothing Then
            For Each t In Parameters
                If t IsNot Nothing Then
                    cmd.Parameters.Add(t)
                End If
            Next
        End If

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 0
        Dim TB As New DataTable
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(TB)

        Return TB
    End Function

    Public Function GetRowCount(ByVal TableName As String, Optional ByVal WhereExpression As String = "", Optional ByVal Parameters() As SqlParameter = Nothing) As Integer
        Dim WherePart As String = ""
        If Trim(WhereExpression) <> "" Then
            WherePart = " WHERE " & WhereExpression
        End If

        Dim SQL As String = "SELECT count(*) FROM " & TableName & WherePart

        TraceSQL = SQL

        Dim TB As DataTable

        If Parameters Is Nothing Then
            TB = GetDataTable(SQL)
        Else
            TB = GetDataTable(SQL, Parameters)
        End If

        If Not TB Is Nothing AndAlso TB.Rows.Count > 0 Then
            ' A DBNull first cell and an empty result both give 0.
            If TypeOf TB.Rows(0)(0) Is DBNull Then
                Return 0
            Else
                Return CInt(TB.Rows(0)(0))
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, Nothing when no row matches, and DBNull.Value as
    ''' is when the value is NULL. FieldName, TableName and WhereExpression are pasted into the
    ''' text; only the key value is bound as a parameter.
    ''' </summary>
    Public Function GetSingleValue(ByVal TableName As String, ByVal FieldName As String, Optional ByVal PrimaryKeyValue As String = "", Optional ByVal WhereExpression As String = "", Optional ByVal PrimaryKeyName As String = "id") As Object
        Dim WherePart As String = ""

        If PrimaryKeyValue <> "" Then
            WherePart &= " AND " & PrimaryKeyName & "=@PrimaryKeyValue"
        End If

        If WhereExpression <> "" Then
            WherePart &= " AND " & WhereExpression
        End If

        ' Each condition was added with a leading " AND", and Mid(WherePart, 5) drops those first
        ' four characters. Key 7 with WhereExpression active=1 gives " AND id=@PrimaryKeyValue AND
        ' active=1", which becomes " WHERE  id=@PrimaryKeyValue AND active=1".
        If WherePart <> "" Then
            WherePart = " WHERE " & Mid(WherePart, 5)
        End If

        Dim SQL As String = String.Format(" SELECT {0} FROM {1} {2}", FieldName, TableName, WherePart)
        Dim TB As DataTable
        If PrimaryKeyValue <> "" Then
            TB = GetDataTable(SQL, New SqlParameter() {CreateKeyParameter(PrimaryKeyValue)})
        Else
            TB = GetDataTable(SQL)
        End If
        If TB.Rows.Count > 0 Then
            Return TB.Rows(0)(0)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Deletes the rows whose PrimaryKeyName column equals the value built by CreateKeyParameter,
    ''' and returns the number of rows affected.
    ''' </summary>
    Public Function DeleteDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As Integer
        Dim SQL As String = "DELETE FROM {0} WHERE {1}={2}"
        SQL = String.Format(SQL, TableName, PrimaryKeyName, "@PrimaryKeyValue")

        TraceSQL = SQL

        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)
        cmd.Parameters.Add(CreateKeyParameter(PrimaryKeyValue))
        cmd.CommandTimeout = 0

        Return cmd.ExecuteNonQuery
    End Function

    ''' <summary>
    ''' An empty WherePart returns 0 without running anything, so this method cannot delete a whole
    ''' table. Otherwise WherePart is pasted after WHERE and the affected row count is returned.
    ''' </summary>
    Public Function DeleteDataRows(ByVal TableName As String, ByVal WherePart As String) As Integer
        If WherePart = "" Then
            Return 0
        End If
        Dim SQL As String = "DELETE FROM {0} WHERE {1}"
        SQL = String.Format(SQL, TableName, WherePart)

        TraceSQL = SQL

        Dim cmd As New SqlCommand(SQL, _Connection, _Transaction)
        cmd.CommandTimeout = 0

        Return cmd.ExecuteNonQuery
    End Function

    ''' <summary>
    ''' WHERE 1=2 matches no row, so the result holds only the column schema. The empty table can be
    ''' filled with new rows and passed to UpdateDataTable.
    ''' </summary>
    Public Function GetDataTableDefinition(ByVal TableName As String) As DataTable
        Dim TB As DataTable = GetDataTable("SELECT * FROM " & TableName & " WHERE 1=2")
        TB.TableName = TableName
        Return TB
    End Function

    ''' <summary>
    ''' Writes TB's pending changes to TableName row by row: Added rows become INSERTs, Modified
    ''' rows become UPDATEs by key, Deleted rows become DELETEs by original key, and other rows are
    ''' skipped. Columns marked ReadOnly are left out, which is how ExcludedFields and
    ''' IncludedFields take effect. AcceptChanges is not called, so row states stay as they were.
    ''' OnlyDeleted limits the pass to deletions. Any statement error propagates, and earlier
    ''' statements stay applied unless a transaction is rolled back.
    ''' </summary>
    Public Function UpdateDataTable(ByVal TableName As String, ByRef TB As DataTable, Optional ByVal PrimaryKeyName As String = "id", _
    Optional ByVal ExcludedFields As String() = Nothing, _
    Optional ByVal IncludedFields As String() = Nothing, _
    Optional ByVal OnlyDeleted As Boolean = False) As Boolean
        ' A missing table name or missing table is treated as nothing to save.
        If TableName = "" OrElse TB Is Nothing Then
            Return True
        End If

        Dim ParameterPrefix As String = "@"
        Dim SQL As String = ""

        Dim ColumnNames As String = ""
        Dim ColumnValues As String = ""

        Dim bContinue As Boolean = True

        ' Indexed by column ordinal so that the Finally block can restore each column's own flag.
        Dim OriginalReadOnly(TB.Columns.Count - 1) As Boolean
        For Each C As DataColumn In TB.Columns
            OriginalReadOnly(C.Ordinal) = C.ReadOnly
        Next

        ' Column names are matched case-insensitively. The ReadOnly flags are set on the caller's
        ' table and put back when this call returns.
        If Not ExcludedFields Is Nothing AndAlso ExcludedFields.Length > 0 Then
            For Each Column As DataColumn In TB.Columns
                For Each key As String In ExcludedFields
                    If key.ToLower = Column.ColumnName.ToLower Then
                        Column.ReadOnly = True
                        Exit For
                    End If
                Next
            Next
        End If

        ' Runs after the exclusion pass and first marks every column ReadOnly. A column named in
        ' both lists therefore ends up writable, and any unlisted column is skipped, including
        ' columns that were ReadOnly before.
        If Not IncludedFields Is Nothing AndAlso IncludedFields.Length > 0 Then
            For Each Column As DataColumn In TB.Columns
                Column.ReadOnly = True

                For Each key As String In IncludedFields
                    If key.ToLower = Column.ColumnName.ToLower Then
                        Column.ReadOnly = False
                        Exit For
                    End If
                Next
            Next
        End If


        Try
            For Each dr As DataRow In TB.Rows
                SQL = ""
                ColumnNames = ""
                ColumnValues = ""


                If Not OnlyDeleted AndAlso dr.RowState = DataRowState.Added Then
                    ' Has 101 slots: one per written column plus the output parameter, so at most
                    ' 100 columns fit. Slots never filled stay Nothing, and ExecuteSQL skips them.
                    Dim cmdp(100) As SqlParameter
                    Dim i As Integer = -1
                    For Each Column As DataColumn In TB.Columns
                        bContinue = True

                        If Column.ReadOnly Then bContinue = False

                        ' A key column holding DBNull is left out so the database can generate the
                        ' value as an identity; a key set by the caller is inserted as given.
                        If bContinue AndAlso PrimaryKeyName <> "" AndAlso PrimaryKeyName.ToLower = Column.ColumnName.ToLower AndAlso TypeOf dr(Column) Is DBNull Then
                            bContinue = False
                        End If

                        If bContinue Then
                            ColumnNames &= "," & Column.ColumnName
                            ColumnValues &= "," & ParameterPrefix & Column.ColumnName

                            i += 1
                            ' Decimal is sent as SqlDbType.Decimal and Int64 as SqlDbType.BigInt. The
                            ' other numeric types (Int16, Int32, Double) are sent as SqlDbType.Float.
                            If Column.DataType.Equals(GetType(Decimal)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.Decimal)
                            ElseIf Column.DataType.Equals(GetType(Int64)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.BigInt)
                            ElseIf Column.DataType.Equals(GetType(Int16)) OrElse _
                            Column.DataType.Equals(GetType(Int32)) OrElse _
                            Column.DataType.Equals(GetType(Double)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.Float)
                            ElseIf Column.DataType.Equals(GetType(String)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.NVarChar)
                            ElseIf Column.DataType.Equals(GetType(Guid)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.UniqueIdentifier)
                            ElseIf Column.DataType.Equals(GetType(DateTime)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.DateTime)
                            ElseIf Column.DataType.Equals(GetType(Boolean)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.Bit)
                            ElseIf Column.DataType.Equals(GetType(Byte())) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.VarBinary)
                            Else
                                ' For any other type, the SqlParameter(name, value) overload
                                ' infers the SQL type from the row's value.
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, dr(Column))
                            End If
                            cmdp(i).Value = dr(Column)
                        End If
                    Next

                    i += 1
                    ' Output parameter that receives SCOPE_IDENTITY() from the same batch; it is
                    ' BigInt whatever the key column's type.
                    cmdp(i) = New SqlParameter(ParameterPrefix & "param_out", SqlDbType.BigInt)
                    cmdp(i).Direction = ParameterDirection.Output

                    ' For columns name and price, the batch is INSERT INTO t(name,price) VALUES
                    ' (@name,@price) SELECT @param_out=SCOPE_IDENTITY(). SCOPE_IDENTITY() is NULL
                    ' when the table has no identity column.
                    SQL = "INSERT INTO " & TableName & "(" & Mid(ColumnNames, 2) & ") " & _
                    "VALUES (" & Mid(ColumnValues, 2) & ") " & _
                    "SELECT " & ParameterPrefix & "param_out=SCOPE_IDENTITY()"

                    ExecuteSQL(SQL, cmdp)

                    ' Copies the new key back into the row, lifting ReadOnly only for that write;
                    ' the row stays in the Added state. PrimaryKeyName must name a column of TB.
                    Dim KeyReadOnly As Boolean = TB.Columns(PrimaryKeyName).ReadOnly
                    TB.Columns(PrimaryKeyName).ReadOnly = False
                    dr(PrimaryKeyName) = cmdp(i).Value
                    TB.Columns(PrimaryKeyName).ReadOnly = KeyReadOnly


                ElseIf Not OnlyDeleted AndAlso dr.RowState = DataRowState.Modified AndAlso PrimaryKeyName <> "" Then
                    Dim cmdp(100) As SqlParameter
                    Dim i As Integer = -1
                    For Each Column As DataColumn In TB.Columns
                        bContinue = True

                        If Column.ReadOnly Then bContinue = False

                        If bContinue AndAlso PrimaryKeyName <> "" AndAlso PrimaryKeyName.ToLower = Column.ColumnName.ToLower AndAlso TypeOf dr(Column) Is DBNull Then
                            bContinue = False
                        End If

                        ' The key column is kept out of the SET list but still gets a parameter,
                        ' because the WHERE clause binds @key, also when it is read-only.
                        If Not Column.ReadOnly OrElse PrimaryKeyName.ToLower = Column.ColumnName.ToLower Then
                            If PrimaryKeyName.ToLower <> Column.ColumnName.ToLower Then
                                ColumnNames &= "," & Column.ColumnName & "=" & ParameterPrefix & Column.ColumnName
                            End If

                            i += 1
                            If Column.DataType.Equals(GetType(Decimal)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.Decimal)
                            ElseIf Column.DataType.Equals(GetType(Int64)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.BigInt)
                            ElseIf Column.DataType.Equals(GetType(Int16)) OrElse _
                                    Column.DataType.Equals(GetType(Int32)) OrElse _
                                    Column.DataType.Equals(GetType(Double)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.Float)
                            ElseIf Column.DataType.Equals(GetType(String)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.NVarChar)
                            ElseIf Column.DataType.Equals(GetType(Guid)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.UniqueIdentifier)
                            ElseIf Column.DataType.Equals(GetType(DateTime)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.DateTime)
                            ElseIf Column.DataType.Equals(GetType(Boolean)) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.Bit)
                            ElseIf Column.DataType.Equals(GetType(Byte())) Then
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, SqlDbType.VarBinary)
                            Else
                                cmdp(i) = New SqlParameter(ParameterPrefix & Column.ColumnName, dr(Column))
                            End If
                            cmdp(i).Value = dr(Column)
                        End If
                    Next

                    ' For columns id, name and price, the text is UPDATE t SET
                    ' name=@name,price=@price WHERE id=@id, with the key taken from the row's
                    ' current version.
                    SQL = "UPDATE " & TableName & " " & _
                    "SET " & Mid(ColumnNames, 2) & " " & _
                    "WHERE " & PrimaryKeyName & "=" & ParameterPrefix & PrimaryKeyName

                    ExecuteSQL(SQL, cmdp)

                ElseIf dr.RowState = DataRowState.Deleted AndAlso PrimaryKeyName <> "" AndAlso Not TypeOf dr(PrimaryKeyName, DataRowVersion.Original) Is DBNull Then
                    Dim cmdp(0) As SqlParameter
                    ' The key is always sent as BigInt here, unlike the type mapping used for
                    ' inserts and updates.
                    cmdp(0) = New SqlParameter(ParameterPrefix & PrimaryKeyName, SqlDbType.BigInt)
                    cmdp(0).Value = dr(PrimaryKeyName, DataRowVersion.Original)

                    SQL = "DELETE FROM " & TableName & " " & _
                    "WHERE " & PrimaryKeyName & "=" & ParameterPrefix & PrimaryKeyName

                    ExecuteSQL(SQL, cmdp)
                End If
            Next
        Finally
            ' Runs even when a statement throws, so the caller's ReadOnly flags are restored in
            ' every case.
            For Each C As DataColumn In TB.Columns
                C.ReadOnly = OriginalReadOnly(C.Ordinal)
            Next
        End Try

        ' Reaching this line means every statement succeeded; failures surface as exceptions,
        ' never as False.
        Return True
    End Function


End Class
