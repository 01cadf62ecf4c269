' Handles the main form's events for adding, editing and deleting rows in ObracunStavkaTB and
' ObracunUplataTB. Each change goes through a modal dialog, then IzracunajKamate and usually
' SrediObracunStavka run so results and grids stay current. ObracunVisibility keeps panels, the
' split container and the ribbon buttons in step with KamataGlava's value and the current grid
' selection. Report, export, help, settings, update and license buttons delegate to PrepareReport
' or other helpers. The calculator region rebuilds CalcTB as a monthly installment schedule for
' ObracunDug, either from a fixed installment amount or from a fixed count chosen through
' VrstaKalkulacije.
Imports AlneFen.Functions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI

Imports System.Data.SqlClient
Imports JalnoRo.Database
Imports JalnoRo.BL
Imports JalnoRo.Functions
Imports JalnoRo.Licensing

Partial Public Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Events"

    ''' <summary>
    ''' When EvaluationLicense is set, counts existing rows with vrsta "G" and dug_pot 0 and refuses
    ''' to add another if one exists. Otherwise it opens frmGlavnica and turns its fields into a new
    ''' row.
    ''' </summary>
    Private Sub NovaGlavnica()
        Try
            If EvaluationLicense AndAlso ObracunStavkaTB.Rows.Count >= 1 Then
                Dim stavkeG As Integer = 0
                For Each dRow As DataRow In ObracunStavkaTB.Rows
                    ' Reading a field of a row in the Deleted state throws, so such rows must be
                    ' skipped before dug_pot and vrsta are read.
                    If dRow.RowState <> DataRowState.Deleted Then
                        If dRow("dug_pot") = 0 AndAlso dRow("vrsta") = "G" Then
                            stavkeG += 1
                        End If
                    End If
                Next

                ' A single existing matching row already gives stavkeG = 1, so the limit allows
                ' exactly one such row.
                If stavkeG >= 1 Then
                    XtraMessageBox.Show("U neregistriranoj verziji programa je moguće ubaciti samo jednu glavnicu/trošak.", "Neregistrirana verzija", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

            Dim frmGlavnica As New frmGlavnica
            ' The dialog starts at amount 0 and is flagged as new, unlike OtvoriGlavnicu, which
            ' fills it from an existing row.
            frmGlavnica.Iznos.Value = 0
            frmGlavnica.IsNew = True
            If frmGlavnica.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Dim glRow As DataRow = ObracunStavkaTB.NewRow
                glRow("vrsta") = "G"
                glRow("datum") = frmGlavnica.Datum.DateTime
                glRow("datum_kamate") = frmGlavnica.Datum_kamate.DateTime
                glRow("opis") = frmGlavnica.Opis.Text
                glRow("iznos") = frmGlavnica.Iznos.Value
                glRow("dug_pot") = 0
                glRow("obracun_kamate") = frmGlavnica.obracun_kamate.Checked

                ' ZatvaranjeID.ID is nullable; an empty value is stored as DBNull so the column
                ' holds a database null.
                If frmGlavnica.ZatvaranjeID.ID.HasValue Then
                    glRow("zatvaranje_id") = frmGlavnica.ZatvaranjeID.ID
                Else
                    glRow("zatvaranje_id") = DBNull.Value
                End If
                glRow("zatvaranje_naziv") = frmGlavnica.ZatvaranjeID.Text
                ObracunStavkaTB.Rows.Add(glRow)

                ' Interest is recalculated only when a row was really added; SrediObracunStavka
                ' below runs even after Cancel.
                IzracunajKamate()

            End If
            SrediObracunStavka()
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub NovaUplata()
        Try
            ' Rows.Count also counts rows marked Deleted that have not been accepted yet. Here any
            ' row at all blocks a second payment under EvaluationLicense.
            If EvaluationLicense AndAlso ObracunUplataTB.Rows.Count >= 1 Then
                XtraMessageBox.Show("U neregistriranoj verziji programa je moguće ubaciti samo jednu uplatu.", "Neregistrirana verzija", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim frm As New frmUplata
            ' New payments default to today's date without a time part and an amount of 0.
            frm.Datum.DateTime = Now.Date
            frm.Iznos.Value = 0
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                Dim uplRow As DataRow = ObracunUplataTB.NewRow
                uplRow("datum") = frm.Datum.DateTime
                uplRow("opis") = frm.Opis.Text
                uplRow("iznos") = frm.Iznos.Value
                ObracunUplataTB.Rows.Add(uplRow)

                IzracunajKamate()

            End If
            SrediObracunStavka()
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub


    ''' <summary>
    ''' Edits the first selected row of StavkaView in frmGlavnica and writes the fields back on OK.
    ''' IzracunajKamate and SrediObracunStavka run whether or not the dialog was confirmed.
    ''' </summary>
    Private Sub OtvoriGlavnicu()
        Try

            If StavkaView.SelectedRowsCount <= 0 Then Exit Sub

            Dim oRow As DataRow = StavkaView.GetDataRow(StavkaView.GetSelectedRows(0))
            ' Only rows with vrsta "G" and dug_pot 0 are editable here. ObrisiGlavnicu and
            ' ObracunVisibility apply the same two tests, so the buttons and actions agree.
            ' DBNullStr and DBNullLong allow these columns to be null.
            If DBNullStr(oRow("vrsta")) <> "G" Then Exit Sub 'ovo je revizija
            If DBNullLong(oRow("dug_pot")) <> 0 Then Exit Sub 'ovo je revizija

            Dim frmGlavnica As New frmGlavnica
            frmGlavnica.Opis.Text = oRow("opis")
            frmGlavnica.Datum.DateTime = oRow("datum")
            frmGlavnica.Datum_kamate.DateTime = oRow("datum_kamate")
            frmGlavnica.Iznos.Value = oRow("iznos")
            frmGlavnica.obracun_kamate.Checked = DBNullBool(oRow("obracun_kamate"))
            ' zatvaranje_id is passed to the dialog only when present, otherwise the dialog keeps
            ' its own empty ID.
            If TypeOf (oRow("zatvaranje_id")) IsNot DBNull Then
                frmGlavnica.ZatvaranjeID.ID = oRow("zatvaranje_id")
            End If

            If frmGlavnica.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                oRow("datum") = frmGlavnica.Datum.DateTime
                oRow("datum_kamate") = frmGlavnica.Datum_kamate.DateTime
                oRow("opis") = frmGlavnica.Opis.Text
                oRow("iznos") = frmGlavnica.Iznos.Value
                oRow("obracun_kamate") = frmGlavnica.obracun_kamate.Checked

                ' As in NovaGlavnica, an empty ID becomes DBNull and the displayed text is stored
                ' alongside in zatvaranje_naziv.
                If frmGlavnica.ZatvaranjeID.ID.HasValue Then
                    oRow("zatvaranje_id") = frmGlavnica.ZatvaranjeID.ID
                Else
                    oRow("zatvaranje_id") = DBNull.Value
                End If
                oRow("zatvaranje_naziv") = frmGlavnica.ZatvaranjeID.Text
            End If

            IzracunajKamate()
            SrediObracunStavka()

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub


    ''' <summary>
    ''' Edits the first selected payment row. Unlike principal rows, no kind filter applies, so any
    ''' selected row opens. Recalculation follows even after Cancel.
    ''' </summary>
    Private Sub OtvoriUplatu()
        Try

            If UplataView.SelectedRowsCount <= 0 Then Exit Sub

            Dim oRow As DataRow = UplataView.GetDataRow(UplataView.GetSelectedRows(0))

            Dim frm As New frmUplata
            frm.Opis.Text = oRow("opis")
            frm.Datum.DateTime = oRow("datum")
            frm.Iznos.Value = oRow("iznos")
            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                oRow("datum") = frm.Datum.DateTime
                oRow("opis") = frm.Opis.Text
                oRow("iznos") = frm.Iznos.Value

            End If

            IzracunajKamate()
            SrediObracunStavka()

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same vrsta/dug_pot tests to the first selected row, requires a Yes answer,
    ''' deletes through the grid view and recalculates. SrediObracunStavka is not called on this
    ''' path.
    ''' </summary>
    Private Sub ObrisiGlavnicu()
        Try

            If StavkaView.SelectedRowsCount <= 0 Then Exit Sub

            Dim oRow As DataRow = StavkaView.GetDataRow(StavkaView.GetSelectedRows(0))
            If DBNullStr(oRow("vrsta")) <> "G" Then Exit Sub 'ovo je revizija
            If DBNullLong(oRow("dug_pot")) <> 0 Then Exit Sub 'ovo je revizija

            If MsgBox("OBRISATI OZNAČENU GLAVNICU?", vbQuestion + vbYesNo, Nothing) <> MsgBoxResult.Yes Then Exit Sub
            StavkaView.DeleteSelectedRows()
            IzracunajKamate()

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Requires a selected payment and a Yes answer, then deletes the view's selected rows and
    ''' recalculates interest.
    ''' </summary>
    Private Sub ObrisiUplatu()
        Try

            If UplataView.SelectedRowsCount <= 0 Then Exit Sub

            Dim oRow As DataRow = UplataView.GetDataRow(UplataView.GetSelectedRows(0))

            If MsgBox("OBRISATI OZNAČENU UPLATU?", vbQuestion + vbYesNo, Nothing) <> MsgBoxResult.Yes Then Exit Sub
            UplataView.DeleteSelectedRows()
            IzracunajKamate()

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub


    Private Sub pb_glavnica_otvori_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_glavnica_otvori.ItemClick
        OtvoriGlavnicu()
    End Sub

    Private Sub pb_glavnica_obrisi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_glavnica_obrisi.ItemClick
        ObrisiGlavnicu()
    End Sub

    ''' <summary>
    ''' Any change of focus in either grid re-evaluates which open/delete buttons are enabled.
    ''' </summary>
    Private Sub StavkaView_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles StavkaView.FocusedRowChanged
        ObracunVisibility()
    End Sub

    Private Sub UplataView_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles UplataView.FocusedRowChanged
        ObracunVisibility()
    End Sub

    ''' <summary>
    ''' Enter opens and Delete removes the selected principal row. Both go through the same checks
    ''' as the ribbon buttons.
    ''' </summary>
    Private Sub StavkaView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StavkaView.KeyDown
        If e.KeyCode = Keys.Enter Then
            OtvoriGlavnicu()
        End If

        If e.KeyCode = Keys.Delete Then
            ObrisiGlavnicu()
        End If
    End Sub

    Private Sub StavkaView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StavkaView.MouseDown
        ' A double click is detected from MouseDown with Clicks = 2, limited to the left button.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Clicks = 2 Then
            OtvoriGlavnicu()
        End If
    End Sub

    Private Sub UplataView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UplataView.KeyDown
        If e.KeyCode = Keys.Enter Then
            OtvoriUplatu()
        End If

        If e.KeyCode = Keys.Delete Then
            ObrisiUplatu()
        End If
    End Sub

    Private Sub UplataView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UplataView.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Clicks = 2 Then
            OtvoriUplatu()
        End If
    End Sub

    ''' <summary>
    ''' Preview actions pass False to PrepareReport. Print and export actions below pass True, with
    ''' eExportTo choosing the output format.
    ''' </summary>
    Private Sub pb_obracun_preview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obracun_preview.ItemClick
        PrepareReport(False, eExportTo.NONE)
    End Sub

    ''' <summary>
    ''' Opens the help document with the system's default handler. Failures such as no registered
    ''' handler are shown through Message.
    ''' </summary>
    Private Sub pb_pomoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_pomoc.ItemClick
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/download/interestupute.pdf")
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_about_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_about.ItemClick
        Try
            Dim frm As New frmAbout
            frm.ShowDialog(Me)
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_app_exit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_app_exit.ItemClick
        Try
            Application.Exit()
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_config_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_config.ItemClick
        PostavkePrograma()
    End Sub

    Private Sub pb_uplata_nova_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_uplata_nova.ItemClick
        NovaUplata()
    End Sub

    ''' <summary>
    ''' The lock toggles only the icon and whether simulacija_datum can be edited. The date value
    ''' itself is left untouched.
    ''' </summary>
    Private Sub datum_obracuna_zakljucan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datum_obracuna_zakljucan.CheckedChanged
        Try
            If datum_obracuna_zakljucan.Checked = True Then
                datum_obracuna_zakljucan.Image = My.Resources.lock_time
                simulacija_datum.Properties.ReadOnly = True
            Else
                datum_obracuna_zakljucan.Image = My.Resources.lock_open
                simulacija_datum.Properties.ReadOnly = False
            End If
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Every edit of the simulation date triggers a full interest recalculation.
    ''' </summary>
    Private Sub simulacija_datum_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles simulacija_datum.EditValueChanged
        IzracunajKamate()
    End Sub

    ''' <summary>
    ''' Visibility is refreshed before recalculating, so the panels reflect whether KamataGlava now
    ''' has a value.
    ''' </summary>
    Private Sub KamataGlava_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KamataGlava.EditValueChanged
        ObracunVisibility()
        IzracunajKamate()
    End Sub

    Private Sub KamataGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KamataGrid.Click
    End Sub

    Private Sub KamataGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KamataGrid.MouseDown
        ' On Error Resume Next makes any failure while showing the popup pass silently.
        On Error Resume Next

        ' The context menu appears only for a right click while KamataView has at least one
        ' selected row.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso KamataView.SelectedRowsCount > 0 Then
            KamataGridPopUp.ShowPopup(MousePosition)
        End If
    End Sub

    Private Sub pb_menu_obracun_preview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_menu_obracun_preview.ItemClick
        PrepareReport(False, eExportTo.NONE)
    End Sub

    Private Sub pb_menu_obracun_ispis_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_menu_obracun_ispis.ItemClick
        PrepareReport(True, eExportTo.NONE)
    End Sub

    Private Sub pb_menu_obracun_edit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_menu_obracun_edit.ItemClick
        OpenItem()
    End Sub

    ''' <summary>
    ''' Requires a selected row in KamataView and asks for a recalculation date defaulting to today.
    ''' On OK it loads with that date and saves. ActionMode is set to UPDATE before the dialog and
    ''' stays so even if it is cancelled.
    ''' </summary>
    Private Sub pb_menu_rekalkuliraj_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_menu_rekalkuliraj.ItemClick
        Try
            If KamataView.SelectedRowsCount <= 0 Then Exit Sub

            ActionMode = eActionMode.UPDATE

            Dim rekalkulacija_datum As New DateTime
            Dim frm As New frmDateChoose
            frm.Datum.DateTime = Now.Date

            If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                ' .Date drops any time part, so the recalculation works from midnight of the
                ' chosen day.
                rekalkulacija_datum = frm.Datum.DateTime.Date
                LoadObracun(True, rekalkulacija_datum)
                SaveObracun(False)
            End If

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_export_pdf_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_export_pdf.ItemClick
        PrepareReport(True, eExportTo.PDF)
    End Sub

    Private Sub pb_export_excel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_export_excel.ItemClick
        PrepareReport(True, eExportTo.EXCEL)
    End Sub

    Private Sub pb_export_html_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_export_html.ItemClick
        PrepareReport(True, eExportTo.HTML)
    End Sub

    Private Sub pb_export_rtf_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_export_rtf.ItemClick
        PrepareReport(True, eExportTo.RTF)
    End Sub

    ''' <summary>
    ''' Manual recalculation uses the same routine triggered by date and header edits.
    ''' </summary>
    Private Sub pb_rekalkuliraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_rekalkuliraj.Click
        IzracunajKamate()
    End Sub

    ''' <summary>
    ''' Works in three stages. First it decides whether the interest panels show, from KamataGlava's
    ''' value. Then it enables the principal buttons from the selected stavka row, and finally the
    ''' payment buttons from the payment selection.
    ''' </summary>
    Private Sub ObracunVisibility()
        Try

            Dim _visible As Boolean = True

            ' A missing or DBNull KamataGlava hides all four panels, collapses SCC to Panel1 and
            ' colors the editor red. Any value restores them and the black color.
            If KamataGlava.EditValue Is Nothing OrElse _
                TypeOf KamataGlava.EditValue Is DBNull Then
                _visible = False
            End If

            PanelGlavnica.Visible = _visible
            PanelSimulacija.Visible = _visible
            PanelKamata.Visible = _visible
            PanelUplata.Visible = _visible

            If _visible = False Then
                SCC.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel1
            Else
                SCC.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
            End If

            If _visible = True Then
                KamataGlava.ForeColor = Color.Black
            Else
                KamataGlava.ForeColor = Color.Red
            End If

            ' _visible is reused: principal buttons are enabled only for a selected row that
            ' passes the vrsta "G" and dug_pot 0 tests used by OtvoriGlavnicu and ObrisiGlavnicu.
            _visible = StavkaView.SelectedRowsCount > 0
            If _visible = True Then
                Dim oRow As DataRow = StavkaView.GetDataRow(StavkaView.GetSelectedRows(0))
                If DBNullStr(oRow("vrsta")) <> "G" Then _visible = False 'ovo je revizija
                If DBNullLong(oRow("dug_pot")) <> 0 Then _visible = False 'ovo je revizija
            End If

            pb_glavnica_otvori.Enabled = _visible
            pb_glavnica_obrisi.Enabled = _visible

            ' Payment buttons need only a selection, matching OtvoriUplatu and ObrisiUplatu, which
            ' have no row-kind test.
            _visible = UplataView.SelectedRowsCount > 0
            pb_uplata_otvori.Enabled = _visible
            pb_uplata_obrisi.Enabled = _visible

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_postavke_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_postavke.ItemClick
        PostavkePrograma()
    End Sub

    ''' <summary>
    ''' Shared by two ribbon buttons; the settings dialog is shown modally without an owner form.
    ''' </summary>
    Private Sub PostavkePrograma()
        Try
            Dim frmSetup As New frmSetup
            frmSetup.ShowDialog()
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_uplata_obrisi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_uplata_obrisi.ItemClick
        ObrisiUplatu()
    End Sub

    Private Sub pb_uplata_otvori_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_uplata_otvori.ItemClick
        OtvoriUplatu()
    End Sub

    ''' <summary>
    ''' Only hides the info panel; nothing resets it here.
    ''' </summary>
    Private Sub pb_info_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_info_close.Click
        PanelInfo.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the stored UpdateDescription text in a modal dialog.
    ''' </summary>
    Private Sub pb_update_whatsnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_update_whatsnew.Click
        Try
            Dim frm As New frmUpdateDescription
            frm.Description.Text = UpdateDescription
            frm.ShowDialog(Me)
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Update handling is left entirely to IInterest, with no local error handling.
    ''' </summary>
    Private Sub pb_update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_update.Click
        Me.IInterest.ProceedWithUpdate()
    End Sub

    Private Sub pb_www_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_www.ItemClick
        OpenWebPage()
    End Sub

    ''' <summary>
    ''' Builds the license with CreateLicense and opens the subscription page only when
    ''' IsValid(False) returns True, appending the license ID to the query string.
    ''' </summary>
    Private Sub pb_subscription_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_subscription.ItemClick
        Try
            Dim lic As JalnoRoLicense
            lic = CreateLicense()
            If lic.IsValid(False) = True Then
                System.Diagnostics.Process.Start("http://www.vendor.example/licensecheck.aspx?id=" & lic.ID.ToString)
            End If
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

#End Region

#Region "Calculator"

    ''' <summary>
    ''' The setter hides all four calculator inputs, then shows only the pair the chosen mode needs,
    ''' then rebuilds the schedule at once. Setting the property is therefore enough to refresh the
    ''' calculator.
    ''' </summary>
    Private Property VrstaKalkulacije() As eVrstaKalkulacije
        Get
            Return _VrstaKalkulacije
        End Get
        Set(ByVal value As eVrstaKalkulacije)
            _VrstaKalkulacije = value

            CalcLblIznosRate.Visible = False
            CalcLblBrojRata.Visible = False
            CalcIznosRate.Visible = False
            CalcBrojRata.Visible = False

            ' Amount mode shows the installment amount input and computes the count. Count mode
            ' shows the count input and computes the amount.
            Select Case _VrstaKalkulacije
                Case eVrstaKalkulacije.KALKULIRAJ_BROJ_RATA
                    CalcLblIznosRate.Visible = True
                    CalcIznosRate.Visible = True
                Case eVrstaKalkulacije.KALKULIRAJ_IZNOS_RATE
                    CalcLblBrojRata.Visible = True
                    CalcBrojRata.Visible = True
            End Select

            KalkulirajRate()

        End Set
    End Property

    ''' <summary>
    ''' Rebuilds CalcTB from scratch on every call and binds it to CalcGrid, so no rows carry over
    ''' between calculations. Both modes split ObracunDug into dated installments and total them in
    ''' isplaceno.
    ''' </summary>
    Private Sub KalkulirajRate()
        Try

            CalcTB = New DataTable

            With CalcTB.Columns
                .Add("rata", GetType(System.Decimal)) 'broj rate
                .Add("datum", GetType(System.DateTime)) 'datum rate
                .Add("iznos", GetType(System.Decimal)) 'iznos rate
            End With

            Dim isplaceno As Decimal 'iznos ranijih rata
            isplaceno = 0
            Dim Iznos As Decimal 'glavnica
            ' The amount to split is read from ObracunDug each time, so the schedule follows the
            ' current debt.
            Iznos = ObracunDug.Value

            Dim broj_rata As Integer = 0
            Dim d As DateTime

            Select Case _VrstaKalkulacije
                Case eVrstaKalkulacije.KALKULIRAJ_BROJ_RATA

                    'default value
                    If CalcIznosRate.EditValue Is Nothing Then CalcIznosRate.Value = 0

                    'limit value
                    If CalcIznosRate.Value > Iznos OrElse _
                        CalcIznosRate.Value <= 0 Then CalcIznosRate.Value = Iznos

                    ' After the clamping above, a zero or negative debt sets the installment to
                    ' the debt itself. The next test then yields one installment equal to the
                    ' debt.
                    Dim iznos_rate As Decimal = CalcIznosRate.Value 'po kom iznosu se računaju rate

                    ' Example: Iznos 1000, iznos_rate 300 gives Truncate(3.33) = 3, and the
                    ' remainder 100 adds one more, so there are 4 installments.
                    If Iznos <= iznos_rate Then
                        broj_rata = 1
                    Else
                        broj_rata = CInt(Decimal.Truncate(Iznos / iznos_rate))
                        If Iznos Mod iznos_rate <> 0 Then broj_rata += 1
                    End If

                    ' The first installment is dated on simulacija_datum and each next one a month
                    ' later. AddMonths clamps to month end and the clamp carries forward, so 31
                    ' Jan gives 28 or 29 Feb, then the 28th or 29th of March.
                    d = simulacija_datum.DateTime.Date
                    Dim rata As Decimal = 0
                    For i As Integer = 1 To broj_rata
                        rata = iznos_rate

                        'generate next month date
                        If i > 1 Then d = d.AddMonths(1)

                        'provjera da rata ne bude veća od glavnice
                        If (isplaceno + rata) > Iznos Then rata = Iznos - isplaceno

                        AddDataRow(CalcTB, _
                             i, d, rata)

                        ' The cap keeps the total at the debt: with 1000 and 300, the fourth
                        ' installment becomes 1000 - 900 = 100.
                        isplaceno += rata
                    Next

                Case eVrstaKalkulacije.KALKULIRAJ_IZNOS_RATE
                    ' se računa po broju rata

                    'default value
                    If CalcBrojRata.Value <= 0 OrElse _
                        CalcBrojRata.Value > 1000 Then CalcBrojRata.Value = 1

                    ' The count is first forced into 1 to 1000, with out-of-range values reset to
                    ' 1.
                    broj_rata = CalcBrojRata.Value

                    ' Example: 1000 over 3 rounds to 333.33, so ukupno is 999.99 and zaOduzimanje
                    ' is -0.01. The last installment becomes 333.34 and the total is exactly
                    ' 1000.00.
                    Dim iznos_rate As Decimal = Math.Round(Iznos / broj_rata, 2)

                    Dim zaOduzimanje As Decimal = 0
                    Dim ukupno As Decimal = iznos_rate * broj_rata
                    ' Dates run backwards so the last installment falls on simulacija_datum. For 3
                    ' installments and a date of 15 March, they are 15 January, 15 February and 15
                    ' March.
                    d = simulacija_datum.DateTime.Date.AddMonths(-(broj_rata - 1))
                    Dim rata As Decimal = 0
                    zaOduzimanje = ukupno - Iznos

                    For i As Integer = 1 To broj_rata
                        rata = iznos_rate

                        'generate next month date
                        If i > 1 Then d = d.AddMonths(1)

                        'zadnja rata je oduzeta glavnica - suma ostalih rata
                        If i = broj_rata Then rata = rata - zaOduzimanje

                        AddDataRow(CalcTB, _
                             i, d, rata)

                        isplaceno += rata
                    Next
            End Select

            ' The total is the sum of the generated installments in n2 format, and the title shows
            ' how many there were.
            CalcLblUkupno.Text = Format(isplaceno, "n2")
            CalcLblUkupnoTitle.Text = "Ukupno (rate: " & broj_rata & ")"
            CalcGrid.DataSource = CalcTB

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking, so any change of either option sets
    ''' that option's mode.
    ''' </summary>
    Private Sub chk_calc_iznos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_calc_iznos.CheckedChanged
        VrstaKalkulacije = eVrstaKalkulacije.KALKULIRAJ_IZNOS_RATE
    End Sub

    Private Sub chk_calc_broj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_calc_broj.CheckedChanged
        VrstaKalkulacije = eVrstaKalkulacije.KALKULIRAJ_BROJ_RATA
    End Sub

    Private Sub pb_calc_kalkuliraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_calc_kalkuliraj.Click
        KalkulirajRate()
    End Sub

    ''' <summary>
    ''' One handler serves both CalcEdit and pb_zatvaranje button clicks; either one only recomputes
    ''' the schedule.
    ''' </summary>
    Private Sub CalcEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles CalcEdit.ButtonClick, pb_zatvaranje.ButtonClick
        KalkulirajRate()
    End Sub

#End Region

End Class
