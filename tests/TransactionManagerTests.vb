Imports JalnoRo.Database

''' <summary>
''' Drives TransactionManager against a throwaway SQL Server CE file: a text box is mapped to the
''' naziv column, a new record is typed and saved, then reloaded by its id, changed and saved again,
''' and each stored value is read straight back from the database.
''' </summary>
Public Class TransactionManagerTests

    <Fact>
    Public Sub BoundFormIsSavedAsNewRowAndEditedAgain()
        ' A fresh GUID name gives each run its own database file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".sdf")
        Dim db As New DatabaseLayer(DatabaseLayer.eDatabaseType.SQLSERVERCE)
        db.Connect(New DatabaseLayer.SQLClientCEConnectionProperties With {.DataSource = file})
        db.ExecuteSQL("CREATE TABLE duznik (id bigint NOT NULL IDENTITY (1,1), naziv nvarchar(100))")
        Try
            Using form As New Form
                Dim naziv As New TextBox
                form.Controls.Add(naziv)
                form.Show()
                Dim tm As New TransactionManager With {.Common = db, .TableViewName = "duznik", .PrimaryKey = ""}
                tm.SettmColumnName(naziv, "naziv")
                tm.SettmUseInSelect(naziv, True)
                tm.SettmUseInInsert(naziv, True)
                tm.SettmUseInUpdate(naziv, True)

                Assert.Equal(0, tm.Command(TransactionManager.CommandType.Command_New))
                naziv.Text = "Ivo"
                Assert.Equal(0, tm.Command(TransactionManager.CommandType.Command_Save))
                Assert.Equal("Ivo", db.GetSingleValue("duznik", "naziv", tm.PrimaryKeyValue))

                ' With the key column now named, the select reloads the row by the key value the
                ' first save left in PrimaryKeyValue, and the next save writes to that same row.
                tm.PrimaryKey = "id"
                tm.Command(TransactionManager.CommandType.Command_Select)
                Assert.Equal("Ivo", naziv.Text)
                naziv.Text = "Ana"
                Assert.Equal(0, tm.Command(TransactionManager.CommandType.Command_Save))
                Assert.Equal("Ana", db.GetSingleValue("duznik", "naziv", tm.PrimaryKeyValue))
            End Using
        Finally
            ' The connection is closed before its file is deleted.
            db.Disconnect()
            IO.File.Delete(file)
        End Try
    End Sub

End Class
