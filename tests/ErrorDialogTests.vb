''' <summary>
''' Tests the error dialog that Functions.Message opens, answering it through WithDialogs until
''' Message returns. The first test loads the module from its bytes, as the launcher does, presses
''' the mail button and reads the mail written to MailFile. The second points Variables.Common at a
''' fresh SQL Server CE file, presses OK and finds the error text stored in interest_greska.
''' </summary>
Public Class ErrorDialogTests

    <Fact>
    Public Sub ErrorIsMailedThroughOutlook()
        ' The earlier mail is removed so the lines read below can only come from this test.
        IO.File.Delete(Outlook.Application.MailFile)
        ' The launcher loads AlneFen from its bytes, so the module has no file location.
        Dim loaded = Reflection.Assembly.Load(IO.File.ReadAllBytes(GetType(AlneFen.Functions).Assembly.Location))
        Dim shown As String = ""
        WithDialogs(Sub(f)
                        ' The type check has to use the copy loaded from bytes, since its forms
                        ' are distinct types from the referenced AlneFen; shown = "" handles only
                        ' the first matching dialog.
                        If shown = "" AndAlso f.GetType.Assembly Is loaded AndAlso f.Name = "frmErrorMessage" Then
                            shown = f.Controls.Find("ErrorText", True)(0).Text
                            CType(f.Controls.Find("pb_email", True)(0), Button).PerformClick()
                        End If
                        ' Every form is closed, so Message can return and the test goes on.
                        f.Close()
                    End Sub, Sub() loaded.GetType("AlneFen.Functions").GetMethod("Message").Invoke(Nothing, {New InvalidOperationException("Obračun nije spremljen."), ""}))
        Assert.Equal("Obračun nije spremljen.", shown)
        Dim mail = IO.File.ReadAllLines(Outlook.Application.MailFile)
        Assert.Equal("To: podrska@vendor.example", mail(0))
        Assert.Equal("Subject: Error", mail(1))
        Assert.Contains("Obračun nije spremljen.", mail(4))
    End Sub

    <Fact>
    Public Sub SavedErrorIsStoredInTheDatabase()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".sdf")
        Dim db As New JalnoRo.Database.DatabaseLayer(JalnoRo.Database.DatabaseLayer.eDatabaseType.SQLSERVERCE)
        db.Connect(New JalnoRo.Database.DatabaseLayer.SQLClientCEConnectionProperties With {.DataSource = file})
        db.ExecuteSQL("CREATE TABLE interest_greska (id INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL, datum datetime, tekst ntext, izvor ntext)")
        ' The module's shared connection is pointed at this file, so pb_ok stores the error here.
        AlneFen.Variables.Common = db
        WithDialogs(Sub(f)
                        If TypeOf f Is AlneFen.frmErrorMessage Then CType(f, AlneFen.frmErrorMessage).pb_ok.PerformClick()
                        f.Close()
                    End Sub, Sub() AlneFen.Functions.Message(New InvalidOperationException("Nema kamatne liste.")))
        Assert.Equal("Nema kamatne liste.", db.GetSingleValue("interest_greska", "tekst"))
        db.Disconnect()
    End Sub

End Class
