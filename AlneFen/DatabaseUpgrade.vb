' Keeps the local SQL Server CE database file present and brings its schema up to the version
' built into the code. CheckDatabase copies an embedded empty database to disk only when no file
' exists yet. CheckDatabaseUpgrade reads the stored version, packs both versions into one number
' each, and asks CreateDatabaseUpgradeStructure for the script fragments still missing. Upgrade
' joins the fragments into batches split on GO markers and runs them inside one transaction opened
' by the caller; it records the new version only after every batch succeeds.
Imports JalnoRo.Database
Imports JalnoRo.Database.Types
Imports JalnoRo.Functions
Imports System.IO

Friend Module DatabaseUpgrade

    ''' <summary>
    ''' Holds the text of the batch most recently handed to ExecuteSQL. It is set before execution,
    ''' so after a failure it is the batch that failed.
    ''' </summary>
    Private sLastInsert As String = ""

    Public Sub CheckDatabase()
        ' An existing file is left untouched, so a database already in use is never overwritten;
        ' its schema is changed later in CheckDatabaseUpgrade.
        If File.Exists(Variables.DatabasePath) Then Exit Sub

        ' Manifest resource names carry the assembly name as a prefix, so the embedded file is
        ' looked up as that name followed by ".AlneFenData.sdf".
        Dim sdfFile As String = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & ".AlneFenData.sdf"
        Dim res() As Byte
        Using stream As Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(sdfFile)
            ReDim res(CInt(stream.Length) - 1)
            stream.Read(res, 0, CInt(stream.Length))
        End Using

        File.WriteAllBytes(Variables.DatabasePath, res)

    End Sub

    'napravi upgrade baze
    Public Sub CheckDatabaseUpgrade()

        Dim DbC As Collection, nCurrVersion As Integer
        Dim nVersionMajor As Integer, nVersionMinor As Integer, nVersionBuild As Integer
        Dim sToUpgradeToVersion As String

        Try

            'trenutna verzija baze koju traphamo
            nVersionMajor = 1   'ovaj se uzima ako treba samo napravit patch
            nVersionMinor = 0   'ovaj se uzima ako je dodat neki nov objekt ili feature
            nVersionBuild = 3   'ovaj se uzima ako se mijenja struktura tabele

            ' Each part takes one decimal digit, so 1.0.3 becomes 1*100 + 0*10 + 3 = 103; the
            ' stored database version is packed the same way so the two compare as integers.
            nCurrVersion = (nVersionMajor * 100) + (nVersionMinor * 10) + nVersionBuild

            Dim nDBversionMajor As Integer = 0, nDBversionMinor As Integer = 0, nDBversionBuild As Integer = 0
            Dim nDBversion As Integer = 0

            'vadimo verziju baze
            Dim sDatabaseDBVersion As String = ""
            ' A missing row or empty value is treated below as 1.0.0, which is a database with
            ' none of the upgrades applied.
            sDatabaseDBVersion = DBNullStr(Common.GetSingleValue("Interest_config", "version", "", "", "id"))
            If Trim(sDatabaseDBVersion) = "" Then
                sDatabaseDBVersion = "1.0.0"
            End If

            If sDatabaseDBVersion <> "" Then
                ' The string must have at least three dot-separated integer parts; anything else
                ' throws and is reported by the outer Catch with no upgrade.
                Dim vers() As String = sDatabaseDBVersion.Split("."c)
                nDBversionMajor = CInt(vers(0))
                nDBversionMinor = CInt(vers(1))
                nDBversionBuild = CInt(vers(2))
            End If

            ' Example: a stored "1.0.1" gives 101, so the steps for 102 and 103 are collected and
            ' the one for 101 is skipped.
            nDBversion = (nDBversionMajor * 100) + (nDBversionMinor * 10) + nDBversionBuild

            sToUpgradeToVersion = nVersionMajor & "." & nVersionMinor & "." & nVersionBuild

            'vratimo sve kaj je potrebno za upgrade
            DbC = CreateDatabaseUpgradeStructure(nDBversion, sToUpgradeToVersion)

            'ako ima stvari za upgrade
            If DbC.Count > 0 Then

                ' All batches and the version update share one transaction, so a failure anywhere
                ' leaves both the schema and the stored version as they were.
                Try

                    'pocetak tranasakcije
                    Common.BeginTransaction()

                    'uradi sve sto je potrebno
                    If Upgrade(DbC, sToUpgradeToVersion) Then
                        'commit transakcije
                        Common.CommitTransaction()
                    Else
                        Common.RollbackTransaction()
                    End If

                Catch ex As Exception
                    Common.RollbackTransaction()
                    Message(ex, "")
                End Try
            End If

        Catch ex As Exception
            Message(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' The If blocks test "less than" in ascending order, so an older database also collects every
    ''' later block, in the order the steps must run. Each statement is stored as fragments followed
    ''' by a "GO" item that ends its batch.
    ''' </summary>
    Private Function CreateDatabaseUpgradeStructure(ByVal Version As Integer, ByVal UpgradeVerion As String) As Collection

        Dim DbC As New Collection
        Dim sBC As System.Text.StringBuilder = Nothing   '(Nothing) da g nemoze upotrebit ispod (warning)
        Dim s As String = ""
        Dim Dt As DataTable = Nothing

        'begin create query for new table
        If Version < 101 Then

            DbC.Add("CREATE TABLE [Interest_zatvaranje] (", Nothing, Nothing)
            DbC.Add("[id] bigint NOT NULL  IDENTITY (1,1)", Nothing, Nothing)
            DbC.Add(", [naziv] nvarchar(100) NOT NULL", Nothing, Nothing)
            DbC.Add(", [poz] int NULL DEFAULT 0", Nothing, Nothing)
            DbC.Add(", [active] bit NULL DEFAULT 0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("ALTER TABLE [Interest_zatvaranje] ADD CONSTRAINT [PK_Interest_zatvaranje] PRIMARY KEY ([id]);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)

            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Trošak',1,1);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Glavnica',2,1);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',3,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',4,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',5,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',6,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',7,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',8,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',9,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Slobodno',10,0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            'end create query for new table

        End If

        If Version < 102 Then

            'begin create query for new table
            DbC.Add("CREATE TABLE [Interest_obracun_zatvaranje] (", Nothing, Nothing)
            DbC.Add("[id] bigint NOT NULL  IDENTITY (1,1), ", Nothing, Nothing)
            DbC.Add("[obracun_glava_id] bigint NOT NULL,", Nothing, Nothing)
            DbC.Add("[zatvaranje_id] bigint NOT NULL, ", Nothing, Nothing)
            DbC.Add("[poz] int NOT NULL DEFAULT 0);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("ALTER TABLE [Interest_obracun_zatvaranje] ADD CONSTRAINT [PK_Interest_obracun_zatvaranje] PRIMARY KEY ([id]);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            DbC.Add("CREATE UNIQUE INDEX [UQ__Interest_obracun_zatvaranje__000000000000026E] ON [Interest_obracun_zatvaranje] ([id] ASC);", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            'end create query for new table

        End If

        If Version < 103 Then
            'begin create query for new table
            DbC.Add("ALTER TABLE [Interest_obracun_stavka] ADD COLUMN [zatvaranje_id] bigint;", Nothing, Nothing)
            DbC.Add("GO", Nothing, Nothing)
            'end create query for new table
        End If

        Return DbC

    End Function

    ''' <summary>
    ''' Fragments are appended with a leading space until an item equal to GO, ignoring case and
    ''' surrounding spaces, is met; the collected text then runs as one command. Example: the five
    ''' CREATE TABLE pieces before the first GO become one statement. Text after the last GO is
    ''' never executed.
    ''' </summary>
    Private Function Upgrade(ByVal Col As Collection, ByVal Version As String) As Boolean

        Dim sCom As String = ""
        Dim l As Integer

        For Each s As String In Col

            l += 1
            If UCase(Trim(s)) = "GO" Then

                sLastInsert = sCom

                ' Stops at the first failing batch; returning False makes the caller roll back
                ' everything already run.
                If Common.ExecuteSQL(sCom) = False Then
                    Return False
                End If

                sCom = ""
            Else
                sCom = sCom & " " & s
            End If
        Next

        ' Reached only when all batches succeeded, so the stored version never claims an
        ' unfinished upgrade.
        UpdateDatabaseVersion(Version)

        Return True

    End Function

    Private Sub UpdateDatabaseVersion(ByVal Version As String)
        'updatejmo samo ako se zavrsila cijela tranasakcije za sve sto je zaduzeno
        Dim DbParams(0) As DatabaseLayerParameter
        DbParams(0) = New DatabaseLayerParameter("@version", DatabaseLayerDBType.VARCHAR)
        DbParams(0).Value = Version

        'Vidimo da li je insert ili update potreban
        Dim com As String = ""
        ' An empty config table gets its first row, with top and bottom print margins of 10;
        ' otherwise every row's version is overwritten.
        If Common.GetRowCount("interest_config", "", Nothing) <= 0 Then
            com = "INSERT INTO interest_config (version, ispis_margin_top, ispis_margin_bottom) VALUES (@version, 10, 10)"
        Else
            com = "UPDATE interest_config SET version=@version"
        End If

        Common.ExecuteSQL(com, DbParams)

    End Sub


End Module
