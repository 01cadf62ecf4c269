' Builds the interest calculation report for the main form and handles the ribbon commands that
' create, open, delete, save, close, recalculate and print a calculation. Helper functions query
' the in-memory item table ObracunStavkaTB with filters on dug_pot, vrsta, payment date and
' zatvaranje_id, retrying without the date when the dated filter matches nothing, to return sums,
' copied tables or a starting date for interest. PrepareReport takes the header either from the
' calculation selected in the list or from the open editor. It flattens item and interest rows
' into the report's "obracun" table and recomputes running balances and grand totals. It then
' previews, prints or exports the report. Closing checks both item tables for pending changes and
' saves first when the user agrees.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports System.Drawing
Imports AlneFen.Functions
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Popup
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Docking
Imports System.Windows.Forms
Imports JalnoRo.Licensing
Imports InterestInterface
Imports DevExpress.XtraReports.UI
Imports DevExpress.LookAndFeel
Imports JalnoRo.Functions.Functions
Imports JalnoRo.Database
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control


Partial Public Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Sums the "iznos" column of the items matching the filter from CreateObracunFilter; returns 0
    ''' when nothing matches even after the undated retry.
    ''' </summary>
    Public Function GetObracunSum(ByVal Vrsta As String, ByVal DugPot As Integer, ByVal DatumUplate As Date, ByVal ZatvaranjeID As Integer, ByVal UseZatvaranje As Boolean) As Decimal
        GetObracunSum = 0
        Dim objObracunKamata As DataRow
        Dim sFilter As String
        sFilter = CreateObracunFilter(Vrsta, DugPot, DatumUplate, ZatvaranjeID, UseZatvaranje, False)
        ' When no row lies on or before the payment date, the date condition is dropped and every
        ' row of that vrsta, side and closing link is summed instead, so the result can include
        ' rows dated after DatumUplate.
        If ObracunStavkaTB.Select(sFilter).Length <= 0 Then
            sFilter = CreateObracunFilter(Vrsta, DugPot, DatumUplate, ZatvaranjeID, UseZatvaranje, True)
        End If
        For Each objObracunKamata In ObracunStavkaTB.Select(sFilter)
            ' Rows marked Deleted are still in the table until changes are accepted, so they are
            ' excluded from the sum explicitly.
            If objObracunKamata.RowState <> DataRowState.Deleted Then
                GetObracunSum = GetObracunSum + CDec(objObracunKamata("iznos"))
            End If
        Next
    End Function
    ''' <summary>
    ''' Builds a DataTable.Select expression. Example: DugPot 1, Vrsta "G", UseZatvaranje True and
    ''' ZatvaranjeID 0 give "dug_pot=1 AND vrsta='G' AND datum&lt;='d/m/yyyy' AND zatvaranje_id IS
    ''' NULL", with the date clause left out when IgnoreDate is True.
    ''' </summary>
    Public Function CreateObracunFilter(ByVal Vrsta As String, ByVal DugPot As Integer, ByVal DatumUplate As Date, ByVal ZatvaranjeID As Integer, ByVal UseZatvaranje As Boolean, Optional ByVal IgnoreDate As Boolean = False) As String
        Dim sFilter As String

        sFilter = "dug_pot=" & DugPot.ToString & " AND " & "vrsta='" & Vrsta & "'"
        ' The date clause is added only when IgnoreDate is False and Is_Nothing does not flag
        ' DatumUplate.
        If Not IgnoreDate AndAlso Not Is_Nothing(DatumUplate) Then
            sFilter = sFilter & " AND datum<=" & CreateDateSQL(DatumUplate)
        End If
        If UseZatvaranje Then
            ' A positive ZatvaranjeID restricts the filter to that closing, while zero or a
            ' negative value selects the rows not yet linked to any closing.
            If ZatvaranjeID > 0 Then
                sFilter = sFilter & " AND zatvaranje_id=" & ZatvaranjeID.ToString
            Else
                sFilter = sFilter & " AND zatvaranje_id IS NULL"
            End If
        End If
        Return sFilter
    End Function
    ''' <summary>
    ''' Shortcut for the dug_pot = 0 side of GetObracunTable.
    ''' </summary>
    Public Function GetObracunDugTable(ByVal Vrsta As String, ByVal DatumUplate As Date, ByVal ZatvaranjeID As Integer, ByVal UseZatvaranje As Boolean) As DataTable
        Return GetObracunTable(Vrsta, 0, DatumUplate, ZatvaranjeID, UseZatvaranje)
    End Function
    ''' <summary>
    ''' Shortcut for the dug_pot = 1 side of GetObracunTable.
    ''' </summary>
    Public Function GetObracunPotTable(ByVal Vrsta As String, ByVal DatumUplate As Date, ByVal ZatvaranjeID As Integer, ByVal UseZatvaranje As Boolean) As DataTable
        Return GetObracunTable(Vrsta, 1, DatumUplate, ZatvaranjeID, UseZatvaranje)
    End Function
    ''' <summary>
    ''' Returns a separate table holding copies of the matching, non-deleted item rows, using the
    ''' same dated-then-undated filter fallback as GetObracunSum, so callers can work on the result
    ''' without touching ObracunStavkaTB.
    ''' </summary>
    Public Function GetObracunTable(ByVal Vrsta As String, ByVal DugPot As Integer, ByVal DatumUplate As Date, ByVal ZatvaranjeID As Integer, ByVal UseZatvaranje As Boolean) As DataTable
        GetObracunTable = Nothing
        Dim objKamataStavkaTB As DataTable
        Dim objObracunKamata As DataRow
        Dim sFilter As String
        GetObracunTable = Nothing
        ' Clone copies only the columns and constraints, so ImportRow below can add rows that fit
        ' the same schema.
        objKamataStavkaTB = ObracunStavkaTB.Clone
        ' This sets the sort of the shared table's default view, which also affects anything bound
        ' to ObracunStavkaTB.DefaultView after this call.
        ObracunStavkaTB.DefaultView.Sort = "datum"
        sFilter = CreateObracunFilter(Vrsta, DugPot, DatumUplate, ZatvaranjeID, UseZatvaranje, False)
        If ObracunStavkaTB.Select(sFilter).Length <= 0 Then
            sFilter = CreateObracunFilter(Vrsta, DugPot, DatumUplate, ZatvaranjeID, UseZatvaranje, True)
        End If
        For Each objObracunKamata In ObracunStavkaTB.Select(sFilter)
            If objObracunKamata.RowState <> DataRowState.Deleted Then
                ' ImportRow copies the values and the row state, so an added or modified row keeps
                ' that state in the returned table.
                objKamataStavkaTB.ImportRow(objObracunKamata)
            End If
        Next
        ' Callers that read the result through DefaultView see the rows ordered by datum.
        objKamataStavkaTB.DefaultView.Sort = "datum"
        GetObracunTable = objKamataStavkaTB
    End Function

    ''' <summary>
    ''' Formats a date as a quoted day/month/year literal without leading zeros, so day 5 and month
    ''' 3 give '5/3/' followed by the four-digit year.
    ''' </summary>
    Private Function CreateDateSQL(ByVal Datum As Date) As String
        Return "'" & Datum.Day.ToString & "/" & Datum.Month.ToString & "/" & Datum.Year.ToString & "'"
    End Function
    ''' <summary>
    ''' Returns the date from which interest should continue for the principal ParentID, up to
    ''' DatumUplate. It is the day after the latest interest row, or else the latest interest start
    ''' date or item date of the principal itself. If neither exists, it returns the default Date
    ''' value.
    ''' </summary>
    Public Function GetMaxObracunDugKamataDatum(ByVal DatumUplate As Date, ByVal ParentID As Integer) As Date
        Dim sFilter As String = ""
        Dim objObracunKamata As DataRow
        Dim dt_kamata As Date = Nothing
        Dim objObracunStavka As DataRow
        Dim dt_glavnica As Date = Nothing

        '1. provjeri postoje li do datuma uplate stavke kamate
        sFilter = "dug_pot=0 AND vrsta='K' AND Datum <= " & CreateDateSQL(DatumUplate) & " AND parent_id = " & ParentID.ToString
        ' Interest rows are linked to their principal through parent_id. Example: interest rows
        ' dated the 10th and the 20th give the 20th here, which becomes the 21st below.
        For Each objObracunKamata In ObracunStavkaTB.Select(sFilter)
            If objObracunKamata.RowState <> DataRowState.Deleted Then
                dt_kamata = objObracunKamata("datum")
                ' The first row seeds the maximum and later rows replace it only when they are
                ' later.
                If Is_Nothing(dt_glavnica) Then
                    dt_glavnica = dt_kamata
                ElseIf dt_glavnica < dt_kamata Then
                    dt_glavnica = dt_kamata
                End If
            End If
        Next
        ' One day is added so the next interest period starts after the last period already
        ' calculated.
        If Not Is_Nothing(dt_glavnica) Then
            dt_glavnica = dt_glavnica.AddDays(1)
        Else
            '2. nema stavki kamate, onda probaj naći datume za glavnicu (pogledaj prvo datum_kamate ako postoji, a ako ne postoji datum stavke)
            sFilter = "dug_pot=0 AND vrsta='G' AND datum<=" & CreateDateSQL(DatumUplate) & " AND new_id=" & ParentID.ToString
            ' The principal row is matched on new_id, the same key that the interest rows carry in
            ' parent_id. No day is added on this path, because interest starts on the principal's
            ' own date.
            For Each objObracunStavka In ObracunStavkaTB.Select(sFilter)
                If objObracunStavka.RowState <> DataRowState.Deleted Then
                    ' datum_kamate, when present, overrides the item date as the interest start.
                    ' Example: datum 1st and datum_kamate 5th give the 5th.
                    If Not Is_Nothing(objObracunStavka("datum_kamate")) Then
                        dt_kamata = objObracunStavka("datum_kamate")
                    Else
                        dt_kamata = objObracunStavka("datum")
                    End If
                    If Is_Nothing(dt_glavnica) Then
                        dt_glavnica = dt_kamata
                    ElseIf dt_glavnica < dt_kamata Then
                        dt_glavnica = dt_kamata
                    End If
                End If
            Next
        End If
        ' When neither pass found a row, dt_glavnica keeps the default Date value it was given at
        ' declaration.
        GetMaxObracunDugKamataDatum = dt_glavnica
    End Function
    ''' <summary>
    ''' True only when all three values are non-DBNull; otherwise the function ends without Return
    ''' and yields the Boolean default, False.
    ''' </summary>
    Private Function IsStavkaRowValid(ByVal DatumOd, ByVal DatumDo, ByVal Glavnica) As Boolean
        If Not TypeOf DatumOd Is DBNull _
        AndAlso Not TypeOf DatumDo Is DBNull _
        AndAlso Not TypeOf Glavnica Is DBNull Then
            Return True
        End If
    End Function
    ''' <summary>
    ''' Fills the report data set and then shows the preview. When ToPrint is True it instead opens
    ''' the print dialog, or writes the file chosen for ExportTo. Any exception is shown through
    ''' Functions.Message.
    ''' </summary>
    Private Sub PrepareReport(Optional ByVal ToPrint As Boolean = False, Optional ByVal ExportTo As eExportTo = eExportTo.NONE)
        Try
            Dim rptObracun As New rptObracunKamata
            ' Evaluation copies print a grey, partly transparent watermark over every page.
            If EvaluationLicense Then
                With rptObracun.Watermark
                    .Text = "NEREGISTRIRANA VERZIJA PROGRAMA"
                    .TextTransparency = 60
                    .ForeColor = Color.Gray
                End With
            End If
            Dim objKamata As DataRow
            Dim objObracun As DataRow
            Dim objStavka As DataRow
            Dim objKamataStavka As DataRow
            Dim objConfig As DataRow
            Dim newRow As DataRow
            Dim dt_obracun As Nullable(Of Date)
            Dim tmp_iznos_obracunati As Decimal = 0
            Dim iznos_glavnica As Decimal = 0
            Dim tmp_stavka_kamata As Decimal = 0
            Dim tmp_iznos_kamata As Decimal = 0
            Dim tmp_iznos_dug As Decimal = 0
            Dim obracun_Naziv As String = ""
            Dim obracun_DuznikNaziv As String = ""
            Dim obracun_DuznikAdresa As String = ""
            Dim obracun_DuznikMjesto As String = ""
            Dim obracun_DuznikOIB As String = ""
            Dim dt_do As Date = Nothing

            ' The report table is cleared first so repeated calls do not accumulate rows from an
            ' earlier report.
            rptObracun.RptDataSet.Tables("obracun").Clear()

            ' In the list screen the report uses the first selected calculation and reloads it
            ' from the database; nothing is produced without a selection.
            If _MainScreen = eMainScreen.LISTA Then
                If KamataView.SelectedRowsCount <= 0 Then
                    Exit Sub
                Else
                    ActionMode = eActionMode.UPDATE
                    ' Setting ObracunGlavaID and ActionMode here changes the form's current
                    ' calculation as a side effect of printing from the list.
                    Me.ObracunGlavaID = KamataView.GetDataRow(KamataView.GetSelectedRows(0))("id")
                    ' The stored calculation date becomes the end date of every item, and it is
                    ' passed to LoadObracun, which fills ObracunGlavaTB and the item tables read
                    ' below.
                    dt_do = DBNullDate(Variables.Common.GetSingleValue("interest_obracun_glava", "datum_obracuna", Me.ObracunGlavaID.ToString, "", "id"))
                    LoadObracun(True, dt_do)
                    objObracun = Me.ObracunGlavaTB.Rows(0)
                    dt_obracun = DBNullDate(objObracun("datum"))
                    obracun_Naziv = DBNullStr(objObracun("naziv"))
                    obracun_DuznikNaziv = DBNullStr(objObracun("duznik_naziv"))
                    obracun_DuznikAdresa = DBNullStr(objObracun("duznik_adresa"))
                    obracun_DuznikMjesto = DBNullStr(objObracun("duznik_mjesto"))
                    obracun_DuznikOIB = DBNullStr(objObracun("duznik_oib"))
                End If
            Else
                ' In the editor screen the header comes from the unsaved editor fields, and the
                ' end date comes from the simulation date control, so a report can be produced
                ' before saving.
                If Not Me.ObracunInitialized Then
                    Exit Sub
                Else
                    dt_obracun = Datum.EditValue
                    obracun_Naziv = Naziv.Text
                    obracun_DuznikNaziv = DuznikNaziv.Text
                    obracun_DuznikAdresa = DuznikAdresa.Text
                    obracun_DuznikMjesto = DuznikMjesto.Text
                    obracun_DuznikOIB = DuznikOIB.Text
                    dt_do = simulacija_datum.DateTime.Date
                End If
            End If
            newRow = Nothing
            If Not Me.ObracunStavkaTB Is Nothing Then
                Me.ObracunStavkaTB.DefaultView.Sort = "datum asc, poz asc"
                For Each objObracun In Me.ObracunStavkaTB.Rows
                    If objObracun.RowState <> DataRowState.Deleted Then
                        ' Principal rows on the dug_pot = 0 side produce no report row of their
                        ' own. They add their amount to both running totals and emit one "K" row
                        ' for each of their interest rows.
                        If objObracun("dug_pot") = 0 _
                            AndAlso objObracun("vrsta") = "G" Then
                            '30.06.2016
                            iznos_glavnica = CDec(objObracun("iznos"))
                            tmp_iznos_obracunati = tmp_iznos_obracunati + iznos_glavnica
                            tmp_iznos_dug = tmp_iznos_dug + iznos_glavnica
                            tmp_stavka_kamata = 0

                            ObracunKamataTB.DefaultView.Sort = "poz asc"
                            ' Interest rows belong to the principal whose new_id equals their
                            ' parent_id.
                            For Each objKamata In ObracunKamataTB.Select("parent_id=" & objObracun("new_id"))
                                ' tmp_stavka_kamata accumulates the interest of the current
                                ' principal, so each row shows the interest up to and including
                                ' itself. Example: principal 1000 with interest 10 and 15 gives
                                ' kamata_dug 1010, then 1025.
                                tmp_stavka_kamata = tmp_stavka_kamata + objKamata("kamata")

                                newRow = rptObracun.RptDataSet.Tables("obracun").NewRow
                                newRow("obracun_id") = Me.ObracunGlavaID
                                newRow("obracun_naziv") = obracun_Naziv
                                newRow("obracun_datum") = If(dt_obracun.HasValue, CObj(dt_obracun.Value), DBNull.Value)
                                newRow("obracun_duznik_naziv") = obracun_DuznikNaziv
                                newRow("obracun_duznik_adresa") = obracun_DuznikAdresa
                                newRow("obracun_duznik_mjesto") = obracun_DuznikMjesto
                                newRow("obracun_duznik_oib") = obracun_DuznikOIB

                                newRow("stavka_id") = objObracun("new_id")
                                newRow("stavka_datum_od") = objObracun("datum")
                                newRow("stavka_datum_do") = dt_do
                                newRow("stavka_opis") = objObracun("opis")
                                newRow("stavka_glavnica") = objObracun("iznos")
                                newRow("stavka_vrsta") = "K"

                                newRow("kamata_opis") = objKamata("opis")
                                newRow("kamata_datum_od") = objKamata("datum_od")
                                newRow("kamata_datum_do") = objKamata("datum_do")
                                newRow("kamata_dana") = objKamata("dana")
                                newRow("kamata_glavnica") = objKamata("glavnica")
                                newRow("kamata_kamata") = objKamata("kamata")
                                newRow("kamata_oznaka") = objKamata("oznaka")
                                newRow("kamata_oznaka1") = objKamata("oznaka1")
                                newRow("kamata_stopa") = objKamata("stopa")
                                newRow("kamata_tip") = objKamata("tip")
                                newRow("kamata_tip1") = objKamata("tip1")
                                newRow("kamata_poz") = objKamata("poz")

                                newRow("kamata_dug") = iznos_glavnica + tmp_stavka_kamata
                                newRow("stavka_kamata") = tmp_stavka_kamata
                                newRow("stavka_dug") = iznos_glavnica + tmp_stavka_kamata

                                tmp_iznos_kamata = tmp_iznos_kamata + objKamata("kamata")
                                tmp_iznos_dug = tmp_iznos_dug + objKamata("kamata")

                                rptObracun.RptDataSet.Tables("obracun").Rows.Add(newRow)
                            Next
                        ElseIf objObracun("dug_pot") = 1 Then
                            ' Every dug_pot = 1 row becomes one report row. Its stavka_id is the
                            ' parent_id, which groups a payment with the principal it pays off.
                            tmp_stavka_kamata = 0
                            newRow = rptObracun.RptDataSet.Tables("obracun").NewRow
                            newRow("obracun_id") = Me.ObracunGlavaID
                            newRow("obracun_naziv") = obracun_Naziv
                            newRow("obracun_datum") = If(dt_obracun.HasValue, CObj(dt_obracun.Value), DBNull.Value)
                            newRow("obracun_duznik_naziv") = obracun_DuznikNaziv
                            newRow("obracun_duznik_adresa") = obracun_DuznikAdresa
                            newRow("obracun_duznik_mjesto") = obracun_DuznikMjesto
                            newRow("obracun_duznik_oib") = obracun_DuznikOIB

                            newRow("stavka_id") = objObracun("parent_id")
                            newRow("stavka_datum_od") = objObracun("datum")
                            newRow("stavka_datum_do") = dt_do
                            newRow("stavka_opis") = objObracun("opis")
                            newRow("stavka_glavnica") = objObracun("iznos")
                            newRow("stavka_vrsta") = objObracun("vrsta")
                            newRow("kamata_opis") = objObracun("opis")
                            newRow("kamata_datum_od") = objObracun("datum")
                            newRow("kamata_datum_do") = DBNull.Value
                            newRow("kamata_dana") = DBNull.Value

                            ' A payment of vrsta "G" lowers the principal and appears as a
                            ' negative kamata_glavnica. Any other vrsta appears as negative
                            ' interest and lowers the interest total.
                            If objObracun("vrsta") = "G" Then
                                iznos_glavnica = iznos_glavnica - objObracun("iznos")
                                newRow("kamata_glavnica") = objObracun("iznos") * -1
                                tmp_iznos_obracunati = tmp_iznos_obracunati - objObracun("iznos")
                            Else
                                tmp_stavka_kamata = objObracun("iznos") * -1
                                newRow("kamata_kamata") = objObracun("iznos") * -1
                                tmp_iznos_kamata = tmp_iznos_kamata - objObracun("iznos")
                            End If

                            ' These balance fields are provisional; the second pass below
                            ' overwrites kamata_dug and the stavka_* totals.
                            newRow("kamata_dug") = iznos_glavnica + tmp_stavka_kamata
                            newRow("kamata_oznaka") = DBNull.Value
                            newRow("kamata_oznaka1") = DBNull.Value
                            newRow("kamata_stopa") = DBNull.Value
                            newRow("kamata_tip") = DBNull.Value
                            newRow("kamata_tip1") = DBNull.Value
                            newRow("kamata_poz") = objObracun("poz")
                            newRow("stavka_kamata") = tmp_stavka_kamata
                            newRow("stavka_dug") = iznos_glavnica + tmp_stavka_kamata
                            tmp_iznos_dug = tmp_iznos_dug - objObracun("iznos")
                            rptObracun.RptDataSet.Tables("obracun").Rows.Add(newRow)
                        End If 'objObracun("dug_pot") = 0 AndAlso objObracun("vrsta") = "G" 
                    End If 'objObracun.RowState <> DataRowState.Deleted
                Next 'For Each objObracun In ObracunStavkaTB.Rows
            End If 'Not ObracunStavkaTB Is Nothing Then
            ' Second pass: the rows are grouped by stavka_id and ordered by interest start and
            ' position to recompute running balances per principal.
            Dim stavka_id As Integer = 0
            Dim tmp_iznos_dug_calc As Decimal = 0
            Dim tmp_iznos As Decimal = 0
            Dim tmp_iznos_preostalo As Decimal = 0
            '30.06.2016
            For Each objStavka In rptObracun.RptDataSet.Tables("obracun").Select("", "stavka_id, kamata_datum_od asc, kamata_poz asc")
                If objStavka.RowState <> DataRowState.Deleted Then
                    ' When a new group starts, the principal is taken from the first row of the
                    ' group in that order, and the remaining principal, the interest sum and the
                    ' running debt are reset to it.
                    If stavka_id <> CInt(DBNullLong(objStavka("stavka_id"))) Then
                        stavka_id = DBNullLong(objStavka("stavka_id"))
                        iznos_glavnica = DBNullLong(objStavka("stavka_glavnica"))
                        tmp_iznos_preostalo = iznos_glavnica
                        tmp_stavka_kamata = 0
                        tmp_iznos_dug_calc = iznos_glavnica
                    End If
                    ' "G" rows change the remaining principal and "K" rows change the interest.
                    ' Either way tmp_iznos moves the running debt. Example: 1000 with interest 10
                    ' and 15 and an interest payment of 5 gives 1010, 1025, then 1020.
                    Select Case objStavka("stavka_vrsta").ToString
                        Case "G"
                            tmp_iznos = DBNullLong(objStavka("kamata_glavnica"))
                            tmp_iznos_preostalo = tmp_iznos_preostalo + tmp_iznos
                        Case "K"
                            tmp_iznos = DBNullLong(objStavka("kamata_kamata"))
                            tmp_stavka_kamata = tmp_stavka_kamata + tmp_iznos
                    End Select
                    tmp_iznos_dug_calc = tmp_iznos_dug_calc + tmp_iznos
                    objStavka("kamata_dug") = tmp_iznos_dug_calc
                    ' Every row of the group is rewritten with the current totals, so once the
                    ' group's last row is processed all its rows carry the final remaining
                    ' principal, interest and debt.
                    For Each objKamataStavka In rptObracun.RptDataSet.Tables("obracun").Select("stavka_id=" & objStavka("stavka_id").ToString)
                        objKamataStavka("stavka_glavnica_preostalo") = tmp_iznos_preostalo
                        objKamataStavka("stavka_kamata") = tmp_stavka_kamata
                        objKamataStavka("stavka_dug") = tmp_iznos_dug_calc
                    Next
                End If 'If objStavka.RowState <> DataRowState.Deleted Then
            Next

            ' Grand totals are copied onto every row. In the example above: principal 1000,
            ' interest 25 minus 5 = 20, and debt 1020.
            For Each objObracun In rptObracun.RptDataSet.Tables("obracun").Rows
                objObracun("obracun_glavnica") = tmp_iznos_obracunati
                objObracun("obracun_kamata") = tmp_iznos_kamata
                objObracun("obracun_dug") = tmp_iznos_dug
            Next

            'get page settings
            If Variables.Common.GetRowCount("interest_config", "", Nothing) > 0 Then
                Dim sngMarginTop As Integer = 0
                Dim sngMarginBottom As Integer = 0
                ' The margins come from the config row and are multiplied by 10 before being
                ' assigned; they are applied only when interest_config has at least one row.
                objConfig = Variables.Common.GetDataRow("SELECT * FROM interest_config")
                sngMarginTop = DBNullLong(objConfig("ispis_margin_top"))
                sngMarginBottom = DBNullLong(objConfig("ispis_margin_bottom"))

                With rptObracun.Margins
                    .Top = sngMarginTop * 10
                    .Bottom = sngMarginBottom * 10
                End With
            End If
            ' The two label captions are passed through Functions.TranslateString before the
            ' document is built.
            rptObracun.lblMjesto.Text = Functions.TranslateString(rptObracun.lblMjesto.Text, False, False)
            rptObracun.lblOIB.Text = Functions.TranslateString(rptObracun.lblOIB.Text, False, False)

            ' The pages are built once here, and the preview, the print dialog and every export
            ' use that same built document.
            rptObracun.CreateDocument()
            If ToPrint Then
                Dim sFileName As String = ""
                Dim sFileExt As String = ""
                Dim sCaption As String = ""
                Dim sFilter As String = ""
                ' Choosing EXCEL writes a CSV file. NONE leaves the extension, filter and caption
                ' empty, because printing needs no file name.
                Select Case ExportTo
                    Case eExportTo.EXCEL
                        sFileExt = "csv"
                        sFilter = "Excel|*.csv"
                        sCaption = "excel datoteke."
                    Case eExportTo.PDF
                        sFileExt = "pdf"
                        sFilter = "Adobe acrobat|*.pdf"
                        sCaption = "adobe acrobat datoteke."
                    Case eExportTo.RTF
                        sFileExt = "rtf"
                        sFilter = "Rich text format|*.rtf"
                        sCaption = "rich text format datoteke."
                    Case eExportTo.HTML
                        sFileExt = "htm"
                        sFilter = "HTML|*.htm"
                        sCaption = "HTML datoteke."
                    Case eExportTo.NONE
                End Select
                If ExportTo <> eExportTo.NONE Then
                    sCaption = "Odredite naziv " & sCaption
                    Dim dlgSave As New SaveFileDialog
                    With dlgSave
                        .AddExtension = True
                        .CheckPathExists = True
                        .DefaultExt = sFileExt
                        .Filter = sFilter
                        .Title = sCaption
                    End With
                    ' Cancelling the save dialog ends the method without exporting anything.
                    If dlgSave.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
                    sFileName = dlgSave.FileName
                End If

                Select Case ExportTo
                    Case eExportTo.NONE
                        rptObracun.PrintDialog()
                    Case eExportTo.PDF
                        rptObracun.ExportToPdf(sFileName)
                    Case eExportTo.EXCEL
                        rptObracun.ExportToCsv(sFileName)
                    Case eExportTo.RTF
                        rptObracun.ExportToRtf(sFileName)
                    Case eExportTo.HTML
                        rptObracun.ExportToHtml(sFileName)
                End Select

            Else
                ' Without ToPrint the report only opens in the preview window.
                rptObracun.ShowPreviewDialog()
            End If
        Catch ex As Exception
            ' Errors are reported to the user and not rethrown, so callers get no signal that the
            ' report failed.
            Functions.Message(ex, "")
        End Try
    End Sub
    Private Sub pb_obracun_novi_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_novi.ItemClick
        NewItem()
    End Sub
    Private Sub pb_obracun_otvori_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_otvori.ItemClick
        OpenItem()
    End Sub
    Private Sub pb_obracun_obrisi_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_obrisi.ItemClick
        DeleteItem()
    End Sub
    ''' <summary>
    ''' Printing calls PrepareReport with ToPrint True and no export, so it ends in the print dialog
    ''' instead of the preview.
    ''' </summary>
    Private Sub pb_obracun_ispis_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_ispis.ItemClick
        PrepareReport(True, eExportTo.NONE)
    End Sub
    Private Sub pb_obracun_spremi_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_spremi.ItemClick
        SaveObracun(False)
    End Sub
    ''' <summary>
    ''' The result is discarded; a cancelled or failed save simply leaves the calculation open.
    ''' </summary>
    Private Sub pb_obracun_zatvori_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_zatvori.ItemClick
        TryToCloseObracun()
    End Sub
    ''' <summary>
    ''' Returns True only after CloseObracun has run. Cancelling, a failed save or an exception all
    ''' return False and leave the calculation open.
    ''' </summary>
    Private Function TryToCloseObracun() As Boolean
        Try
            Dim tmp As Boolean
            Dim answer As Boolean = False
            'check changes state, ask to save changes, save changes and close if approved
            If IsTableChanged(Me.ObracunStavkaTB) _
            OrElse IsTableChanged(Me.ObracunKamataTB) Then
                ' The combined style flags have the same value as YesNoCancel, so the box shows
                ' Yes, No and Cancel. Cancel falls into Case Else and aborts the close.
                Select Case MsgBox("SPREMITI IZMJENE?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore)
                    Case MsgBoxResult.Yes
                        answer = True
                    Case MsgBoxResult.No
                        answer = False
                    Case Else
                        Return False
                End Select
            End If

            ' With no pending changes, answer stays False and the calculation closes without
            ' saving.
            If answer Then
                tmp = SaveObracun(False)
                If tmp = False Then
                    Return False
                End If
            End If
            ' The close runs only after a successful save or an explicit No.
            CloseObracun(False)
            Return True
        Catch ex As Exception
            Functions.Message(ex, "")
        End Try
    End Function
    ''' <summary>
    ''' Reports pending changes: any Added, Modified or Deleted row counts, while a missing table
    ''' counts as unchanged.
    ''' </summary>
    Private Function IsTableChanged(ByVal tb As DataTable) As Boolean
        If tb Is Nothing Then Return False
        For Each r As DataRow In tb.Rows
            If r.RowState = DataRowState.Added OrElse _
            r.RowState = DataRowState.Deleted OrElse _
            r.RowState = DataRowState.Modified Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Recalculation of the interest is delegated to IzracunajKamate.
    ''' </summary>
    Private Sub pb_obracun_rekalkuliraj_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_rekalkuliraj.ItemClick
        IzracunajKamate()
    End Sub
    Private Sub pb_glavnica_nova_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_glavnica_nova.ItemClick
        NovaGlavnica()
    End Sub
End Class
