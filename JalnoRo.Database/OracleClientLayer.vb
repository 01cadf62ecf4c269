' Wraps one Oracle connection, through System.Data.OracleClient, and an optional current
' transaction behind helpers that connect, run SQL text or stored procedures, read results into
' DataTables and write DataTable changes back. Every command built here takes the stored
' connection and whatever transaction is current when the command is created. A caller who wants
' several calls to commit or roll back together must call BeginTransaction first and
' CommitTransaction or RollbackTransaction afterwards. Most helpers pass their SQL through
' TraceSQL, which raises OnTrace only while TraceEnabled is set. ConnectionProperties assembles
' the connection string that the Connect overloads give to the connection before opening it.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.OracleClient
Imports System.Globalization

''' <summary>
''' The connection object is created on the first Connect and reused by later Connect calls, which
''' close it and reopen it.
''' </summary>
Public Class OracleClientLayer

    'PROPERTIES 
    '===========
    Private WithEvents _Connection As OracleConnection

    ''' <summary>
    ''' Current transaction, or Nothing when none is open; commands created while it is set are
    ''' enlisted in it, and CommitTransaction and RollbackTransaction clear it.
    ''' </summary>
    Private _Transaction As OracleTransaction
    ''' <summary>
    ''' Applied to the connection on each parameterless Connect; the other Connect overloads
    ''' overwrite it first.
    ''' </summary>
    Private _ConnectionString As String
    ''' <summary>
    ''' Off by default, so TraceSQL raises nothing until a caller enables it.
    ''' </summary>
    Private _TraceEnabled As Boolean = False

    'Events
    Public Event OnTrace(ByVal sender As Object, ByVal e As EventArgs, ByVal sql As String)

    Public Property Transaction() As OracleTransaction
        Get
            Return _Transaction
        End Get
        Set(value As OracleTransaction)
            _Transaction = value
        End Set
    End Property

    Public Property Connection() As OracleConnection
        Get
            Return _Connection
        End Get
        Set(value As OracleConnection)
            _Connection = value
        End Set
    End Property

    Public Property ConnectionString As String
        Get
            Return _ConnectionString
        End Get
        Set(value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Property TraceEnabled() As Boolean
        Get
            Return _TraceEnabled
        End Get
        Set(value As Boolean)
            _TraceEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Assigning SQL here raises OnTrace with that text when tracing is on and otherwise discards
    ''' it. Several helpers assign here before delegating to GetDataTable, which assigns again, so
    ''' one call can raise the event twice with the same text.
    ''' </summary>
    Public WriteOnly Property TraceSQL() As String
        Set(value As String)
            If _TraceEnabled Then RaiseEvent OnTrace(Me, New EventArgs(), value)
        End Set
    End Property

    ''' <summary>
    ''' Reads the connection directly, so it throws a NullReferenceException before the first
    ''' Connect has created the connection.
    ''' </summary>
    Public ReadOnly Property State() As System.Data.ConnectionState
        Get
            Return _Connection.State
        End Get
    End Property
    'retrun true if the connection is established successfully
    Public Function Connect() As Boolean
        ' This ex is the variable the Catch clause below fills.
        Dim ex As Exception

        Try

            ' The first call builds the connection object, and later calls reuse the same one.
            If (_Connection Is Nothing) Then
                _Connection = New OracleConnection()
            End If


            'Zatvori pristupnu strukturu u slučaju da je otvorena (npr. u slučaju prethodne discrepancije)
            Disconnect()

            ' Disconnect above has already closed an open connection, so a repeated Connect
            ' reopens with the current _ConnectionString instead of keeping the old session.
            _Connection.ConnectionString = _ConnectionString
            _Connection.Open()

            ' Success returns True and any failure is rethrown, so callers never receive False.
            Return True

        Catch ex
            ' Failures become a plain Exception whose message is this prefix plus the original
            ' message; the original exception object is not attached.
            Throw New Exception("Greška u funkciji Connect." + vbLf + ex.Message)
        End Try

    End Function

    Public Function Connect(ByVal ConnProp As ConnectionProperties) As Boolean
        Try
            ' ToString of ConnectionProperties yields the full Oracle connection string,
            ' credentials included.
            _ConnectionString = ConnProp.ToString
            Return Connect()
        Catch ex As Exception
            ' Rethrows with only the message, so the caller sees a plain Exception carrying the
            ' text built by the inner Connect.
            Throw New Exception(ex.Message)
        End Try
    End Function

    'retrun true if the connection is established successfully
    Public Function Connect(ByVal DataSource As String, ByVal UserName As String, ByVal Password As String) As Boolean
        Try
            ' The data source is passed as the host of the address; protocol and port take their
            ' defaults and neither SID nor service name is set, so ToString writes no CONNECT_DATA
            ' part.
            Return Connect(New ConnectionProperties(DataSource, UserName, Password))
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    'retrun true if the connection is established successfully
    'Example: Connect(mdbConn.ConnectionString)
    Public Function Connect(ByVal tConnectionString As String) As Boolean


        Try
            ' Stored before connecting so later parameterless Connect calls reuse it.
            _ConnectionString = tConnectionString
            Return Connect()
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

    Public Function Disconnect() As Boolean

        ' Only an open connection is closed. Any exception, including a NullReferenceException
        ' when no connection was ever created, yields False instead of propagating.
        Try
            If (_Connection.State = ConnectionState.Open) Then
                _Connection.Close()

            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Ova funkcija sprečava zauzetost pool-a 
    Public Function DisconnectAndClearPool() As Boolean

        Try
            ' Empties the pool for this connection's string before closing. Any exception here or
            ' below yields False.
            OracleConnection.ClearPool(_Connection)
            If (_Connection.State = ConnectionState.Open) Then
                _Connection.Close()
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function

    Public Function BeginTransaction(Optional ByVal il As IsolationLevel = IsolationLevel.ReadCommitted) As OracleTransaction

        ' Only one transaction at a time: if one is already current it is returned unchanged and
        ' the requested isolation level is ignored.
        If (_Transaction Is Nothing) Then
            _Transaction = _Connection.BeginTransaction(il)
        End If
        Return _Transaction

    End Function

    Public Sub CommitTransaction()

        ' Without a current transaction this does nothing, so a second call or a call without
        ' BeginTransaction simply returns.
        If (_Transaction Is Nothing) Then
            Return
        End If
        _Transaction.Commit()
        ' Cleared so the next BeginTransaction starts a new transaction rather than returning the
        ' finished one; RollbackTransaction below does the same.
        _Transaction = Nothing

    End Sub

    Public Sub RollbackTransaction()

        If (_Transaction Is Nothing) Then
            Return
        End If
        _Transaction.Rollback()
        _Transaction = Nothing

    End Sub

    Public Sub ChangeDatabase(ByVal databaseName As String)
        _Connection.ChangeDatabase(databaseName)
    End Sub

    ''' <summary>
    ''' Unlike Disconnect, this closes unconditionally and lets exceptions propagate.
    ''' </summary>
    Public Sub Close()
        _Connection.Close()
    End Sub

    Public Function CreateCommand() As OracleCommand
        ' The command captures the transaction current at this moment; a transaction begun later
        ' is not attached to it.
        Return New OracleCommand("", _Connection, _Transaction)
    End Function

    ''' <summary>
    ''' Opens with whatever connection string the connection already holds; _ConnectionString is not
    ''' reapplied here.
    ''' </summary>
    Public Sub Open()
        _Connection.Open()
    End Sub

    Public Function CreateDataAdapter() As OracleDataAdapter
        ' The adapter's select command is an empty command bound to the current connection and
        ' transaction; the caller sets its text.
        Return New OracleDataAdapter(CreateCommand())
    End Function

    Public Function GetTableList() As DataTable

        ' user_tables lists only the tables owned by the connected user, sorted by name, in a
        ' single table_name column.
        Dim sql As String = "SELECT table_name FROM user_tables ORDER BY table_name"
        Me.TraceSQL = sql
        Dim cmd As New OracleCommand(sql, _Connection, _Transaction)
        cmd.CommandType = CommandType.Text
        ' A timeout of 0 lets the command wait without limit; every command in this class uses the
        ' same setting.
        cmd.CommandTimeout = 0
        Dim tb As New DataTable
        Dim da As OracleDataAdapter
        da = New OracleDataAdapter(cmd)
        da.Fill(tb)
        Return tb

    End Function

    Public Function GetDataTable(ByVal SQL As String) As DataTable

        Try
            Dim tb As New DataTable
            Dim da As OracleDataAdapter
            Me.TraceSQL = SQL
            Dim cmd As New OracleCommand(SQL, _Connection, _Transaction)
            cmd.CommandTimeout = 0
            da = New OracleDataAdapter(cmd)
            da.Fill(tb)
            Return tb

        Catch ex As Exception
            ' The failing statement is appended to the message, so the caller can see which SQL
            ' broke.
            Throw New Exception("Greška u funkciji GetDataTable. " + vbLf + ex.Message + vbCrLf + _
                                "Pri izvršavanju: " + SQL)
        End Try

    End Function

    Public Function GetDataTable(ByVal SQL As String, ByVal Parameters() As OracleParameter) As DataTable

        Me.TraceSQL = SQL
        Dim cmd As New OracleCommand(SQL, _Connection, _Transaction)
        ' Entries are added exactly as given; this overload does not skip Nothing slots the way
        ' GetDataTableParams and ExecuteSQL do.
        cmd.Parameters.AddRange(Parameters)
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 0
        Dim tb As New DataTable
        Dim da As OracleDataAdapter
        da = New OracleDataAdapter(cmd)
        da.Fill(tb)
        Return tb

    End Function

    Public Function GetDataTable(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataTable
        Dim Where As String = ""
        ' An empty key value yields no WHERE clause, so the whole table is returned.
        If PrimaryKeyValue <> "" Then
            ' KeyLiteral decides the form: "42" becomes 42 and "AB'1" becomes 'AB''1'.
            Where = "WHERE " + PrimaryKeyName + "=" + KeyLiteral(PrimaryKeyValue)
        End If
        Dim SQL As String = String.Format("SELECT * FROM {0} {1}", TableName, Where)
        Return GetDataTable(SQL)
    End Function

    'vraça dataTable sa svim parametrima
    Public Function GetDataTableParams(ByVal SQL As String, ByVal Parameters() As OracleParameter) As DataTable

        Me.TraceSQL = SQL
        Dim cmd As New OracleCommand(SQL, _Connection, _Transaction)
        ' Nothing slots are skipped, so a partly filled array can be passed.
        For Each param As OracleParameter In Parameters
            If param IsNot Nothing Then
                cmd.Parameters.Add(param)
            End If
        Next
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 0
        Dim dataReader As OracleDataReader
        dataReader = cmd.ExecuteReader()
        Dim tb As New DataTable
        ' Reads through a data reader and DataTable.Load instead of an adapter; Load builds the
        ' columns from the reader.
        tb.Load(dataReader)
        Return tb

    End Function

    'vraća prvi DataRow u Datatable-u
    Public Function GetDataRow(ByVal SQL As String) As DataRow
        Me.TraceSQL = SQL
        Dim tb As DataTable = GetDataTable(SQL)
        ' Returns Nothing when there are no rows; only the first row is kept even if the query
        ' yields more.
        Return If(tb IsNot Nothing AndAlso tb.Rows.Count > 0, tb.Rows(0), Nothing)
    End Function

    Public Function GetDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataRow
        Dim tb As DataTable = GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)
        Return If(tb IsNot Nothing AndAlso tb.Rows.Count > 0, tb.Rows(0), Nothing)
    End Function

    'vraća prvi DataRow u Datatable-u
    Public Function GetDataRow(ByVal SQL As String, ByVal Parameters() As OracleParameter) As DataRow

        Me.TraceSQL = SQL
        ' Goes through the parameter overload of GetDataTable, which traces the same SQL again.
        Dim tb As DataTable = GetDataTable(SQL, Parameters)
        Return If(tb IsNot Nothing AndAlso tb.Rows.Count > 0, tb.Rows(0), Nothing)

    End Function

    'Simple execute
    Public Function ExecuteSQL(ByVal SQL As String) As Boolean

        Me.TraceSQL = SQL
        Dim cmd As New OracleCommand(SQL, _Connection, _Transaction)
        cmd.CommandTimeout = 0
        cmd.ExecuteNonQuery()
        ' Returns True whenever ExecuteNonQuery returns; database errors propagate as exceptions,
        ' and the affected row count is dropped.
        Return True
    End Function

    Public Function ExecuteSQL(ByVal SQL As String, ByVal Parameters() As OracleParameter) As Boolean

        Me.TraceSQL = SQL
        Dim cmd As New OracleCommand(SQL, _Connection, _Transaction)
        ' Skips Nothing slots, which UpdateDataTable relies on because it passes 101-slot arrays
        ' filled only from the start. A Nothing array itself makes the For Each throw.
        For Each param As OracleParameter In Parameters
            If param IsNot Nothing Then
                cmd.Parameters.Add(param)
            End If
        Next
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 0
        cmd.ExecuteNonQuery()
        Return True
    End Function

    Public Function ExecuteProc(ByVal ProcName As String, Optional ByVal Parameters As OracleParameter() = Nothing) As DataTable
        Dim strParameters As String = ""
        If Parameters IsNot Nothing Then
            For Each pr As OracleParameter In Parameters
                If pr IsNot Nothing Then
                    strParameters = strParameters + "," + pr.ParameterName
                End If
            Next
        End If

        If strParameters <> "" Then strParameters = Mid(strParameters, 2)

        Dim sql As String = ProcName
        Me.TraceSQL = sql
        Dim cmd As New OracleCommand(sql, _Connection, _Transaction)
        If Parameters IsNot Nothing Then
            For Each param As OracleParameter In Parameters
                If param IsNot Nothing Then
                    cmd.Parameters.Add(param)
                End If
            Next
        End If
        ' With StoredProcedure the command text is just the procedure name and parameters are
        ' bound by name; Fill collects any rows the call returns, so the table may be empty.
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 0
        Dim tb As New DataTable
        Dim da As OracleDataAdapter
        da = New OracleDataAdapter(cmd)
        da.Fill(tb)
        Return tb

    End Function

    Public Sub ExecuteProcSimple(ByVal ProcName As String, Optional ByVal Parameters As OracleParameter() = Nothing)

        Me.TraceSQL = ProcName
        ' Binds the same way as ExecuteProc but runs ExecuteNonQuery, so nothing comes back except
        ' output parameters the caller supplied.
        Dim cmd As New OracleCommand(ProcName, _Connection, _Transaction)

        If Parameters IsNot Nothing Then
            For Each param As OracleParameter In Parameters
                If param IsNot Nothing Then
                    cmd.Parameters.Add(param)
                End If
            Next
        End If
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandTimeout = 0
        cmd.ExecuteNonQuery()

    End Sub

    Public Function GetRowCount(ByVal TableName As String, Optional ByVal WhereExpression As String = "", Optional ByVal Parameters As OracleParameter() = Nothing) As Integer
        Dim strWhere As String = ""
        ' Trim makes a whitespace-only expression count as empty, so no WHERE is added.
        If Trim(WhereExpression) <> "" Then
            strWhere = " WHERE " + WhereExpression
        End If

        ' Example: TableName "orders" and WhereExpression "status = :s" give "SELECT count(*) FROM
        ' orders WHERE status = :s", and Parameters must then supply :s.
        Dim strSQL As String = "SELECT count(*) FROM " + TableName + strWhere
        Me.TraceSQL = strSQL
        ' The text overload is used when no parameters are given and the parameter overload
        ' otherwise.
        Dim tb As DataTable = If(Parameters Is Nothing, GetDataTable(strSQL), GetDataTable(strSQL, Parameters))
        If Not tb Is Nothing AndAlso tb.Rows.Count > 0 Then
            ' A null first cell counts as 0; otherwise CInt converts the provider's numeric result
            ' to Integer.
            If TypeOf tb.Rows(0)(0) Is DBNull Then
                Return 0
            End If
            Return CInt(tb.Rows(0)(0))
        End If

        Return 0
    End Function

    Public Function GetSingleValue(ByVal TableName As String, ByVal FieldName As String, _
                                   Optional ByVal PrimaryKeyValue As String = "", _
                                   Optional ByVal WhereExpression As String = "", _
                                   Optional ByVal PrimaryKeyName As String = "id") As Object

        Dim WherePart As String = ""

        'Creates primary key part of WHERE clause 
        If PrimaryKeyValue <> "" Then
            ' Each condition starts with " AND " so the two can be joined in any combination.
            WherePart = WherePart + " AND " + PrimaryKeyName + "=" + KeyLiteral(PrimaryKeyValue)
        End If

        'Creates additional conditions
        If WhereExpression <> "" Then
            WherePart = WherePart + " AND " + WhereExpression
        End If

        If WherePart <> "" Then
            ' Mid from position 5 drops the leading " AND" and keeps one space. For example, key
            ' "7" and expression "x=1" give " AND id=7 AND x=1", which becomes " WHERE  id=7 AND
            ' x=1".
            WherePart = " WHERE " + Mid(WherePart, 5)
        End If

        ' FieldName is inserted verbatim between SELECT and FROM.
        Dim SQL As String = String.Format(" SELECT {0} FROM {1} {2}", FieldName, TableName, WherePart)
        Me.TraceSQL = SQL

        Dim tb As DataTable = GetDataTable(SQL)
        ' Only the first column of the first row is returned: Nothing when no row matches, and
        ' DBNull.Value when the field is null.
        If tb.Rows.Count > 0 Then
            Return tb.Rows(0)(0)
        End If
        Return Nothing

    End Function

    Function DeleteDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As Integer

        Dim strSQL As String = "DELETE FROM {0} WHERE {1}={2}"
        ' Example: ("items", "5") gives "DELETE FROM items WHERE id=5"; the result is the number
        ' of rows deleted, 0 when the key is absent.
        strSQL = String.Format(strSQL, TableName, PrimaryKeyName, KeyLiteral(PrimaryKeyValue))

        Me.TraceSQL = strSQL
        Dim cmd As New OracleCommand(strSQL, _Connection, _Transaction)
        cmd.CommandTimeout = 0
        Return cmd.ExecuteNonQuery()

    End Function

    'Example: DeleteDataRows(TableName, "FLD1 = 10") 
    Function DeleteDataRows(ByVal TableName As String, ByVal WherePart As String) As Integer

        ' An empty condition returns 0 without sending any statement.
        If (WherePart = "") Then
            Return 0
        End If
        Dim strSQL As String = "DELETE FROM {0} WHERE {1}"
        strSQL = String.Format(strSQL, TableName, WherePart)

        Me.TraceSQL = strSQL
        Dim cmd As New OracleCommand(strSQL, _Connection, _Transaction)
        cmd.CommandTimeout = 0
        Return cmd.ExecuteNonQuery

    End Function

    ''' <summary>
    ''' Turns a key into an SQL literal. Text accepted by both IsNumeric and an invariant-culture
    ''' Decimal parse is written as a bare number, and anything else is quoted with its single
    ''' quotes doubled. For example, "1e3" becomes 1000 and "007" becomes 7. "1,5" fails the
    ''' invariant parse, which allows no thousands separator, so it becomes '1,5'.
    ''' </summary>
    Private Shared Function KeyLiteral(ByVal value As String) As String
        Dim number As Decimal
        If IsNumeric(value) AndAlso Decimal.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, number) Then
            Return number.ToString(CultureInfo.InvariantCulture)
        End If
        Return "'" + Replace(value, "'", "''") + "'"
    End Function

    Public Function GetDataTableDefinition(ByVal TableName As String) As DataTable

        ' WHERE 1=2 matches no row, so Fill returns the columns and their types with zero rows.
        Dim strSQL As String = "SELECT * FROM " + TableName + " WHERE 1=2"
        Dim tb As DataTable = GetDataTable(strSQL)
        tb.TableName = TableName
        Return tb

    End Function


    ''' <summary>
    ''' Sends each row's pending change to TableName, one statement per row. Added rows become
    ''' INSERT, Modified rows become UPDATE by primary key, Deleted rows become DELETE by their
    ''' original key, and Unchanged rows are skipped. Statements run one at a time through
    ''' ExecuteSQL on the current transaction, so only a transaction begun beforehand makes the
    ''' batch all or nothing. Row states are not accepted afterwards, so a second call resends the
    ''' same changes.
    ''' </summary>
    Public Function UpdateDataTable(ByVal TableName As String, ByRef TB As DataTable, _
                                    Optional ByVal PrimaryKeyName As String = "id", _
                                    Optional ByVal ExcludedFields As String() = Nothing, _
                                    Optional ByVal IncludedFields As String() = Nothing, _
                                    Optional ByVal OnlyDeleted As Boolean = False) As Boolean

        ' An empty table name or a missing table means nothing to send, and that still counts as
        ' success.
        If TableName = "" OrElse TB Is Nothing Then
            Return True
        End If
        ' Oracle bind variables carry a colon prefix, and each parameter here is named after its
        ' column.
        Dim paramStart As String = ":" 'parametri koji se koriste za prijenos vrijednosti 
        Dim SQL As String = ""
        Dim Fields As String = "" ' Lista polja kod INSERTA
        Dim Values As String = "" ' Lista vrijednosti kod INSERTA
        Dim AddField As Boolean = True
        ' Column ReadOnly flags are borrowed below as the include and exclude marker, so the
        ' originals are saved here and restored in the Finally block.
        Dim OriginalReadOnly(TB.Columns.Count - 1) As Boolean
        For j As Integer = 0 To TB.Columns.Count - 1
            OriginalReadOnly(j) = TB.Columns(j).ReadOnly
        Next

        'Blokiraj polja ciji nazivi se pojavljuju u listi ExcludedFields
        If ExcludedFields IsNot Nothing AndAlso ExcludedFields.Length > 0 Then
            ' Excluded names, compared case-insensitively, are marked read-only so the row loops
            ' leave them out.
            For Each col As DataColumn In TB.Columns
                For Each fld As String In ExcludedFields
                    If fld.ToLower() = col.ColumnName.ToLower() Then
                        col.ReadOnly = True
                        Exit For
                    End If
                Next
            Next
        End If

        ' With an include list, every column is first made read-only and only the listed ones are
        ' reopened. The include list therefore overrides both the exclude list and columns that
        ' were read-only to begin with.
        If IncludedFields IsNot Nothing AndAlso IncludedFields.Length > 0 Then
            For Each col As DataColumn In TB.Columns
                col.ReadOnly = True
                For Each fld As String In IncludedFields
                    If fld.ToLower() = col.ColumnName.ToLower() Then
                        col.ReadOnly = False
                        Exit For
                    End If
                Next
            Next
        End If

        Try
            For Each dr As DataRow In TB.Rows

                ' Per-row buffers are reset so nothing carries over from the previous row's
                ' statement.
                SQL = ""
                Fields = ""
                Values = ""

                ' OnlyDeleted turns off inserts and updates and leaves only the delete branch.
                If Not OnlyDeleted AndAlso dr.RowState = DataRowState.Added Then
                    'radimo insert

                    Dim InsertParameters(100) As OracleParameter
                    ' i points at the last filled slot, so starting at -1 puts the first parameter
                    ' at 0. The array above has indices 0 to 100, which fits at most 100 written
                    ' columns plus the output parameter; unused slots stay Nothing.
                    Dim i As Integer = -1

                    For Each col As DataColumn In TB.Columns
                        AddField = True
                        If col.ReadOnly Then AddField = False
                        ' A primary key that is still null in the row is left out of the INSERT,
                        ' so no value is sent for it; the RETURNING clause reads back what the
                        ' database stored.
                        If AddField AndAlso PrimaryKeyName <> "" AndAlso PrimaryKeyName.ToLower = col.ColumnName.ToLower AndAlso TypeOf dr(col) Is DBNull Then AddField = False

                        If AddField Then
                            Fields = Fields + "," + col.ColumnName
                            Values = Values + "," + paramStart + col.ColumnName
                            i = i + 1

                            ' Integer and floating .NET types map to Number, Boolean also maps to
                            ' Number, strings to VarChar, dates to DateTime and byte arrays to
                            ' Blob.
                            If col.DataType.Equals(GetType(Decimal)) OrElse _
                               col.DataType.Equals(GetType(Short)) OrElse _
                               col.DataType.Equals(GetType(Integer)) OrElse _
                               col.DataType.Equals(GetType(Long)) OrElse _
                               col.DataType.Equals(GetType(Double)) Then
                                InsertParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.Number)
                            Else
                                If col.DataType.Equals(GetType(String)) Then
                                    InsertParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.VarChar)
                                ElseIf col.DataType.Equals(GetType(DateTime)) Then
                                    InsertParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.DateTime)
                                ElseIf col.DataType.Equals(GetType(Boolean)) Then
                                    InsertParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.Number)
                                ElseIf col.DataType.Equals(GetType(Byte())) Then
                                    InsertParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.Blob)

                                End If
                            End If
                            ' The row value is passed as is, so DBNull in the row is sent as a
                            ' database null.
                            InsertParameters(i).Value = dr(col)

                        End If

                    Next
                    i = i + 1
                    ' This extra output parameter receives the key named by PrimaryKeyName through
                    ' RETURNING ... INTO.
                    InsertParameters(i) = New OracleParameter(paramStart + "param_out", OracleType.Number)
                    InsertParameters(i).Direction = ParameterDirection.Output

                    ' Example: writable columns name and qty with a null id give "INSERT INTO
                    ' t(name,qty) VALUES (:name,:qty) RETURNING id INTO :param_out".
                    SQL = "INSERT INTO " + TableName + "(" + Mid(Fields, 2) + ") " + _
                          "VALUES (" + Mid(Values, 2) + ") " + _
                          "RETURNING " + PrimaryKeyName + " INTO " + paramStart + "param_out"

                    'update primary key
                    Me.ExecuteSQL(SQL, InsertParameters)
                    Dim KeyReadOnly As Boolean = TB.Columns(PrimaryKeyName).ReadOnly
                    ' The key column may itself be read-only, for instance when excluded, so the
                    ' flag is lifted just long enough to store the returned key and then put back.
                    TB.Columns(PrimaryKeyName).ReadOnly = False
                    dr(PrimaryKeyName) = InsertParameters(i).Value
                    TB.Columns(PrimaryKeyName).ReadOnly = KeyReadOnly

                ElseIf Not OnlyDeleted AndAlso dr.RowState = DataRowState.Modified AndAlso PrimaryKeyName <> "" Then
                    ' This branch runs only with a primary key name, so a Modified row is skipped
                    ' when the name is empty. The same 101 slots hold the written columns plus the
                    ' key.
                    Dim UpdateParameters(100) As OracleParameter
                    Dim i As Integer = -1
                    For Each col As DataColumn In TB.Columns
                        AddField = True
                        If col.ReadOnly Then AddField = False
                        If AddField AndAlso PrimaryKeyName <> "" AndAlso PrimaryKeyName.ToLower = col.ColumnName.ToLower AndAlso TypeOf dr(col) Is DBNull Then AddField = False

                        ' The key column is always bound, even when read-only, because the WHERE
                        ' clause needs it. It is left out of the SET list, so the key itself is
                        ' not changed.
                        If Not col.ReadOnly OrElse PrimaryKeyName.ToLower = col.ColumnName.ToLower Then

                            If (PrimaryKeyName.ToLower <> col.ColumnName.ToLower) Then 'this field cannnot be changed!
                                Fields = Fields + "," + col.ColumnName + "=" + paramStart + col.ColumnName
                            End If
                            i = i + 1

                            If col.DataType.Equals(GetType(Decimal)) OrElse _
                              col.DataType.Equals(GetType(Short)) OrElse _
                              col.DataType.Equals(GetType(Integer)) OrElse _
                              col.DataType.Equals(GetType(Long)) OrElse _
                              col.DataType.Equals(GetType(Double)) Then
                                UpdateParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.Number)

                            Else
                                If col.DataType.Equals(GetType(String)) Then
                                    UpdateParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.VarChar)
                                ElseIf col.DataType.Equals(GetType(DateTime)) Then
                                    UpdateParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.DateTime)
                                ElseIf col.DataType.Equals(GetType(Boolean)) Then
                                    UpdateParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.Number)
                                ElseIf col.DataType.Equals(GetType(Byte())) Then
                                    UpdateParameters(i) = New OracleParameter(paramStart + col.ColumnName, OracleType.Blob)
                                End If

                            End If

                            ' Values come from the row's current version, so the WHERE clause uses
                            ' the current key value.
                            UpdateParameters(i).Value = dr(col)

                        End If
                    Next

                    ' Example: columns id, name and qty, with name and qty writable, give "UPDATE
                    ' t SET name=:name,qty=:qty WHERE id=:id".
                    SQL = "UPDATE " + TableName + " SET " + Mid(Fields, 2) + _
                          " WHERE " + PrimaryKeyName + "=" + paramStart + PrimaryKeyName
                    Me.ExecuteSQL(SQL, UpdateParameters)


                ElseIf dr.RowState = DataRowState.Deleted AndAlso PrimaryKeyName <> "" AndAlso TypeOf (dr(PrimaryKeyName, DataRowVersion.Original)) IsNot DBNull Then

                    ' A deleted row exposes only its Original version, so the key is read from
                    ' there. A row whose original key is null is skipped by the condition above.
                    Dim DeleteParameters(0) As OracleParameter

                    ' The key is always bound as Number in the delete.
                    DeleteParameters(0) = New OracleParameter(paramStart + PrimaryKeyName, OracleType.Number)
                    DeleteParameters(0).Value = dr(PrimaryKeyName, DataRowVersion.Original)
                    SQL = "DELETE FROM " + TableName + " WHERE " + PrimaryKeyName + "=" + paramStart + PrimaryKeyName
                    Me.ExecuteSQL(SQL, DeleteParameters)
                End If

            Next
        Finally
            ' Runs even when a statement throws, so the caller's table gets its original read-only
            ' flags back. Statements already executed remain unless the caller's transaction is
            ' rolled back.
            For j As Integer = 0 To TB.Columns.Count - 1
                TB.Columns(j).ReadOnly = OriginalReadOnly(j)
            Next
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Holds the parts of an Oracle connect descriptor and a login; ToString joins them into the
    ''' connection string used by Connect.
    ''' </summary>
    Public Class ConnectionProperties
        Public Host As String
        Public ServiceName As String
        Public SID As String
        Public Username As String
        Public Password As String

        ''' <summary>
        ''' Protocol and Port start with defaults, and their setters restore the default for an
        ''' empty value, so neither is ever empty.
        ''' </summary>
        Private _Protocol As String = "tcp"
        Private _Port As String = "1521"
        Private _Provider As String
        Private _Server As String

        Public Property Protocol() As String
            Get
                Return _Protocol
            End Get
            Set(Value As String)
                _Protocol = Value
                ' An empty or Nothing value, which equals "" in Visual Basic comparison, restores
                ' "tcp".
                If _Protocol = "" Then _Protocol = "tcp" Else _Protocol = Value
            End Set
        End Property

        Public Property Port() As String
            Get
                Return _Port
            End Get
            Set(Value As String)
                ' An empty or Nothing port falls back to "1521".
                If Value = "" Then _Port = "1521" Else _Port = Value

            End Set
        End Property

        ''' <summary>
        ''' Provider and Server are stored, but ToString does not read them.
        ''' </summary>
        Public Property Provider() As String
            Get
                Return _Provider
            End Get
            Set(value As String)
                _Provider = value
            End Set
        End Property

        Public Property Server() As String
            Get
                Return _Server
            End Get
            Set(value As String)
                _Server = value
            End Set
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Protocol and port go through their setters, so empty arguments fall back to the
        ''' defaults.
        ''' </summary>
        Public Sub New(ByVal Host As String, ByVal UserName As String, ByVal Password As String, _
                       Optional ByVal Protocol As String = "tcp", Optional ByVal Port As String = "1521", _
                       Optional ByVal SID As String = "", Optional ByVal ServiceName As String = "")
            Me.Host = Host
            Me.Username = UserName
            Me.Password = Password
            Me.Protocol = Protocol
            Me.Port = Port
            Me.SID = SID
            Me.ServiceName = ServiceName
        End Sub

        Public Overrides Function ToString() As String
            Dim SourceString As String = ""

            ' Because Protocol and Port are never empty, this test always passes and the ADDRESS
            ' block always appears; HOST is added only when Host is set.
            If Me.Protocol <> "" OrElse Me.Host <> "" OrElse Me.Port <> "" Then
                SourceString = "(ADDRESS="
                If Me.Protocol <> "" Then SourceString = SourceString + "(PROTOCOL=" + Me.Protocol + ")"
                If Me.Host <> "" Then SourceString = SourceString + "(HOST=" + Me.Host + ")"
                If Me.Port <> "" Then SourceString = SourceString + "(PORT=" + Me.Port + ")"
                SourceString = SourceString + ")"
            End If

            ' SID wins when both SID and ServiceName are set, and with neither set no CONNECT_DATA
            ' part is written.
            If Me.SID <> "" Then
                SourceString = SourceString + "(CONNECT_DATA=(SID=" + Me.SID + "))"
            ElseIf Me.ServiceName <> "" Then
                SourceString = SourceString + "(CONNECT_DATA=(SERVICE_NAME=" + Me.ServiceName + "))"
            End If

            ' Example: Host "db1" with default protocol and port and ServiceName "orcl" gives
            ' "Data
            ' Source=(DESCRIPTION=(ADDRESS=(PROTOCOL=tcp)(HOST=db1)(PORT=1521))(CONNECT_DATA=(SERVICE_NAME=orcl)));"
            ' followed by the login part.
            If SourceString <> "" Then SourceString = "Data Source=(DESCRIPTION=" + SourceString + ");"
            ' The builder formats and quotes the user and password values, so a value containing a
            ' semicolon stays one entry.
            Dim Login As New Common.DbConnectionStringBuilder()
            If Me.Username <> "" Then Login("User ID") = Me.Username
            If Me.Password <> "" Then Login("Password") = Me.Password
            ' Count is 0 when neither user nor password is set, so no login part or trailing
            ' semicolon is added.
            If Login.Count > 0 Then SourceString = SourceString + Login.ConnectionString + ";"
            Return SourceString
        End Function
    End Class

End Class
