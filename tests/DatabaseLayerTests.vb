Imports JalnoRo.Database
Imports JalnoRo.Database.Types

''' <summary>
''' xUnit builds a new instance of this class for each test, so every test gets its own database
''' file, the two seeded tables and the single Trošak row with id 1.
''' </summary>
Public Class DatabaseLayerTests
    Implements IDisposable

    ''' <summary>
    ''' A new GUID in the name keeps each test instance on a file of its own; Dispose deletes the
    ''' file again.
    ''' </summary>
    Private ReadOnly File As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".sdf")
    Private ReadOnly Db As New DatabaseLayer(DatabaseLayer.eDatabaseType.SQLSERVERCE)

    Public Sub New()
        Dim ckp As New DatabaseLayer.SQLClientCEConnectionProperties With {.DataSource = File}
        ' The path has never been used, so a True here means Connect opened a newly made database
        ' that the statements below then fill.
        Assert.True(Db.Connect(ckp))
        ' The same statements, joined the same way, as DatabaseUpgrade sends for a new table.
        Db.ExecuteSQL(" CREATE TABLE [Interest_zatvaranje] ( [id] bigint NOT NULL  IDENTITY (1,1) , [naziv] nvarchar(100) NOT NULL , [poz] int NULL DEFAULT 0 , [active] bit NULL DEFAULT 0);")
        ' Each DDL statement is sent by a separate ExecuteSQL call, one statement per call.
        Db.ExecuteSQL(" ALTER TABLE [Interest_zatvaranje] ADD CONSTRAINT [PK_Interest_zatvaranje] PRIMARY KEY ([id]);")
        Db.ExecuteSQL(" INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Trošak',1,1);")
        Db.ExecuteSQL("CREATE TABLE stavka (id bigint NOT NULL IDENTITY (1,1), datum datetime, iznos numeric(18,2), guid uniqueidentifier)")
        ' The key column is added to stavka only after the table exists, through the ADD COLUMN
        ' form of ALTER TABLE.
        Db.ExecuteSQL(" ALTER TABLE [stavka] ADD COLUMN [zatvaranje_id] bigint;")
    End Sub

    ''' <summary>
    ''' Disconnect runs before the delete so the database file is no longer held open when it is
    ''' removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Disconnect()
        IO.File.Delete(File)
    End Sub

    <Fact>
    Public Sub ParametersAndQueriesGiveSqlServerCeTypes()
        Dim g = Guid.NewGuid
        ' p(2) declares three elements, indexes 0 to 2, one for each parameter of the INSERT.
        Dim p(2) As DatabaseLayerParameter
        p(0) = New DatabaseLayerParameter("@datum", DatabaseLayerDBType.DATETIME) With {.Value = New Date(2020, 2, 29)}
        p(1) = New DatabaseLayerParameter("@iznos", DatabaseLayerDBType.NUMBER) With {.Value = 1234.56D}
        p(2) = New DatabaseLayerParameter("@guid", DatabaseLayerDBType.GUID) With {.Value = g}
        ' Each parameter carries its DatabaseLayerDBType, so the layer must map DATETIME, NUMBER
        ' and GUID onto the matching SQL Server CE column types.
        Assert.True(Db.ExecuteSQL("INSERT INTO stavka (datum, iznos, guid) VALUES (@datum, @iznos, @guid)", p))

        Dim row = Db.GetDataRow("SELECT * FROM stavka")
        ' The bigint identity column comes back as Long, not as Integer or Decimal.
        Assert.IsType(Of Long)(row("id"))
        Assert.Equal(New Date(2020, 2, 29), row("datum"))
        Assert.Equal(1234.56D, row("iznos"))
        Assert.Equal(g, row("guid"))
        Assert.True(DirectCast(Db.GetSingleValue("Interest_zatvaranje", "active", "1"), Boolean))
        Assert.Equal("Trošak", Db.GetDataTable("Interest_zatvaranje", "1").Rows(0)("naziv"))
        ' The second argument is a WHERE condition: only the one inserted row, 1234.56, passes
        ' iznos > 1000.
        Assert.Equal(1, Db.GetRowCount("stavka", "iznos > 1000"))
        ' A query that matches no row gives Nothing rather than throwing.
        Assert.Null(Db.GetDataRow("SELECT * FROM stavka WHERE id=99"))
    End Sub

    <Fact>
    Public Sub RolledBackWorkIsGoneAndCommittedWorkStays()
        Db.BeginTransaction()
        Db.ExecuteSQL("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Glavnica',2,1)")
        Db.RollbackTransaction()
        ' After the rollback only the seeded row is left, so the count stays at 1.
        Assert.Equal(1, Db.GetRowCount("Interest_zatvaranje"))

        Db.BeginTransaction()
        Db.ExecuteSQL("INSERT INTO Interest_zatvaranje (naziv, poz, active) VALUES ('Glavnica',2,1)")
        Db.CommitTransaction()
        Assert.Equal(2, Db.GetRowCount("Interest_zatvaranje"))
    End Sub

    <Fact>
    Public Sub UpdateDataTableInsertsChangesAndDeletesRows()
        Dim tb = Db.GetDataTable("SELECT * FROM Interest_zatvaranje")
        tb.Rows(0)("naziv") = "Troškovi"
        ' DBNull for id leaves the value to the IDENTITY column.
        Dim added = tb.Rows.Add(DBNull.Value, "Kamata", 3, True)
        Assert.True(Db.UpdateDataTable("Interest_zatvaranje", tb))
        ' The generated key is written back into the added row: 2, because the seeded row holds 1.
        Assert.Equal(2L, added("id"))
        Assert.Equal("Troškovi", Db.GetSingleValue("Interest_zatvaranje", "naziv", "1"))

        ' AcceptChanges clears the row states, so the earlier edits are not sent again and Delete
        ' marks row 0 as Deleted.
        tb.AcceptChanges()
        tb.Rows(0).Delete()
        Db.UpdateDataTable("Interest_zatvaranje", tb)
        Assert.Equal("Kamata", Db.GetDataTable("SELECT naziv FROM Interest_zatvaranje").Rows(0)(0))

        ' OnlyDeleted writes deletions only. Excluded columns, the key among them, are left out of the statements
        ' and stay writable for the caller, and a new row still gets its key.
        tb.AcceptChanges()
        tb.Rows(0)("naziv") = "Kamate"
        ' The arguments after the table are the key column, two Nothing values and OnlyDeleted =
        ' True, so the pending rename of id 2 is not written.
        Db.UpdateDataTable("Interest_zatvaranje", tb, "id", Nothing, Nothing, True)
        Assert.Equal("Kamata", Db.GetSingleValue("Interest_zatvaranje", "naziv", "2"))
        Dim third = tb.Rows.Add(DBNull.Value, "Trošak", 4, True)
        ' Without OnlyDeleted the rename, still Modified because nothing accepted it, is written;
        ' id and active are excluded columns and the new row is inserted.
        Db.UpdateDataTable("Interest_zatvaranje", tb, "id", {"id", "active"})
        Assert.Equal("Kamate", Db.GetSingleValue("Interest_zatvaranje", "naziv", "2"))
        Assert.Equal(3L, third("id"))
        ' Assigning to an excluded column must not fail after the update.
        tb.Rows(0)("active") = False
    End Sub

    <Fact>
    Public Sub TableListNamesTheUserTables()
        ' Only the two tables created in the constructor are user tables, so the sorted list holds
        ' exactly those names.
        Dim names = Db.GetTableList().Rows.Cast(Of DataRow).Select(Function(r) CStr(r("table_name"))).ToList()
        Assert.Equal({"Interest_zatvaranje", "stavka"}, names.OrderBy(Function(n) n))
    End Sub

End Class
