Imports JalnoRo.Database

Public Class MainModuleTests
    Implements IDisposable

    Private Server As DataServiceStandIn
    Private ReadOnly Url As String = StartDataService(Server)
    Private ReadOnly DataFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "int-" & Guid.NewGuid.ToString)

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
        AlneFen.Variables.Common?.Disconnect()
    End Sub

    Private Shared Function Button(ByVal f As Form, ByVal text As String) As Button
        Return f.Controls.Find("", True).OfType(Of Button).FirstOrDefault(Function(b) b.Text = text)
    End Function

    Private Shared Function AllButtons(ByVal c As Control) As IEnumerable(Of Button)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) If(TypeOf x Is Button, {CType(x, Button)}, AllButtons(x)))
    End Function

    ''' <summary>Starts the module on an empty data folder, confirming the first-start screen; returns the dialogs seen.</summary>
    Private Function FirstStart() As List(Of String)
        IO.Directory.CreateDirectory(DataFolder)
        Dim seen As New List(Of String)
        Dim main As New AlneFen.IInterest
        main.SetDataService(Url)
        WithDialogs(Sub(f)
                        seen.Add(f.GetType().Name)
                        Select Case f.GetType().Name
                            Case "frmStartInfoScreen" : AllButtons(f).First(Function(b) b.Text = "Nastavi").PerformClick()
                            Case "frmRegister" : CType(f.Controls.Find("pb_close", True)(0), Button).PerformClick()
                            Case Else : f.Close()
                        End Select
                    End Sub, Sub() main.Initialize(DataFolder, DataFolder))
        Return seen
    End Function

    <Fact>
    Public Sub FirstStartCreatesAndUpgradesTheDatabaseAndStopsAtTheLicence()
        Dim seen = FirstStart()
        Assert.Equal("frmStartInfoScreen", seen(0))
        Assert.Contains("frmRegister", seen)
        Assert.DoesNotContain("frmErrorMessage", seen)

        Dim db As New DatabaseLayer(DatabaseLayer.eDatabaseType.SQLSERVERCE)
        db.Connect(New DatabaseLayer.SQLClientCEConnectionProperties With {.DataSource = IO.Path.Combine(DataFolder, "AlneFenData.sdf")})
        Assert.Equal("1.0.3", db.GetSingleValue("interest_config", "version"))
        Assert.True(CBool(db.GetSingleValue("interest_config", "startup_passed")))
        Assert.Equal(10, db.GetRowCount("Interest_zatvaranje"))
        Assert.Equal(0, db.GetRowCount("Interest_obracun_zatvaranje"))
        Assert.True(db.GetDataTableDefinition("interest_obracun_stavka").Columns.Contains("zatvaranje_id"))
        db.Disconnect()

        ' A second start keeps the database as it is and asks no first setup.
        Assert.DoesNotContain("frmStartInfoScreen", FirstStart())
    End Sub

    <Fact>
    Public Sub MainFormOpensOnThePreparedDatabaseBehindTheLicenceCheck()
        FirstStart()
        ' What Initialize does once the licence check has passed, which no key passes here.
        Dim seen As New List(Of String)
        WithDialogs(Sub(f)
                        seen.Add(f.GetType().Name)
                        f.Close()
                    End Sub, Sub()
                                 AlneFen.Functions.SetCulture()
                                 AlneFen.Functions.AppMainForm = New AlneFen.frmMainForm
                                 AlneFen.Functions.AppMainForm.Initialize()
                                 AlneFen.Functions.AppMainForm.Show()
                                 Application.DoEvents()
                             End Sub)
        Dim main = AlneFen.Functions.AppMainForm
        Assert.DoesNotContain("frmErrorMessage", seen)
        Assert.True(main.PanelLista.Visible)
        Assert.StartsWith("Interest", main.Text)
        main.Close()
    End Sub

End Class
