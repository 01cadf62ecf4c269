''' <summary>
''' Settings dialog for interest calculation: it loads the config row (country, print margins), the
''' local interest types and the `interest_zatvaranje` ordering table, and fetches the remote
''' interest list from a data service. The first activation sets the country and calls
''' RefreshServiceData, which fills t1 with remote types not yet imported. Checking an item in KamL1
''' copies that row into t2. Spremi then writes the config and margins, each t2 type with its rate
''' rows fetched from the service, and the edited ZatvaranjeTB, all inside one transaction. The
''' up/down buttons only swap `poz` values in memory, so nothing reaches the database until Spremi
''' runs.
''' </summary>
Public Class frmSetup
    ''' <summary>
    ''' When True, Initialize hides the interest page and presets both margins to 10, though an
    ''' existing config row still overwrites them; Spremi also skips the restart prompt.
    ''' </summary>
    Friend FirstSetup As Boolean = False
    ''' <summary>
    ''' Remote interest types still available for import, rebuilt on every service refresh and bound
    ''' to KamL1; list indexes from KamL1 are used directly as row indexes here.
    ''' </summary>
    Private WithEvents t1 As New DataTable
    ''' <summary>
    ''' Types checked for import; it is recreated as an empty copy of t1's schema on each refresh,
    ''' so a refresh discards the current selection.
    ''' </summary>
    Private WithEvents t2 As New DataTable
    ''' <summary>
    ''' Loaded in Initialize, reordered in place by the up/down handlers and written back by Spremi.
    ''' </summary>
    Private WithEvents ZatvaranjeTB As DataTable = Nothing
    ''' <summary>
    ''' Set once the first activation has loaded the country, so later activations do nothing.
    ''' </summary>
    Private bActivated As Boolean = False
    ''' <summary>
    ''' CurrentQuery holds the interest type select without ORDER BY so CreateGridRow can reuse it;
    ''' CurrentAlias is never assigned and stays empty.
    ''' </summary>
    Private CurrentAlias As String = "", CurrentTable As String = "", CurrentQuery As String = "", CurrentWhere As String = "", CurrentOrderBy As String = ""
    ''' <summary>
    ''' Country as loaded, compared in Spremi to decide whether to offer a restart.
    ''' </summary>
    Private OldCountry As String = ""

    Public Event DataServiceRefreshed(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub frmSetup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FormActivated()
    End Sub
    Friend Sub FormActivated()
        Try
            ' Activated fires every time the form regains focus; without this guard the country
            ' would be reset and the service queried again each time.
            If Me.bActivated Then Exit Sub
            Me.Refresh()

            ' Places the error panel exactly over the interest panel, so KamataVisibility can swap
            ' one for the other in the same spot.
            Me.PanelKamataError.Left = Me.PanelKamata.Left : Me.PanelKamataError.Top = Me.PanelKamata.Top : Me.PanelKamataError.Width = Me.PanelKamata.Width

            Dim tmpCountry As String = JalnoRo.Functions.Functions.DBNullStr(Variables.Common.GetSingleValue("interest_config", "country", "", "", "id"))
            ' A missing or blank country falls back to "hr".
            If Trim(tmpCountry) = "" Then tmpCountry = "hr"
            Me.Country.EditValue = tmpCountry : Me.OldCountry = tmpCountry
            ' Set before the service call, so a failing service is not retried on reactivation;
            ' the refresh button is the only retry.
            Me.bActivated = True

            RefreshServiceData()
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub

    Private Sub frmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialize()
    End Sub

    Friend Sub Initialize()
        Try
            ' First-run defaults are applied before the config row is read, so they only survive
            ' when no config row exists.
            If FirstSetup Then
                PageKamate.PageVisible = False
                MarginTop.Value = 10 : MarginBottom.Value = 10
            End If

            LicCtrl.License = Functions.CreateLicense
            LicCtrl.Initialize()

            Dim DRow As DataRow

            DRow = Variables.Common.GetDataRow("SELECT * FROM interest_config")
            If Not DRow Is Nothing Then
                MarginTop.Value = JalnoRo.Functions.Functions.DBNullLong(DRow("ispis_margin_top"))
                MarginBottom.Value = JalnoRo.Functions.Functions.DBNullLong(DRow("ispis_margin_bottom"))
            End If

            CurrentTable = "interest_kamata_glava"
            CurrentQuery = "SELECT id, naziv, imported FROM interest_kamata_glava "
            CurrentOrderBy = " ORDER BY naziv "
            Dim KamataVrste As DataTable = Variables.Common.GetDataTable(CurrentQuery & CurrentOrderBy)
            ' Client-only column holding the lock icon; it is filled only for imported rows, and
            ' imported types also cannot be deleted (see VrstaView_FocusedRowChanged).
            KamataVrste.Columns.Add("image", GetType(Object))

            For Each DRow In KamataVrste.Rows
                If JalnoRo.Functions.Functions.DBNullBool(DRow("imported")) Then
                    DRow("image") = My.Resources.lock
                End If
            Next

            Me.VrstaGrid.DataSource = KamataVrste

            Me.ZatvaranjeTB = Variables.Common.GetDataTable("SELECT * FROM interest_zatvaranje ORDER BY poz")

            Me.ZatvaranjeGrid.DataSource = Me.ZatvaranjeTB
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the progress label and repaints before the blocking service call, because the call
    ''' runs on the UI thread and the label would otherwise never be drawn.
    ''' </summary>
    Private Sub RefreshServiceData()
        Me.lblKamataProgress.Visible = True : Me.PanelKamataError.Visible = False

        Me.lblKamataProgress.Refresh() : Me.Refresh()

        GetDataServiceData()

        Me.lblKamataProgress.Visible = False
    End Sub

    Private Sub GetDataServiceData()
        Try
            Dim ds As DataService.DataService = UpdateModule.InitializeDataService(False)
            ' If the ping fails, the error panel is shown and t1/t2 keep their previous contents.
            If Not UpdateModule.PingDataService(ds) Then Call KamataVisibility(False, "Data Service not available") : Exit Sub

            Dim KamateRecord As DataTable = ds.Interest_GetCountryInterestList()

            'Potrebno je odstraniti one koje smo već dohvatili
            Dim sSQL As String = "SELECT guid, naziv, drzava_guid, drzava_naziv FROM interest_kamata_glava WHERE imported=1"
            Dim KamataImported As DataTable = Variables.Common.GetDataTable(sSQL)

            Dim dRow, dRow1 As DataRow
            dRow = Nothing : dRow1 = Nothing

            ' Iterates backwards because rows are removed during the loop. Guids are compared
            ' case-insensitively. Example: the service returns 5 types and 2 of them match local
            ' imported rows by guid, so 3 remain.
            For i As Integer = (KamateRecord.Rows.Count - 1) To 0 Step -1
                dRow = KamateRecord.Rows(i)

                For Each dRow1 In KamataImported.Rows
                    If UCase(JalnoRo.Functions.Functions.DBNullStr(dRow.Item("g_guid"))) = UCase(JalnoRo.Functions.Functions.DBNullStr(dRow1.Item("guid"))) Then
                        KamateRecord.Rows.Remove(dRow) : Exit For
                    End If
                Next
            Next

            t1.Clear()
            t1.Columns.Clear()
            ' Columns are rebuilt from scratch each time. `dod_naziv` is the display text
            ' "country, name"; for example, d_naziv "A" and g_naziv "B" give "A, B".
            t1.Columns.Add("guid") : t1.Columns.Add("naziv") : t1.Columns.Add("drzava_guid") : t1.Columns.Add("drzava_naziv") : t1.Columns.Add("dod_naziv")

            Dim bAdded As Boolean = False
            For Each dRow In KamateRecord.Rows
                If dRow.RowState = DataRowState.Deleted Then Continue For
                'g.guid AS g_guid, g.naziv AS g_naziv, d.guid AS d_guid, d.naziv AS d_naziv
                JalnoRo.Functions.Functions.AddDataRow(t1, dRow("g_guid"), dRow("g_naziv"), dRow("d_guid"), dRow("d_naziv"), JalnoRo.Functions.Functions.DBNullStr(dRow("d_naziv")) & ", " & JalnoRo.Functions.Functions.DBNullStr(dRow("g_naziv")))
            Next

            Me.KamL1.DataSource = t1
            ' Clone copies only the schema, so t2 starts empty and has columns matching t1 for
            ' ImportRow.
            t2 = t1.Clone : Me.KamL2.DataSource = t2

            KamataVisibility(True)

            ' Raised only after both lists are rebound successfully; failures go to the catch and
            ' show the error panel instead.
            RaiseEvent DataServiceRefreshed(Me, New System.EventArgs)

        Catch ex As Exception
            KamataVisibility(False, ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Exactly one of the two panels is visible at a time; ErrorText is cleared when the service is
    ''' valid.
    ''' </summary>
    Private Sub KamataVisibility(ByVal ServiceValid As Boolean, Optional ByVal ErrorText As String = "")
        Me.lblKamataError.Text = ErrorText
        Me.PanelKamata.Visible = ServiceValid
        Me.PanelKamataError.Visible = Not ServiceValid
    End Sub

    ''' <summary>
    ''' Checking an item copies the t1 row at that index into t2, and unchecking removes it again by
    ''' guid.
    ''' </summary>
    Private Sub KamL1_ItemCheck(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ItemCheckEventArgs) Handles KamL1.ItemCheck
        Try
            If e.State = CheckState.Checked Then
                AddKamata(e.Index)
            Else
                RemoveKamata(e.Index)
            End If
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub
    Private Sub AddKamata(ByVal Index As Integer)
        ' ImportRow copies the row with its values into t2; t1 is left unchanged.
        Me.t2.ImportRow(Me.t1.Rows(Index))
    End Sub
    Private Sub RemoveKamata(ByVal Index As Integer)
        ' Searches from the end and removes only the first match found, so a duplicate guid would
        ' leave one copy behind.
        Dim GUID As String = Me.t1.Rows(Index).Item("guid").ToString
        For i As Integer = (Me.t2.Rows.Count - 1) To 0 Step -1
            If Me.t2.Rows(i).Item("guid").ToString = GUID Then Me.t2.Rows.RemoveAt(i) : Exit Sub
        Next
    End Sub

    Private Sub pb_spremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_spremi.Click
        ' The dialog closes with OK only when the save succeeded; on failure it stays open.
        If Spremi() Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Runs every write in one transaction: config, margins, imported types with their rates, and
    ''' ordering. Any exception rolls all of it back and returns False.
    ''' </summary>
    Friend Function Spremi() As Boolean
        Try
            Dim sSQL As String = ""
            Call Variables.Common.BeginTransaction()
            ' Inserts when the config table is empty; otherwise the UPDATE has no WHERE and sets
            ' every config row.
            If Variables.Common.GetRowCount("interest_config", "", Nothing) <= 0 Then
                sSQL = "INSERT INTO interest_config (country, startup_passed) VALUES (@country, @startup_passed) "
            Else
                sSQL = "UPDATE interest_config SET country=@country, startup_passed=@startup_passed"
            End If

            Dim prms(1) As JalnoRo.Database.DatabaseLayerParameter
            prms(0) = New JalnoRo.Database.DatabaseLayerParameter("@country", JalnoRo.Database.Types.DatabaseLayerDBType.varchar)
            prms(0).Value = CStr(Me.Country.EditValue)

            prms(1) = New JalnoRo.Database.DatabaseLayerParameter("@startup_passed", JalnoRo.Database.Types.DatabaseLayerDBType.BOOLEAN)
            prms(1).Value = True

            Call Variables.Common.ExecuteSQL(sSQL, prms)

            ' Runs after the insert/update above, so at least one config row exists for the margin
            ' update to hit.
            sSQL = "UPDATE interest_config SET ispis_margin_top=@ispis_margin_top, ispis_margin_bottom=@ispis_margin_bottom"
            Dim prms1(1) As JalnoRo.Database.DatabaseLayerParameter
            prms1(0) = New JalnoRo.Database.DatabaseLayerParameter("@ispis_margin_top", JalnoRo.Database.Types.DatabaseLayerDBType.NUMBER)
            prms1(0).Value = Me.MarginTop.Value

            prms1(1) = New JalnoRo.Database.DatabaseLayerParameter("@ispis_margin_bottom", JalnoRo.Database.Types.DatabaseLayerDBType.NUMBER)
            prms1(1).Value = Me.MarginBottom.Value
            Call Variables.Common.ExecuteSQL(sSQL, prms1)

            'dodavanje importa kamata za odabranu državu......
            Dim ds As DataService.DataService = UpdateModule.InitializeDataService(False)

            Dim sSQL1, sSQL2 As String
            Dim KAMATRecord As DataTable = Nothing, KTOT1 As DataTable = Nothing, kHlp As Integer = 0

            For Each dRow As DataRow In Me.t2.Rows
                ' Skips rows marked Deleted, whose values can no longer be read.
                If dRow.RowState = DataRowState.Deleted Then Continue For

                sSQL1 = "INSERT INTO interest_kamata_glava ([guid], naziv, drzava_guid, drzava_naziv, imported) VALUES " & _
                         " (@guid, @naziv, @drzava_guid, @drzava_naziv, 1)"

                sSQL2 = "INSERT INTO interest_kamata_stavka (datum, stopa, oznaka, tip, pripis, kamata_glava_id, [guid]) " & _
                        " VALUES (@datum, @stopa, @oznaka, @tip, @pripis, @kamata_glava_id, @guid)"

                Dim KParams(3) As JalnoRo.Database.DatabaseLayerParameter
                KParams(0) = New JalnoRo.Database.DatabaseLayerParameter("@guid", JalnoRo.Database.Types.DatabaseLayerDBType.varchar) : KParams(0).Value = JalnoRo.Functions.Functions.DBNullStr(dRow.Item("guid"))
                KParams(1) = New JalnoRo.Database.DatabaseLayerParameter("@naziv", JalnoRo.Database.Types.DatabaseLayerDBType.varchar) : KParams(1).Value = JalnoRo.Functions.Functions.DBNullStr(dRow.Item("naziv"))
                KParams(2) = New JalnoRo.Database.DatabaseLayerParameter("@drzava_guid", JalnoRo.Database.Types.DatabaseLayerDBType.varchar) : KParams(2).Value = JalnoRo.Functions.Functions.DBNullStr(dRow.Item("drzava_guid"))
                KParams(3) = New JalnoRo.Database.DatabaseLayerParameter("@drzava_naziv", JalnoRo.Database.Types.DatabaseLayerDBType.varchar) : KParams(3).Value = JalnoRo.Functions.Functions.DBNullStr(dRow.Item("drzava_naziv"))
                Call Variables.Common.ExecuteSQL(sSQL1, KParams)

                ' Reads back the id of the header just inserted by looking it up by guid, with
                ' single quotes doubled for the literal; this id links the rate rows below.
                kHlp = CInt(Variables.Common.GetSingleValue("interest_kamata_glava", "id", "", "[guid]='" & Replace(JalnoRo.Functions.Functions.DBNullStr(dRow.Item("guid")), "'", "''") & "'", "id"))
                ' Fetches the rate rows for this type from the service.
                KAMATRecord = ds.Interest_GetInterestList(CStr(JalnoRo.Functions.Functions.DBNullStr(dRow.Item("guid"))))

                ' Each remote rate row becomes one `interest_kamata_stavka` row pointing at the
                ' header id kHlp.
                For Each KDS As DataRow In KAMATRecord.Rows
                    Dim KDParams(6) As JalnoRo.Database.DatabaseLayerParameter
                    KDParams(0) = New JalnoRo.Database.DatabaseLayerParameter("@datum", JalnoRo.Database.Types.DatabaseLayerDBType.datetime) : KDParams(0).Value = JalnoRo.Functions.Functions.DBNullDate(KDS("s_datum"))
                    KDParams(1) = New JalnoRo.Database.DatabaseLayerParameter("@stopa", JalnoRo.Database.Types.DatabaseLayerDBType.NUMBER) : KDParams(1).Value = JalnoRo.Functions.Functions.DBNullLong(KDS("s_stopa"))
                    KDParams(2) = New JalnoRo.Database.DatabaseLayerParameter("@oznaka", JalnoRo.Database.Types.DatabaseLayerDBType.varchar) : KDParams(2).Value = JalnoRo.Functions.Functions.DBNullStr(KDS("s_oznaka"))
                    KDParams(3) = New JalnoRo.Database.DatabaseLayerParameter("@tip", JalnoRo.Database.Types.DatabaseLayerDBType.varchar) : KDParams(3).Value = JalnoRo.Functions.Functions.DBNullStr(KDS("s_tip"))
                    KDParams(4) = New JalnoRo.Database.DatabaseLayerParameter("@pripis", JalnoRo.Database.Types.DatabaseLayerDBType.NUMBER) : KDParams(4).Value = JalnoRo.Functions.Functions.DBNullLong(KDS("s_pripis"))
                    KDParams(5) = New JalnoRo.Database.DatabaseLayerParameter("@kamata_glava_id", JalnoRo.Database.Types.DatabaseLayerDBType.NUMBER) : KDParams(5).Value = kHlp
                    KDParams(6) = New JalnoRo.Database.DatabaseLayerParameter("@guid", JalnoRo.Database.Types.DatabaseLayerDBType.varchar) : KDParams(6).Value = JalnoRo.Functions.Functions.DBNullStr(KDS("s_guid"))
                    Call Variables.Common.ExecuteSQL(sSQL2, KDParams)
                Next
            Next

            ' Persists the ordering table, including `poz` values changed by the up/down buttons.
            Call Variables.Common.UpdateDataTable("interest_zatvaranje", Me.ZatvaranjeTB, "id", Nothing, Nothing, False)
            Call Variables.Common.CommitTransaction()

            ' Applied after the commit so the new country setting is in effect.
            Call Functions.SetCulture()

            ' The restart prompt appears only when the country changed and this is not the first
            ' setup. Declining still counts as a successful save.
            If OldCountry <> CStr(Me.Country.EditValue) AndAlso Not Me.FirstSetup AndAlso MsgBox(Functions.Translate(3, ""), MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                Application.Restart()
            End If
            Return True
        Catch ex As Exception
            ' Undoes every statement since BeginTransaction; the function then returns False by
            ' default.
            Variables.Common.RollbackTransaction()
            Functions.Message(ex, "")
        End Try
    End Function

    Private Sub pb_refresh_data_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb_refresh_data.Click
        RefreshServiceData()
    End Sub

    ''' <summary>
    ''' Edit is enabled for any selection, but delete is enabled only when the selected type is not
    ''' imported.
    ''' </summary>
    Private Sub VrstaView_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles VrstaView.FocusedRowChanged
        Try
            Me.pb_edit_vrsta.Enabled = False : Me.pb_delete_vrsta.Enabled = False
            If Me.VrstaView.SelectedRowsCount > 0 Then
                Me.pb_edit_vrsta.Enabled = True : If Not JalnoRo.Functions.Functions.DBNullBool(Me.VrstaView.GetDataRow(Me.VrstaView.GetSelectedRows(0)).Item("imported")) Then Me.pb_delete_vrsta.Enabled = True
            End If
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub

    Private Sub VrstaView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VrstaView.KeyDown
        ' The Enter and Delete keys behave like the edit and delete toolbar buttons.
        If e.KeyCode = Keys.Enter Then OpenItem()
        If e.KeyCode = Keys.Delete Then DeleteItem()
    End Sub
    Private Sub VrstaView_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VrstaView.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Clicks = 2 Then OpenItem()
    End Sub

    ''' <summary>
    ''' Opens the type editor for a new record. On OK, the grid row is added from the database using
    ''' the new ID, then selected and scrolled into view.
    ''' </summary>
    Public Sub NewItem()
        Try
            Dim frmK As New frmVrstaObracuna
            frmK.Initialize()

            If frmK.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' CreateGridRow builds the grid row from CurrentQuery for the given id in INSERT mode;
            ' its return value is not used here.
            Dim DRow As DataRow = Functions.CreateGridRow(Me.VrstaGrid, Nothing, Me.CurrentQuery, frmK.ID.ToString, Functions.eActionMode.INSERT, Me.CurrentAlias)
            Dim iRow As Integer : Me.VrstaView.ClearSelection() : iRow = Functions.GetGridViewRowIndex(Me.VrstaView, frmK.ID.ToString, "id")
            Me.VrstaView.SelectRow(iRow) : Me.VrstaView.MakeRowVisible(iRow, True) : Me.VrstaView.Focus()
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Opens the first selected type in the editor. On OK, the existing grid row is reloaded from
    ''' the database in UPDATE mode and redrawn.
    ''' </summary>
    Public Sub OpenItem()
        Try
            If Me.VrstaView.SelectedRowsCount <= 0 Then Exit Sub
            Dim DRow As DataRow = Me.VrstaView.GetDataRow(Me.VrstaView.GetSelectedRows(0))

            Dim frmK As New frmVrstaObracuna : frmK.ID = CStr(DRow.Item("id")) : frmK.Initialize()

            If frmK.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

            Dim GridRow As DataRow = Nothing
            GridRow = Functions.CreateGridRow(Me.VrstaGrid, DRow, Me.CurrentQuery, DRow.Item("id").ToString, Functions.eActionMode.UPDATE, Me.CurrentAlias)
            Me.VrstaView.RefreshRow(Me.VrstaView.GetSelectedRows(0)) : Me.VrstaView.SelectRow(Me.VrstaView.GetSelectedRows(0))

        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub
    Public Sub DeleteItem()
        Try
            ' Checks the button state so the Delete key follows the same rule as the toolbar and
            ' cannot delete imported types.
            If Me.pb_delete_vrsta.Enabled = False Then Exit Sub
            If Me.VrstaView.SelectedRowsCount <= 0 Then Exit Sub
            If MsgBox("OBRISATI VRSTU OBRAČUNA?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Variables.Common.BeginTransaction()
                ' Collects the ids of all selected rows, so several types can be deleted in one
                ' transaction.
                Dim IdList() As String = Functions.GetGridViewListArray(Me.VrstaView, "id", True)
                Dim iHlp As Integer = 0
                For Each itm As String In IdList
                    iHlp = Functions.GetGridViewRowIndex(Me.VrstaView, itm, "id")

                    ' If any selected type is used by a calculation, the whole delete is rolled
                    ' back, including types already deleted earlier in this loop.
                    If Variables.Common.GetRowCount("interest_obracun_glava", "kamata_glava_id=" & itm, Nothing) > 0 Then
                        MsgBox("NIJE MOGUĆE OBRISATI VRSTU KAMATA JER POSTOJE OBRAČUNI KOJI SU IZRAĐENI POMOĆU OZNAČENE VRSTE.", MsgBoxStyle.Information)
                        Variables.Common.RollbackTransaction()
                        Exit Sub
                    Else
                        ' Rate rows are deleted before their header row.
                        Variables.Common.DeleteDataRows("interest_kamata_stavka", "kamata_glava_id=" & itm)
                        Variables.Common.DeleteDataRow(Me.CurrentTable, itm, "id")
                        ' The grid row is removed immediately, before the transaction commits.
                        Me.VrstaView.DeleteRow(iHlp)
                    End If

                Next
                Variables.Common.CommitTransaction()
            End If
        Catch ex As Exception
            Variables.Common.RollbackTransaction()
            Functions.Message(ex, "")
        End Try
    End Sub
    Private Sub pb_nova_vrsta_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_nova_vrsta.ItemClick
        NewItem()
    End Sub
    Private Sub pb_edit_vrsta_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_edit_vrsta.ItemClick
        OpenItem()
    End Sub
    Private Sub pb_delete_vrsta_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_delete_vrsta.ItemClick
        DeleteItem()
    End Sub

    Private Sub pb_zatvaranje_down_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_zatvaranje_down.ItemClick
        Try
            If Me.ZatvaranjeView.SelectedRowsCount <= 0 Then Exit Sub
            Dim DRow As DataRow = Me.ZatvaranjeView.GetDataRow(Me.ZatvaranjeView.GetSelectedRows(0))
            Dim iRowPoz As Integer = CInt(DRow("poz")), iRowID As Integer = CInt(DRow("id"))

            ' Moves the row one position down, with 10 as the upper bound. Example: the selected
            ' row at poz 3 gets 4, and the row that had 4 gets 3.
            If iRowPoz < 10 Then
                For Each DRow1 As DataRow In ZatvaranjeTB.Rows
                    ' Rows marked Deleted cannot be read and are skipped.
                    If DRow1.RowState = DataRowState.Deleted Then Continue For

                    If DRow1("id") = iRowID Then
                        DRow1("poz") = iRowPoz + 1
                    ElseIf DRow1("poz") = (iRowPoz + 1) Then
                        DRow1("poz") = iRowPoz
                    End If
                Next
                SelectZatvaranjeRow(iRowID)
            End If
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub
    Private Sub pb_zatvaranje_up_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_zatvaranje_up.ItemClick
        Try
            If Me.ZatvaranjeView.SelectedRowsCount <= 0 Then Exit Sub
            Dim DRow As DataRow = Me.ZatvaranjeView.GetDataRow(Me.ZatvaranjeView.GetSelectedRows(0))
            Dim iRowPoz As Integer = CInt(DRow("poz")), iRowID As Integer = CInt(DRow("id"))

            ' Moves the row one position up, with 1 as the lower bound. Example: the selected row
            ' at poz 3 gets 2, and the row that had 2 gets 3.
            If iRowPoz > 1 Then
                For Each DRow1 As DataRow In ZatvaranjeTB.Rows
                    If DRow1.RowState = DataRowState.Deleted Then Continue For

                    If DRow1("id") = iRowID Then
                        DRow1("poz") = iRowPoz - 1
                    ElseIf DRow1("poz") = (iRowPoz - 1) Then
                        DRow1("poz") = iRowPoz
                    End If
                Next
                SelectZatvaranjeRow(iRowID)
            End If
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Sub
    ''' <summary>
    ''' Commits any pending cell edit and refreshes the view so it reflects the new `poz` values,
    ''' then finds the moved row by id and selects it again.
    ''' </summary>
    Private Sub SelectZatvaranjeRow(ByVal ID As Integer)
        Dim DRow As DataRow = Nothing
        Me.ZatvaranjeView.CloseEditor() : Me.ZatvaranjeView.UpdateCurrentRow() : Me.ZatvaranjeView.RefreshData()

        For i As Integer = (Me.ZatvaranjeView.DataRowCount - 1) To 0 Step -1
            DRow = Me.ZatvaranjeView.GetDataRow(i)
            If CInt(DRow("id")) = ID Then
                Me.ZatvaranjeView.SelectRow(i) : Me.ZatvaranjeView.RefreshRow(i)
            End If
        Next
    End Sub

End Class
