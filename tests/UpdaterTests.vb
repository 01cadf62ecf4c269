Imports JalnoRo.ObdaBex.Update

Public Class UpdaterTests
    Implements IDisposable

    Private Server As DataServiceStandIn
    Private DataFolder As String
    Private ReadOnly Upd As New Updater

    Public Sub New()
        Upd.DataServiceURL = StartDataService(Server, DataFolder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
    End Sub

    <Fact>
    Public Sub UpdateIsOfferedOnlyToAKnownOlderVersion()
        ' Before SetParameters, no update is reported.
        Assert.False(Upd.IsUpdateAvailable())
        Dim version = "", dateFrom = "", description = ""
        Upd.SetParameters("INT", "1.0.0.0", "1001")
        Assert.True(Upd.IsUpdateAvailable(version, dateFrom, description))
        Assert.Equal("1.1.0.0", version)
        Assert.Equal("2026-12-01", dateFrom)
        Assert.Contains("kamatne stope", description)
        Upd.SetParameters("INT", "1.1.0.0", "1001")
        Assert.False(Upd.IsUpdateAvailable())
    End Sub

    <Fact>
    Public Sub SubscriptionIsReadForTheLicence()
        Upd.SetParameters("INT", "1.0.0.0", "1001")
        Dim info = Upd.GetSubscriptionInfo()
        Assert.True(info.IsSubscripted)
        Assert.Equal(New Date(2027, 12, 31), info.SubscriptionDate)
        Upd.SetParameters("INT", "1.0.0.0", "2002")
        Assert.False(Upd.GetSubscriptionInfo().IsSubscripted)
        ' Licence 2002 has no subscription and reports -1 days remaining.
        Assert.Equal(-1, Upd.GetSubscriptionInfo().SubscriptionEndsInDays)
    End Sub

    <Fact>
    Public Sub UpdateWritesTheFilesIntoTheInstallPathOnly()
        ' A fresh GUID folder keeps runs from reading each other's files.
        Dim install = IO.Path.Combine(IO.Path.GetTempPath(), "inst-" & Guid.NewGuid.ToString)
        Upd.SetParameters("INT", "1.0.0.0", "1001")
        Upd.InstalationPath = install
        Upd.Update()
        Assert.Equal("Interest 1.1.0.0", IO.File.ReadAllText(IO.Path.Combine(install, "Novosti.txt")).Trim())

        ' A name that points outside the install path is refused with a message.
        Dim refused As Boolean = False
        Upd.FilePrefix = "../"
        ' The handler records the refusal and closes the form so the update call can return.
        WithDialogs(Sub(f)
                        refused = True
                        f.Close()
                    End Sub, Sub() Upd.Update())
        Assert.True(refused)
        Assert.False(IO.File.Exists(IO.Path.Combine(IO.Path.GetTempPath(), "Novosti.txt")))
    End Sub

    <Fact>
    Public Sub InterestListsComeThroughTheClient()
        Dim service = Upd.InitializeUpdateService()
        Dim lists = service.Interest_GetCountryInterestList()
        Dim croatian = lists.Select("d_naziv='Hrvatska'")
        Assert.Equal(2, croatian.Length)
        ' The guid is upper-cased before the rate list is requested.
        Dim rates = service.Interest_GetInterestList(CStr(croatian(0)("g_guid")).ToUpper)
        Assert.Equal(3, rates.Rows.Count)
        Assert.Equal(11.5D, rates.Rows(2)("s_stopa"))
        Assert.Equal("G", rates.Rows(2)("s_oznaka"))
        Assert.True(service.Ping())
    End Sub

End Class
