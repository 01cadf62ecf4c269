Imports System
Imports System.Data
Imports System.Data.OleDb

''' <summary>
''' Wraps one OleDbConnection and an optional current transaction. Every command built below is
''' created on that connection and enlisted in _Transaction, so BeginTransaction must run before the
''' calls that should join it, and CommitTransaction or RollbackTransaction ends the enlistment.
''' </summary>
Public Class AccessClientLayer
  ''' <summary>
  ''' WithEvents lets handlers attach to the connection's events with Handles. The field stays
  ''' Nothing until the first Connect or an assignment through the Connection property.
  ''' </summary>
  Private WithEvents _Connection As OleDbConnection
  ''' <summary>
  ''' Shared by every command created in this class. Nothing means commands run outside any
  ''' transaction.
  ''' </summary>
  Private _Transaction As OleDbTransaction
  Private _ConnectionString As String
  ''' <summary>
  ''' Off by default, so assigning TraceSQL raises nothing until a caller turns tracing on.
  ''' </summary>
  Private _TraceEnabled As Boolean = False

  ''' <summary>
  ''' Holds the parts of an OLE DB connection string. ToString turns them into the text that Connect
  ''' stores and opens.
  ''' </summary>
  Public Class ConnectionProperties
    Public Username As String
    Public Password As String

    Private _Provider As String
    Public Property Provider() As String
      Get
        ' An unset provider also compares equal to "" in VB, so both empty and Nothing fall back
        ' to Jet 4.0, and ToString always writes a Provider entry.
        If _Provider = "" Then Return "Microsoft.Jet.OLEDB.4.0"

        Return _Provider
      End Get
      Set(ByVal value As String)
        _Provider = value
      End Set
    End Property

    Private _DataSource As String
    Public Property DataSource() As String
      Get
        Return _DataSource
      End Get
      Set(ByVal value As String)
        _DataSource = value
      End Set
    End Property
    Public Sub New()
    End Sub
    Public Sub New(ByVal Provider As String, ByVal DataSource As String, ByVal UserName As String, ByVal Password As String)
      Me.Provider = Provider
      Me.DataSource = DataSource
      Me.Username = UserName
      Me.Password = Password
    End Sub
    ''' <summary>
    ''' Builds the text with DbConnectionStringBuilder, which quotes values where needed, and skips
    ''' every empty part. For example, only DataSource "a.mdb" set gives
    ''' "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=a.mdb;".
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim ConnectionString As New Common.DbConnectionStringBuilder()
      If Provider <> "" Then
        ConnectionString("Provider") = Provider
      End If
      If DataSource <> "" Then
        ConnectionString("Data Source") = DataSource
      End If
      If Username <> "" Then
        ConnectionString("User ID") = Username
      End If
      If Password <> "" Then
        ConnectionString("Password") = Password
      End If
      ' The builder output has no trailing semicolon, so one is appended, but only when at least
      ' one key was written.
      Return ConnectionString.ConnectionString & If(ConnectionString.Count > 0, ";", "")
    End Function
  End Class
  ''' <summary>
  ''' Carries the SQL text of each statement run while tracing is on.
  ''' </summary>
  Public Event OnTrace(ByVal sender As Object, ByVal e As EventArgs, ByVal sql As String)
  ''' <summary>
  ''' The setter replaces the held transaction without committing or rolling back the old one.
  ''' BeginTransaction then returns whatever is stored here.
  ''' </summary>
  Public Property Transaction() As OleDbTransaction
    Get
      Return _Transaction
    End Get
    Set(ByVal value As OleDbTransaction)
      _Transaction = value
    End Set
  End Property
  ''' <summary>
  ''' Assigning a connection here bypasses Connect, so _ConnectionString is not applied to it until
  ''' Connect runs.
  ''' </summary>
  Public Property Connection() As OleDbConnection
    Get
      Return _Connection
    End Get
    Set(ByVal value As OleDbConnection)
      _Connection = value
    End Set
  End Property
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
  ''' Each query method assigns this before creating its command, so trace handlers see the SQL even
  ''' when the statement later fails.
  ''' </summary>
  Public WriteOnly Property TraceSQL() As String
    Set(ByVal value As String)
      If _TraceEnabled Then
        RaiseEvent OnTrace(Me, New EventArgs, value)
      End If
    End Set
  End Property
  ''' <summary>
  ''' Reads the live state of the wrapped connection, which must already exist.
  ''' </summary>
  Public ReadOnly Property State() As ConnectionState
    Get
      Return _Connection.State
    End Get
  End Property
  ''' <summary>
  ''' Creates the connection object on first use, closes it if it is open, applies _ConnectionString
  ''' and opens it. A failure is rethrown as a new Exception whose message prefixes the original
  ''' one; only that message is carried over.
  ''' </summary>
  Public Function Connect() As Boolean
    Try
      If _Connection Is Nothing Then _Connection = New OleDbConnection

      ' Closing first lets Connect be called again with a different string, because ADO.NET
      ' refuses a ConnectionString change on an open connection.
      Disconnect()

      _Connection.ConnectionString = _ConnectionString
      _Connection.Open()
      Return True
    Catch ex As Exception
      Throw New Exception("Greška u funkciji Connect." + vbLf + ex.Message)
    End Try
  End Function
  ''' <summary>
  ''' Replaces the stored string with the properties' ToString, so the Jet default applies when no
  ''' provider is given, then delegates to the parameterless Connect.
  ''' </summary>
  Public Function Connect(ByVal ConnProp As ConnectionProperties) As Boolean
    Try
      _ConnectionString = ConnProp.ToString
      Return Connect()
    Catch ex As Exception
      Throw New Exception(ex.Message)
    End Try
  End Function
  Public Function Connect(ByVal Provider As String, ByVal DataSource As String, ByVal UserName As String, ByVal Password As String) As Boolean
    Try
      Return Connect(New ConnectionProperties(Provider, DataSource, UserName, Password))
    Catch ex As Exception
      Throw New Exception(ex.Message)
    End Try
  End Function
  ''' <summary>
  ''' Stores the caller's string unchanged, without going through ConnectionProperties, so no
  ''' default provider is added.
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
  ''' Reports a failed close as False instead of throwing. A connection that was never created also
  ''' ends in the Catch and returns False.
  ''' </summary>
  Public Function Disconnect() As Boolean
    Try
      If _Connection.State = ConnectionState.Open Then _Connection.Close()
      Return True
    Catch ex As Exception
      Return False
    End Try
  End Function
  ''' <summary>
  ''' Closes an open connection and reports failure as False, as Disconnect does.
  ''' </summary>
  Public Function DisconnectAndClearPool() As Boolean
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
  ''' Starts a transaction only when none is held, so repeated calls return the same one and ignore
  ''' any later isolation level. The connection must be open.
  ''' </summary>
  Public Function BeginTransaction(Optional ByVal il As IsolationLevel = IsolationLevel.ReadCommitted) As OleDbTransaction
    If _Transaction Is Nothing Then
      _Transaction = _Connection.BeginTransaction(il)
    End If
    Return _Transaction
  End Function
  Public Sub CommitTransaction()
    ' Does nothing without a transaction. Clearing the field after Commit lets the next
    ' BeginTransaction start a fresh one; if Commit throws, the field keeps the old transaction.
    If _Transaction Is Nothing Then Return
    _Transaction.Commit()
    _Transaction = Nothing
  End Sub
  Public Sub RollbackTransaction()
    If _Transaction Is Nothing Then Return
    _Transaction.Rollback()
    _Transaction = Nothing
  End Sub
  Public Sub ChangeDatabase(ByVal databaseName As String)
    _Connection.ChangeDatabase(databaseName)
  End Sub
  Public Sub Close()
    _Connection.Close()
  End Sub
  ''' <summary>
  ''' The connection and current transaction are captured when the command is created, so a
  ''' transaction begun afterwards is not seen by it.
  ''' </summary>
  Public Function CreateCommand() As OleDbCommand
    Return New OleDbCommand("", _Connection, _Transaction)
  End Function
  Public Sub Open()
    _Connection.Open()
  End Sub
  Public Function CreateDataAdapter() As OleDbDataAdapter
    ' The adapter's select command comes from CreateCommand, so it carries an empty text and the
    ' current transaction.
    Return New OleDbDataAdapter(CreateCommand())
  End Function
  Public Function GetTableList() As DataTable
    Dim sql As String = "SELECT table_name FROM user_tables ORDER BY table_name"
    TraceSQL = sql
    Dim com As New OleDbCommand(sql, _Connection, _Transaction)
    com.CommandType = CommandType.Text
    ' CommandTimeout 0 lets the command wait without a time limit, as every command in this class
    ' does.
    com.CommandTimeout = 0

    Dim tmpTable As New DataTable
    Dim da As New OleDbDataAdapter(com)
    da.Fill(tmpTable)
    Return tmpTable
  End Function
  ''' <summary>
  ''' A failure is rethrown with the message and the SQL text appended, so the failing statement
  ''' appears in the error.
  ''' </summary>
  Public Function GetDataTable(ByVal SQL As String) As DataTable
    Try
      Dim tmpTable As New DataTable
      TraceSQL = SQL
      Dim com As New OleDbCommand(SQL, _Connection, _Transaction)
      com.CommandTimeout = 0

      Dim da As New OleDbDataAdapter(com)
      da.Fill(tmpTable)
      Return tmpTable
    Catch ex As Exception
      Throw New Exception("Greška u funkciji GetDataTable. " + vbLf + ex.Message + vbCrLf + "Pri izvršavanju: " + SQL)
    End Try
  End Function
  ''' <summary>
  ''' OLE DB binds parameters by position, so the array order must match the ? marks in SQL,
  ''' whatever the names are. Errors here are not wrapped.
  ''' </summary>
  Public Function GetDataTable(ByVal SQL As String, ByVal Parameters() As OleDbParameter) As DataTable
    TraceSQL = SQL

    Dim com As New OleDbCommand(SQL, _Connection, _Transaction)
    com.Parameters.AddRange(Parameters)
    com.CommandType = CommandType.Text
    com.CommandTimeout = 0

    Dim tmpTable As New DataTable
    Dim da As New OleDbDataAdapter(com)
    da.Fill(tmpTable)
    Return tmpTable
  End Function
  ''' <summary>
  ''' Reads a whole table or one keyed row. A numeric key goes straight into the text and any other
  ''' becomes a ? parameter, so key "5" gives "SELECT * FROM t WHERE id=5" and key "ab" gives
  ''' "SELECT * FROM t WHERE id=?" with "ab" bound. An empty key drops the WHERE and returns every
  ''' row.
  ''' </summary>
  Public Function GetDataTable(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataTable
    Dim SQL As String
    Dim WherePart As String = ""
    Dim KeyParameters() As OleDbParameter = Nothing
    If PrimaryKeyValue <> "" Then
      If IsNumeric(PrimaryKeyValue) Then
        WherePart = "WHERE " + PrimaryKeyName + "=" + PrimaryKeyValue
      Else
        WherePart = "WHERE " + PrimaryKeyName + "=?"
        KeyParameters = New OleDbParameter() {New OleDbParameter("@" + PrimaryKeyName, CObj(PrimaryKeyValue))}
      End If
    End If

    SQL = String.Format("SELECT * FROM {0} {1}", TableName, WherePart)
    ' Only the non-numeric case needs the parameter overload; the numeric case goes through the
    ' overload that adds the SQL to its errors.
    If KeyParameters IsNot Nothing Then Return GetDataTable(SQL, KeyParameters)
    Return GetDataTable(SQL)
  End Function
  ''' <summary>
  ''' Skips Nothing entries in Parameters and fills the table through a data reader with
  ''' DataTable.Load instead of an adapter. The array itself must not be Nothing.
  ''' </summary>
  Public Function GetDataTableParams(ByVal SQL As String, ByVal Parameters() As OleDbParameter) As DataTable
    TraceSQL = SQL
    Dim com As New OleDbCommand(SQL, _Connection, _Transaction)
    For Each param As OleDbParameter In Parameters
      If Not param Is Nothing Then
        com.Parameters.Add(param)
      End If
    Next
    com.CommandType = CommandType.Text
    com.CommandTimeout = 0

    Dim r As OleDbDataReader = com.ExecuteReader()

    Dim tmpTable As New DataTable
    tmpTable.Load(r)

    Return tmpTable
  End Function
  ''' <summary>
  ''' Returns the first row or Nothing when the query matches none; further rows are dropped. Trace
  ''' handlers receive the SQL twice, once here and once in GetDataTable.
  ''' </summary>
  Public Function GetDataRow(ByVal SQL As String) As DataRow
    TraceSQL = SQL
    Dim tmpTable As DataTable = GetDataTable(SQL)
    If tmpTable Is Nothing OrElse tmpTable.Rows.Count <= 0 Then Return Nothing

    Return tmpTable.Rows(0)
  End Function
  ''' <summary>
  ''' Uses the same key rules as the table-and-key GetDataTable overload: a numeric key is inlined,
  ''' any other key is bound.
  ''' </summary>
  Public Function GetDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataRow
    Dim tmpTable As DataTable = GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)
    If tmpTable Is Nothing OrElse tmpTable.Rows.Count <= 0 Then Return Nothing

    Return tmpTable.Rows(0)
  End Function
  Public Function GetDataRow(ByVal SQL As String, ByVal Parameters() As OleDbParameter) As DataRow
    TraceSQL = SQL
    Dim tmpTable As DataTable = GetDataTable(SQL, Parameters)
    If tmpTable Is Nothing OrElse tmpTable.Rows.Count <= 0 Then Return Nothing

    Return tmpTable.Rows(0)
  End Function
  ''' <summary>
  ''' Returns True whenever ExecuteNonQuery does not throw; the affected row count is discarded.
  ''' </summary>
  Public Function ExecuteSQL(ByVal SQL As String) As Boolean
    TraceSQL = SQL
    Dim com As New OleDbCommand(SQL, _Connection, _Transaction)
    com.CommandTimeout = 0
    com.ExecuteNonQuery()
    Return True
  End Function
  Public Function ExecuteSQL(ByVal SQL As String, ByVal Parameters() As OleDbParameter) As Boolean
    TraceSQL = SQL

    Dim com As New OleDbCommand(SQL, _Connection, _Transaction)
    ' Nothing entries are skipped, so callers can pass a partly filled array; the remaining
    ' entries must follow the order of the ? marks.
    For Each param As OleDbParameter In Parameters
      If Not param Is Nothing Then
        com.Parameters.Add(param)
      End If
    Next
    com.CommandType = CommandType.Text
    com.CommandTimeout = 0
    com.ExecuteNonQuery()
    Return True
  End Function
  Public Function ExecuteProc(ByVal ProcName As String, Optional ByVal Parameters() As OleDbParameter = Nothing) As DataTable
    Dim param As String = ""
    Dim p As OleDbParameter

    If Not Parameters Is Nothing Then
      For Each p In Parameters
        If Not p Is Nothing Then
          param = param + "," + p.ParameterName
        End If
      Next
    End If
    If param <> "" Then param = Mid(param, 2)

    param = ProcName
    TraceSQL = param

    Dim com As New OleDbCommand(param, _Connection, _Transaction)
    If Not Parameters Is Nothing Then
      For Each p In Parameters
        If Not p Is Nothing Then
          com.Parameters.Add(p)
        End If
      Next
    End If
    ' The command text is the procedure name alone, and it is also the only text traced. The
    ' parameters bound are the non-Nothing entries, in array order.
    com.CommandType = CommandType.StoredProcedure
    com.CommandTimeout = 0

    Dim tmpTable As New DataTable
    Dim da As New OleDbDataAdapter(com)
    da.Fill(tmpTable)
    Return tmpTable
  End Function
  ''' <summary>
  ''' Runs the procedure like ExecuteProc but reads no result set.
  ''' </summary>
  Public Sub ExecuteProcSimple(ByVal ProcName As String, Optional ByVal Parameters() As OleDbParameter = Nothing)
    TraceSQL = ProcName

    Dim com As New OleDbCommand(ProcName, _Connection, _Transaction)
    If Not Parameters Is Nothing Then
      For Each p As OleDbParameter In Parameters
        If Not p Is Nothing Then
          com.Parameters.Add(p)
        End If
      Next
    End If
    com.CommandType = CommandType.StoredProcedure
    com.CommandTimeout = 0
    com.ExecuteNonQuery()
  End Sub
  Public Function GetRowCount(ByVal TableName As String, Optional ByVal WhereExpression As String = "", Optional ByVal Parameters() As OleDbParameter = Nothing) As Integer
    Dim WherePart As String = ""
    ' WhereExpression is inserted verbatim, so a filter "a=?" with one parameter runs "SELECT
    ' count(*) FROM t WHERE a=?". A blank filter counts every row.
    If Trim(WhereExpression) <> "" Then WherePart = " WHERE " + WhereExpression
    Dim SQL As String = "SELECT count(*) FROM " + TableName + WherePart
    TraceSQL = SQL

    Dim tmpTable As DataTable
    If Parameters Is Nothing Then
      tmpTable = GetDataTable(SQL)
    Else
      tmpTable = GetDataTable(SQL, Parameters)
    End If
    If Not tmpTable Is Nothing AndAlso tmpTable.Rows.Count > 0 Then
      ' A DBNull count gives 0 rather than failing the conversion.
      If TypeOf tmpTable.Rows(0)(0) Is DBNull Then Return 0
      ' The count arrives as Object and is converted to Integer implicitly on return.
      Return tmpTable.Rows(0)(0)
    End If
    Return 0
  End Function
  ''' <summary>
  ''' Reads FieldName from the first matching row, or Nothing when no row matches. The key follows
  ''' the same numeric-or-parameter rule as GetDataTable, and WhereExpression is ANDed to it.
  ''' </summary>
  Public Function GetSingleValue(ByVal TableName As String, ByVal FieldName As String, Optional ByVal PrimaryKeyValue As String = "", Optional ByVal WhereExpression As String = "", Optional ByVal PrimaryKeyName As String = "id") As Object
    Dim WherePart As String = ""
    Dim KeyParameters() As OleDbParameter = Nothing
    If PrimaryKeyValue <> "" Then
      If IsNumeric(PrimaryKeyValue) Then
        WherePart = WherePart + " AND " + PrimaryKeyName + "=" + PrimaryKeyValue
      Else
        WherePart = WherePart + " AND " + PrimaryKeyName + "=?"
        KeyParameters = New OleDbParameter() {New OleDbParameter("@" + PrimaryKeyName, CObj(PrimaryKeyValue))}
      End If
    End If
    If WhereExpression <> "" Then WherePart = WherePart + " AND " + WhereExpression
    ' Each condition is prefixed with " AND " and Mid from position 5 strips the first " AND". For
    ' example, key 7 with "b=1" gives " AND id=7 AND b=1", which becomes " WHERE  id=7 AND b=1".
    If WherePart <> "" Then WherePart = " WHERE " + Mid(WherePart, 5)

    Dim SQL As String = String.Format(" SELECT {0} FROM {1} {2}", FieldName, TableName, WherePart)
    TraceSQL = SQL
    Dim tmpTable As DataTable
    If KeyParameters Is Nothing Then
      tmpTable = GetDataTable(SQL)
    Else
      tmpTable = GetDataTable(SQL, KeyParameters)
    End If
    If tmpTable.Rows.Count > 0 Then
      Return tmpTable.Rows(0)(0)
    End If
    Return Nothing
  End Function
  ''' <summary>
  ''' Deletes by key and returns the affected row count. A numeric key is inlined; any other key is
  ''' bound as a ? parameter.
  ''' </summary>
  Public Function DeleteDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As Integer
    Dim SQL As String = "DELETE FROM {0} WHERE {1}={2}"
    Dim KeyIsNumeric As Boolean = IsNumeric(PrimaryKeyValue)

    If KeyIsNumeric Then
      SQL = String.Format(SQL, TableName, PrimaryKeyName, PrimaryKeyValue)
    Else
      SQL = String.Format(SQL, TableName, PrimaryKeyName, "?")
    End If
    TraceSQL = SQL

    Dim com As OleDbCommand = New OleDbCommand(SQL, _Connection, _Transaction)
    com.CommandTimeout = 0
    ' IsNumeric(Nothing) is False, so a Nothing key takes this branch and is sent as an empty
    ' string.
    If Not KeyIsNumeric Then com.Parameters.AddWithValue("@" + PrimaryKeyName, If(PrimaryKeyValue, ""))

    Return com.ExecuteNonQuery()
  End Function
  Public Function DeleteDataRows(ByVal TableName As String, ByVal WherePart As String) As Integer
    ' An empty or Nothing filter returns 0 without running anything. Any other text is inserted
    ' verbatim after WHERE.
    If WherePart = "" Then Return 0
    Dim SQL As String = "DELETE FROM {0} WHERE {1}"

    SQL = String.Format(SQL, TableName, WherePart)
    TraceSQL = SQL

    Dim com As OleDbCommand = New OleDbCommand(SQL, _Connection, _Transaction)
    com.CommandTimeout = 0

    Return com.ExecuteNonQuery()
  End Function
  Public Function GetDataTableDefinition(ByVal TableName As String) As DataTable
    ' WHERE 1=2 matches no row, so the result carries only the column schema. The table is then
    ' named after TableName.
    Dim SQL As String = "SELECT * FROM " + TableName + " WHERE 1=2"
    Dim ret As DataTable = GetDataTable(SQL)
    ret.TableName = TableName
    Return ret
  End Function
  ''' <summary>
  ''' Writes pending changes back row by row. Added rows become INSERTs and receive their new key,
  ''' modified rows become UPDATEs by key, and deleted rows become DELETEs by original key.
  ''' Read-only columns are left out. Row states are not accepted, so TB keeps its change flags
  ''' after the call.
  ''' </summary>
  Public Function UpdateDataTable(ByVal TableName As String, ByRef TB As DataTable, Optional ByVal PrimaryKeyName As String = "id", Optional ByVal ExcludedFields() As String = Nothing, Optional ByVal IncludedFields() As String = Nothing, Optional ByVal OnlyDeleted As Boolean = False) As Boolean
    ' A missing table name or table counts as success with nothing written.
    If TableName = "" OrElse TB Is Nothing Then Return True

    Dim paramID As String = "@"
    Dim SQL As String = ""
    Dim FieldsSring As String = ""
    Dim ValuesString As String = ""
    Dim bln As Boolean = True
    ' The field lists work by toggling ReadOnly, so each column's original flag is saved here and
    ' restored in the Finally.
    Dim OrigReadOnly(TB.Columns.Count - 1) As Boolean
    For i As Integer = 0 To TB.Columns.Count - 1 : OrigReadOnly(i) = TB.Columns(i).ReadOnly : Next

    If Not ExcludedFields Is Nothing AndAlso ExcludedFields.Length > 0 Then
      For Each TBColumn As DataColumn In TB.Columns
        For Each excField As String In ExcludedFields
          ' Names match case-insensitively.
          If excField.ToLower = TBColumn.ColumnName.ToLower Then
            TBColumn.ReadOnly = True
            Exit For
          End If
        Next
      Next
    End If

    ' IncludedFields acts as a whitelist. Every column is made read-only, then only the listed
    ' names are reopened. It runs after ExcludedFields, so a column in both lists ends up
    ' writable, and so does a listed column that was originally read-only.
    If Not IncludedFields Is Nothing AndAlso IncludedFields.Length > 0 Then
      For Each TBColumn As DataColumn In TB.Columns
        TBColumn.ReadOnly = True
        For Each exField As String In IncludedFields
          If exField.ToLower = TBColumn.ColumnName.ToLower Then
            TBColumn.ReadOnly = False
            Exit For
          End If
        Next
      Next
    End If

    Try
      For Each TBRow As DataRow In TB.Rows
        SQL = "" : FieldsSring = "" : ValuesString = ""
        If OnlyDeleted = False AndAlso TBRow.RowState = DataRowState.Added Then
          Dim params(100) As OleDbParameter
          Dim nParam As Integer = -1
          For Each TBColumn As DataColumn In TB.Columns
            bln = True
            If TBColumn.ReadOnly Then bln = False
            ' A key column still DBNull is left out of the INSERT so the database can generate it.
            ' A key that is already set is inserted as given.
            If bln AndAlso PrimaryKeyName <> "" Then
              If PrimaryKeyName.ToLower = TBColumn.ColumnName.ToLower Then
                If TypeOf TBRow(TBColumn) Is DBNull Then bln = False
              End If
            End If
            If bln Then
              FieldsSring = FieldsSring + "," + TBColumn.ColumnName
              ValuesString = ValuesString + "," + paramID + TBColumn.ColumnName
              nParam += 1
              ' All integer and decimal columns are sent as Currency, Double as Double and strings
              ' as VarWChar. Any other type lets the constructor infer the OLE DB type from the
              ' value.
              If TBColumn.DataType.Equals(GetType(Decimal)) OrElse _
                 TBColumn.DataType.Equals(GetType(Short)) OrElse _
                 TBColumn.DataType.Equals(GetType(Integer)) OrElse _
                 TBColumn.DataType.Equals(GetType(Long)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Currency)
              ElseIf TBColumn.DataType.Equals(GetType(Double)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Double)
              ElseIf TBColumn.DataType.Equals(GetType(String)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.VarWChar)
              ElseIf TBColumn.DataType.Equals(GetType(Date)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Date)
              ElseIf TBColumn.DataType.Equals(GetType(Boolean)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Boolean)
              Else
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, TBRow(TBColumn))
              End If
              params(nParam).Value = TBRow(TBColumn)
            End If
          Next
          nParam += 1

          ' Parameters bind by position, and they were added in the same order as the names in
          ' FieldsSring. For example, columns a and b give "INSERT INTO t(a,b) VALUES (@a,@b)"
          ' with @a first. Unused slots of params stay Nothing and ExecuteSQL skips them.
          SQL = "INSERT INTO " + TableName + "(" + Mid(FieldsSring, 2) + ") VALUES (" + Mid(ValuesString, 2) + ")"
          ExecuteSQL(SQL, params)

          ' @@Identity is read on the same connection and transaction right after the insert, so
          ' it yields the key just generated. ReadOnly on the key column is lifted only for the
          ' assignment. PrimaryKeyName must name a column of TB.
          Dim TB1 As DataTable = GetDataTable("SELECT @@Identity")
          If Not TB1 Is Nothing Then
            Dim KeyReadOnly As Boolean = TB.Columns(PrimaryKeyName).ReadOnly
            TB.Columns(PrimaryKeyName).ReadOnly = False
            TBRow(PrimaryKeyName) = TB1.Rows(0)(0)
            TB.Columns(PrimaryKeyName).ReadOnly = KeyReadOnly
          End If
        ElseIf OnlyDeleted = False AndAlso TBRow.RowState = DataRowState.Modified AndAlso _
              PrimaryKeyName <> "" Then
          Dim params(100) As OleDbParameter
          Dim nParam As Integer = -1
          For Each TBColumn As DataColumn In TB.Columns
            bln = True
            If TBColumn.ReadOnly Then bln = False
            If bln AndAlso PrimaryKeyName <> "" Then
              If PrimaryKeyName.ToLower = TBColumn.ColumnName.ToLower Then
                If TypeOf TBRow(TBColumn) Is DBNull Then bln = False
              End If
            End If
            ' The key column never enters the SET list; it is bound separately as the WHERE value.
            If TBColumn.ReadOnly = False And Not PrimaryKeyName.ToLower = TBColumn.ColumnName.ToLower Then
              If PrimaryKeyName.ToLower <> TBColumn.ColumnName.ToLower Then
                FieldsSring = FieldsSring + "," + TBColumn.ColumnName + "=" + paramID + TBColumn.ColumnName
              End If
              nParam += 1
              If TBColumn.DataType.Equals(GetType(Decimal)) OrElse _
                TBColumn.DataType.Equals(GetType(Short)) OrElse _
                 TBColumn.DataType.Equals(GetType(Integer)) OrElse _
                 TBColumn.DataType.Equals(GetType(Long)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Currency)
              ElseIf TBColumn.DataType.Equals(GetType(Double)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Double)
              ElseIf TBColumn.DataType.Equals(GetType(String)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.VarWChar)
              ElseIf TBColumn.DataType.Equals(GetType(Date)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Date)
              ElseIf TBColumn.DataType.Equals(GetType(Boolean)) Then
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, OleDbType.Boolean)
              Else
                params(nParam) = New OleDbParameter(paramID + TBColumn.ColumnName, TBRow(TBColumn))
              End If
              params(nParam).Value = TBRow(TBColumn)
            End If
          Next
          ' The key parameter goes last because its marker comes last in the statement, for
          ' example "UPDATE t SET a=@a,b=@b WHERE id=@id".
          params(nParam + 1) = New OleDbParameter(paramID + PrimaryKeyName, OleDbType.BigInt)
          params(nParam + 1).Value = TBRow(PrimaryKeyName)

          SQL = "UPDATE " + TableName + " SET " + Mid(FieldsSring, 2) + " WHERE " + PrimaryKeyName + "=" + paramID + PrimaryKeyName
          ExecuteSQL(SQL, params)
        ElseIf TBRow.RowState = DataRowState.Deleted AndAlso PrimaryKeyName <> "" AndAlso Not TypeOf TBRow(PrimaryKeyName, DataRowVersion.Original) Is DBNull Then
          Dim params(0) As OleDbParameter
          params(0) = New OleDbParameter(paramID + PrimaryKeyName, OleDbType.BigInt)
          params(0).Value = TBRow(PrimaryKeyName, DataRowVersion.Original)
          SQL = "DELETE FROM " + TableName + " WHERE " + PrimaryKeyName + "=" + paramID + PrimaryKeyName
          ExecuteSQL(SQL, params)
        End If
      Next
    Finally
      ' Runs even when a statement throws, so the caller's ReadOnly flags are restored. Rows
      ' written before the failure stay written unless the caller rolls back a transaction.
      For i As Integer = 0 To OrigReadOnly.Length - 1 : TB.Columns(i).ReadOnly = OrigReadOnly(i) : Next
    End Try

    ' Reaching here means every statement ran without throwing.
    Return True
  End Function

End Class
