' Lists interest calculations (create, open, delete) and rebuilds a calculation's items from its
' payments. IzracunajKamate is the core: it deletes all interest rows and principal credit rows,
' adds a temporary payment dated at the simulation date, then for each payment and each closing id
' applies money to interest items, charges interest on unpaid principal up to the payment date,
' and finally closes principal. ZatvoriKamatuUplatom and the principal loop share one pattern:
' walk debit rows in order until their running total passes what is already credited, then credit
' the gap. Results live in the shared tables ObracunStavkaTB, ObracunUplataTB and ObracunKamataTB,
' and IspisiUkupno refreshes the totals shown.
Imports System.Data.SqlClient

Imports JalnoRo.Functions

Partial Public Class frmMainForm
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Kamate "

	Public Sub NewItem()

		Try
			' The mode is set before loading so LoadObracun opens an empty calculation for
			' insertion.
			ActionMode = eActionMode.INSERT
			LoadObracun(False, Nothing)
		Catch ex As Exception
			Message(ex, "")
		End Try

	End Sub

	Public Sub OpenItem()

		Try
			' Opening needs a selected row; with none the mode is left unchanged.
			If KamataView.SelectedRowsCount <= 0 Then Exit Sub
			ActionMode = eActionMode.UPDATE
			LoadObracun(False, Nothing)
		Catch ex As Exception
			Message(ex, "")
		End Try

	End Sub

	Public Sub DeleteItem()

		Dim i As Integer
		Dim GlavaList As String()
		Dim GlavaId As String

		Try
			If KamataView.SelectedRowsCount <= 0 Then Exit Sub
			' The default button is No, so pressing Enter on the prompt cancels the delete.
			If MsgBox("Obrisati označeni obračun kamata?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, APP_NASLOV) <> MsgBoxResult.Yes Then Exit Sub
			GlavaList = GetGridViewListArray(KamataView, "id", True)
			i = 0
			' Each selected head id gets its own transaction, so ids already committed stay
			' deleted if a later one fails; the rollback in the handler covers only the id in
			' progress.
			For Each GlavaId In GlavaList
				i = GetGridViewRowIndex(KamataView, GlavaId, "id")
				Common.BeginTransaction()
				' Child rows (interest details, then items) are deleted before the head row that
				' they reference by obracun_glava_id.
				Common.DeleteDataRows("interest_obracun_kamate", "obracun_glava_id=" & GlavaId)
				Common.DeleteDataRows("interest_obracun_stavka", "obracun_glava_id=" & GlavaId)
				Common.DeleteDataRows("interest_obracun_glava", "id=" & GlavaId)
				' The grid row is removed inside the transaction, after the database deletes have
				' succeeded.
				KamataView.DeleteRow(i)
				Common.CommitTransaction()

			Next

		Catch ex As Exception
			Common.RollbackTransaction()
			Message(ex, "")
		End Try

	End Sub

	''' <summary>
	''' Adds the image column when missing and sets a lock image on every non-deleted row; returns
	''' Nothing if no table is given.
	''' </summary>
	Private Function DrawGridGraphics(ByRef tb As DataTable) As DataTable

		Dim row As DataRow

		If tb Is Nothing Then Exit Function
		If tb.Columns("image") Is Nothing Then
			tb.Columns.Add("image", GetType(Object))
		End If

		For Each row In tb.Rows
			If row.RowState <> DataRowState.Deleted Then
				DrawGridGraphics(row)
			End If
		Next

		Return tb

	End Function

	Private Function DrawGridGraphics(ByRef row As DataRow) As DataRow

		If row Is Nothing Then Exit Function
		If row.Table.Columns("image") Is Nothing Then
			row.Table.Columns.Add("image", GetType(Object))
		End If

		' Only rows whose calculation date is locked get the lock image; all others get an empty
		' cell.
		If DBNullBool(row("datum_obracuna_zakljucan")) = True Then
			row("image") = bLock
		Else
			row("image") = Nothing
		End If

		Return row

	End Function

	Private Sub KamataView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KamataView.KeyDown
		If e.KeyCode = Keys.Return Then
			Me.OpenItem()
		End If
		If e.KeyCode = Keys.Delete Then
			Me.DeleteItem()
		End If
	End Sub

	Private Sub KamataView_Layout(ByVal sender As Object, ByVal e As EventArgs) Handles KamataView.Layout
		' Any layout change in the grid is saved under this fixed key, so the column setup
		' persists between sessions.
		SaveLayoutToXML(KamataView, "InterestTable_ObracunKamata")
	End Sub

	Private Sub KamataView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KamataView.MouseDown
		' A left double click opens the calculation, the same as pressing Enter.
		If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Clicks = 2 Then OpenItem()
	End Sub

#End Region

#Region " Web "

	Private Sub pb_jalnoro_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_jalnoro.ItemClick
		Me.OpenWebPage()
	End Sub

	Private Sub pb_jalnoro_autorsko_pravo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_jalnoro_autorsko_pravo.ItemClick
		Me.OpenWebPage()
	End Sub

	Private Sub OpenWebPage()

		Try
			' Starts the address with the system's default handler; any failure is reported
			' through Message instead of propagating.
			System.Diagnostics.Process.Start("http://www.vendor.example")
		Catch ex As Exception
			Message(ex, "")
		End Try

	End Sub

#End Region

#Region "mise"

	Private Sub text_search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles text_search.KeyDown

		If e.KeyCode = Keys.Return Then
			Me.Trazi()
		End If
	End Sub

#End Region

#Region "obracun kamata"

	''' <summary>
	''' Splits each item's amount into the duguje column when dug_pot is 0 and into potrazuje
	''' otherwise, clearing both first so a row never shows both; nothing runs while duguje is
	''' read-only.
	''' </summary>
	Private Sub SrediObracunStavka()

		Dim row As DataRow

		If ObracunStavkaTB.Columns("duguje").ReadOnly Then Exit Sub

		For Each row In ObracunStavkaTB.Rows
			If row.RowState = DataRowState.Deleted Then Continue For
			row("duguje") = DBNull.Value
			row("potrazuje") = DBNull.Value
			If row("dug_pot") = 0 Then
				row("duguje") = row("iznos")
			Else
				row("potrazuje") = row("iznos")
			End If
		Next

	End Sub

	Private Sub ClearFakeUplata()

		Dim row As DataRow = Nothing
		Dim i As Integer

		' Iterates backwards because deleting a newly added row removes it from the collection,
		' which would shift later indices in a forward loop.
		For i = ObracunUplataTB.Rows.Count - 1 To 0 Step -1
			row = ObracunUplataTB.Rows(i)
			If row.RowState = DataRowState.Deleted Then Continue For
			If DBNullBool(row("fake")) = True Then ObracunUplataTB.Rows(i).Delete()
		Next


	End Sub

	''' <summary>
	''' Adds a temporary payment dated at the simulation date; IzracunajKamate uses it only to
	''' charge interest up to that date. It is skipped for interest and principal closing and
	''' removed again by ClearFakeUplata, so its amount only has to be positive.
	''' </summary>
	Private Sub MakeFakeUplata()

		Dim row As DataRow = ObracunUplataTB.NewRow

		row("datum") = GetDatumSimulacije()
		row("fake") = True
		row("iznos") = 999999999999
		ObracunUplataTB.Rows.Add(row)


	End Sub

	''' <summary>
	''' Returns the simulation date chosen in the editor, or today when the editor is empty.
	''' </summary>
	Private Function GetDatumSimulacije() As Date

		If Is_Nothing(simulacija_datum.EditValue) Then
			Return Now.Date
		Else
			Return simulacija_datum.DateTime.Date
		End If

	End Function

	''' <summary>
	''' Gives every non-deleted item lacking a positive new_id a unique number above the current
	''' maximum; for example new_id values 3, empty, 5 and 0 yield max 5, so the empty row gets 6
	''' and the 0 row gets 7.
	''' </summary>
	Private Sub SetStavkaVirtualID()

		Dim MaxID As Integer = 0
		Dim row As DataRow


		For Each row In ObracunStavkaTB.Rows
			If row.RowState = DataRowState.Deleted Then Continue For
			If DBNullLong(row("new_id")) > MaxID Then MaxID = DBNullLong(row("new_id"))
		Next

		For Each row In ObracunStavkaTB.Rows
			If row.RowState = DataRowState.Deleted Then Continue For
			If TypeOf row("new_id") Is DBNull OrElse row("new_id") <= 0 Then
				MaxID = MaxID + 1
				' When the column is read-only the counter still advances but no value is written.
				If Not ObracunStavkaTB.Columns("new_id").ReadOnly Then row("new_id") = MaxID

			End If
		Next

	End Sub

	Private Sub IzracunajKamate()

		Dim Uplata As Decimal
		Dim UplataDatum As Date
		Dim DugSum As Decimal
		Dim PotrazujeSum As Decimal
		Dim KamataIznos As Decimal
		Dim DugStavkaIznos As Decimal
		Dim DatumOd As Date
		Dim DatumSimulacije As Date
		Dim RowUplata As DataRow
		Dim Poz As Integer = 0
		Dim ObrKamata As ObracunKamata
		Dim KamataOpis As String
		Dim ObracunStavkaRow As DataRow
		Dim KamatnaLista As DataTable
		Dim KamataList As DataTable
		Dim UplataFake As Boolean
		Dim RowObrKamata As DataRow = Nothing
		Dim ZatvaranjeID As Integer = 0

		Dim KamataSQL As String
		Dim ZatvaranjeList As String()
		Dim i, j As Integer
		Dim RowZatvaranje As DataRow
		Dim temp_zatvaranje_id As String
		Dim UplataOpis As String

		Try

			' Nothing is recalculated until the calculation has been loaded.
			If Not ObracunInitialized Then Exit Sub

			'clear kamate table
			If ObracunKamataTB IsNot Nothing Then
				' Backward order keeps indices valid while rows are deleted.
				For i = ObracunKamataTB.Rows.Count - 1 To 0 Step -1
					ObracunKamataTB.Rows(i).Delete()
				Next
			End If

			ObracunStavkaRow = Nothing
			'remove old kamate
			If ObracunStavkaTB IsNot Nothing Then
				For j = ObracunStavkaTB.Rows.Count - 1 To 0 Step -1
					ObracunStavkaRow = ObracunStavkaTB.Rows(j)
					If ObracunStavkaRow.RowState = DataRowState.Deleted Then Continue For
					' Interest rows (K) and principal credits (G with dug_pot 1) are regenerated
					' from the payments below, so all of them are dropped first; principal debits
					' stay.
					If ObracunStavkaRow("vrsta") = "K" OrElse (ObracunStavkaRow("vrsta") = "G" AndAlso ObracunStavkaRow("dug_pot") = 1) Then ObracunStavkaTB.Rows(j).Delete()
				Next
				ClearFakeUplata()
			End If

			IspisiUkupno()

			' With no interest table chosen, the old results stay cleared and only the totals are
			' refreshed.
			If KamataGlava.EditValue Is Nothing OrElse TypeOf KamataGlava.EditValue Is DBNull Then Exit Sub

			ObrKamata = New ObracunKamata
			KamatnaLista = Nothing

			' Rates are ordered by date so ObracunKamata can walk the rate periods in order.
			KamataSQL = " SELECT id, datum, stopa, oznaka, tip, pripis  FROM interest_kamata_stavka WHERE kamata_glava_id=" & DBNullStr(Me.KamataGlava.EditValue) & " ORDER BY datum ASC "
			KamatnaLista = Common.GetDataTable(KamataSQL)

			'make fake uplata
			MakeFakeUplata()

			Uplata = 0
			UplataDatum = Nothing
			Poz = 0
			DugSum = 0
			PotrazujeSum = 0
			DugStavkaIznos = 0
			KamataList = Nothing
			KamataIznos = 0
			UplataFake = False
			KamataOpis = ""
			DatumSimulacije = GetDatumSimulacije()
			UplataOpis = ""

			' Virtual ids are assigned before allocation because generated interest rows and
			' credits reference debit rows by new_id.
			SetStavkaVirtualID()

			'fill obracun zatvaranjeID
			ReDim ZatvaranjeList(ObracunZatvaranjeTB.Rows.Count)

			j = 0
			' Closing ids are taken in poz order; the array has one slot more than the row count
			' so a trailing empty entry can follow.
			For Each RowZatvaranje In ObracunZatvaranjeTB.Select("", "poz ASC")
				ZatvaranjeList(j) = RowZatvaranje("zatvaranje_id").ToString
				j = j + 1
			Next

			'simulacija
			ZatvaranjeList(j) = "" 'last uplata bez zatvaranja


			'for each uplata
			For Each RowUplata In ObracunUplataTB.Rows
				If RowUplata.RowState = DataRowState.Deleted Then Continue For

				Uplata = RowUplata("iznos")
				UplataDatum = RowUplata("datum")
				UplataOpis = DBNullStr(RowUplata("opis"))
				UplataFake = DBNullBool(RowUplata("fake"))

				For Each temp_zatvaranje_id In ZatvaranjeList

					'zatvaranje_id
					If temp_zatvaranje_id <> "" Then
						ZatvaranjeID = CInt(temp_zatvaranje_id)
					Else
						ZatvaranjeID = 0
					End If

					' Temporary payments never close interest, so they produce no credit rows.
					If Not UplataFake Then
						Uplata = ZatvoriKamatuUplatom("K", Uplata, UplataDatum, Poz, UplataOpis, ZatvaranjeID)
					End If

					If Uplata > 0 Then 'ako ima jos novca ide probijati po stavkamma


						' Sums include only principal rows up to the payment date for the current
						' closing id.
						DugSum = GetObracunDugSum("G", UplataDatum, ZatvaranjeID, True)
						PotrazujeSum = GetObracunPotSum("G", UplataDatum, ZatvaranjeID, True)

						If DugSum > PotrazujeSum Then 'ako ima vec nesto zavrseno, protjera to kroz kamate

							Dim KamataSum As Decimal
							Dim temp_kamata_sum As Decimal

							DatumOd = Nothing
							KamataSum = 0
							KamataList = GetObracunDugTable("G", UplataDatum, ZatvaranjeID, True)

							If KamataList IsNot Nothing Then

								For Each ObracunStavkaRow In KamataList.Rows
									' Debit rows whose running total stays within the credited sum
									' are fully paid and earn no interest; the first row exceeding
									' it and all later ones carry an unpaid part. With debits 100
									' and 200 and 50 credited, the first row's unpaid part is 50
									' and the second's is 200.
									If KamataSum + ObracunStavkaRow("iznos") > PotrazujeSum Then

										'ako je nesto ostalo, onda to ide u obracun kamata za taj period
										KamataSum = KamataSum + ObracunStavkaRow("iznos")
										temp_kamata_sum = CDec(KamataSum - PotrazujeSum)

										' Raising the credited sum by the unpaid part keeps the
										' next row's comparison relative to its own share.
										PotrazujeSum = PotrazujeSum + temp_kamata_sum

										Poz = Poz + 1

										'racunanje kamata
										If DBNullBool(ObracunStavkaRow("obracun_kamate")) Then

											' Interest runs from the last date already covered for
											' this debit row up to the payment date.
											DatumOd = GetMaxObracunDugKamataDatum(UplataDatum, ObracunStavkaRow("new_id"))

											If UplataDatum > DatumSimulacije Then
												' The payment date is capped at the simulation date;
												' the capped value also applies to the later closing
												' steps for this payment.
												UplataDatum = DatumSimulacije
											End If

											ObrKamata.KamatnaLista = KamatnaLista
											' The helper is cleared each time so each interest row
											' covers exactly one debit row and period.
											ObrKamata.ClearKamataStructure()
											ObrKamata.AddKamataStructureRow(ObracunStavkaRow("new_id"), DatumOd, UplataDatum, temp_kamata_sum, 0, DBNullStr(ObracunStavkaRow("opis")), 0)
											KamataIznos = ObrKamata.GetKamataSum()


											If KamataIznos > 0 Then

												Poz = Poz + 1
												KamataOpis = "Kamata na " & DBNullStr(ObracunStavkaRow("opis")) & " iznosa " & Format(temp_kamata_sum, "n2") & " za razdoblje " & Format(DatumOd, "dd.MM.yyyy") & " do " & Format(UplataDatum, "dd.MM.yyyy")
												' The new interest row is a debit (dug_pot 0) linked
												' to its principal row through parent_id.
												ObracunInsert(ObracunStavkaRow("new_id"), "K", 0, UplataDatum, KamataIznos, KamataOpis, Nothing, 0, "", Poz, ZatvaranjeID)

												Dim KamataTableOID As DataTable
												KamataTableOID = ObrKamata.GetKamata()

												Dim kamataRow As DataRow = Nothing

												' Each calculated period row is copied into the
												' detail table, with parent_id pointing to that
												' row's id in the helper table.
												For Each RowObrKamata In KamataTableOID.Rows
													kamataRow = ObracunKamataTB.NewRow
													kamataRow("opis") = RowObrKamata("opis")
													kamataRow("datum_od") = RowObrKamata("datum_od")
													kamataRow("datum_do") = RowObrKamata("datum_do")
													kamataRow("dana") = RowObrKamata("dana")
													kamataRow("glavnica") = RowObrKamata("glavnica")
													kamataRow("kamata") = RowObrKamata("kamata")
													kamataRow("oznaka") = Trim(CStr(RowObrKamata("oznaka")))
													kamataRow("oznaka1") = Trim(CStr(RowObrKamata("oznaka1")))
													kamataRow("stopa") = RowObrKamata("stopa")
													kamataRow("tip") = Trim(CStr(RowObrKamata("tip")))
													kamataRow("tip1") = Trim(CStr(RowObrKamata("tip1")))
													kamataRow("poz") = RowObrKamata("poz")
													kamataRow("parent_id") = RowObrKamata("id")
													ObracunKamataTB.Rows.Add(kamataRow)
												Next

											End If

										End If
									Else

										KamataSum = KamataSum + ObracunStavkaRow("iznos")
									End If

								Next

							End If

							If Not UplataFake Then
								' A second pass lets the payment close the interest rows just
								' created before any principal is closed.
								Uplata = ZatvoriKamatuUplatom("K", Uplata, UplataDatum, Poz, UplataOpis, ZatvaranjeID)
							End If

						End If


					End If

					If Uplata > 0 AndAlso Not UplataFake Then

						DugSum = GetObracunDugSum("G", UplataDatum, ZatvaranjeID, True)
						PotrazujeSum = GetObracunPotSum("G", UplataDatum, ZatvaranjeID, True)

						'kad ima nesto i za uplatu onda probija glavnicu, but not if its fake

						If DugSum > PotrazujeSum Then

							DugStavkaIznos = 0
							KamataList = GetObracunDugTable("G", UplataDatum, ZatvaranjeID, True)

							' With no debit rows the loop moves on to the next closing id.
							If KamataList Is Nothing Then Continue For

							For Each ObracunStavkaRow In KamataList.Rows
								'ako ta uplata ulazi u sljedecu stavku 

								If DugStavkaIznos + ObracunStavkaRow("iznos") > PotrazujeSum AndAlso Uplata > 0 Then

									DugStavkaIznos = DugStavkaIznos + ObracunStavkaRow("iznos")
									If DugStavkaIznos - PotrazujeSum >= Uplata Then 'ako je nova stavka veca od uplate uplati toliko
										KamataIznos = Uplata
									Else 'ako je manja od uplate popuni toliko koliko fali 
										KamataIznos = DugStavkaIznos - PotrazujeSum
									End If

									PotrazujeSum = PotrazujeSum + KamataIznos
									Poz = Poz + 1
									ObracunInsert(ObracunStavkaRow("new_id"), "G", 1, UplataDatum, KamataIznos, DBNullStr(ObracunStavkaRow("opis")), Nothing, 0, "", Poz, ZatvaranjeID)
									Uplata = Uplata - KamataIznos

								Else
									DugStavkaIznos = DugStavkaIznos + ObracunStavkaRow("iznos")
								End If

								If Uplata <= 0 Then Exit For

							Next

						End If

					End If


				Next

				' Money left after all closing ids becomes a principal credit with parent 0 and no
				' closing id.
				If Uplata > 0 AndAlso Not UplataFake Then
					'ako je nesto ostalo a nema vise stavki
					ObracunInsert(0, "G", 1, UplataDatum, Uplata, "", Nothing, 0, "", Poz, 0)
				End If

			Next

			SetStavkaVirtualID()

			' Temporary payments are removed before totals are computed, so they never count as
			' paid money.
			ClearFakeUplata()

			IspisiUkupno()

			' The detail table is rebound so the grid shows the newly calculated periods.
			ObracunKamataGrid.DataSource = ObracunKamataTB

			Me.SrediObracunStavka()

		Catch ex As Exception
			Message(ex, "")
		End Try

	End Sub

	Private Sub IspisiUkupno()

		Dim DugSum As Decimal
		Dim DugKamataSum As Decimal
		Dim GlavnicaSum As Decimal
		Dim UplateSum As Decimal
		Dim OstatakSum As Decimal

		' Passing no date and UseZatvaranje False asks for totals over all rows rather than a
		' date-limited sum.
		DugSum = GetObracunDugSum("G", Nothing, 0, False)
		DugKamataSum = GetObracunDugSum("K", Nothing, 0, False)
		GlavnicaSum = DugSum + DugKamataSum

		UplateSum = GetSumUplata()

		OstatakSum = GlavnicaSum - UplateSum

		Dim Postotak As Decimal
		Postotak = 0
		If GlavnicaSum <> 0 Then
			' Example: principal 1000, interest 50 and payments 525 give 525/1050, shown as 50%,
			' with 525 remaining in red.
			Postotak = UplateSum / (DugSum + DugKamataSum)
		Else
			Postotak = 0
		End If

		Postotak = Postotak * 100
		Postotak = Math.Round(Postotak, 1, MidpointRounding.AwayFromZero)


		' The percentage is capped at 100 when payments exceed the debt; the remaining amount then
		' shows negative in blue.
		If Postotak > 100 Then
			Postotak = 100
		End If
		ObracunGlavnica.EditValue = DugSum
		Me.ObracunKamata.EditValue = DugKamataSum
		ObracunUplata.EditValue = UplateSum
		ObracunDug.EditValue = OstatakSum

		simulacija_glavnica.Text = Format(DugSum, "n2")
		simulacija_kamata.Text = Format(DugKamataSum, "n2")
		simulacija_dug.Text = Format(GlavnicaSum, "n2")
		simulacija_uplata.Text = Format(UplateSum, "n2")
		simulacija_ostatak.Text = Format(OstatakSum, "n2")

		If Postotak <> 0 Then
			simulacija_ostatak_postotak.Text = "(" & Format(Postotak, "0") & "%)"
		Else
			simulacija_ostatak_postotak.Text = ""
		End If


		If OstatakSum > 0 Then
			simulacija_ostatak.ForeColor = Color.Red
		ElseIf OstatakSum < 0 Then
			simulacija_ostatak.ForeColor = Color.Blue
		Else
			simulacija_ostatak.ForeColor = Color.Black
		End If

	End Sub

	Private Function GetSumUplata() As Decimal

		Dim UplateSum As Decimal = 0
		Dim RowUplata As DataRow

		' Payments marked deleted are skipped; any temporary payment still present would be
		' counted.
		For Each RowUplata In ObracunUplataTB.Rows
			If RowUplata.RowState = DataRowState.Deleted Then Continue For
			UplateSum = UplateSum + RowUplata("iznos")
		Next

		Return UplateSum

	End Function

	''' <summary>
	''' Applies a payment to interest debit rows in order, inserting a credit for each covered part,
	''' and returns the unpaid remainder; Pozicija is ByRef so the caller's position counter
	''' advances with every inserted row.
	''' </summary>
	Public Function ZatvoriKamatuUplatom(ByVal Vrsta As String, ByVal Uplata As Decimal, ByVal DatumUplate As Date, ByRef Pozicija As Integer, ByVal UplataOpis As String, ByVal ZatvaranjeID As Integer) As Decimal

		Dim DugSum As Decimal
		Dim PotrazujeSum As Decimal
		Dim ObracunStavkaRow As DataRow
		Dim UplataIznos As Decimal
		Dim TempDugStavka As Decimal
		Dim UplataTemp As Decimal
		Dim KamataList As DataTable

		UplataIznos = Uplata

		If UplataIznos > 0 Then

			DugSum = GetObracunDugSum(Vrsta, DatumUplate, ZatvaranjeID, True)
			PotrazujeSum = GetObracunPotSum(Vrsta, DatumUplate, ZatvaranjeID, True)
			UplataTemp = 0
			TempDugStavka = 0
			KamataList = Nothing

			If DugSum > PotrazujeSum Then

				TempDugStavka = 0

				' The debit table is always read for interest rows, whatever Vrsta is passed;
				' every caller here passes K.
				KamataList = GetObracunDugTable("K", DatumUplate, ZatvaranjeID, True)

				If KamataList Is Nothing Then Return UplataIznos

				For Each ObracunStavkaRow In KamataList.Rows
					'ako ta uplata ulazi u sljedecu stavku 
					If TempDugStavka + ObracunStavkaRow("iznos") > PotrazujeSum AndAlso UplataIznos > 0 Then

						TempDugStavka = TempDugStavka + ObracunStavkaRow("iznos")

						If TempDugStavka - PotrazujeSum >= UplataIznos Then 'ako je nova stavka veca od uplate uplati toliko
							UplataTemp = UplataIznos
						Else 'ako je manja od uplate popuni toliko koliko fali 
							UplataTemp = TempDugStavka - PotrazujeSum
						End If

						PotrazujeSum = PotrazujeSum + UplataTemp
						Pozicija = Pozicija + 1


						' The credit's parent_id is taken from the interest row's own parent_id,
						' so the credit links to the principal row rather than to the interest
						' row.
						ObracunInsert(ObracunStavkaRow("parent_id"), Vrsta, 1, DatumUplate, UplataTemp, UplataOpis, Nothing, 0, "", Pozicija, ZatvaranjeID)

						UplataIznos = UplataIznos - UplataTemp

					Else
						TempDugStavka = TempDugStavka + ObracunStavkaRow("iznos")
					End If

					If UplataIznos <= 0 Then Exit For

				Next

			End If

		End If

		Return UplataIznos

	End Function

	Public Function ObracunInsert(ByVal ParentID As Integer, ByVal Vrsta As String, ByVal DugPot As Integer, ByVal Datum As Date, ByVal Iznos As Decimal, ByVal Opis As String, _
	 Optional ByVal DatumOd As Date = Nothing, Optional ByVal Glavnica As Decimal = 0, Optional ByVal BrojRacuna As String = "", Optional ByVal Poz As Integer = 0, Optional ByVal ZatvaranjeID As Integer = 0) As DataRow

		Dim ObracunStavkaRow As DataRow

		ObracunStavkaRow = ObracunStavkaTB.NewRow

		' A negative ParentID leaves parent_id at its column default; 0 is stored as given.
		If ParentID >= 0 Then ObracunStavkaRow("parent_id") = ParentID

		ObracunStavkaRow("vrsta") = Vrsta
		ObracunStavkaRow("datum") = Datum
		ObracunStavkaRow("dug_pot") = DugPot
		' The interest start date of a new row equals its booking date, so later interest on this
		' row counts from there.
		ObracunStavkaRow("datum_kamate") = Datum
		ObracunStavkaRow("iznos") = Iznos
		ObracunStavkaRow("opis") = Opis
		ObracunStavkaRow("poz") = Poz

		' Closing id 0 or less is stored as DBNull, which is how the final closing pass stays
		' unassigned.
		If ZatvaranjeID <= 0 Then
			ObracunStavkaRow("zatvaranje_id") = DBNull.Value
		Else
			ObracunStavkaRow("zatvaranje_id") = ZatvaranjeID
		End If

		ObracunStavkaTB.Rows.Add(ObracunStavkaRow)

		ObracunInsert = ObracunStavkaRow

	End Function

	Public Function GetObracunDugSum(ByVal Vrsta As String, ByVal DatumUplate As Date, ByVal ZatvaranjeID As Integer, ByVal UseZatvaranje As Boolean) As Decimal

		' Debit sums pass dug_pot 0 to GetObracunSum; GetObracunPotSum passes 1 for credits.
		GetObracunDugSum = GetObracunSum(Vrsta, 0, DatumUplate, ZatvaranjeID, UseZatvaranje)

	End Function

	Public Function GetObracunPotSum(ByVal Vrsta As String, ByVal DatumUplate As Date, ByVal ZatvaranjeID As Integer, ByVal UseZatvaranje As Boolean) As Decimal

		GetObracunPotSum = GetObracunSum(Vrsta, 1, DatumUplate, ZatvaranjeID, UseZatvaranje)

	End Function


#End Region


End Class
