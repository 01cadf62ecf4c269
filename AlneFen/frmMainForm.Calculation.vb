' Drives a list-and-detail workflow over the interest_obracun_glava records and their child
' tables. The constructor fills the list grid through InitializeDocuments and Trazi. LoadObracun
' chooses a head id from ActionMode, loads the head, stavka, kamate, uplata and zatvaranje tables
' into DataTables bound to grids, switches to the detail panel, and then runs SrediObracunStavka
' and IzracunajKamate. SaveObracun writes all of these tables in one transaction, refreshes the
' matching list row and calls CloseObracun, which switches back to the list. The methods share
' ObracunGlavaID, _MainScreen and ObracunInitialized, so the order of calls matters.
Imports JalnoRo.Functions

Partial Public Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Variables "
    Public UpdateDescription As String = ""


#End Region

#Region " Initialize "
    ''' <summary>
    ''' Builds the designer controls and then loads the list grid. Any exception is passed to
    ''' Message instead of being thrown, so the form can still be created with an empty list.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Try
            InitializeComponent()

            InitializeDocuments()


        Catch ex As Exception
            Message(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' The constructor does not call this, so the caller must run it separately. It restores the
    ''' bar layout, places both panels in FormPanel with the list one visible, and starts on the
    ''' LISTA screen. It calls UpdateModule.BeginUpdateChecking and TranslateMainForm last.
    ''' </summary>
    Public Sub Initialize()

        Try

            RestoreLayoutFromXML(Me.BM, "MainForm")

            Me.PanelLista.Visible = True
            Me.PanelObracun.Visible = False

            Me.FormPanel.Controls.Add(PanelLista)
            Me.FormPanel.Controls.Add(PanelObracun)

            _MainScreen = eMainScreen.LISTA

            Me.pb_subscription.Caption = ""
            Me.lblNotification.Caption = ""

            SetTitle()

            SetDateEditRegex(Me.Datum)
            SetDateEditRegex(Me.simulacija_datum)

            ' Moves CalcLblIznosRate and CalcIznosRate onto the positions of CalcLblBrojRata and
            ' CalcBrojRata, so each pair takes the same spot on the form.
            Me.CalcLblIznosRate.Location = Me.CalcLblBrojRata.Location
            Me.CalcIznosRate.Location = Me.CalcBrojRata.Location

            Me.chk_calc_iznos.Checked = True

            UpdateModule.BeginUpdateChecking()

            TranslateMainForm()

        Catch ex As Exception
            Message(ex, "")
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the caption from APP_NASLOV on every call, so calling it again never adds the
    ''' unregistered suffix twice.
    ''' </summary>
    Friend Sub SetTitle()

        Me.Text = APP_NASLOV
        If EvaluationLicense Then
            Me.Text = Me.Text & " [NEREGISTRIRANA VERZIJA]"
        End If


    End Sub


#End Region

#Region " Tabela Obracuna "

    ''' <summary>
    ''' Converted from the lock resource once for each form instance.
    ''' </summary>
    Dim bLock() As Byte = ImageToByteArray(My.Resources.lock)

    ''' <summary>
    ''' LoadObracun clears this first and sets it only after every table and editor has been filled.
    ''' If an earlier step throws, it stays False.
    ''' </summary>
    Private ObracunInitialized As Boolean = False
    ''' <summary>
    ''' A value of zero or less means a head that has not been saved yet, and a positive value is
    ''' the stored id. LoadObracun sets it, SaveObracun replaces it with the generated id, and
    ''' CloseObracun resets it to 0.
    ''' </summary>
    Private ObracunGlavaID As Integer = 0
    ''' <summary>
    ''' Records which panel is on screen. FormClosing reads it to decide whether closing needs
    ''' confirmation.
    ''' </summary>
    Private _MainScreen As eMainScreen = eMainScreen.NONE

    ''' <summary>
    ''' SilentMode loads and recalculates without changing panels, bar buttons or _MainScreen, and
    ''' it lets DatumSilentObracuna replace today's date. An ActionMode other than INSERT or UPDATE
    ''' keeps the previous ObracunGlavaID.
    ''' </summary>
    Private Sub LoadObracun(Optional ByVal SilentMode As Boolean = False, Optional ByVal DatumSilentObracuna As Date = Nothing)

        Dim GlavaWhere As String
        Dim GlavaRow As DataRow
        Dim qStavkaKamata As String
        Dim qStavkaUplata As String
        Dim qObracunZatvaranje As String
        Dim RedakGrida As DataRow

        Try

            ObracunInitialized = False

            Select Case ActionMode
                Case eActionMode.INSERT
                    'Add

                    ObracunGlavaID = 0

                Case eActionMode.UPDATE
                    'Edit

                    RedakGrida = KamataView.GetDataRow(KamataView.GetSelectedRows(0))
                    ' Needs at least one selected row in KamataView. With no selection, the index
                    ' throws and the exception goes to Message.
                    ObracunGlavaID = CType(RedakGrida("id"), Integer)

            End Select


            'Nakon odredivanja ID-a, punimo podatke
            'Popunjavamo KamataGlava
            Me.KamataGlava.Properties.DataSource = Common.GetDataTable("SELECT id, naziv FROM interest_kamata_glava ORDER BY naziv")

            'Popunjavamo obracun-glavu
            GlavaWhere = ""

            ' A non-positive id is queried as id=-1, which returns an empty table that still has
            ' the full column set. For example, ObracunGlavaID 0 gives "WHERE id=-1", and NewRow
            ' below then has the right columns.
            GlavaWhere = "SELECT * FROM interest_obracun_glava WHERE id=" & IIf(ObracunGlavaID <= 0, "-1", ObracunGlavaID.ToString)
            Me.ObracunGlavaTB = SetColumnNamesLCase(Common.GetDataTable(GlavaWhere))

            GlavaRow = Nothing
            ' For an existing head this expects the query to return a row. For a new head the row
            ' is never added to the table; it only supplies blank values for the editors.
            If ObracunGlavaID > 0 Then
                GlavaRow = ObracunGlavaTB.Rows(0)
            Else
                GlavaRow = ObracunGlavaTB.NewRow()
            End If

            If Not SilentMode Then _MainScreen = eMainScreen.OBRACUN

            If Not SilentMode Then
                Me.PanelLista.Visible = False
                Me.PanelObracun.Visible = True

                Me.pb_obracun_novi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.pb_obracun_otvori.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.pb_obracun_obrisi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.pb_postavke.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.pb_obracun_spremi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.pb_obracun_zatvori.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.pb_obracun_rekalkuliraj.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
            End If

            Me.KamataGlava.EditValue = GlavaRow("kamata_glava_id")
            Me.Naziv.EditValue = GlavaRow("naziv")
            Me.Datum.EditValue = GlavaRow("datum")

            Me.ObracunGlavnica.EditValue = GlavaRow("glavnica")
            Me.ObracunKamata.EditValue = GlavaRow("kamata")
            Me.ObracunUplata.EditValue = GlavaRow("uplata")
            Me.ObracunDug.EditValue = GlavaRow("dug")

            Me.DuznikNaziv.EditValue = GlavaRow("duznik_naziv")
            Me.DuznikAdresa.EditValue = GlavaRow("duznik_adresa")
            Me.DuznikMjesto.EditValue = GlavaRow("duznik_mjesto")
            Me.DuznikOIB.EditValue = GlavaRow("duznik_oib")

            Me.simulacija_datum.EditValue = GlavaRow("datum_obracuna")
            Me.datum_obracuna_zakljucan.Checked = DBNullBool(GlavaRow("datum_obracuna_zakljucan"))


            'Popunjavamo Glava-Obracun-Stavka-Slog
            qStavkaKamata = "SELECT s.*, s.id AS new_id, z.naziv AS zatvaranje_naziv " & _
                            " FROM interest_obracun_stavka s" & _
                            " LEFT JOIN interest_zatvaranje z ON s.zatvaranje_id=z.id " & _
                            " WHERE s.obracun_glava_id=" & IIf(ObracunGlavaID <= 0, "-1", ObracunGlavaID.ToString) & _
                            " ORDER by s.datum, s.poz "

            'Popunjavamo stavke
            Me.ObracunStavkaTB = SetColumnNamesLCase(Common.GetDataTable(qStavkaKamata))

            'Racunamo DUG/POTRAZUJE
            ObracunStavkaTB.Columns.Add("duguje", GetType(Decimal))
            ObracunStavkaTB.Columns.Add("potrazuje", GetType(Decimal))

            StavkaGrid.DataSource = ObracunStavkaTB


            'Popunjavamo Glava-Obracun-Stavka-Kamata
            qStavkaKamata = "SELECT k.*, k.obracun_stavka_id AS parent_id" & _
                            " FROM interest_obracun_kamate k " & _
                            " WHERE k.obracun_glava_id=" & IIf(ObracunGlavaID <= 0, "-1", ObracunGlavaID.ToString) & _
                            " ORDER BY k.poz"

            Me.ObracunKamataTB = SetColumnNamesLCase(Common.GetDataTable(qStavkaKamata))
            ObracunKamataGrid.DataSource = ObracunKamataTB


            'Popunjavamo glavu-uplate
            qStavkaUplata = "SELECT * FROM interest_obracun_uplata " & _
                            " WHERE obracun_glava_id=" & IIf(ObracunGlavaID <= 0, "-1", ObracunGlavaID.ToString) & _
                            " ORDER BY datum"
            Me.ObracunUplataTB = SetColumnNamesLCase(Common.GetDataTable(qStavkaUplata))
            ' A local marker column. SaveObracun calls ClearFakeUplata and excludes this column
            ' before writing the payments.
            ObracunUplataTB.Columns.Add("fake", GetType(Boolean))
            UplataGrid.DataSource = ObracunUplataTB


            'Punimo zatvaranje
            qObracunZatvaranje = " SELECT oz.id, oz.obracun_glava_id, oz.zatvaranje_id, oz.poz, z.naziv" & _
                                 " FROM interest_obracun_zatvaranje oz" & _
                                 " INNER JOIN interest_zatvaranje z ON oz.zatvaranje_id=z.id " & _
                                 " WHERE oz.obracun_glava_id=" & IIf(ObracunGlavaID <= 0, "-1", ObracunGlavaID.ToString)

            Me.ObracunZatvaranjeTB = SetColumnNamesLCase(Common.GetDataTable(qObracunZatvaranje))
            ' A head with no saved zatvaranje rows, which always includes a new head queried with
            ' -1, gets a default set built from the active interest_zatvaranje rows.
            If Me.ObracunZatvaranjeTB.Rows.Count <= 0 Then
                ReloadObracunZatvaranjeTable()
            End If
            ZatvaranjeGrid.DataSource = ObracunZatvaranjeTB

            ' A new head starts both dates at today. For an existing head, an unlocked calculation
            ' date moves to today, or to DatumSilentObracuna in silent mode when one is given. A
            ' locked head keeps its stored datum_obracuna.
            If ObracunGlavaID <= 0 Then
                Datum.DateTime = Now.Date
                simulacija_datum.DateTime = Now.Date
            Else
                If datum_obracuna_zakljucan.Checked = False Then
                    simulacija_datum.DateTime = Now.Date
                    If SilentMode = True AndAlso Not Is_Nothing(DatumSilentObracuna) Then
                        simulacija_datum.DateTime = DatumSilentObracuna
                    End If
                End If
            End If

            ' Set before SrediObracunStavka and IzracunajKamate, so both run with all grids and
            ' editors already filled.
            ObracunInitialized = True

            SrediObracunStavka()
            IzracunajKamate()


        Catch ex As Exception
            Message(ex, "")
        End Try


    End Sub

    Private Sub ReloadObracunZatvaranjeTable()

        Dim q As String
        Dim RedakZatvaranje As DataRow
        Dim TableZatvaranje As DataTable
        Dim RedakGrida As DataRow
        Dim i As Integer

        ' Loops backwards because calling Delete on a row that was added but never saved removes
        ' it from Rows at once, which would shift the indexes of the rows that follow.
        For i = Me.ObracunZatvaranjeTB.Rows.Count - 1 To 0 Step -1
            Me.ObracunZatvaranjeTB.Rows(i).Delete()
        Next

        q = "SELECT id, naziv, poz FROM interest_zatvaranje WHERE active=1 ORDER BY poz"
        TableZatvaranje = SetColumnNamesLCase(Common.GetDataTable(q))

        RedakZatvaranje = Nothing

        ' Each copied row gets zatvaranje_id, poz and naziv. obracun_glava_id stays empty until
        ' SaveObracun stamps it, and naziv is left out when saving.
        For Each RedakGrida In TableZatvaranje.Rows
            RedakZatvaranje = ObracunZatvaranjeTB.NewRow()
            RedakZatvaranje("zatvaranje_id") = RedakGrida("id")
            RedakZatvaranje("poz") = RedakGrida("poz")
            RedakZatvaranje("naziv") = RedakGrida("naziv")

            Me.ObracunZatvaranjeTB.Rows.Add(RedakZatvaranje)
        Next

    End Sub

    ''' <summary>
    ''' Returns True only after the commit and the list refresh succeed. The head is written first
    ''' because every child table needs its id; after that come the stavka rows, the kamate relink,
    ''' the payments and the zatvaranje rows.
    ''' </summary>
    Private Function SaveObracun(Optional ByVal SilentMode As Boolean = False) As Boolean

        Dim GlavaStavkaRow As DataRow
        Dim GlavaKamataRow As DataRow
        Dim StavkaX As String()
        Dim KamataX As String()

        Dim NewGlavaSelectedRow As DataRow
        Dim CurrentGlavaSelectedRow As DataRow
        Dim NovaGlava As Boolean = (ObracunGlavaID <= 0)

        Try

            'Display errors
            If Not SilentMode Then
                ' Required fields are checked only in interactive mode. A silent save writes
                ' whatever the editors hold.
                Dim b = CheckRequired(KamataGlava, Naziv, Datum)
                If b = False Then Return False
            End If

            Common.BeginTransaction()

            'Obracun Glava
            Dim ObracunGlavaRow As DataRow = Nothing

            ' A new head row is created and added to ObracunGlavaTB only here, not in LoadObracun.
            If ObracunGlavaID <= 0 Then
                ObracunGlavaRow = Me.ObracunGlavaTB.NewRow
            Else
                ObracunGlavaRow = Me.ObracunGlavaTB.Rows(0)
            End If

            ObracunGlavaRow("kamata_glava_id") = Me.KamataGlava.EditValue
            ObracunGlavaRow("naziv") = Me.Naziv.EditValue
            ObracunGlavaRow("datum") = Me.Datum.DateTime.Date
            ObracunGlavaRow("glavnica") = Me.ObracunGlavnica.EditValue
            ObracunGlavaRow("kamata") = Me.ObracunKamata.EditValue
            ObracunGlavaRow("uplata") = Me.ObracunUplata.EditValue
            ObracunGlavaRow("dug") = Me.ObracunDug.EditValue

            ObracunGlavaRow("duznik_naziv") = Me.DuznikNaziv.EditValue
            ObracunGlavaRow("duznik_adresa") = Me.DuznikAdresa.EditValue
            ObracunGlavaRow("duznik_mjesto") = Me.DuznikMjesto.EditValue
            ObracunGlavaRow("duznik_oib") = Me.DuznikOIB.EditValue

            ObracunGlavaRow("datum_obracuna") = Me.simulacija_datum.EditValue
            ObracunGlavaRow("datum_obracuna_zakljucan") = Me.datum_obracuna_zakljucan.Checked

            If ObracunGlavaID <= 0 Then Me.ObracunGlavaTB.Rows.Add(ObracunGlavaRow)

            Common.UpdateDataTable("interest_obracun_glava", Me.ObracunGlavaTB, "id", Nothing, Nothing, False)
            'Primamo ID
            If ObracunGlavaID <= 0 Then
                ' Reads the new id from Rows(0), which relies on the table holding only this head
                ' and on UpdateDataTable having filled in the generated id.
                ObracunGlavaID = CType(Me.ObracunGlavaTB.Rows(0)("id"), Integer)
            End If

            'UPDATE STAVKE
            Me.StavkaView.CloseEditor()
            ' Pushes any pending grid edit into ObracunStavkaTB so that it is included in the save
            ' below.
            Me.StavkaView.UpdateCurrentRow()

            StavkaX = {"new_id", "duguje", "potrazuje", "zatvaranje_naziv"}
            ' Stamps the head id on every row. This is needed for a new head, whose child rows
            ' were loaded or added while the id was still non-positive.
            FillDataColumnWithValue(Me.ObracunStavkaTB, "obracun_glava_id", ObracunGlavaID)
            Common.UpdateDataTable("interest_obracun_stavka", Me.ObracunStavkaTB, "id", StavkaX, Nothing, False)

            'updateanje parent_id-a
            For Each GlavaStavkaRow In ObracunStavkaTB.Rows
                ' Deleted rows are skipped because reading their values throws. Each kamate row
                ' whose parent_id equals a stavka row's new_id receives that row's current id. For
                ' example, a stavka row with new_id 15 passes its id to every kamate row with
                ' parent_id 15.
                If GlavaStavkaRow.RowState <> DataRowState.Deleted Then
                    For Each GlavaKamataRow In ObracunKamataTB.Rows
                        If GlavaKamataRow.RowState <> DataRowState.Deleted Then
                            If CType(GlavaStavkaRow("new_id"), Integer) = CType(GlavaKamataRow("parent_id"), Integer) Then
                                GlavaKamataRow("obracun_stavka_id") = GlavaStavkaRow("id")
                            End If
                        End If
                    Next
                End If
            Next

            KamataX = {"parent_id"}
            FillDataColumnWithValue(Me.ObracunKamataTB, "obracun_glava_id", ObracunGlavaID)
            Common.UpdateDataTable("interest_obracun_kamate", Me.ObracunKamataTB, "id", KamataX, Nothing, False)

            'Spremanje UPLATE
            'Brisemo fake UPLATE
            ClearFakeUplata()

            KamataX = {"fake"}
            FillDataColumnWithValue(Me.ObracunUplataTB, "obracun_glava_id", ObracunGlavaID)
            Common.UpdateDataTable("interest_obracun_uplata", Me.ObracunUplataTB, "id", KamataX, Nothing, False)

            'SPREMANJE Zatvaranje
            KamataX = {"naziv"}
            FillDataColumnWithValue(Me.ObracunZatvaranjeTB, "obracun_glava_id", ObracunGlavaID)
            Common.UpdateDataTable("interest_obracun_zatvaranje", Me.ObracunZatvaranjeTB, "id", KamataX, Nothing, False)


            Common.CommitTransaction()
            ' Once the data is committed, the catch block no longer resets ObracunGlavaID or
            ' clears ObracunGlavaTB.
            NovaGlava = False


            Select Case ActionMode
                Case eActionMode.INSERT
                    'Add

                    If ObracunGlavaID > 0 Then

                        ' After an insert, a list row is built from CurrentQuery for the new id,
                        ' selected, and scrolled into view. After an update, the selected list row
                        ' is rebuilt in place instead.
                        NewGlavaSelectedRow = CreateGridRow(Me.KamataGrid, Nothing, Me.CurrentQuery, ObracunGlavaID.ToString, Functions.eActionMode.INSERT, Me.CurrentAlias)

                        KamataView.ClearSelection()

                        Dim r As Integer = GetGridViewRowIndex(KamataView, ObracunGlavaID.ToString, "id")

                        KamataView.SelectRow(r)
                        KamataView.MakeRowVisible(r, True)

                        Me.KamataView.Focus()

                    End If


                Case eActionMode.UPDATE
                    'Edit

                    CurrentGlavaSelectedRow = KamataView.GetDataRow(KamataView.GetSelectedRows(0))

                    NewGlavaSelectedRow = Nothing
                    NewGlavaSelectedRow = CreateGridRow(Me.KamataGrid, CurrentGlavaSelectedRow, Me.CurrentQuery, ObracunGlavaID.ToString, Functions.eActionMode.UPDATE, Me.CurrentAlias)

                    KamataView.RefreshRow(KamataView.GetSelectedRows(0))
                    KamataView.SelectRow(KamataView.GetSelectedRows(0))


            End Select

            DrawGridGraphics(CType(KamataGrid.DataSource, DataTable))

            ' Must come last, because CloseObracun resets ObracunGlavaID to 0, which the list
            ' refresh above still needs.
            Me.CloseObracun(SilentMode)

            Return True

        Catch ex As Exception
            ' For a new head, the id and the head table are reset so that a retry inserts the head
            ' again instead of updating a row that was never stored.
            Common.RollbackTransaction()
            If NovaGlava Then
                ObracunGlavaID = 0
                Me.ObracunGlavaTB.Rows.Clear()
            End If
            Message(ex, "")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Resets only the id and, outside silent mode, the screen and bar buttons, reversing what
    ''' LoadObracun did. The loaded tables remain bound to their grids.
    ''' </summary>
    Private Sub CloseObracun(Optional ByVal SilentMode As Boolean = False)

        Try

            ObracunGlavaID = 0

            If Not SilentMode Then
                _MainScreen = eMainScreen.LISTA

                Me.PanelLista.Visible = True
                Me.PanelObracun.Visible = False

                'Vraca momentalne edit modove
                Me.pb_obracun_novi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.pb_obracun_otvori.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.pb_obracun_obrisi.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.pb_postavke.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Me.pb_obracun_spremi.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.pb_obracun_zatvori.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Me.pb_obracun_rekalkuliraj.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            End If

        Catch ex As Exception
            Message(ex, "")
        End Try

    End Sub

#End Region

    Private Sub frmMainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing is checked only while the detail screen is open. TryToCloseObracun returning
            ' False, or any exception, cancels the close.
            If _MainScreen = eMainScreen.OBRACUN Then
                If Not TryToCloseObracun() Then e.Cancel = True
            End If
        Catch ex As Exception
            e.Cancel = True
            Message(ex, "")
        End Try

    End Sub

    Private Sub frmMainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Checkes license
        On Error Resume Next
        ' Because of On Error Resume Next, an error while showing the dialog is ignored and the
        ' load continues.
        If EvaluationLicense Then Dim f = New frmUnregisteredForm().ShowDialog(Me)

    End Sub

#Region " Documents"

    ''' <summary>
    ''' CurrentQuery and CurrentAlias set here are what SaveObracun passes to CreateGridRow when it
    ''' rebuilds a single list row, so they must match the columns that Trazi selects.
    ''' </summary>
    Private Sub InitializeDocuments()

        Try

            BM.ForceInitialize()

            'Setup the data view with its associated grid and controls
            RestoreLayoutFromXML(Me.KamataView, "InterestTable_ObracunKamata")

            CurrentTable = "obracun_glava"
            CurrentAlias = "g"

            CurrentQuery = "SELECT g.id, g.naziv, g.datum, kg.naziv AS kamata_glava_naziv" & _
            ", g.glavnica, g.kamata, g.uplata, g.dug, " & _
            " g.duznik_naziv, g.duznik_adresa, g.duznik_mjesto, g.duznik_oib, g.datum_obracuna, g.datum_obracuna_zakljucan " & _
            " FROM interest_obracun_glava g" & _
            " LEFT JOIN interest_kamata_glava kg ON g.kamata_glava_id=kg.id "

            CurrentOrderBy = "ORDER by g.naziv "

            Trazi()

        Catch ex As Exception
            Message(ex, "")
        End Try

    End Sub

#End Region

    Private Sub pb_search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_search.Click

        Trazi()

    End Sub

    ''' <summary>
    ''' Builds the same column list as CurrentQuery but orders by datum instead of CurrentOrderBy.
    ''' Empty search text lists every head. Otherwise, trimmed text with single quotes removed is
    ''' matched against naziv or duznik_naziv; for example, " ab'c " becomes LIKE '%abc%'.
    ''' </summary>
    Private Sub Trazi()

        Dim q As String
        Dim NewRowTB As DataTable

        Try

            q = "SELECT g.id, g.naziv, g.datum, kg.naziv AS kamata_glava_naziv" & _
                ", g.glavnica, g.kamata, g.uplata, g.dug, " & _
                " g.duznik_naziv, g.duznik_adresa, g.duznik_mjesto, g.duznik_oib, g.datum_obracuna, g.datum_obracuna_zakljucan " & _
                " FROM interest_obracun_glava g" & _
                " LEFT JOIN interest_kamata_glava kg ON g.kamata_glava_id=kg.id "

            If DBNullStr(text_search.EditValue) <> "" Then
                q &= " WHERE g.naziv LIKE '%" & Trim(CStr(text_search.EditValue)).Replace("'", "") & "%' " & _
                      " OR g.duznik_naziv LIKE '%" & Trim(CStr(text_search.EditValue)).Replace("'", "") & "%'"
            End If

            q &= " ORDER BY g.datum"

            ' DrawGridGraphics returns the table that is bound to the grid, so its result replaces
            ' the raw query table.
            NewRowTB = DrawGridGraphics(Common.GetDataTable(q))

            KamataGrid.DataSource = NewRowTB

        Catch ex As Exception
            Message(ex, "")
        End Try

    End Sub

End Class
