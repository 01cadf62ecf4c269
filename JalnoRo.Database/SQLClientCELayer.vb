' Wraps one SQL Server Compact connection and an optional current transaction, and turns SQL text,
' table names and key values into data tables, rows, scalar values and executed statements.
' Connect builds or receives a connection string, stores it and reopens the shared connection; the
' query and execute methods then build their commands on that connection and on whatever
' transaction BeginTransaction left in place, until CommitTransaction or RollbackTransaction
' clears it. Most of these methods pass their SQL through TraceSQL, which raises OnTrace only
' while TraceEnabled is set. The key-based helpers put table and column names into the text and
' send key values as parameters, and UpdateDataTable writes a DataTable's added, modified and
' deleted rows back through ExecuteSQL and GetIdentity.
Imports System.Data.SqlServerCe

Public Class SQLClientCELayer

    ''' <summary>
    ''' Holds the parts that Connect(ConnectionProperties) turns into a connection string: an empty
    ''' DataSource, Username or Password is left out of the string, and Options is appended as raw
    ''' text after them.
    ''' </summary>
    Public Class ConnectionProperties

        Public DataSource As String
        Public Username As String
        Public Password As String
        Public Options As String

        Private _Provider As String
        Public Property Provider As String
            Get
                Return _Provider
            End Get
            Set(value As String)
                _Provider = value
            End Set
        End Property

        Public Sub New()
        End Sub
        Public Sub New(ByVal tDataSource As String, ByVal tUserName As String, ByVal tPassword As String, Optional ByVal tOptions As String = "")
            DataSource = tDataSource
            Username = tUserName
            Password = tPassword
            Options = tOptions
        End Sub
    End Class

    ''' <summary>
    ''' The one connection every command here uses. It is Nothing until the parameterless Connect or
    ''' the Connection setter supplies one, and State and the query methods use it without a Nothing
    ''' check, so they need a connection first.
    ''' </summary>
    Private _Connection As SqlCeConnection
    ''' <summary>
    ''' Current transaction, or Nothing. The commands built here are given it, so while it is set
    ''' they run inside it. BeginTransaction fills it, and CommitTransaction or RollbackTransaction
    ''' clear it.
    ''' </summary>
    Private _Transaction As SqlCeTransaction
    ''' <summary>
    ''' Last connection string given to, or built by, a Connect overload; the parameterless Connect
    ''' applies it.
    ''' </summary>
    Private _ConnectionString As String
    Private _TraceEnabled As Boolean = False

    ''' <summary>
    ''' Carries the SQL text about to run; TraceSQL raises it only while TraceEnabled is True.
    ''' </summary>
    Public Event OnTrace(ByVal sender As Object, ByVal e As EventArgs, ByVal sql As String)

    Public Property Transaction As SqlCeTransaction
        Get
            Return _Transaction
        End Get
        Set(ByVal value As SqlCeTransaction)
            _Transaction = value
        End Set
    End Property
    Public Property Connection As SqlCeConnection
        Get
            Return _Connection
        End Get
        Set(ByVal value As SqlCeConnection)
            _Connection = value
        End Set
    End Property

    Public Property ConnectionString As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Property TraceEnabled As Boolean
        Get
            Return _TraceEnabled
        End Get
        Set(ByVal value As Boolean)
            _TraceEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only sink for SQL text. Assigning it raises OnTrace when tracing is on and does
    ''' nothing otherwise, so callers can assign it unconditionally.
    ''' </summary>
    Public WriteOnly Property TraceSQL As String
        Set(ByVal value As String)
            If _TraceEnabled Then
                RaiseEvent OnTrace(Me, New EventArgs(), value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads the connection's state directly, so a connection must already exist.
    ''' </summary>
    Public ReadOnly Property State() As ConnectionState
        Get
            Return _Connection.State
        End Get
    End Property

    ''' <summary>
    ''' Creates the connection on first use, closes it if it is open, then applies _ConnectionString
    ''' and opens it. The close is needed because an ADO.NET connection's string cannot be changed
    ''' while it is open. A failure is rethrown as a plain Exception: a fixed prefix plus the inner
    ''' message, without the original exception type. The method returns True or throws; it never
    ''' returns False.
    ''' </summary>
    Public Function Connect() As Boolean
        Try
            If _Connection Is Nothing Then
                _Connection = New SqlCeConnection
            End If
            Disconnect() 'Zatvara se sesija sa bazom po potrebi
            _Connection.ConnectionString = _ConnectionString
            _Connection.Open()
            Return True

        Catch ex As Exception
            Throw New Exception("Greška u funkciji Connect." & vbLf & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds a connection string from the non-empty fields with a DbConnectionStringBuilder and
    ''' hands it to the parameterless Connect. Example: DataSource "a.sdf", an empty Username,
    ''' Password "p" and Options "X=1" give the builder's text for the two set keys, then ";", then
    ''' "X=1".
    ''' </summary>
    Public Function Connect(ByVal tConnectionProperties As ConnectionProperties) As Boolean
        Dim tConnectionString As String
        Try
            tConnectionString = ""
            Dim csb As New Common.DbConnectionStringBuilder()

            With tConnectionProperties
                If .DataSource <> "" Then
                    csb("Data Source") = .DataSource
                End If
                If .Username <> "" Then
                    csb("User ID") = .Username
                End If
                If .Password <> "" Then
                    csb("Password") = .Password
                End If
                tConnectionString = csb.ConnectionString
                ' The separator is added only when the builder produced text. When all three
                ' fields are empty, the string is Options alone, with no leading ';'.
                If tConnectionString <> "" Then tConnectionString &= ";"
                tConnectionString = tConnectionString & .Options
            End With
            _ConnectionString = tConnectionString
            Return Connect()
        Catch ex As Exception
            ' Only the message is carried over, so callers see a plain Exception whatever the
            ' original type was.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Wraps the four values in ConnectionProperties and connects through that overload, so empty
    ''' values are left out in the same way.
    ''' </summary>
    Public Function Connect(ByVal tDataSource As String, ByVal tUserName As String, ByVal tPassword As String, Optional ByVal tOptions As String = "") As Boolean
        Try
            Return Connect(New ConnectionProperties(tDataSource, tUserName, tPassword, tOptions))
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Stores the given string unchanged and reconnects; no pairs are added or checked here.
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
    ''' Closes the connection only when it is open. Any exception, including the one raised when no
    ''' connection exists yet, is swallowed and reported as False. The connection object is kept, so
    ''' Open or Connect can reuse it.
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
    ''' Performs the same close as Disconnect and reports failure as False in the same way.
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
    ''' Starts a transaction only when none is current. If one already exists it is returned as is
    ''' and il is ignored, so nested callers share one transaction that the first commit or rollback
    ''' ends.
    ''' </summary>
    Public Function BeginTransaction(Optional ByVal il As IsolationLevel = IsolationLevel.ReadCommitted) As SqlCeTransaction
        If _Transaction Is Nothing Then
            _Transaction = _Connection.BeginTransaction(il)
        End If
        Return _Transaction
    End Function

    ''' <summary>
    ''' Does nothing when no transaction is current. After a successful commit the field is cleared
    ''' so the next BeginTransaction starts a new one; if Commit throws, the field stays set and can
    ''' still be rolled back.
    ''' </summary>
    Public Sub CommitTransaction()
        If _Transaction Is Nothing Then
            Return
        End If
        _Transaction.Commit()
        _Transaction = Nothing
    End Sub

    ''' <summary>
    ''' A missing transaction is a no-op here, as in CommitTransaction. The field is cleared after
    ''' the rollback so later commands run without a transaction.
    ''' </summary>
    Public Sub RollbackTransaction()
        If _Transaction Is Nothing Then
            Return
        End If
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
    ''' Returns a command with empty text, already bound to the shared connection and the current
    ''' transaction; the caller sets CommandText and is responsible for disposing it.
    ''' </summary>
    Public Function CreateCommand() As SqlCeCommand
        Dim Command As New SqlCeCommand("", _Connection, _Transaction)
        Return Command
    End Function

    Public Sub Open()
        _Connection.Open()
    End Sub

    ''' <summary>
    ''' Returns an adapter with empty select text on the shared connection; unlike CreateCommand, it
    ''' attaches no transaction to its select command.
    ''' </summary>
    Public Function CreateDataAdapter() As SqlCeDataAdapter
        Dim Da As New SqlCeDataAdapter("", _Connection)
        Return Da
    End Function

    ''' <summary>
    ''' Returns one row per user table, read from the sysobjects rows whose xtype is 'U', in a
    ''' single column named table_name.
    ''' </summary>
    Public Function GetTableList() As DataTable
        Dim SQL As String
        Dim Tb As New DataTable
        Dim Cmd As SqlCeCommand
        Dim Da As SqlCeDataAdapter

        SQL = "SELECT DISTINCT name AS table_name FROM sysobjects WHERE xtype='U'"
        TraceSQL = SQL
        Cmd = New SqlCeCommand(SQL, _Connection, _Transaction)
        Cmd.CommandType = CommandType.Text
        Cmd.CommandTimeout = 0
        Da = New SqlCeDataAdapter(Cmd)
        Da.Fill(Tb)
        Return Tb
    End Function

    ''' <summary>
    ''' Runs arbitrary SQL text without parameters in the current transaction and fills a new table.
    ''' If the connection is closed, the adapter opens it for the fill and closes it again.
    ''' </summary>
    Public Function GetDataTable(ByVal SQL As String) As DataTable
        Dim Tb As New DataTable
        Dim Cmd As SqlCeCommand
        Dim Da As SqlCeDataAdapter

        TraceSQL = SQL

        Cmd = New SqlCeCommand(SQL, _Connection, _Transaction)
        Cmd.CommandTimeout = 0
        Da = New SqlCeDataAdapter(Cmd)
        Da.Fill(Tb)
        Return Tb
    End Function

    ''' <summary>
    ''' Works like the text-only overload, but adds the whole array with AddRange, so each parameter
    ''' name must match a placeholder in SQL.
    ''' </summary>
    Public Function GetDataTable(ByVal SQL As String, ByVal Parameters() As SqlCeParameter) As DataTable
        Dim Cmd As New SqlCeCommand(SQL, _Connection, _Transaction)
        TraceSQL = SQL
        Cmd.Parameters.AddRange(Parameters)
        Cmd.CommandType = CommandType.Text
        Cmd.CommandTimeout = 0
        Dim Tb As New DataTable
        Dim Da As New SqlCeDataAdapter(Cmd)

        Da.Fill(Tb)
        Return Tb
    End Function

    ''' <summary>
    ''' Key values that IsNumeric accepts are sent as Decimal so that numeric key columns compare as
    ''' numbers; all other values go as strings. Example: "42" becomes Decimal 42, while "A-7" stays
    ''' the string "A-7".
    ''' </summary>
    Private Function CreateKeyParameter(ByVal PrimaryKeyValue As String) As SqlCeParameter
        If IsNumeric(PrimaryKeyValue) Then
            Return New SqlCeParameter("@PrimaryKeyValue", CDec(PrimaryKeyValue))
        End If
        Return New SqlCeParameter("@PrimaryKeyValue", PrimaryKeyValue)
    End Function

    Public Function GetDataTable(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataTable
        Dim SQL As String
        Dim WherePart As String

        WherePart = ""
        If PrimaryKeyValue <> "" Then
            WherePart = "WHERE " & PrimaryKeyName & "=@PrimaryKeyValue"
        End If

        SQL = String.Format("SELECT * FROM {0} {1}", TableName, WherePart)

        If PrimaryKeyValue <> "" Then
            Return GetDataTable(SQL, New SqlCeParameter() {CreateKeyParameter(PrimaryKeyValue)})
        End If
        Return GetDataTable(SQL)
    End Function

    ''' <summary>
    ''' Fills the table through a data reader instead of an adapter and skips Nothing entries in
    ''' Parameters; the array itself must not be Nothing. No trace is raised, and ExecuteReader
    ''' needs the connection to be open already.
    ''' </summary>
    Public Function GetDataTableParams(ByVal SQL As String, ByVal Parameters() As SqlCeParameter) As DataTable
        Dim Cmd As New SqlCeCommand(SQL, _Connection, _Transaction)
        Dim Reader As SqlCeDataReader
        Dim Tb As DataTable

        For Each Prm As SqlCeParameter In Parameters
            If Not Prm Is Nothing Then
                Cmd.Parameters.Add(Prm)
            End If
        Next

        Cmd.CommandType = CommandType.Text
        Cmd.CommandTimeout = 0
        Reader = Cmd.ExecuteReader
        Tb = New DataTable
        Tb.Load(Reader)
        Return Tb
    End Function

    ''' <summary>
    ''' Returns the first row of the result, or Nothing when there are no rows; any further rows are
    ''' ignored.
    ''' </summary>
    Public Function GetDataRow(ByVal SQL As String) As DataRow
        Dim Tb As DataTable = GetDataTable(SQL)

        TraceSQL = SQL

        If Tb Is Nothing OrElse Tb.Rows.Count <= 0 Then
            Return Nothing
        End If
        Return Tb.Rows(0)
    End Function

    ''' <summary>
    ''' Looks the row up by key through GetDataTable. An empty key selects the whole table, so the
    ''' result is its first row rather than Nothing.
    ''' </summary>
    Public Function GetDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataRow
        Dim Tb As DataTable = GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)

        If Tb Is Nothing OrElse Tb.Rows.Count <= 0 Then
            Return Nothing
        End If
        Return Tb.Rows(0)
    End Function

    ''' <summary>
    ''' Parameterized form; the same first-row-or-Nothing rule applies.
    ''' </summary>
    Public Function GetDataRow(ByVal SQL As String, ByVal Parameters() As SqlCeParameter) As DataRow
        Dim Tb As DataTable = GetDataTable(SQL, Parameters)

        If Tb Is Nothing OrElse Tb.Rows.Count <= 0 Then
            Return Nothing
        End If
        Return Tb.Rows(0)

    End Function

    ''' <summary>
    ''' Runs a statement without parameters in the current transaction and always returns True; a
    ''' failure arrives as the provider's exception, never as False.
    ''' </summary>
    Public Function ExecuteSQL(ByVal SQL As String) As Boolean

        TraceSQL = SQL

        Using Cmd As New SqlCeCommand(SQL, _Connection, _Transaction)
            Cmd.CommandTimeout = 0
            Cmd.ExecuteNonQuery()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Nothing entries in Parameters are skipped, which lets UpdateDataTable pass its fixed-size
    ''' arrays with unused slots; the array itself must not be Nothing.
    ''' </summary>
    Public Function ExecuteSQL(ByVal SQL As String, ByVal Parameters() As SqlCeParameter) As Boolean

        TraceSQL = SQL

        Using Cmd As New SqlCeCommand(SQL, _Connection, _Transaction)
            For Each Prm As SqlCeParameter In Parameters
                If Not Prm Is Nothing Then
                    Cmd.Parameters.Add(Prm)
                End If
            Next
            Cmd.CommandType = CommandType.Text
            Cmd.CommandTimeout = 0
            Cmd.ExecuteNonQuery()
        End Using
        Return True

    End Function

    Public Function GetIdentity() As Object
        Dim SQL As String

        SQL = "SELECT @@IDENTITY"
        TraceSQL = SQL
        Dim Cmd As New SqlCeCommand(SQL, _Connection, _Transaction)
        Cmd.CommandType = CommandType.Text
        Cmd.CommandTimeout = 0
        Return Cmd.ExecuteScalar
    End Function

    ''' <summary>
    ''' Runs ProcName as a command of type StoredProcedure, attaches the non-Nothing parameters, and
    ''' fills a table from the result; the traced text is the procedure name alone.
    ''' </summary>
    Public Function ExecuteProc(ByVal ProcName As String, Optional ByVal Parameters() As SqlCeParameter = Nothing) As DataTable
        Dim Params As String = ""
        Dim Cmd As SqlCeCommand
        Dim Tb As DataTable

        Dim Da As SqlCeDataAdapter
        If Not Parameters Is Nothing Then
            For Each Prm As SqlCeParameter In Parameters
                If Not Prm Is Nothing Then
                    Params = Params & "," & Prm.ParameterName
                End If
            Next
        End If

        If Params <> "" Then
            Params = Mid(Params, 2)
        End If

        Params = ProcName
        TraceSQL = Params
        Cmd = New SqlCeCommand(Params, _Connection, _Transaction)
        If Not Parameters Is Nothing Then
            For Each Prm As SqlCeParameter In Parameters
                If Not Prm Is Nothing Then
                    Cmd.Parameters.Add(Prm)
                End If
            Next
        End If

        Cmd.CommandType = CommandType.StoredProcedure
        Cmd.CommandTimeout = 0
        Tb = New DataTable
        Da = New SqlCeDataAdapter(Cmd)
        Da.Fill(Tb)
        Return Tb
    End Function


    Public Function GetRowCount(ByVal TableName As String, Optional ByVal WhereExpression As String = "", Optional ByVal Parameters() As SqlCeParameter = Nothing) As Integer
        Dim SQL As String
        Dim Tb As DataTable

        Dim WherePart As String = ""
        If Trim(WhereExpression) <> "" Then
            WherePart = " WHERE " & WhereExpression
        End If

        SQL = "SELECT count(*) FROM " & TableName & WherePart

        TraceSQL = SQL

        If Parameters Is Nothing Then
            Tb = GetDataTable(SQL)
        Else
            Tb = GetDataTable(SQL, Parameters)
        End If

        If Tb IsNot Nothing AndAlso Tb.Rows.Count > 0 Then
            ' A DBNull result is mapped to 0 here, before CInt, which cannot convert it.
            If TypeOf (Tb.Rows(0)(0)) Is DBNull Then
                Return 0
            End If
            Return CInt(Tb.Rows(0)(0))
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Reads FieldName from the first matching row, or returns Nothing when no row matches. The key
    ''' filter and WhereExpression are joined with AND; table, field and key names go into the text
    ''' as given.
    ''' </summary>
    Public Function GetSingleValue(ByVal TableName As String, ByVal FieldName As String, Optional ByVal PrimaryKeyValue As String = "", Optional ByVal WhereExpression As String = "", Optional ByVal PrimaryKeyName As String = "id") As Object
        Dim SQL As String
        Dim Tb As DataTable
        Dim WherePart As String = ""

        If PrimaryKeyValue <> "" Then
            WherePart = WherePart & " AND " & PrimaryKeyName & "=@PrimaryKeyValue"
        End If

        If WhereExpression <> "" Then
            WherePart = WherePart & " AND " & WhereExpression
        End If

        If WherePart <> "" Then
            ' Each piece was prefixed with " AND ", and Mid(..., 5) drops the first " AND" but
            ' keeps the space after it. Example: key "7" and "x>1" give " AND id=@PrimaryKeyValue
            ' AND x>1", then " WHERE  id=@PrimaryKeyValue AND x>1".
            WherePart = " WHERE " & Mid(WherePart, 5)
        End If

        SQL = String.Format(" SELECT {0} FROM {1} {2}", FieldName, TableName, WherePart)

        If PrimaryKeyValue <> "" Then
            Tb = GetDataTable(SQL, New SqlCeParameter() {CreateKeyParameter(PrimaryKeyValue)})
        Else
            Tb = GetDataTable(SQL)
        End If
        ' GetDataTable always returns a new table, so Tb needs no Nothing check here.
        If Tb.Rows.Count > 0 Then
            Return Tb.Rows(0)(0)
        End If
        Return Nothing
    End Function

    Public Function DeleteDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As Integer

        Dim SQL As String
        Dim Cmd As SqlCeCommand

        SQL = "DELETE FROM {0} WHERE {1}={2}"


        SQL = String.Format(SQL, TableName, PrimaryKeyName, "@PrimaryKeyValue")

        TraceSQL = SQL
        Cmd = New SqlCeCommand(SQL, _Connection, _Transaction)
        Cmd.Parameters.Add(CreateKeyParameter(PrimaryKeyValue))
        Cmd.CommandTimeout = 0
        Return Cmd.ExecuteNonQuery
    End Function

    ''' <summary>
    ''' Deletes by a raw condition and returns the affected row count. An empty condition returns 0
    ''' without running anything, so an empty string cannot become a DELETE of every row.
    ''' </summary>
    Public Function DeleteDataRows(ByVal TableName As String, ByVal WherePart As String) As Integer

        Dim SQL As String
        Dim Cmd As SqlCeCommand

        If WherePart = "" Then Return 0

        SQL = "DELETE FROM {0} WHERE {1}"

        SQL = String.Format(SQL, TableName, WherePart)

        TraceSQL = SQL
        Cmd = New SqlCeCommand(SQL, _Connection, _Transaction)
        Cmd.CommandTimeout = 0
        Return Cmd.ExecuteNonQuery
    End Function

    ''' <summary>
    ''' WHERE 1=2 matches no rows, so the result is an empty table that has the table's columns and
    ''' types. It is named after the table, ready for new rows that UpdateDataTable can insert.
    ''' </summary>
    Public Function GetDataTableDefinition(ByVal TableName As String) As DataTable
        Dim Tb As DataTable

        Tb = GetDataTable("SELECT * FROM " & TableName & " WHERE 1=2")
        Tb.TableName = TableName
        Return Tb
    End Function


    ''' <summary>
    ''' Writes the table's pending row changes back one statement per row, with no transaction of
    ''' its own, so a failure part way leaves earlier rows written unless the caller wrapped the
    ''' call in BeginTransaction. Row states are not reset here, so a second call writes the same
    ''' rows again unless AcceptChanges is called in between. The caller's ReadOnly flags are put
    ''' back after the call.
    ''' </summary>
    Public Function UpdateDataTable(ByVal TableName As String, ByRef TB As DataTable, Optional ByVal PrimaryKeyName As String = "id", Optional ByVal ExcludedFields() As String = Nothing, Optional ByVal IncludedFields() As String = Nothing, Optional ByVal OnlyDeleted As Boolean = False) As Boolean

        ' Prefix for parameter names. Each parameter name is this prefix plus the column name, so
        ' placeholders and parameters are matched by name.
        Dim ParamInit As String = "@"
        Dim SQL As String = ""
        Dim SqlList As String = ""
        Dim SqlValues As String = ""
        Dim FieldProccessed As Boolean = True


        ' A missing table name or a missing table is treated as nothing to write and reported as
        ' success.
        If (TableName = "" OrElse TB Is Nothing) Then Return True

        ' Snapshot of every column's ReadOnly flag, indexed by ordinal. The field lists below
        ' decide which columns are written by toggling ReadOnly, and the Finally block puts these
        ' flags back.
        Dim OriginalReadOnly(TB.Columns.Count - 1) As Boolean
        For Each C As DataColumn In TB.Columns
            OriginalReadOnly(C.Ordinal) = C.ReadOnly
        Next

        'Isključena polja postavljam kao readonly
        If ExcludedFields IsNot Nothing AndAlso ExcludedFields.Length > 0 Then
            ' Columns named in ExcludedFields, compared without regard to case, become ReadOnly
            ' and so are left out of INSERT column lists and UPDATE SET lists.
            For Each C As DataColumn In TB.Columns
                For Each Fld As String In ExcludedFields
                    If Fld.ToLower = C.ColumnName.ToLower Then
                        C.ReadOnly = True
                        Exit For
                    End If
                Next
            Next
        End If


        'Postavljam uključena polja za update/add
        If IncludedFields IsNot Nothing AndAlso IncludedFields.Length > 0 Then
            ' When IncludedFields is given, every column is marked ReadOnly first and only the
            ' listed ones are reopened. Because this runs after the exclusion step, it overrides
            ' it: Excluded {"a"} with Included {"a","b"} leaves exactly a and b writable. It also
            ' reopens listed columns that were ReadOnly in the caller's table.
            For Each C As DataColumn In TB.Columns
                C.ReadOnly = True
                For Each Fld As String In IncludedFields
                    If Fld.ToLower = C.ColumnName.ToLower Then
                        C.ReadOnly = False
                        Exit For
                    End If
                Next
            Next
        End If

        Try
            For Each R As DataRow In TB.Rows
                SQL = ""
                SqlList = ""
                SqlValues = ""
                ' With OnlyDeleted set, this branch and the modified branch are skipped, so only
                ' deletions are written.
                If OnlyDeleted = False AndAlso R.RowState = DataRowState.Added Then
                    'Dodavanje novog sloga u bazi
                    Dim Prms(100) As SqlCeParameter
                    ' Prms has room for 101 parameters, and i is the last filled slot. Slots that
                    ' are never filled stay Nothing, and ExecuteSQL skips them.
                    Dim i As Integer = -1
                    For Each C As DataColumn In TB.Columns
                        FieldProccessed = True
                        ' ReadOnly at this point reflects the caller's own flags plus the effect
                        ' of the Excluded and Included lists.
                        If C.ReadOnly Then FieldProccessed = False

                        ' A key column holding DBNull is left out of the INSERT so the database
                        ' can assign the key; a key that has a value is inserted like any other
                        ' column.
                        If FieldProccessed AndAlso PrimaryKeyName <> "" AndAlso PrimaryKeyName.ToLower = C.ColumnName.ToLower AndAlso TypeOf (R(C)) Is DBNull Then
                            FieldProccessed = False
                        End If
                        If FieldProccessed Then

                            SqlList &= "," & C.ColumnName
                            SqlValues &= "," & ParamInit & C.ColumnName

                            i += 1
                            ' Decimal is sent as Decimal and Long as BigInt, the other numeric types
                            ' as Float. Types not listed in this chain take their parameter type from
                            ' the value.
                            If C.DataType.Equals(GetType(Decimal)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Decimal)
                            ElseIf C.DataType.Equals(GetType(Long)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.BigInt)
                            ElseIf C.DataType.Equals(GetType(Short)) OrElse C.DataType.Equals(GetType(Integer)) OrElse C.DataType.Equals(GetType(Double)) OrElse C.DataType.Equals(GetType(Single)) OrElse C.DataType.Equals(GetType(Byte)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Float)
                            ElseIf C.DataType.Equals(GetType(String)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.NVarChar)
                            ElseIf C.DataType.Equals(GetType(Guid)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.UniqueIdentifier)
                            ElseIf C.DataType.Equals(GetType(DateTime)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.DateTime)
                            ElseIf C.DataType.Equals(GetType(Boolean)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Bit)
                            ElseIf C.DataType.Equals(GetType(Byte())) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Image)
                            Else
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, R(C))
                            End If

                            ' The value is set after the typed constructor so the chosen SqlDbType
                            ' is kept; a DBNull value is sent as NULL.
                            Prms(i).Value = R(C)

                        End If
                    Next

                    ' Example: columns id (DBNull), name "A" and qty 2, with none excluded, give
                    ' INSERT INTO T(name,qty) VALUES (@name,@qty).
                    SQL = "INSERT INTO " & TableName & "(" & Mid(SqlList, 2) & ") VALUES (" & Mid(SqlValues, 2) & ")"

                    ExecuteSQL(SQL, Prms)

                    ' When the key was left for the database to assign, the new identity is copied
                    ' into the row so the caller sees the key. @@IDENTITY
                    ' reflects the last insert on this connection, so no other insert may run in
                    ' between.
                    If PrimaryKeyName <> "" AndAlso TB.Columns.Contains(PrimaryKeyName) AndAlso Not TB.Columns(PrimaryKeyName).DataType.Equals(GetType(Guid)) AndAlso TypeOf (R(PrimaryKeyName)) Is DBNull Then
                        ' The key column may be ReadOnly, either in the caller's table or through
                        ' the field lists, so it is opened before the assignment; the Finally
                        ' block restores its flag.
                        TB.Columns(PrimaryKeyName).ReadOnly = False
                        R(PrimaryKeyName) = GetIdentity()
                    End If

                ElseIf OnlyDeleted = False AndAlso R.RowState = DataRowState.Modified AndAlso PrimaryKeyName <> "" Then

                    ' A modified row is written only when a key column name is given, since the
                    ' key identifies the row to update; otherwise the row is passed over.
                    Dim Prms(100) As SqlCeParameter
                    Dim i As Integer = -1
                    For Each C As DataColumn In TB.Columns
                        FieldProccessed = True
                        If C.ReadOnly Then FieldProccessed = False

                        If FieldProccessed AndAlso PrimaryKeyName <> "" AndAlso PrimaryKeyName.ToLower = C.ColumnName.ToLower AndAlso TypeOf (R(C)) Is DBNull Then
                            FieldProccessed = False
                        End If
                        ' The key column always gets a parameter, even when it is ReadOnly,
                        ' because the WHERE clause needs it, but it is kept out of the SET list;
                        ' other columns enter only when writable. The key's current value is used,
                        ' so the row is matched by whatever the key holds now.
                        If C.ReadOnly = False OrElse PrimaryKeyName.ToLower = C.ColumnName.ToLower Then
                            If PrimaryKeyName.ToLower <> C.ColumnName.ToLower Then
                                SqlList &= "," & C.ColumnName & "=" & ParamInit & C.ColumnName
                            End If

                            i += 1
                            If C.DataType.Equals(GetType(Decimal)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Decimal)
                            ElseIf C.DataType.Equals(GetType(Long)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.BigInt)
                            ElseIf C.DataType.Equals(GetType(Short)) OrElse C.DataType.Equals(GetType(Integer)) OrElse C.DataType.Equals(GetType(Double)) OrElse C.DataType.Equals(GetType(Single)) OrElse C.DataType.Equals(GetType(Byte)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Float)
                            ElseIf C.DataType.Equals(GetType(String)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.NVarChar)
                            ElseIf C.DataType.Equals(GetType(Guid)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.UniqueIdentifier)
                            ElseIf C.DataType.Equals(GetType(DateTime)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.DateTime)
                            ElseIf C.DataType.Equals(GetType(Boolean)) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Bit)
                            ElseIf C.DataType.Equals(GetType(Byte())) Then
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, SqlDbType.Image)
                            Else
                                Prms(i) = New SqlCeParameter(ParamInit & C.ColumnName, R(C))
                            End If
                            Prms(i).Value = R(C)

                        End If
                    Next

                    ' Example: a row with id 3, name "B" and qty 4 gives UPDATE T SET
                    ' name=@name,qty=@qty WHERE id=@id, with @id = 3.
                    SQL = "UPDATE " & TableName & " SET " & Mid(SqlList, 2) & " WHERE " & PrimaryKeyName & "=" & ParamInit & PrimaryKeyName

                    ExecuteSQL(SQL, Prms)

                ElseIf R.RowState = DataRowState.Deleted AndAlso PrimaryKeyName <> "" AndAlso Not TypeOf (R(PrimaryKeyName, DataRowVersion.Original)) Is DBNull Then

                    ' A deleted row is written only when a key name is given and its original key
                    ' is not null. The Original version is read because a deleted row's current
                    ' values cannot be accessed.
                    Dim Prms(0) As SqlCeParameter

                    ' The key parameter here is always typed BigInt, whatever the column's type,
                    ' unlike the type chain used for inserts and updates.
                    Prms(0) = New SqlCeParameter(ParamInit & PrimaryKeyName, SqlDbType.BigInt)
                    Prms(0).Value = R(PrimaryKeyName, DataRowVersion.Original)

                    SQL = "DELETE FROM " & TableName & " WHERE " & PrimaryKeyName & "=" & ParamInit & PrimaryKeyName
                    ExecuteSQL(SQL, Prms)
                End If

            Next
        Finally
            ' Runs whether or not a statement failed, so the caller's table always leaves with its
            ' own ReadOnly flags, including a key column that was opened to receive an identity.
            For Each C As DataColumn In TB.Columns
                C.ReadOnly = OriginalReadOnly(C.Ordinal)
            Next
        End Try
        ' Returns True whenever the loop completes; a failed statement propagates its exception
        ' instead of returning False.
        Return True
    End Function

End Class
