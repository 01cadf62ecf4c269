Imports System.Data.SqlClient
Imports System.Data.OracleClient
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
''' <summary>
''' Definuje jednotny datab.rozhrani pro stromovu aplikaci
''' </summary>
''' 
Public Class DatabaseLayer
    Implements IDbConnection
    Private _ConnectionTimeout As Integer
    Private _DatabaseType As eDatabaseType = eDatabaseType.SQLSERVER
    Private _TraceEnabled As Boolean = False


    ''' <summary>
    ''' Selects which of the four client fields is created and used. Every dispatch treats anything
    ''' that is not SQLSERVER, SQLSERVERCE or ACCESS as ORACLE.
    ''' </summary>
    Public Enum eDatabaseType
        SQLSERVER
        SQLSERVERCE
        ORACLE
        ACCESS
    End Enum

#Region " Konstruktor tridy"
    ''' <summary>
    ''' The database type is fixed here for the lifetime of the instance. DatabaseType has no
    ''' setter, and every call dispatches on this value.
    ''' </summary>
    Public Sub New(ByVal DatabaseType As eDatabaseType)
        _DatabaseType = DatabaseType
        CreateLayer()
    End Sub
#End Region

#Region " Datove polozky tridy "

    ' datova polozka pro SQL DB
    Private WithEvents _SQLClient As SQLClientLayer = Nothing

    ' datova polozka pro SQL DB
    Private WithEvents _SQLClientCE As SQLClientCELayer = Nothing

    ' datova polozka pro ORACLE DB
    Private WithEvents _Oracle As OracleClientLayer = Nothing

    ' datova polozka pro ACCESS DB
    Private WithEvents _Access As AccessClientLayer = Nothing

    ' prefix parametru v dotazu pro oracle
    Private Const _OracleParameterPrefix As String = ":"

    ' prefix parametru v dotazu pro sqlserver
    Private Const _SQLParameterPrefix As String = "@"

    ' prefix parametru v dotazu pro sqlserver
    Private Const _SQLCEParameterPrefix As String = "@"


    ' prefix parametru v dotazu pro access
    Private Const _AccessParameterPrefix As String = "@"

#End Region

#Region " Udalosti tridy"

    ' Event pro trace udalosti do konzole
    Public Event OnTrace(ByVal sender As Object, ByVal e As EventArgs, ByVal sql As String)

#End Region

#Region " Vlastnosti tridy "

    ''' <summary>
    ''' Vlastnost určující jaky typ připojení se jes ke zdroji dat v test.aplikaci
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>

    Public ReadOnly Property DatabaseType() As eDatabaseType
        Get
            Return _DatabaseType
        End Get
    End Property

    ''' <summary>
    ''' Vlasnot, ktera urcuje, zda se provadeny dotaz zapise do konzole
    '''  , pro ladici ucely
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property TraceEnabled() As Boolean
        Get
            Return _TraceEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' The flag is stored here and also forwarded to the active client, which does the
            ' actual tracing.
            _TraceEnabled = Value
            If DatabaseType = eDatabaseType.SQLSERVER Then

                _SQLClient.TraceEnabled = Value
            ElseIf DatabaseType = eDatabaseType.SQLSERVERCE Then
                _SQLClientCE.TraceEnabled = Value
            ElseIf DatabaseType = eDatabaseType.ACCESS Then
                _Access.TraceEnabled = Value
            Else
                _Oracle.TraceEnabled = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Vraci aktualni transakci, pokud je transakce spustena
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property GetTransaction() As IDbTransaction
        Get
            ' Returns whatever transaction the active client currently holds.
            If _DatabaseType = eDatabaseType.SQLSERVER Then
                Return _SQLClient.Transaction
            ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
                Return _SQLClientCE.Transaction
            ElseIf _DatabaseType = eDatabaseType.ACCESS Then
                Return _Access.Transaction
            Else
                Return _Oracle.Transaction
            End If
        End Get
    End Property


    ''' <summary>
    ''' Vraci prefix pro parametry dotazu
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property GetParameterPrefix() As String
        Get
            ' Oracle uses ":", and the other three databases use "@". Names built with this prefix
            ' need no conversion in ParseQuery.
            If _DatabaseType = eDatabaseType.SQLSERVER Then
                Return _SQLParameterPrefix
            ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
                Return _SQLCEParameterPrefix
            ElseIf _DatabaseType = eDatabaseType.ACCESS Then
                Return _AccessParameterPrefix
            Else
                Return _OracleParameterPrefix
            End If
        End Get
    End Property

    ''' <summary>
    ''' Vraci databazove spojeni
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property GetConnection() As Object
        Get
            ' Returned as Object because each client exposes a different connection class.
            If _DatabaseType = eDatabaseType.SQLSERVER Then
                Return _SQLClient.Connection
            ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
                Return _SQLClientCE.Connection
            ElseIf _DatabaseType = eDatabaseType.ACCESS Then
                Return _Access.Connection
            Else
                Return _Oracle.Connection
            End If
        End Get
    End Property

#End Region

#Region " Metody tridy"

    ''' <summary>
    ''' Creates exactly one client, the one that matches DatabaseType. Every dispatching member
    ''' below uses the field for _DatabaseType, and the other client fields are left as they are.
    ''' </summary>
    Private Sub CreateLayer()
        ' Datove objekty ma vyznam vytvaret, jestlize existuje
        ' po konstruktoru - jinak se vytvoreni provede automaticky bez
        ' nutnosti konstruktoru

        _SQLClient = Nothing
        _Oracle = Nothing

        ' Any value that is not one of the first three types falls through to Oracle. The same
        ' Else pattern is used in every dispatch below.
        If DatabaseType = eDatabaseType.SQLSERVER Then
            ' vytvoreni instance objektu
            _SQLClient = New SQLClientLayer
        ElseIf DatabaseType = eDatabaseType.SQLSERVERCE Then
            ' vytvoreni instance objektu
            _SQLClientCE = New SQLClientCELayer
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access = New AccessClientLayer
        Else
            ' vytvoreni instance objektu
            _Oracle = New OracleClientLayer
        End If
    End Sub

    ''' <summary>
    ''' Metoda provadi zapis zmen transakce do databaze, pokud jsou provedeny nejake zmeny
    ''' V pripade volani metody a zaroven nespustenne transakce nic neprovadi
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CommitTransaction()
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            _SQLClient.CommitTransaction()
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            _SQLClientCE.CommitTransaction()
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access.CommitTransaction()
        Else
            _Oracle.CommitTransaction()
        End If
    End Sub

    ''' <summary>
    ''' Metoda provadi zruseni transkace - vraceni databaroveho streamu zpet na zacatek transakce
    ''' V pripade ze metoda je volana bez predchoziho spusteni transakce nic neprovede
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RollbackTransaction()
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            _SQLClient.RollbackTransaction()
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            _SQLClientCE.RollbackTransaction()
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access.RollbackTransaction()
        Else
            _Oracle.RollbackTransaction()
        End If
    End Sub


    ''' <summary>
    ''' Pripojeni k databazi
    ''' </summary>
    ''' <returns>Vraci True v pripade, ze je instance pripojena k databazi
    ''' False v pripade, ze pripojeni neni provedeno</returns>
    ''' <remarks>
    ''' Parametr Prop musi byt instanci tridy ConnectionProperties.
    ''' </remarks>

    Public Function Connect() As Boolean
        'vytvorim tridu, pokud neexistuje
        If _SQLClient Is Nothing AndAlso _Oracle Is Nothing AndAlso _Access Is Nothing AndAlso _SQLClientCE Is Nothing Then
            ' A client is created here only when none exists yet, so an existing client and its
            ' settings are kept.
            CreateLayer()
        End If

        ' Any open connection is closed before opening again, so Connect can be called on a layer
        ' that is already connected.
        Disconnect()

        Open()
        Return State = ConnectionState.Open
    End Function

    ''' <summary>
    ''' The typed Connect overloads call their client directly without checking DatabaseType. Use
    ''' each one only with the matching type; for any other type, that client field is Nothing.
    ''' </summary>
    Public Function Connect(ByVal Prop As SQLClientLayer.ConnectionProperties) As Boolean

        Return _SQLClient.Connect(Prop)

    End Function

    Public Function Connect(ByVal Prop As SQLClientCELayer.ConnectionProperties) As Boolean

        Return _SQLClientCE.Connect(Prop)

    End Function


    Public Function Connect(ByVal Prop As OracleClientLayer.ConnectionProperties) As Boolean

        Return _Oracle.Connect(Prop)

    End Function


    Public Function Connect(ByVal Prop As AccessClientLayer.ConnectionProperties) As Boolean

        Return _Access.Connect(Prop)

    End Function

    Public Function Connect(ByVal DataSource As String, ByVal UserName As String, ByVal Password As String, Optional ByVal Options As String = "") As Boolean

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.Connect(New SQLClientLayer.ConnectionProperties(DataSource, UserName, Password, Options))
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.Connect(New SQLClientCELayer.ConnectionProperties(DataSource, UserName, Password, Options))
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            ' For Access, the properties are built with an empty first value and the data source
            ' in second position, and Options is not passed.
            Return _Access.Connect(New AccessClientLayer.ConnectionProperties("", DataSource, UserName, Password))
        Else
            Return _Oracle.Connect(New OracleClientLayer.ConnectionProperties(DataSource, UserName, Password, Options))
        End If
    End Function


    ''' <summary>
    ''' Pripojeni k databazi v pripade definovaného připojovacího řetězce
    ''' </summary>
    ''' <param name="ConnectionString">Stringová promenna, testerá v sobě nese připojovací řetězec</param>
    ''' <returns>Vraci TRUE v pripade uspesneho pripojeni, FALSE v pripade selhani
    ''' pripojeni</returns>
    Public Function Connect(ByVal ConnectionString As String) As Boolean

        ' The connection string is set on the active client, and then the parameterless Connect
        ' closes the connection and reopens it.
        If _DatabaseType = eDatabaseType.SQLSERVER Then

            _SQLClient.ConnectionString = ConnectionString
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            _SQLClientCE.ConnectionString = ConnectionString
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access.ConnectionString = ConnectionString
        Else
            _Oracle.ConnectionString = ConnectionString
        End If

        'provedem pripojeni
        Return Connect()

    End Function

    Public Function Disconnect() As Boolean
        Close()
        Return True

    End Function

    ''' <summary>
    ''' Odpojeni od databaze a nasledné vymazání spojovacího "poolu"
    ''' </summary>
    ''' <returns>Jestliže objekt vytvořen a spojen, metoda provede odpojení
    ''' od databáze a vymáže objekt z databazoveho "poolu"
    ''' V případě neexistujícího nebo chybného objektu nebo</returns>
    ''' <remarks></remarks>
    Public Function DisconnectAndClearPool() As Boolean
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            _SQLClient.DisconnectAndClearPool()
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            _SQLClientCE.DisconnectAndClearPool()
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access.DisconnectAndClearPool()
        Else
            _Oracle.DisconnectAndClearPool()
        End If
        ' Returns True regardless of what happened in the client call.
        Return True
    End Function

    ''' <summary>
    ''' Funkce pro formatovani data pro vlozeni do databaze
    ''' </summary>
    ''' <param name="Value">Datum k formatovani</param>
    ''' <param name="Truncate">Promenna, jestlize je true, vrati se datum bez
    ''' casove slozky - hodiny, minuty, sekundy
    ''' POZOR neplati, pro ucely blizsi verze</param>
    ''' <returns>Formatovane datum, pripraveno pro vlození do Oracle DB</returns>
    ''' <remarks>
    ''' Jestliže hodnota neni datum, vraci se hodnota "NULL"
    ''' Prevazne se vraci ve tvaru TO_DATE('17.04.2003 11:01:15, 'dd.mm.yyyy hh24:mi:ss');
    ''' V pripade, ze parametr Truncate je nastaveno na TRUE, vraci se
    ''' vraci se v nasledujicim formatu:
    ''' TO_DATE('17.04.2003',dd.mm.yyyy)</remarks>
    Public Function DBFormatDate(ByVal Value As String, Optional ByVal Truncate As Boolean = False) As String
        ' Nothing, or the text "NULL" in any case, returns the bare keyword NULL without quotes,
        ' so the result can be placed directly into SQL. Any value that IsDate rejects gives the
        ' same result.
        If Value Is Nothing OrElse Value.ToUpper = "NULL" Then Return "NULL"

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            ' IsDate, DateValue and TimeValue parse the text under the current culture, so the
            ' input must be in a form that culture accepts.
            If IsDate(Value) Then
                ' Style 120 is the ODBC canonical form yyyy-mm-dd hh:mi:ss, which does not depend
                ' on the server's language setting. For example, 17 April 2003 11:01:15 gives
                ' CONVERT(datetime, '2003-04-17 11:01:15', 120).
                Return "CONVERT(datetime, '" & Format(DateValue(Value), "yyyy-MM-dd") & " " & Format(TimeValue(Value), "HH:mm:ss") & "', 120)"
            Else
                Return "NULL"
            End If

        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            If IsDate(Value) Then
                Return "CONVERT(datetime, '" & Format(DateValue(Value), "yyyy-MM-dd") & " " & Format(TimeValue(Value), "HH:mm:ss") & "', 120)"
            Else
                Return "NULL"
            End If

        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            If IsDate(Value) Then
                ' Access date literals are enclosed in "#". For example: #2003/04/17 11:01:15#.
                Return "#" & Format(DateValue(Value), "yyyy/MM/dd") & " " & Format(TimeValue(Value), "HH:mm:ss") & "#"
            Else
                Return "NULL"
            End If
        Else


            If IsDate(Value) Then
                ' Truncate is read only in this Oracle branch. The other databases always receive
                ' both date and time.
                If Truncate Then
                    ' .NET "dd.MM.yyyy" and Oracle "dd.mm.yyyy" describe the same layout, and they
                    ' must stay in step or TO_DATE fails. For example:
                    ' TO_DATE('17.04.2003','dd.mm.yyyy').
                    Return "TO_DATE('" & Format(DateValue(Value), "dd.MM.yyyy") & "','" & "dd.mm.yyyy')"
                Else
                    ' Oracle "hh24" corresponds to .NET "HH", the 24-hour clock.
                    Return "TO_DATE('" & Format(CDate(Value), "dd.MM.yyyy HH:mm:ss") & "','" & "dd.mm.yyyy hh24:mi:ss')"
                End If
            Else
                Return "NULL"
            End If
        End If
    End Function
    Public Function DBFormatDate(ByVal Value As Date) As String
        ' The Date is written out as dd.MM.yyyy HH:mm:ss text and parsed again by the string
        ' overload, so that text must be readable as a date under the current culture. Truncate is
        ' always False here.
        Return DBFormatDate(Format(Value, "dd.MM.yyyy HH:mm:ss"))
    End Function

    ''' <summary>
    ''' Booleans are written as "1" or "0" for every database type.
    ''' </summary>
    Public Function DBFormatBool(ByVal tValue As Boolean) As String
        If tValue Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    Public Function DBFormatBool(ByVal tValue As String) As String
        ' Only "1" and "true" in any case give "1". Nothing, "yes", "-1" and every other value
        ' give "0".
        If tValue = "1" OrElse UCase(tValue) = "TRUE" Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    Public Function DBFormatBool(ByVal tValue As Integer) As String
        ' Only exactly 1 gives "1". The values 0, 2 and -1 (which is what True converts to in VB)
        ' all give "0".
        If tValue = 1 Then
            Return "1"
        Else
            Return "0"
        End If
    End Function

    ''' <summary>
    ''' Převede pole parametrů do Sql parametru
    ''' </summary>
    ''' <param name="Parameter">Pole parametru</param>
    ''' <returns>pole sql parametru</returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Function ParametersToSQL(ByVal Parameter() As DatabaseLayerParameter) As System.Data.SqlClient.SqlParameter()
        ' A Nothing array gives Nothing, not an empty array.
        If Parameter Is Nothing Then Return Nothing

        Dim ip As Integer = 0
        Dim Ret() As SqlClient.SqlParameter = Nothing

        For Each p As DatabaseLayerParameter In Parameter
            ' Nothing elements are skipped, so the result can be shorter than the input and
            ' positions do not line up. If every element is Nothing, Ret is never allocated and
            ' the result is Nothing.
            If Not p Is Nothing Then
                ' The array grows by one for each element kept, and ip is always the next free
                ' index.
                ReDim Preserve Ret(ip)
                Dim tp As New System.Data.SqlClient.SqlParameter

                ' A LayerDBType with no case here, such as CURSOR, leaves the driver's default
                ' type in place.
                Select Case p.LayerDBType
                    Case Types.DatabaseLayerDBType.VARCHAR
                        tp.SqlDbType = System.Data.SqlDbType.VarChar
                    Case Types.DatabaseLayerDBType.NUMBER
                        ' NUMBER becomes Float for SQL Server and CE, Number for Oracle and
                        ' Currency for Access, so precision and range depend on the database.
                        tp.SqlDbType = System.Data.SqlDbType.Float
                    Case Types.DatabaseLayerDBType.GUID
                        tp.SqlDbType = System.Data.SqlDbType.UniqueIdentifier
                    Case Types.DatabaseLayerDBType.DATETIME
                        tp.SqlDbType = System.Data.SqlDbType.DateTime
                    Case Types.DatabaseLayerDBType.BOOLEAN
                        tp.SqlDbType = System.Data.SqlDbType.Bit
                    Case Types.DatabaseLayerDBType.BINARY
                        tp.SqlDbType = System.Data.SqlDbType.Binary
                End Select
                ' Direction is copied so that output parameters come back from the driver and can
                ' later be read by UpdateParameters.
                tp.Direction = p.Direction
                tp.IsNullable = p.IsNullable
                tp.ParameterName = p.ParameterName
                tp.Size = p.Size
                tp.Precision = p.Precision
                tp.Scale = p.Scale
                tp.SourceColumn = p.SourceColumn
                tp.Value = p.Value

                Ret(ip) = tp
                ip += 1
            End If
        Next

        Return Ret
    End Function

    ''' <summary>
    ''' Převede pole parametrů do Sql parametru
    ''' </summary>
    ''' <param name="Parameter">Pole parametru</param>
    ''' <returns>pole sql parametru</returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public Function ParametersToSQLCE(ByVal Parameter() As DatabaseLayerParameter) As System.Data.SqlServerCe.SqlCeParameter()
        If Parameter Is Nothing Then Return Nothing

        Dim ip As Integer = 0
        Dim Ret() As SqlServerCe.SqlCeParameter = Nothing

        For Each p As DatabaseLayerParameter In Parameter
            If Not p Is Nothing Then
                ReDim Preserve Ret(ip)
                Dim tp As New System.Data.SqlServerCe.SqlCeParameter

                Select Case p.LayerDBType
                    Case Types.DatabaseLayerDBType.VARCHAR
                        ' CE maps VARCHAR to NVarChar, whereas the SQL Server mapping uses
                        ' VarChar.
                        tp.SqlDbType = System.Data.SqlDbType.NVarChar
                    Case Types.DatabaseLayerDBType.NUMBER
                        tp.SqlDbType = System.Data.SqlDbType.Float
                    Case Types.DatabaseLayerDBType.GUID
                        tp.SqlDbType = System.Data.SqlDbType.UniqueIdentifier
                    Case Types.DatabaseLayerDBType.DATETIME
                        tp.SqlDbType = System.Data.SqlDbType.DateTime
                    Case Types.DatabaseLayerDBType.BOOLEAN
                        tp.SqlDbType = System.Data.SqlDbType.Bit
                    Case Types.DatabaseLayerDBType.BINARY
                        tp.SqlDbType = System.Data.SqlDbType.Binary
                End Select
                tp.Direction = p.Direction
                tp.IsNullable = p.IsNullable
                tp.ParameterName = p.ParameterName
                tp.Size = p.Size
                tp.Precision = p.Precision
                tp.Scale = p.Scale
                tp.SourceColumn = p.SourceColumn
                tp.Value = p.Value

                Ret(ip) = tp
                ip += 1
            End If
        Next

        Return Ret
    End Function

    ''' <summary>
    ''' Převede pole parametrů do Oracle parametru
    ''' </summary>
    ''' <param name="Parameter">Pole parametru</param>
    ''' <returns>pole sql parametru</returns>
    ''' <remarks></remarks>

    Public Function ParametersToOracle(ByVal Parameter() As DatabaseLayerParameter) As System.Data.OracleClient.OracleParameter()
        If Parameter Is Nothing Then Return Nothing

        Dim ip As Integer = 0
        Dim Ret() As OracleClient.OracleParameter = Nothing

        For Each p As DatabaseLayerParameter In Parameter
            If Not p Is Nothing Then
                ReDim Preserve Ret(ip)
                Dim tp As New System.Data.OracleClient.OracleParameter

                Select Case p.LayerDBType
                    Case Types.DatabaseLayerDBType.VARCHAR
                        tp.OracleType = System.Data.OracleClient.OracleType.VarChar
                    Case Types.DatabaseLayerDBType.NUMBER
                        tp.OracleType = System.Data.OracleClient.OracleType.Number
                    Case Types.DatabaseLayerDBType.GUID
                        ' GUIDs travel to Oracle as VarChar, and BOOLEAN below becomes Number.
                        tp.OracleType = System.Data.OracleClient.OracleType.VarChar
                    Case Types.DatabaseLayerDBType.DATETIME
                        tp.OracleType = System.Data.OracleClient.OracleType.DateTime
                    Case Types.DatabaseLayerDBType.BOOLEAN
                        tp.OracleType = System.Data.OracleClient.OracleType.Number
                    Case Types.DatabaseLayerDBType.BINARY
                        tp.OracleType = System.Data.OracleClient.OracleType.Blob
                    ' CURSOR is mapped only for Oracle, where it carries a ref cursor, typically
                    ' as an output of a procedure.
                    Case Types.DatabaseLayerDBType.CURSOR
                        tp.OracleType = System.Data.OracleClient.OracleType.Cursor
                End Select
                tp.Direction = p.Direction
                tp.IsNullable = p.IsNullable
                tp.ParameterName = p.ParameterName
                tp.Size = p.Size
                tp.SourceColumn = p.SourceColumn
                tp.Value = p.Value

                Ret(ip) = tp
                ip += 1
            End If
        Next

        Return Ret
    End Function

    ''' <summary>
    ''' Převede pole parametrů do access parametru
    ''' </summary>
    ''' <param name="Parameter">Pole parametru</param>
    ''' <returns>pole sql parametru</returns>
    ''' <remarks></remarks>

    Public Function ParametersToACCESS(ByVal Parameter() As DatabaseLayerParameter) As System.Data.OleDb.OleDbParameter()
        If Parameter Is Nothing Then Return Nothing

        Dim ip As Integer = 0
        Dim Ret() As OleDbParameter = Nothing
        For Each p As DatabaseLayerParameter In Parameter
            If Not p Is Nothing Then
                ReDim Preserve Ret(ip)
                Dim tp As New System.Data.OleDb.OleDbParameter

                Select Case p.LayerDBType
                    Case Types.DatabaseLayerDBType.VARCHAR
                        tp.OleDbType = OleDbType.VarChar
                    Case Types.DatabaseLayerDBType.NUMBER
                        ' Access sends NUMBER as Currency, a fixed-point type with four decimal
                        ' places.
                        tp.OleDbType = OleDbType.Currency
                    Case Types.DatabaseLayerDBType.GUID
                        tp.OleDbType = OleDbType.Guid
                    Case Types.DatabaseLayerDBType.DATETIME
                        tp.OleDbType = OleDbType.Date
                    Case Types.DatabaseLayerDBType.BOOLEAN
                        tp.OleDbType = OleDbType.Boolean
                    Case Types.DatabaseLayerDBType.BINARY
                        tp.OleDbType = OleDbType.Binary
                End Select
                tp.Direction = p.Direction
                tp.IsNullable = p.IsNullable
                tp.ParameterName = p.ParameterName
                tp.Size = p.Size
                tp.Precision = p.Precision
                tp.Scale = p.Scale
                tp.SourceColumn = p.SourceColumn
                tp.Value = p.Value

                Ret(ip) = tp
                ip += 1
            End If
        Next

        Return Ret
    End Function

    ''' <summary>
    ''' Rewrites the query text and the parameter names so a query written in either SQL Server
    ''' style or Oracle style runs on the current database. The DatabaseLayerParameter objects are
    ''' renamed directly, so the caller's own parameter array carries the new names afterwards.
    ''' UpdateParameters depends on that, because it matches output values back by name.
    ''' </summary>
    Private Sub ParseQuery(ByRef SQL As String, ByRef Parameter() As DatabaseLayerParameter)
        Dim tPName As String = String.Empty

        If _DatabaseType = eDatabaseType.ORACLE Then
            If Not Parameter Is Nothing AndAlso Parameter.Length > 0 Then

                For Each p As DatabaseLayerParameter In Parameter
                    If Not p Is Nothing Then
                        ' Only names whose first character is "@" are converted. A name that
                        ' already starts with ":" is left as it is.
                        If Mid(p.ParameterName, 1, 1) = _SQLParameterPrefix Then
                            ' The SQL text is converted before the parameter is renamed, because
                            ' the old name is the search key. String.Replace is case-sensitive and
                            ' replaces every occurrence as plain text, so the name must appear in
                            ' the SQL with exactly the same casing. For example, "@id" becomes
                            ' ":id" in both places.
                            SQL = SQL.Replace(p.ParameterName, p.ParameterName.Replace(_SQLParameterPrefix, _OracleParameterPrefix))
                            p.ParameterName = p.ParameterName.Replace(_SQLParameterPrefix, _OracleParameterPrefix)
                        End If
                    End If
                Next

            End If

            'prevod sql funkci z SQL na oracle
            SQL = SQL.Replace("ISNULL", "NVL").Replace("isnull", "nvl").Replace("GETDATE()", "SYSDATE").Replace("getdate()", "sysdate")

        ElseIf _DatabaseType = eDatabaseType.SQLSERVER Then
            If Not Parameter Is Nothing AndAlso Parameter.Length > 0 Then

                For Each p As DatabaseLayerParameter In Parameter
                    If Not p Is Nothing Then
                        ' Only ":" names need work here. Names that already use "@" pass through
                        ' unchanged.
                        If Mid(p.ParameterName, 1, 1) = _OracleParameterPrefix Then
                            tPName = p.ParameterName.Replace(_OracleParameterPrefix, _SQLParameterPrefix)
                            ' Unlike the Oracle and Access branches, this match ignores case. A
                            ' parameter named ":ID" therefore also converts ":id" in the text.
                            SQL = Regex.Replace(SQL, p.ParameterName, Regex.Escape(tPName), RegexOptions.IgnoreCase)
                            p.ParameterName = tPName
                        End If
                    End If
                Next

            End If

            'prevod sql funkci z oracle na SQL
            SQL = SQL.Replace("NVL", "ISNULL").Replace("nvl", "isnull").Replace("SYSDATE", "GETDATE()").Replace("sysdate", "getdate()").Replace("||", "+")

        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            If Not Parameter Is Nothing AndAlso Parameter.Length > 0 Then

                For Each p As DatabaseLayerParameter In Parameter
                    If Not p Is Nothing Then
                        If Mid(p.ParameterName, 1, 1) = _OracleParameterPrefix Then
                            tPName = p.ParameterName.Replace(_OracleParameterPrefix, _SQLParameterPrefix)
                            SQL = Regex.Replace(SQL, p.ParameterName, Regex.Escape(tPName), RegexOptions.IgnoreCase)
                            p.ParameterName = tPName
                        End If
                    End If
                Next

            End If

            'prevod sql funkci z oracle na SQL
            SQL = SQL.Replace("NVL", "ISNULL").Replace("nvl", "isnull").Replace("SYSDATE", "GETDATE()").Replace("sysdate", "getdate()").Replace("||", "+")

        ElseIf _DatabaseType = eDatabaseType.ACCESS Then

            If Not Parameter Is Nothing AndAlso Parameter.Length > 0 Then

                For Each p As DatabaseLayerParameter In Parameter
                    If Not p Is Nothing Then
                        If Mid(p.ParameterName, 1, 1) = _OracleParameterPrefix Then
                            ' Access uses "@" like SQL Server, so ":" names are converted the same
                            ' way, using case-sensitive plain replacement.
                            SQL = SQL.Replace(p.ParameterName, p.ParameterName.Replace(_OracleParameterPrefix, _AccessParameterPrefix))
                            p.ParameterName = p.ParameterName.Replace(_OracleParameterPrefix, _AccessParameterPrefix)
                        End If
                    End If
                Next

            End If

            'prevod sql funkci z oracle na SQL
            SQL = SQL.Replace("NVL", "ISNULL").Replace("nvl", "isnull").Replace("SYSDATE", "NOW()").Replace("sysdate", "now()").Replace("||", "+")
        End If

    End Sub

    ''' <summary>
    ''' Vraci vyslednou tabulku na zaklade SQL dotazu
    ''' </summary>
    ''' <param name="SQL">Promenna obsahujici SQL dotaz</param>
    ''' <returns>Vysledna tabulka</returns>
    ''' <remarks>
    ''' Pokud i jedna ma nastalo chyba, vraci metoda Nothing
    ''' </remarks>
    Public Function GetDataTable(ByVal SQL As String) As DataTable
        ' Without parameters, ParseQuery still converts the dialect functions before the SQL
        ' reaches the client.
        Dim ParamsEmpty() As DatabaseLayerParameter = Nothing

        ParseQuery(SQL, ParamsEmpty)

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataTable(SQL)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataTable(SQL)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataTable(SQL)
        Else
            Return _Oracle.GetDataTable(SQL)
        End If

    End Function

    ''' <summary>
    ''' Vraci vyslednou tabulku na zaklade SQL dotazu
    ''' </summary>
    ''' <param name="SQL">Promenna obsahujici SQL dotaz</param>
    ''' <returns>Vysledna tabulka</returns>
    ''' <remarks>
    ''' Pokud i jedna ma nastalo chyba, vraci metoda Nothing
    ''' </remarks>
    Public Function GetDataTable(ByVal SQL As String, ByVal Parameters() As DatabaseLayerParameter) As DataTable

        ' The conversion runs before the driver parameters are built, so those parameters take the
        ' renamed names that now appear in the SQL.
        ParseQuery(SQL, Parameters)

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataTable(SQL, ParametersToSQL(Parameters))
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataTable(SQL, ParametersToSQLCE(Parameters))
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataTable(SQL, ParametersToACCESS(Parameters))
        Else
            Return _Oracle.GetDataTable(SQL, ParametersToOracle(Parameters))
        End If

    End Function

    ''' <summary>
    ''' Vraci vysledek na zaklade hodnoty primarniho klice - cele pole
    ''' </summary>
    ''' <param name="TableName">Název tabulky</param>
    ''' <param name="PrimaryKeyValue">Hodnota primárního klíče, jestliže je null
    ''' vrací se prázndá tabulka</param>
    ''' <returns>DataTable - pokud se nepodaří získat data - vrací Nothing</returns>
    Public Function GetDataTable(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataTable
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)
        Else
            Return _Oracle.GetDataTable(TableName, PrimaryKeyValue, PrimaryKeyName)
        End If

    End Function

    ''' <summary>
    ''' Vraci vyslednou tabulku na zaklade SQL dotazu
    ''' </summary>
    ''' <param name="SQL">Promenna obsahujici SQL dotaz</param>
    ''' <returns>Vysledna tabulka</returns>
    ''' <remarks>
    ''' Pokud i jedna ma nastalo chyba, vraci metoda Nothing
    ''' </remarks>
    Public Function GetDataTableParams(ByVal SQL As String, ByVal Parameters() As System.Data.IDataParameter) As DataTable

        ParseQuery(SQL, Parameters)

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataTable(SQL, ParametersToSQL(Parameters))
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataTable(SQL, ParametersToSQLCE(Parameters))
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataTable(SQL, ParametersToACCESS(Parameters))
        Else
            Return _Oracle.GetDataTable(SQL, ParametersToOracle(Parameters))
        End If

    End Function

    ''' <summary>
    ''' Vraci vyslednou tabulku na zaklade SQL dotazu
    ''' </summary>
    ''' <param name="SQL">Promenna obsahujici SQL dotaz</param>
    ''' <returns>Vysledna tabulka</returns>
    ''' <remarks>
    ''' Pokud i jedna ma nastalo chyba, vraci metoda Nothing
    ''' </remarks>
    Public Function GetDataRow(ByVal SQL As String) As DataRow
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataRow(SQL)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataRow(SQL)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataRow(SQL)
        Else
            Return _Oracle.GetDataRow(SQL)
        End If

    End Function

    ''' <summary>
    ''' Vraci vysledek na zaklade hodnoty primarniho klice - cely radek
    ''' </summary>
    ''' <param name="TableName">Název tabulky</param>
    ''' <param name="PrimaryKeyValue">Hodnota primárního klíče, jestliže je null
    ''' vrací se prázndá tabulka</param>
    ''' <returns>Vysledny radek, jestliže neni nalezen vraci nothing</returns>
    Public Function GetDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As DataRow
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        Else
            Return _Oracle.GetDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        End If

    End Function

    ''' <summary>
    ''' Vraci vyslednou tabulku na zaklade SQL dotazu
    ''' </summary>
    ''' <param name="SQL">Promenna obsahujici SQL dotaz</param>
    ''' <returns>Vysledna tabulka</returns>
    ''' <remarks>
    ''' Pokud i jedna ma nastalo chyba, vraci metoda Nothing
    ''' </remarks>
    Public Function GetDataRow(ByVal SQL As String, ByVal Parameters() As DatabaseLayerParameter) As DataRow
        ParseQuery(SQL, Parameters)
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataRow(SQL, ParametersToSQL(Parameters))
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataRow(SQL, ParametersToSQLCE(Parameters))
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataRow(SQL, ParametersToACCESS(Parameters))
        Else
            Return _Oracle.GetDataRow(SQL, ParametersToOracle(Parameters))
        End If

    End Function

    ''' <summary>
    ''' Provadi SQL kod [Update, Insert, Delete] kod bez navraceni dat
    ''' </summary>
    ''' <param name="SQL">Sql kod k provedeni</param>
    ''' <returns>True v pripade uspechu, False v opacne pripade</returns>
    Public Function ExecuteSQL(ByVal SQL As String) As Boolean
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.ExecuteSQL(SQL)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.ExecuteSQL(SQL)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.ExecuteSQL(SQL)
        Else
            Return _Oracle.ExecuteSQL(SQL)
        End If

    End Function

    ''' <summary>
    ''' Provadi SQL kod [Update, Insert, Delete] kod bez navraceni dat
    ''' </summary>
    ''' <param name="SQL">Sql kod k provedeni</param>
    ''' <returns>True v pripade uspechu, False v opacne pripade</returns>
    Public Function ExecuteSQL(ByVal SQL As String, ByVal Parameters() As System.Data.IDataParameter) As Boolean

        ' The order matters: convert the SQL and rename the parameters, build the driver
        ' parameters, execute, and then copy output values back. UpdateParameters has to run after
        ' the call, because only then do the driver parameters hold the returned values.
        ParseQuery(SQL, Parameters)

        Dim res As Boolean
        Dim spr() As SqlClient.SqlParameter
        Dim spa() As OleDb.OleDbParameter
        Dim spc() As SqlServerCe.SqlCeParameter
        Dim op() As OracleClient.OracleParameter

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            spr = ParametersToSQL(Parameters)
            res = _SQLClient.ExecuteSQL(SQL, spr)
            ' Copies the values of output, input-output and return-value parameters back into the
            ' caller's array. One example is the value set by the clause from
            ' GetReturnValueDefinition.
            UpdateParameters(Parameters, spr)
            Return res
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            spc = ParametersToSQLCE(Parameters)
            res = _SQLClientCE.ExecuteSQL(SQL, spc)
            UpdateParameters(Parameters, spc)
            Return res
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            spa = ParametersToACCESS(Parameters)
            res = _Access.ExecuteSQL(SQL, spa)
            UpdateParameters(Parameters, spa)
            Return res
        Else
            op = ParametersToOracle(Parameters)
            res = _Oracle.ExecuteSQL(SQL, op)
            UpdateParameters(Parameters, op)
            Return res
        End If

    End Function


    ''' <summary>
    ''' Spousti proceduru podle jejiho popisu, pokud existuje
    ''' </summary>
    ''' <param name="ProcName">Popis procedury k provedeni</param>
    ''' <returns>Vysledna tabulka</returns>
    Public Overloads Function ExecuteProc(ByVal ProcName As String, Optional ByVal Parameters() As System.Data.IDataParameter = Nothing) As DataTable

        ' The procedure name goes through the same conversion as SQL text, so dialect words in it
        ' are rewritten too.
        ParseQuery(ProcName, Parameters)

        If _DatabaseType = eDatabaseType.SQLSERVER Then

            Dim sp() As SqlClient.SqlParameter = ParametersToSQL(Parameters)
            Dim Res As DataTable = _SQLClient.ExecuteProc(ProcName, sp)
            ' Output values are copied back only after the procedure has run, using the same name
            ' matching as ExecuteSQL.
            UpdateParameters(Parameters, sp)
            Return Res

        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then

            Dim sp() As SqlServerCe.SqlCeParameter = ParametersToSQLCE(Parameters)
            Dim Res As DataTable = _SQLClientCE.ExecuteProc(ProcName, sp)
            UpdateParameters(Parameters, sp)
            Return Res

        ElseIf _DatabaseType = eDatabaseType.ACCESS Then

            Dim sp() As OleDb.OleDbParameter = ParametersToACCESS(Parameters)
            Dim Res As DataTable = _Access.ExecuteProc(ProcName, sp)
            UpdateParameters(Parameters, sp)
            Return Res

        Else
            Dim op() As OracleClient.OracleParameter = ParametersToOracle(Parameters)
            Dim Res As DataTable = _Oracle.ExecuteProc(ProcName, op)
            UpdateParameters(Parameters, op)
            Return Res

        End If

    End Function


    ''' <summary>
    ''' Vraci pocet datovych radku v urcite tabulce v pripade, ze existuje
    ''' radek odpovidajici WhereExpression, jinak vraci -1
    ''' </summary>
    ''' <param name="TableName">Jmeno tabulky ke zjisteni poctu radku</param>
    ''' <param name="WhereExpression">Vyraz</param>
    Public Overloads Function GetRowCount(ByVal TableName As String, Optional ByVal WhereExpression As String = "", Optional ByVal Parameters() As System.Data.IDataParameter = Nothing) As Integer
        ' Only the WHERE expression is converted. The table name is passed through unchanged.
        ParseQuery(WhereExpression, Parameters)

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetRowCount(TableName, WhereExpression, ParametersToSQL(Parameters))
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetRowCount(TableName, WhereExpression, ParametersToSQLCE(Parameters))
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetRowCount(TableName, WhereExpression, ParametersToACCESS(Parameters))
        Else
            Return _Oracle.GetRowCount(TableName, WhereExpression, ParametersToOracle(Parameters))
        End If

    End Function

    ''' <summary>
    ''' Vraci jeden vysledek z databaze - data jsou urcena prvnim sloupcem bez
    ''' ohledu na pocet vracenych dat
    ''' </summary>
    ''' <param name="TableName">jmeno tabulky</param>
    ''' <param name="FieldName">Jmeno pole</param>
    ''' <param name="PrimaryKeyValue">Hodnota primárníhoklíče</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' Jestliže necha nastane, vraci se Nothing</remarks>
    Public Overloads Function GetSingleValue(ByVal TableName As String, ByVal FieldName As String, Optional ByVal PrimaryKeyValue As String = "", Optional ByVal WhereExpression As String = "", Optional ByVal PrimaryKeyName As String = "id") As Object
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetSingleValue(TableName, FieldName, PrimaryKeyValue, WhereExpression, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetSingleValue(TableName, FieldName, PrimaryKeyValue, WhereExpression, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetSingleValue(TableName, FieldName, PrimaryKeyValue, WhereExpression, PrimaryKeyName)
        Else
            Return _Oracle.GetSingleValue(TableName, FieldName, PrimaryKeyValue, WhereExpression, PrimaryKeyName)
        End If
    End Function

    ''' <summary>
    ''' Tato metoda smaze datovy radek v zadane tabulce v pripade [id] hodnota
    ''' stoji pred pole id, nasledované hodnotou klice ve tvaru nemerickém
    ''' </summary>
    ''' <param name="TableName">Jmeno zadané tabulky</param>
    ''' <param name="PrimaryKeyValue">Primarni klic s hodnotou oddelenou dvojteckou nebo
    ''' více pole, jestliže existuje primární hodnota, metoda bere odkazni
    ''' "PrimaryKey"vice polí jako jeden dotaz, za dotaz "|" nebo "\" toto logicky OR
    ''' ","(carka) toto logicky AND, znaky lze kombinovat pokud je to nutne</param>
    ''' <returns>Kladne cislo udávající pocet smazanch zaznamu, jestliže nastalo chyba vraci -1</returns>
    Public Overloads Function DeleteDataRow(ByVal TableName As String, ByVal PrimaryKeyValue As String, Optional ByVal PrimaryKeyName As String = "id") As Integer
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.DeleteDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.DeleteDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.DeleteDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        Else
            Return _Oracle.DeleteDataRow(TableName, PrimaryKeyValue, PrimaryKeyName)
        End If

    End Function

    ''' <summary>
    ''' Spousti mazani radku z databazove tabulky success
    ''' </summary>
    ''' <param name="TableName">Jmeno tabulky, ze ktere se ma radek smazat</param>
    ''' <param name="WHerePart">Vyraz, ktery oznacuje kriterium pro vymazani radku</param>
    ''' <returns>Pocet vmazanych zaznamu, kladne celé cislo nebo nulka, jestliže nastalo chyba, vraci se -1</returns>
    ''' <remarks></remarks>
    Public Function DeleteDataRows(ByVal TableName As String, ByVal WherePart As String) As Integer
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.DeleteDataRows(TableName, WherePart)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.DeleteDataRows(TableName, WherePart)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.DeleteDataRows(TableName, WherePart)
        Else
            Return _Oracle.DeleteDataRows(TableName, WherePart)
        End If

    End Function

    ''' <summary>
    ''' Vraci definici polozek z tabulky
    ''' </summary>
    ''' <param name="TableName">Název tabulky</param>
    ''' <returns>DataTable</returns>
    ''' <remarks>Jetsliže nastane chyba, vraci chybu Nothing</remarks>

    Public Function GetDataTableDefinition(ByVal TableName As String) As DataTable
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.GetDataTableDefinition(TableName)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.GetDataTableDefinition(TableName)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.GetDataTableDefinition(TableName)
        Else
            Return _Oracle.GetDataTableDefinition(TableName)
        End If
    End Function

    ''' <summary>
    ''' Aktualizuje nebo vkládá záznamy do zadané tabulky
    ''' </summary>
    ''' <param name="TableName">Název databazove tabulky</param>
    ''' <param name="TB">Datova tabulka, z ktere se berou data k zapsani</param>
    ''' <param name="PrimaryKeyName">Primarni klic [id] je defaultni</param>
    ''' <param name="ExcludedFields">Pole "nezapisovanych" hodnot tabulky do databaze, toto pole se nezapisuje nebo neupdatuje</param>
    ''' <param name="IncludedFields">Pole "zapisovanych" hodnot tabulky do databaze, toto pole se primo zapisuje nebo updatuje, v stejném nezapsaná hodnota se negeneruje</param>
    ''' <param name="OnlyDeleted">Pole pro smazani zaznamu z databaze, jestlozte OnlyDeleted je TRUE</param>
    ''' <returns>Jesliže nastane chyba vraci se FALSE, v pripade úspěchu vraci se TRUE</returns>
    ''' <remarks>Pokud je vložen prazdny primaryKey, do polozky se dosadi cislo, ktere patri nasledujicimu
    ''' zaznamu v database, jestliže je jiz zaznam ulozen a primarniklic je nastaven, je prepsan
    ''' existujicim zaznamem. Z textove promenne se provadi trimovani na zacatku a na konci promenne a data hodnoty se
    ''' pokud vlozeni nebo prepsani korektni, vraci (trim) orezanou hodnotu - vyrovnani velikosti promenne foString().</remarks>
    Public Function UpdateDataTable(ByVal TableName As String, ByRef TB As DataTable, Optional ByVal PrimaryKeyName As String = "id", Optional ByVal ExcludedFields() As String = Nothing, Optional ByVal IncludedFields() As String = Nothing, Optional ByVal OnlyDeleted As Boolean = False) As Boolean
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return _SQLClient.UpdateDataTable(TableName, TB, PrimaryKeyName, ExcludedFields, IncludedFields, OnlyDeleted)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return _SQLClientCE.UpdateDataTable(TableName, TB, PrimaryKeyName, ExcludedFields, IncludedFields, OnlyDeleted)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return _Access.UpdateDataTable(TableName, TB, PrimaryKeyName, ExcludedFields, IncludedFields, OnlyDeleted)
        Else
            Return _Oracle.UpdateDataTable(TableName, TB, PrimaryKeyName, ExcludedFields, IncludedFields, OnlyDeleted)
        End If

    End Function

    ''' <summary>
    ''' Aktualizuje parametry - jen pro parametry s typem output
    ''' </summary>
    ''' <param name="Parameters">Parametry</param>
    ''' <param name="SQLParameters">Sql parametry</param>
    ''' <remarks></remarks>
    Private Sub UpdateParameters(ByRef Parameters() As IDataParameter, ByRef SQLParameters() As System.Data.SqlClient.SqlParameter)
        ' Exits without change when either array is Nothing, which is the case for a call that has
        ' no parameters.
        If SQLParameters Is Nothing OrElse Parameters Is Nothing Then Exit Sub
        For Each sp As SqlClient.SqlParameter In SQLParameters
            ' Input parameters are skipped because their values came from the caller and the
            ' driver does not change them.
            If sp.Direction <> ParameterDirection.Input Then
                For Each p As IDataParameter In Parameters
                    ' Names are compared without regard to case, and the first match wins. If the
                    ' caller's array contains duplicate names, only the first of them receives the
                    ' value.
                    If UCase(sp.ParameterName) = UCase(p.ParameterName) Then
                        p.Value = sp.Value
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Aktualizuje parametry - jen pro parametry s typem output
    ''' </summary>
    ''' <param name="Parameters">Parametry</param>
    ''' <param name="SQLCEParameters">Sql parametry</param>
    ''' <remarks></remarks>
    Private Sub UpdateParameters(ByRef Parameters() As IDataParameter, ByRef SQLCEParameters() As System.Data.SqlServerCe.SqlCeParameter)
        If SQLCEParameters Is Nothing OrElse Parameters Is Nothing Then Exit Sub
        For Each sp As SqlServerCe.SqlCeParameter In SQLCEParameters
            If sp.Direction <> ParameterDirection.Input Then
                For Each p As IDataParameter In Parameters
                    If UCase(sp.ParameterName) = UCase(p.ParameterName) Then
                        p.Value = sp.Value
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub


    ''' <summary>
    ''' Aktualizuje parametry - jen pro parametry s typem output
    ''' </summary>
    ''' <param name="Parameters">Parametry</param>
    ''' <param name="OracleParameters">Oracle parametry</param>
    ''' <remarks></remarks>
    Private Sub UpdateParameters(ByRef Parameters() As IDataParameter, ByRef OracleParameters() As System.Data.OracleClient.OracleParameter)
        If OracleParameters Is Nothing OrElse Parameters Is Nothing Then Exit Sub
        For Each sp As OracleClient.OracleParameter In OracleParameters
            If sp.Direction <> ParameterDirection.Input Then
                For Each p As IDataParameter In Parameters
                    If UCase(sp.ParameterName) = UCase(p.ParameterName) Then
                        p.Value = sp.Value
                        Exit For
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Aktualizuje parametry - jen pro parametry s typem output
    ''' </summary>
    ''' <param name="Parameters">Parametry</param>
    ''' <param name="AccessParameters">Acess parametry</param>
    ''' <remarks></remarks>
    Private Sub UpdateParameters(ByRef Parameters() As IDataParameter, ByRef AccessParameters() As System.Data.OleDb.OleDbParameter)
        If AccessParameters Is Nothing OrElse Parameters Is Nothing Then Exit Sub
        For Each sp As OleDb.OleDbParameter In AccessParameters
            If sp.Direction <> ParameterDirection.Input Then
                For Each p As IDataParameter In Parameters
                    If UCase(sp.ParameterName) = UCase(p.ParameterName) Then
                        p.Value = sp.Value
                        Exit For
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Vrací definici najetí návratové hodnoty podle zdroje dat
    ''' </summary>
    ''' <returns>Tato metoda je definovaná, když v SQL vrací po spuštění konkrétně ID</returns>
    ''' <remarks></remarks>
    Public Function GetReturnValueDefinition(Optional ByVal PrimaryKey As String = "id", Optional ByVal ParamOut As String = "id") As String
        ' The clause begins with a space so it can be appended directly to an INSERT. With the
        ' defaults, SQL Server, CE and Access get " SELECT @id=SCOPE_IDENTITY()" and Oracle gets "
        ' RETURNING id INTO :id". PrimaryKey is used only in the Oracle form. For the value to
        ' come back through UpdateParameters, ParamOut must name an output parameter in the
        ' caller's array.
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            Return " SELECT @" & ParamOut & "=SCOPE_IDENTITY()"
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            Return " SELECT @" & ParamOut & "=SCOPE_IDENTITY()"
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            Return " SELECT @" & ParamOut & "=SCOPE_IDENTITY()"
        Else
            Return " RETURNING " & PrimaryKey & " INTO :" & ParamOut
        End If

    End Function


    ''' <summary>
    ''' Vraci tabulku obsahujici popisy tabulek v databazi
    ''' </summary>
    ''' <returns>
    ''' Tabulka o 3 polích: [Server]nvarvchard(128), [database nvarchar(128), [tablename] nvarchar(128)
    ''' V případě alzorum ORACLE vrací tabulku sloupců: [tablename_s] integer</returns>
    Public Function GetTableList() As DataTable
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            GetTableList = _SQLClient.GetTableList()

        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            GetTableList = _SQLClientCE.GetTableList()

        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            GetTableList = _Access.GetTableList()
        Else
            GetTableList = _Oracle.GetTableList()
        End If
    End Function


    ''' <summary>
    ''' Otevira a vraci transakci
    ''' </summary>
    ''' <returns></returns>
    Public Function BeginTransaction() As IDbTransaction Implements System.Data.IDbConnection.BeginTransaction
        ' Without an argument, the isolation level is ReadCommitted for every database type.
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            BeginTransaction = _SQLClient.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            BeginTransaction = _SQLClientCE.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            BeginTransaction = _Access.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        Else
            BeginTransaction = _Oracle.BeginTransaction(System.Data.IsolationLevel.ReadCommitted)
        End If
    End Function

    ''' <summary>
    ''' Otevira a vraci transakci
    ''' </summary>
    ''' <param name="il">Definuje stav, když se kontroluje konflikt s databazi</param>
    ''' <returns></returns>
    Public Function BeginTransaction(ByVal il As System.Data.IsolationLevel) As IDbTransaction Implements System.Data.IDbConnection.BeginTransaction
        ' The isolation level is passed unchanged to the active client.
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            BeginTransaction = _SQLClient.BeginTransaction(il)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            BeginTransaction = _SQLClientCE.BeginTransaction(il)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            BeginTransaction = _Access.BeginTransaction(il)
        Else
            BeginTransaction = _Oracle.BeginTransaction(il)
        End If
    End Function

    Public Sub ChangeDatabase(ByVal databaseName As String) Implements System.Data.IDbConnection.ChangeDatabase

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            _SQLClient.ChangeDatabase(databaseName)
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            _SQLClientCE.ChangeDatabase(databaseName)
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access.ChangeDatabase(databaseName)
        Else
            _Oracle.ChangeDatabase(databaseName)
        End If
    End Sub

    Public Sub Close() Implements System.Data.IDbConnection.Close

        If _DatabaseType = eDatabaseType.SQLSERVER Then
            _SQLClient.Close()
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            _SQLClientCE.Close()
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access.Close()
        Else
            _Oracle.Close()
        End If
    End Sub

    Public Property ConnectionString() As String Implements System.Data.IDbConnection.ConnectionString
        Get
            If _DatabaseType = eDatabaseType.SQLSERVER Then
                ConnectionString = _SQLClient.ConnectionString
            ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
                ConnectionString = _SQLClientCE.ConnectionString
            ElseIf _DatabaseType = eDatabaseType.ACCESS Then
                ConnectionString = _Access.ConnectionString
            Else
                ConnectionString = _Oracle.ConnectionString
            End If
        End Get
        Set(ByVal Value As String)
            If _DatabaseType = eDatabaseType.SQLSERVER Then
                _SQLClient.ConnectionString = Value
            ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
                _SQLClientCE.ConnectionString = Value
            ElseIf _DatabaseType = eDatabaseType.ACCESS Then
                _Access.ConnectionString = Value
            Else
                _Oracle.ConnectionString = Value
            End If

        End Set
    End Property

    Public ReadOnly Property ConnectionTimeout() As Integer Implements System.Data.IDbConnection.ConnectionTimeout
        Get
            Return _ConnectionTimeout
        End Get
    End Property

    Public Function CreateCommand() As System.Data.IDbCommand Implements System.Data.IDbConnection.CreateCommand
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            CreateCommand = _SQLClient.CreateCommand()
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            CreateCommand = _SQLClientCE.CreateCommand()
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            CreateCommand = _Access.CreateCommand()
        Else
            CreateCommand = _Oracle.CreateCommand()
        End If
    End Function

    Public Function CreateDataAdapter() As System.Data.IDbDataAdapter
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            CreateDataAdapter = _SQLClient.CreateDataAdapter()
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            CreateDataAdapter = _SQLClientCE.CreateDataAdapter()
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            CreateDataAdapter = _Access.CreateDataAdapter()
        Else
            CreateDataAdapter = _Oracle.CreateDataAdapter()
        End If
    End Function

    Public ReadOnly Property Database() As String Implements System.Data.IDbConnection.Database
        Get
            ' Always returns an empty string; the client is not asked for a database name.
            Return String.Empty
        End Get
    End Property

    Public Sub Open() Implements System.Data.IDbConnection.Open
        If _DatabaseType = eDatabaseType.SQLSERVER Then
            _SQLClient.Open()
        ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
            _SQLClientCE.Open()
        ElseIf _DatabaseType = eDatabaseType.ACCESS Then
            _Access.Open()
        Else
            _Oracle.Open()
        End If
    End Sub

    Public ReadOnly Property State() As System.Data.ConnectionState Implements System.Data.IDbConnection.State
        Get
            If _DatabaseType = eDatabaseType.SQLSERVER Then
                State = _SQLClient.State
            ElseIf _DatabaseType = eDatabaseType.SQLSERVERCE Then
                State = _SQLClientCE.State
            ElseIf _DatabaseType = eDatabaseType.ACCESS Then
                State = _Access.State
            Else
                State = _Oracle.State
            End If
        End Get
    End Property

#End Region

#Region " Odalosti tridy "

    ''' <summary>
    ''' Only trace events from the Oracle and SQL Server clients are re-raised. They are raised with
    ''' this layer as the sender, so handlers see DatabaseLayer rather than the client.
    ''' </summary>
    Private Sub _Oracle_OnTrace(ByVal sender As Object, ByVal e As System.EventArgs, ByVal sql As String) Handles _Oracle.OnTrace, _SQLClient.OnTrace
        RaiseEvent OnTrace(Me, e, sql)
    End Sub

#End Region

#Region " Nastaveni destruktoru "
#Region " IDisposable Support "
#Region " IDisposable Support "
    'toto je vytvoreno pro data, ktere implementuji IDisposable protoze mohou potrebovat destruktor
    Private disposedValue As Boolean = False        ' Detekce nadbytecnych volani

    ' Metody IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        If Not Me.disposedValue Then
            If disposing Then Close()
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Tato metoda zkonci objekt a uvolni jeho prostredky
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Neupravujte tento kod. Umistete v metode Dispose(ByVal disposing As Boolean) vyse uvedeny kod.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region
#End Region

    ''' <summary>
    ''' Adds no members of its own. It makes the Oracle connection properties type available under
    ''' DatabaseLayer, and the three classes below do the same for the other clients.
    ''' </summary>
    Public Class OracleConnectionProperties
        Inherits OracleClientLayer.ConnectionProperties
    End Class

    Public Class SQLClientConnectionProperties
        Inherits SQLClientLayer.ConnectionProperties
    End Class

    Public Class SQLClientCEConnectionProperties
        Inherits SQLClientCELayer.ConnectionProperties
    End Class

    Public Class AccessConnectionProperties
        Inherits AccessClientLayer.ConnectionProperties
    End Class

End Class
