Imports System.Globalization
Imports JalnoRo.Database

''' <summary>
''' xUnit creates this class for each test, so each test gets its own data service and an empty data
''' folder.
''' </summary>
Public Class MainModuleTests
    Implements IDisposable

    Private Server As DataServiceStandIn
    ''' <summary>
    ''' Each IInterest created here is pointed at this address through SetDataService before
    ''' Initialize.
    ''' </summary>
    Private ReadOnly Url As String = StartDataService(Server)
    ''' <summary>
    ''' A new temporary folder per instance makes the first FirstStart see no database and create
    ''' one.
    ''' </summary>
    Private ReadOnly DataFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "int-" & Guid.NewGuid.ToString)

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
        ' The null-conditional call skips the disconnect when no test step opened the module's
        ' connection.
        AlneFen.Variables.Common?.Disconnect()
    End Sub

    Private Shared Function Button(ByVal f As Form, ByVal text As String) As Button
        Return f.Controls.Find("", True).OfType(Of Button).FirstOrDefault(Function(b) b.Text = text)
    End Function

    Private Shared Function AllButtons(ByVal c As Control) As IEnumerable(Of Button)
        ' Looks inside each non-button control, so buttons nested in panels are found; a button's
        ' own children are not searched.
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
                            ' "Nastavi" confirms the first-start screen, the registration dialog
                            ' is closed with pb_close, and every other form is simply closed.
                            Case "frmStartInfoScreen" : AllButtons(f).First(Function(b) b.Text = "Nastavi").PerformClick()
                            Case "frmRegister" : CType(f.Controls.Find("pb_close", True)(0), Button).PerformClick()
                            Case Else : f.Close()
                        End Select
                    End Sub, Sub() main.Initialize(DataFolder, DataFolder))
        Return seen
    End Function

    <Fact>
    Public Sub CancelOnTheFirstStartScreenEndsTheStart()
        IO.Directory.CreateDirectory(DataFolder)
        Dim seen As New List(Of String)
        Dim main As New AlneFen.IInterest
        main.SetDataService(Url)
        WithDialogs(Sub(f)
                        seen.Add(f.GetType().Name)
                        ' Every dialog is answered with Odustani; the single seen entry shows that
                        ' cancelling the start screen ends Initialize there.
                        AllButtons(f).First(Function(b) b.Text = "Odustani").PerformClick()
                    End Sub, Sub() main.Initialize(DataFolder, DataFolder))
        Assert.Equal({"frmStartInfoScreen"}, seen)
        ' The database already exists after the cancel, but startup_passed is not set.
        Assert.False(JalnoRo.Functions.DBNullBool(AlneFen.Variables.Common.GetSingleValue("interest_config", "startup_passed")))
    End Sub

    <Fact>
    Public Sub FirstStartCreatesAndUpgradesTheDatabaseAndStopsAtTheLicence()
        Dim seen = FirstStart()
        Assert.Equal("frmStartInfoScreen", seen(0))
        Assert.Contains("frmRegister", seen)
        Assert.DoesNotContain("frmErrorMessage", seen)

        Dim db As New DatabaseLayer(DatabaseLayer.eDatabaseType.SQLSERVERCE)
        db.Connect(New DatabaseLayer.SQLClientCEConnectionProperties With {.DataSource = IO.Path.Combine(DataFolder, "AlneFenData.sdf")})
        ' A completed first start leaves the database at the newest schema, with the start marked
        ' as passed.
        Assert.Equal("1.0.3", db.GetSingleValue("interest_config", "version"))
        Assert.True(CBool(db.GetSingleValue("interest_config", "startup_passed")))
        ' The upgrade seeds ten closing types and no calculation links.
        Assert.Equal(10, db.GetRowCount("Interest_zatvaranje"))
        Assert.Equal(0, db.GetRowCount("Interest_obracun_zatvaranje"))
        ' zatvaranje_id appears on interest_obracun_stavka only through the upgrade steps.
        Assert.True(db.GetDataTableDefinition("interest_obracun_stavka").Columns.Contains("zatvaranje_id"))
        db.Disconnect()

        ' A second start keeps the database as it is and asks no first setup.
        Assert.DoesNotContain("frmStartInfoScreen", FirstStart())
    End Sub

    ''' <summary>A dialog answer that notes the dialog and closes it.</summary>
    Private Shared Function Closing(ByVal seen As List(Of String)) As Action(Of Form)
        Return Sub(f)
                   seen.Add(f.GetType().Name)
                   ' Every dialog is closed unanswered, and its type name is recorded for the
                   ' assertions.
                   f.Close()
               End Sub
    End Function

    ''' <summary>The main form on the prepared database, as Initialize opens it once the licence check has passed.</summary>
    Private Function OpenMainForm(ByVal seen As List(Of String)) As AlneFen.frmMainForm
        FirstStart()
        AlneFen.Functions.EvaluationLicense = False
        WithDialogs(Closing(seen), Sub()
                                 ' The culture is set before the form is built, so its captions
                                 ' are translated in the chosen language.
                                 AlneFen.Functions.SetCulture()
                                 AlneFen.Functions.AppMainForm = New AlneFen.frmMainForm
                                 AlneFen.Functions.AppMainForm.Initialize()
                                 AlneFen.Functions.AppMainForm.Show()
                                 ' DoEvents runs the messages that Show queues, so the form is
                                 ' laid out before the test uses it.
                                 Application.DoEvents()
                             End Sub)
        Return AlneFen.Functions.AppMainForm
    End Function

    ''' <summary>Adds a rate table: 10% simple yearly from 1.1.2021, 12% from 1.7.2021.</summary>
    Private Shared Function AddRateTable() As Object
        Dim db = AlneFen.Variables.Common
        db.ExecuteSQL("INSERT INTO interest_kamata_glava (naziv, imported) VALUES ('Zatezna', 0)")
        ' An empty id and a WHERE condition find the new header by its name.
        Dim id = db.GetSingleValue("interest_kamata_glava", "id", "", "naziv='Zatezna'")
        ' Dates are written as yyyy-MM-dd text; the rate is 10 under oznaka G and tip J, with
        ' pripis 0.
        db.ExecuteSQL("INSERT INTO interest_kamata_stavka (kamata_glava_id, datum, stopa, oznaka, tip, pripis) VALUES (" & id & ", '2021-01-01 00:00:00', 10, 'G', 'J', 0)")
        db.ExecuteSQL("INSERT INTO interest_kamata_stavka (kamata_glava_id, datum, stopa, oznaka, tip, pripis) VALUES (" & id & ", '2021-07-01 00:00:00', 12, 'G', 'J', 0)")
        ' The id comes back as Object; callers convert it with CLng.
        Return id
    End Function

    ''' <summary>Adds a principal through its dialog, as a user does.</summary>
    Private Shared Sub AddPrincipal(ByVal main As AlneFen.frmMainForm, ByVal opis As String, ByVal datum As Date, ByVal iznos As Decimal, Optional ByVal zatvaranje As Integer? = Nothing)
        WithDialogs(Sub(f)
                        Dim g = CType(f, AlneFen.frmGlavnica)
                        ' The interest start date is set to the principal's date, so interest runs
                        ' from the day it is entered.
                        g.Opis.EditValue = opis : g.Datum.DateTime = datum : g.Datum_kamate.DateTime = datum : g.Iznos.Value = iznos
                        ' A closing type is set only when given, so a principal otherwise keeps
                        ' the dialog's default.
                        If zatvaranje.HasValue Then g.ZatvaranjeID.ID = zatvaranje
                        g.pb_spremi.PerformClick()
                    End Sub, Sub() main.pb_glavnica_nova.PerformClick())
    End Sub

    ''' <summary>A new calculation as a user enters it: header, two principals and a payment through their dialogs.</summary>
    Private Shared Sub EnterCalculation(ByVal main As AlneFen.frmMainForm, ByVal rates As Object, Optional ByVal name As String = "Dužnik d.o.o.")
        ' NewItem comes first, since it resets the fields set below.
        main.NewItem()
        main.KamataGlava.EditValue = CLng(rates)
        main.Naziv.EditValue = name
        main.Datum.DateTime = #12/31/2021#
        ' The simulation date equals the calculation date, so interest is counted up to that day.
        main.simulacija_datum.DateTime = #12/31/2021#
        AddPrincipal(main, "Račun 1", #1/1/2021#, 1000D)
        AddPrincipal(main, "Račun 2", #4/1/2021#, 500D)
        WithDialogs(Sub(f)
                        Dim u = CType(f, AlneFen.frmUplata)
                        ' The payment of 300 falls after both principals, when the rate is 12.
                        u.Opis.EditValue = "Uplata" : u.Datum.DateTime = #9/30/2021# : u.Iznos.Value = 300D
                        u.pb_spremi.PerformClick()
                    End Sub, Sub() main.pb_uplata_nova.PerformClick())
    End Sub

    <Fact>
    Public Sub CalculationWithTwoPrincipalsAPaymentAndARateChangeIsSavedAndReopened()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        Dim rates = AddRateTable()
        EnterCalculation(main, rates)

        ' Interest to 30.9.: Račun 1 49.59 (181 days at 10%) + 30.25 (92 days at 12%), Račun 2 12.47 + 15.12;
        ' the payment closes that interest (107.43) and 192.57 of Račun 1. To 31.12.: 807.43 and 500 at 12%
        ' for 92 days, 24.42 and 15.12.
        Assert.Equal(1500D, CDec(main.ObracunGlavnica.EditValue))
        ' 146.97 is the 107.43 closed by the payment plus 24.42 and 15.12 after it; 807.43 * 0.12
        ' * 92/365 = 24.42 and 500 * 0.12 * 92/365 = 15.12.
        Assert.Equal(146.97D, CDec(main.ObracunKamata.EditValue))
        Assert.Equal(300D, CDec(main.ObracunUplata.EditValue))
        ' Debt = principal + interest - payment: 1500 + 146.97 - 300 = 1346.97.
        Assert.Equal(1346.97D, CDec(main.ObracunDug.EditValue))

        ' The calculation date is locked, so reopening keeps 31.12.2021 instead of today.
        main.datum_obracuna_zakljucan.Checked = True
        ' Saving writes the header with its totals, so dug is stored as 1346.97.
        main.pb_obracun_spremi.PerformClick()
        Assert.Equal(1, AlneFen.Variables.Common.GetRowCount("interest_obracun_glava"))
        Assert.Equal(1346.97D, CDec(AlneFen.Variables.Common.GetSingleValue("interest_obracun_glava", "dug")))

        ' Saving returns to the list; reopened and recalculated, the calculation gives the same figures.
        Assert.True(main.PanelLista.Visible)
        Assert.Equal(1, main.KamataView.RowCount)
        Assert.Equal("Dužnik d.o.o.", main.KamataView.GetDataRow(0)("naziv"))
        ' Both the focused row and the selection are set, so OpenItem finds the row either way.
        main.KamataView.FocusedRowHandle = 0
        main.KamataView.SelectRow(0)
        main.OpenItem()
        Assert.Equal(146.97D, CDec(main.ObracunKamata.EditValue))
        ' The recalculation must match the stored totals, which shows the reopened items and dates
        ' are complete.
        main.pb_obracun_rekalkuliraj.PerformClick()
        Assert.Equal(146.97D, CDec(main.ObracunKamata.EditValue))
        Assert.Equal(1346.97D, CDec(main.ObracunDug.EditValue))

        ' An empty simulation date counts as today, for the payment as for the end of the calculation.
        main.simulacija_datum.DateTime = Now.Date
        ' The interest is first computed with the simulation date set to today, as a reference.
        main.pb_obracun_rekalkuliraj.PerformClick()
        Dim toToday = CDec(main.ObracunKamata.EditValue)
        main.simulacija_datum.EditValue = Nothing
        main.pb_obracun_rekalkuliraj.PerformClick()
        ' With the date cleared, the recalculation gives that same reference figure.
        Assert.Equal(toToday, CDec(main.ObracunKamata.EditValue))
        Assert.DoesNotContain("frmErrorMessage", seen)
    End Sub

    <Fact>
    Public Sub MainFormOpensOnThePreparedDatabaseBehindTheLicenceCheck()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        Assert.DoesNotContain("frmErrorMessage", seen)
        Assert.True(main.PanelLista.Visible)
        ' The window title begins with the program name.
        Assert.StartsWith("Interest", main.Text)
        ' Every #n# caption is translated when the form is initialized.
        Dim captions = AllControls(main).Select(Function(c) c.Text).Concat(main.BM.Items.Select(Function(i) i.Caption))
        Assert.DoesNotContain(captions, Function(t) Text.RegularExpressions.Regex.IsMatch(If(t, ""), "#\d+#"))
        Assert.Contains("Mjesto", captions)
        main.Close()
    End Sub

    <Fact>
    Public Sub CalculationsAreListedSearchedAndDeleted()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        Dim rates = AddRateTable()
        For Each name In {"Prvi dužnik", "Drugi dužnik"}
            ' Each name gets a new calculation with the same entries, saved before the next one.
            EnterCalculation(main, rates, name)
            ' Saving returns to the list.
            main.pb_obracun_spremi.PerformClick()
        Next
        Assert.Equal(2, main.KamataView.RowCount)

        main.text_search.EditValue = "Drugi"
        main.pb_search.PerformClick()
        ' The search keeps only the rows whose name contains the text.
        Assert.Equal(1, main.KamataView.RowCount)
        Assert.Equal("Drugi dužnik", main.KamataView.GetDataRow(0)("naziv"))

        ' An empty search lists all calculations again before both are selected.
        main.text_search.EditValue = ""
        main.pb_search.PerformClick()
        main.KamataView.SelectRow(0)
        main.KamataView.SelectRow(1)
        ' The confirmation is answered Yes; the & of the keyboard accelerator is stripped before
        ' comparing.
        WithDialogs(Sub(f) AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick(),
                    Sub() main.DeleteItem())
        Assert.Equal(0, main.KamataView.RowCount)
        Assert.Equal(0, AlneFen.Variables.Common.GetRowCount("interest_obracun_glava"))
        ' The items of the deleted calculations go with their headers.
        Assert.Equal(0, AlneFen.Variables.Common.GetRowCount("interest_obracun_stavka"))
        Assert.DoesNotContain("frmErrorMessage", seen)

        ' A calculation that another user has deleted meanwhile is not opened: the error is shown and the list stays.
        EnterCalculation(main, rates, "Treći dužnik")
        main.pb_obracun_spremi.PerformClick()
        ' Removing the header directly stands for a delete by another user after the list was
        ' filled.
        AlneFen.Variables.Common.ExecuteSQL("DELETE FROM interest_obracun_glava")
        WithDialogs(Closing(seen), Sub() main.OpenItem())
        Assert.Contains("frmErrorMessage", seen)
        Assert.True(main.PanelLista.Visible)
    End Sub

    <Fact>
    Public Sub ClosingAnUnsavedCalculationAsks()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        EnterCalculation(main, AddRateTable())
        ' Counts the dialogs, so the assertion proves exactly one question is asked.
        Dim asked = 0
        WithDialogs(Sub(f)
                        asked += 1
                        ' No discards the entry, so nothing is saved and the list is shown.
                        AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "No").PerformClick()
                    End Sub, Sub() main.pb_obracun_zatvori.PerformClick())
        Assert.Equal(1, asked)
        Assert.True(main.PanelLista.Visible)
        Assert.Equal(0, AlneFen.Variables.Common.GetRowCount("interest_obracun_glava"))
    End Sub

    <Fact>
    Public Sub PaymentClosesInTheSetOrder()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        Dim rates = AddRateTable()
        Dim db = AlneFen.Variables.Common
        ' The ids of the closing types Trošak and Glavnica, so each principal below gets its own
        ' type.
        Dim costId = CInt(db.GetSingleValue("interest_zatvaranje", "id", "", "naziv='Trošak'"))
        Dim principalId = CInt(db.GetSingleValue("interest_zatvaranje", "id", "", "naziv='Glavnica'"))
        main.NewItem()
        main.KamataGlava.EditValue = CLng(rates)
        main.Naziv.EditValue = "Redoslijed"
        main.Datum.DateTime = #1/1/2021#
        main.simulacija_datum.DateTime = #1/1/2021#
        ' Locking the date keeps the calculation date fixed when the calculation is reopened.
        main.datum_obracuna_zakljucan.Checked = True
        AddPrincipal(main, "Trošak", #1/1/2021#, 50D, costId)
        AddPrincipal(main, "Račun", #1/1/2021#, 1000D, principalId)
        WithDialogs(Sub(f)
                        Dim u = CType(f, AlneFen.frmUplata)
                        ' All three entries fall on the same day, so each principal has one day of
                        ' interest when the 60 is paid.
                        u.Opis.EditValue = "Uplata" : u.Datum.DateTime = #1/1/2021# : u.Iznos.Value = 60D
                        u.pb_spremi.PerformClick()
                    End Sub, Sub() main.pb_uplata_nova.PerformClick())
        ' Deleted rows are skipped, since reading their fields would throw; each remaining closed
        ' G row becomes "opis amount" with two decimals.
        Dim closed = Function() CType(main.StavkaGrid.DataSource, DataTable).Rows.Cast(Of DataRow).
                         Where(Function(r) r.RowState <> DataRowState.Deleted AndAlso CStr(r("vrsta")) = "G" AndAlso CInt(r("dug_pot")) = 1).
                         Select(Function(r) CStr(r("opis")) & " " & CDec(r("iznos")).ToString("0.00", CultureInfo.InvariantCulture)).ToList()

        ' Opens the closing-order popup and selects only the Glavnica row, the one the up and down
        ' buttons move.
        Dim selectPrincipal = Sub()
                                  main.pb_zatvaranje.ShowPopup()
                                  main.ZatvaranjeView.ClearSelection()
                                  main.ZatvaranjeView.SelectRow(Enumerable.Range(0, main.ZatvaranjeView.RowCount).First(Function(h) main.ZatvaranjeView.GetDataRow(h)("naziv").Equals("Glavnica")))
                              End Sub

        ' Costs first: one day's interest on each (0.01, 0.27) is paid before its principal.
        Assert.Equal({"Trošak 50.00", "Račun 9.72"}, closed())
        ' Not yet saved, so its closing rows have no ids: principal up, then back down.
        selectPrincipal()
        ' Any dialog the move opens is closed; the calculation is recomputed in the new order.
        WithDialogs(Closing(seen), Sub() main.pb_zatvaranje_up.PerformClick())
        ' Principal first, the 60 pays Račun's interest 0.27 and then 59.73 of its principal, and
        ' nothing is left for the cost.
        Assert.Equal({"Račun 59.73"}, closed())
        WithDialogs(Closing(seen), Sub() main.pb_zatvaranje_down.PerformClick())
        ' Moved back down, the costs are first again: 0.01 + 50 for Trošak, then 0.27 + 9.72 for
        ' Račun.
        Assert.Equal({"Trošak 50.00", "Račun 9.72"}, closed())

        ' Saving gives the closing rows ids, then the calculation is reopened from the list.
        main.pb_obracun_spremi.PerformClick()
        main.KamataView.SelectRow(0)
        main.OpenItem()
        ' Principal moved before costs in the closing-order popup: the payment goes to Račun alone.
        selectPrincipal()
        ' Called without a dialog handler now that the calculation has been saved.
        main.pb_zatvaranje_up.PerformClick()
        Assert.Equal({"Račun 59.73"}, closed())
        Assert.DoesNotContain("frmErrorMessage", seen)
    End Sub

    <Fact>
    Public Sub InstalmentScheduleSumsToTheDebtBothWays()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        EnterCalculation(main, AddRateTable())
        ' Each schedule row as its date and amount, in grid order.
        Dim schedule = Function() CType(main.CalcGrid.DataSource, DataTable).Rows.Cast(Of DataRow).
                                      Select(Function(r) Tuple.Create(CDate(r("datum")), CDec(r("iznos")))).ToList()

        ' The instalment popup must be open before its fields are set.
        main.CalcEdit.ShowPopup()
        ' By number of instalments: 1346.97 in three, the last one ending on the calculation date.
        main.chk_calc_iznos.Checked = True
        main.CalcBrojRata.Value = 3
        main.pb_calc_kalkuliraj.PerformClick()
        ' 1346.97 / 3 = 448.99 exactly, so all three instalments are equal.
        Assert.Equal({448.99D, 448.99D, 448.99D}, schedule().Select(Function(r) r.Item2))
        Assert.Equal(#10/31/2021#, schedule()(0).Item1)

        ' By instalment amount: 500 a month from the calculation date, the rest in the last one.
        main.chk_calc_broj.Checked = True
        ' Choosing one mode clears the other checkbox.
        Assert.False(main.chk_calc_iznos.Checked)
        main.CalcIznosRate.Value = 500
        main.pb_calc_kalkuliraj.PerformClick()
        ' Two full instalments of 500 leave 1346.97 - 1000 = 346.97 for the last.
        Assert.Equal({500D, 500D, 346.97D}, schedule().Select(Function(r) r.Item2))
        ' Instalments fall on the last day of each month, starting with the calculation date.
        Assert.Equal({#12/31/2021#, #1/31/2022#, #2/28/2022#}, schedule().Select(Function(r) r.Item1))
        ' The total uses the Croatian format: dot for thousands, comma for decimals.
        Assert.Equal("1.346,97", main.CalcLblUkupno.Text)
        Assert.DoesNotContain("frmErrorMessage", seen)
    End Sub

    ''' <summary>The settings window as the main form's settings button opens it.</summary>
    Private Shared Function OpenSettings() As AlneFen.frmSetup
        Dim setup As New AlneFen.frmSetup
        setup.Show()
        ' FormActivated is called directly, since Show alone does not fill the window here.
        setup.FormActivated()
        Application.DoEvents()
        Return setup
    End Function

    <Fact>
    Public Sub ChosenServiceRateTableIsImportedAndNotOfferedAgain()
        FirstStart()
        Dim db = AlneFen.Variables.Common
        Dim setup = OpenSettings()
        ' The data service offers three rate tables, none of them imported yet.
        Assert.Equal(3, setup.KamL1.Items.Count)
        setup.KamL1.SetItemChecked(0, True)
        Application.DoEvents()
        ' Saving with the first table checked imports it with its rates.
        Assert.True(setup.Spremi())
        setup.Close()

        Dim imported = db.GetDataRow("SELECT * FROM interest_kamata_glava WHERE imported=1")
        Assert.Equal("Zakonska zatezna kamata (uzorak)", imported("naziv"))
        Assert.Equal(3, db.GetRowCount("interest_kamata_stavka", "kamata_glava_id=" & imported("id")))
        ' The latest G rate of the imported table is 11.5.
        Assert.Equal(11.5D, db.GetSingleValue("interest_kamata_stavka", "stopa", "", "kamata_glava_id=" & imported("id") & " AND oznaka='G' ORDER BY datum DESC"))

        ' The stored guid is compared without case: a table already imported is not offered again.
        db.ExecuteSQL("UPDATE interest_kamata_glava SET [guid]=UPPER([guid])")
        setup = OpenSettings()
        ' Only two tables are offered now, the imported one being recognised despite the capital
        ' letters.
        Assert.Equal(2, setup.KamL1.Items.Count)
        Assert.False(setup.pb_delete_vrsta.Enabled)
        setup.Close()

        ' A calculation on the imported table: 1000 from 1.1.2024, proportional yearly 7.75% to 30.6. (182 of 366
        ' days) and 11.5% to 31.12. (184 days): 1000 * 0.0775 * 182/366 + 1000 * 0.115 * 184/366.
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        main.NewItem()
        main.KamataGlava.EditValue = CLng(imported("id"))
        main.Naziv.EditValue = "Uvezena lista"
        main.Datum.DateTime = #12/31/2024#
        main.simulacija_datum.DateTime = #12/31/2024#
        AddPrincipal(main, "Račun", #1/1/2024#, 1000D)
        ' The two terms come to 38.538 and 57.814, 96.35 together.
        Assert.Equal(38.54D + 57.81D, CDec(main.ObracunKamata.EditValue))
        Assert.DoesNotContain("frmErrorMessage", seen)
    End Sub

    <Fact>
    Public Sub RateTableIsAddedWithItsRatesAndRenamed()
        FirstStart()
        Dim db = AlneFen.Variables.Common
        Dim setup = OpenSettings()
        Dim answer = Sub(f As Form, name As String)
                         If TypeOf f Is AlneFen.frmVrstaObracuna Then
                             Dim table = CType(f, AlneFen.frmVrstaObracuna)
                             table.Naziv.Text = name
                             If table.StavkaView.RowCount = 0 Then table.pb_dodaj.PerformClick()
                             table.pb_save.PerformClick()
                         ElseIf TypeOf f Is AlneFen.frmVrstaObracunaStopa Then
                             Dim stopa = CType(f, AlneFen.frmVrstaObracunaStopa)
                             stopa.Datum.DateTime = #1/1/2021# : stopa.Stopa.Value = 1 : stopa.Oznaka.EditValue = "M" : stopa.Tip.EditValue = "K"
                             stopa.pb_spremi.PerformClick()
                         Else
                             f.Close()
                         End If
                     End Sub
        WithDialogs(Sub(f) answer(f, "Ugovorna 1% mjesečno"), Sub() setup.pb_nova_vrsta.PerformClick())
        Dim id = db.GetSingleValue("interest_kamata_glava", "id", "", "naziv='Ugovorna 1% mjesečno'")
        Dim rate = db.GetDataRow("SELECT * FROM interest_kamata_stavka WHERE kamata_glava_id=" & id.ToString)
        Assert.Equal({1D, "M", "K"}, New Object() {rate("stopa"), rate("oznaka"), rate("tip")})
        ' The settings list is refreshed with the new table.
        Assert.Contains(Enumerable.Range(0, setup.VrstaView.RowCount), Function(h) setup.VrstaView.GetDataRow(h)("naziv").Equals("Ugovorna 1% mjesečno"))

        ' Opened again, renamed; its rate stays.
        setup.VrstaView.ClearSelection()
        ' The new table is found by id, since its position in the list is not fixed.
        setup.VrstaView.SelectRow(Enumerable.Range(0, setup.VrstaView.RowCount).First(Function(h) setup.VrstaView.GetDataRow(h)("id").Equals(id)))
        WithDialogs(Sub(f) answer(f, "Ugovorna kamata"), Sub() setup.pb_edit_vrsta.PerformClick())
        Assert.Equal("Ugovorna kamata", db.GetSingleValue("interest_kamata_glava", "naziv", id.ToString))
        ' The rename leaves the single rate in place.
        Assert.Equal(1, db.GetRowCount("interest_kamata_stavka", "kamata_glava_id=" & id.ToString))
        setup.Close()
    End Sub

    <Fact>
    Public Sub MarginsClosingOrderAndCountryAreSaved()
        FirstStart()
        Dim db = AlneFen.Variables.Common
        Dim seen As New List(Of String)
        Dim setup = OpenSettings()
        setup.MarginTop.Value = 15
        ' Glavnica (closing position 2) moves down past Slobodno.
        setup.ZatvaranjeView.ClearSelection()
        ' Row 1 is Glavnica; moving it down gives it position 3.
        setup.ZatvaranjeView.SelectRow(1)
        setup.pb_zatvaranje_down.PerformClick()
        ' The unchanged country asks nothing.
        WithDialogs(Closing(seen), Sub() Assert.True(setup.Spremi()))
        ' Closing records every dialog, and none appeared.
        Assert.Empty(seen)
        Assert.Equal(15D, CDec(db.GetSingleValue("interest_config", "ispis_margin_top")))
        Assert.Equal(3, CInt(db.GetSingleValue("interest_zatvaranje", "poz", "", "naziv='Glavnica'")))
        setup.Close()

        ' Another country is applied as the culture, and the restart is offered.
        setup = OpenSettings()
        ' The saved margin is read back when the window opens again.
        Assert.Equal(15D, setup.MarginTop.Value)
        setup.Country.EditValue = "sr"
        WithDialogs(Closing(seen), Sub() Assert.True(setup.Spremi()))
        ' The only dialog is the restart offer.
        Assert.Single(seen)
        Assert.Equal("sr", db.GetSingleValue("interest_config", "country"))
        ' The country code "sr" becomes the culture sr-Latn-RS on the current thread.
        Assert.Equal("sr-Latn-RS", Threading.Thread.CurrentThread.CurrentCulture.Name)
        setup.Close()
    End Sub

    <Fact>
    Public Sub RateTableUsedByACalculationIsNotDeleted()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        Dim rates = AddRateTable()
        EnterCalculation(main, rates)
        main.pb_obracun_spremi.PerformClick()
        Dim setup = OpenSettings()
        setup.VrstaView.ClearSelection()
        setup.VrstaView.SelectRow(0)
        setup.VrstaView.FocusedRowHandle = 0
        ' The saved calculation uses the table in row 0, yet deleting is still enabled; the
        ' refusal comes only after the question.
        Assert.True(setup.pb_delete_vrsta.Enabled)
        Dim answers As New List(Of String)
        ' The question is answered Yes; the refusal is closed.
        WithDialogs(Sub(f)
                        answers.Add(f.GetType().Name)
                        Dim yes = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                        ' The dialog with a Yes button is the question; the other is the refusal
                        ' and is only closed.
                        If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                    End Sub, Sub() setup.DeleteItem())
        Assert.Equal(2, answers.Count)
        ' Both rates of the table remain, so nothing was deleted.
        Assert.Equal(2, AlneFen.Variables.Common.GetRowCount("interest_kamata_stavka", "kamata_glava_id=" & rates.ToString))
        setup.Close()
    End Sub

    <Fact>
    Public Sub LicencePanelShowsTheEvaluationAndOpensTheRegistration()
        FirstStart()
        Dim setup = OpenSettings()
        ' Under the evaluation licence the licence number shows as "-".
        Assert.Equal("-", setup.LicCtrl.Controls.Find("BrojLicence", True)(0).Text)
        Dim seen As New List(Of String)
        WithDialogs(Closing(seen), Sub() CType(setup.LicCtrl.Controls.Find("LicenseButton", True)(0), Button).PerformClick())
        Assert.Equal({"frmRegister"}, seen)
        setup.Close()
    End Sub

    <Fact>
    Public Sub UpdateAndSubscriptionReachTheMainFormAndTheUpdateStarts()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        Dim moduleEntry As New AlneFen.IInterest
        ' The main form is given this entry object, so its update button raises StartUpdate here.
        main.IInterest = moduleEntry
        Dim started = False
        AddHandler moduleEntry.StartUpdate, Sub() started = True

        ' What the launcher hands on after its update and subscription check.
        moduleEntry.UpdateAvailable("1.1.0.0", "2026-12-01", "Nove kamatne stope.")
        ' An available update shows the info panel with the new version number.
        Assert.True(main.PanelInfo.Visible)
        Assert.Equal("1.1.0.0", main.InfoVersion.Text)
        Dim whatsNew As String = ""
        WithDialogs(Sub(f)
                        whatsNew = CType(f, AlneFen.frmUpdateDescription).Description.Text
                        f.Close()
                    End Sub, Sub() main.pb_update_whatsnew.PerformClick())
        Assert.Equal("Nove kamatne stope.", whatsNew)

        moduleEntry.SetSubscriptionInfo(True, Today.AddDays(400), 400)
        ' With 400 days left the subscription counts as active.
        Assert.Equal("Pretplata je aktivna.", main.pb_subscription.Caption)
        moduleEntry.SetSubscriptionInfo(True, Today.AddDays(10), 10)
        ' With 10 days left the caption gives the number of days.
        Assert.Equal("Pretplata završava za 10 dana.", main.pb_subscription.Caption)
        moduleEntry.SetSubscriptionInfo(False, Nothing, -1)
        ' An inactive subscription with -1 days shows that none is active.
        Assert.Equal("Nema aktivne pretplate.", main.pb_subscription.Caption)
        moduleEntry.SetNotification("Kamatna lista je ažurirana.")
        Assert.Equal("Kamatna lista je ažurirana.", main.lblNotification.Caption)

        ' The update button asks, then tells the launcher to update and closes the main form.
        WithDialogs(Sub(f) AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick(),
                    Sub() main.pb_update.PerformClick())
        ' Yes raises StartUpdate and the main form is no longer visible.
        Assert.True(started)
        Assert.False(main.Visible)
    End Sub

    <Fact>
    Public Sub ImportedRateTableIsRefreshedWhileSubscribed()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        Dim db = AlneFen.Variables.Common
        ' An imported table holding one old rate of the service's table (its guid in capitals).
        db.ExecuteSQL("INSERT INTO interest_kamata_glava (naziv, [guid], imported) VALUES ('Zakonska', '7A1C2E3F-0B4D-4E5F-8A9B-0C1D2E3F4A01', 1)")
        ' The id of the imported table, used to count its rates after the refresh.
        Dim id = db.GetSingleValue("interest_kamata_glava", "id", "", "naziv='Zakonska'")
        ' The one old rate has its own guid.
        db.ExecuteSQL("INSERT INTO interest_kamata_stavka (kamata_glava_id, datum, stopa, oznaka, tip, pripis, [guid]) VALUES (" & id.ToString & ", '2020-01-01 00:00:00', 5.5, 'G', 'P', 0, '5e0a7c11-1111-4a00-8000-000000000001')")

        Dim moduleEntry As New AlneFen.IInterest
        ' Marking the subscription active starts the refresh of imported tables.
        moduleEntry.SetSubscriptionInfo(True, Today.AddDays(400), 400)
        Dim until = Now.AddSeconds(20)
        ' Messages are pumped for up to 20 seconds until the form shows the notification.
        Do While main.lblNotification.Caption = "" AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal("Kamatna lista ""Zakonska"" je ažurirana.", main.lblNotification.Caption)
        ' The table now holds three rates, and the latest from 2024-07-01 on is 11.5.
        Assert.Equal(3, db.GetRowCount("interest_kamata_stavka", "kamata_glava_id=" & id.ToString))
        Assert.Equal(11.5D, CDec(db.GetSingleValue("interest_kamata_stavka", "stopa", "", "kamata_glava_id=" & id.ToString & " AND datum >= '2024-07-01'")))
        Assert.DoesNotContain("frmErrorMessage", seen)
        main.Close()
    End Sub

    <Fact>
    Public Sub AboutAndWebLinksNeverEndTheProgram()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        ' Dialogs from opening the main form are dropped, so only those of the three buttons are
        ' checked.
        seen.Clear()
        WithDialogs(Closing(seen), Sub()
                                 main.pb_about.PerformClick()
                                 main.pb_www.PerformClick()
                                 main.pb_pomoc.PerformClick()
                             End Sub)
        ' The about box; a link opens its page or reports why it could not, through the error dialog.
        Assert.Equal("frmAbout", seen(0))
        ' Every dialog after the about box is the error dialog, if any appear at all.
        Assert.All(seen.Skip(1), Sub(n) Assert.Equal("frmErrorMessage", n))
        ' The main form is still alive after the links.
        Assert.False(main.IsDisposed)
        main.Close()
    End Sub

    <Fact>
    Public Sub UnreachableDataServiceShowsTheErrorPanel()
        FirstStart()
        ' The service is stopped before the settings open, so loading the rate tables fails.
        Server.Stop()
        Dim setup = OpenSettings()
        Assert.True(setup.PanelKamataError.Visible)
        Assert.False(setup.PanelKamata.Visible)
        setup.Close()
    End Sub

    <Fact>
    Public Sub TextsAreTranslatedForEachCultureWithEnglishAsFallback()
        ' The string table must be loaded before Translate can look up numbers.
        AlneFen.Functions.LoadLanguageStringTable()
        Assert.Equal("Mjesto", AlneFen.Functions.Translate(5, "hr-HR"))
        Assert.Equal("Mesto", AlneFen.Functions.Translate(5, "sr-Latn-RS"))
        Assert.Equal("Place", AlneFen.Functions.Translate(5, "en-US"))
        Assert.Equal("Place", AlneFen.Functions.Translate(5, "de-DE"))
        ' An unknown text number gives an empty string.
        Assert.Equal("", AlneFen.Functions.Translate(999, "hr-HR"))
        ' The #7# prefix is resolved, giving "Izmjeni glavnicu".
        Assert.Equal("Izmjeni glavnicu", AlneFen.Functions.TranslateString("#7#Izmjeni glavnicu"))
    End Sub

    ''' <summary>Answers the save dialog with a file name.</summary>
    Private Shared Sub SaveAs(ByVal f As Form, ByVal path As String)
        Dim all = AllControls(f).ToList()
        ' The file name goes into the editable combo box; the DropDownList one is the file type.
        all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = path
        all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Depth-first: each control comes before its children.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    <Fact>
    Public Sub ReportOfTheCalculationIsExportedWithItsItemsAndTotals()
        Dim seen As New List(Of String)
        Dim main = OpenMainForm(seen)
        EnterCalculation(main, AddRateTable())
        Dim csv = IO.Path.Combine(DataFolder, "obracun.csv")
        Dim html = IO.Path.Combine(DataFolder, "obracun.htm")
        ' Each export opens a save dialog, answered with the file path.
        WithDialogs(Sub(f) SaveAs(f, csv), Sub() main.pb_export_excel.PerformClick())
        WithDialogs(Sub(f) SaveAs(f, html), Sub() main.pb_export_html.PerformClick())

        Dim lines = IO.File.ReadAllLines(csv)
        Assert.Contains("Dužnik d.o.o.", lines(0))
        ' Principals show with the thousands dot and decimal comma, so 1000 appears as 1.000,00.
        Assert.Contains(lines, Function(l) l.Contains("Račun 1") AndAlso l.Contains("1.000,00"))
        ' The interest rows of Račun 1: 1.1.-30.6. at 10% and 1.7.-30.9. at 12%.
        Assert.Contains(lines, Function(l) l.Contains("181") AndAlso l.Contains("49,59"))
        ' 92 days at 12 on 1000 give 30.25.
        Assert.Contains(lines, Function(l) l.Contains("92") AndAlso l.Contains("30,25"))
        ' Totals still owed: principal 1500 - 192.57, interest 146.97 - 107.43, debt 1346.97.
        Assert.Equal("""Ukupno"";""1.307,43"";""39,54"";""1.346,97""", lines.Last())
        ' The HTML export holds the same figures as table cells.
        Dim text = IO.File.ReadAllText(html)
        Assert.Contains("<td>Mjesto</td>", text)
        Assert.Contains("<td>39,54</td>", text)

        Dim pdf = IO.Path.Combine(DataFolder, "obracun.pdf")
        Dim rtf = IO.Path.Combine(DataFolder, "obracun.rtf")
        WithDialogs(Sub(f) SaveAs(f, pdf), Sub() main.pb_export_pdf.PerformClick())
        WithDialogs(Sub(f) SaveAs(f, rtf), Sub() main.pb_export_rtf.PerformClick())
        ' The PDF bytes are read as code page 1252 so the text operators can be searched as
        ' strings.
        Dim pdfText = Global.System.Text.Encoding.GetEncoding(1252).GetString(IO.File.ReadAllBytes(pdf))
        Assert.StartsWith("%PDF-1.4", pdfText)
        ' The PDF writes the totals row as one text string.
        Assert.Contains("(Ukupno   1.307,43   39,54   1.346,97) '", pdfText)
        Assert.StartsWith("{\rtf1", IO.File.ReadAllText(rtf))
        ' In the RTF the totals are split by \tab.
        Assert.Contains("Ukupno\tab 1.307,43", IO.File.ReadAllText(rtf))

        ' The preview window and the print dialog open; an evaluation licence puts the watermark on the report.
        Dim windows As New List(Of String)
        WithDialogs(Sub(f)
                        windows.Add(f.Text)
                        f.Close()
                    End Sub, Sub()
                                 main.pb_obracun_preview.PerformClick()
                                 main.pb_obracun_ispis.PerformClick()
                             End Sub)
        ' One window for the preview and one for the print dialog.
        Assert.Equal(2, windows.Count)
        Assert.Equal("Pregled ispisa", windows(0))
        AlneFen.Functions.EvaluationLicense = True
        Dim marked = IO.Path.Combine(DataFolder, "obracun-probna.htm")
        WithDialogs(Sub(f) SaveAs(f, marked), Sub() main.pb_export_html.PerformClick())
        ' With EvaluationLicense set, the exported report carries the watermark text.
        Assert.Contains("NEREGISTRIRANA VERZIJA PROGRAMA", IO.File.ReadAllText(marked))
        ' It is switched off again so the rest of the test exports unmarked reports.
        AlneFen.Functions.EvaluationLicense = False

        ' With the calculation date left empty the report is still made.
        main.Datum.EditValue = Nothing
        ' An error dialog, if one appears, is closed and recorded; the final assertion requires
        ' that none did.
        Dim undated = IO.Path.Combine(DataFolder, "obracun-bez-datuma.htm")
        WithDialogs(Sub(f) If f.GetType().Name = "frmErrorMessage" Then Closing(seen)(f) Else SaveAs(f, undated),
                    Sub() main.pb_export_html.PerformClick())
        ' The undated report still holds the interest owed, 39,54.
        Assert.Contains("<td>39,54</td>", IO.File.ReadAllText(undated))
        Assert.DoesNotContain("frmErrorMessage", seen)
    End Sub

End Class
