''' <summary>
''' Calculates interest for each debt in DugovnaLista using the dated rates in KamatnaLista. Each
''' rate applies from its date until the day before the next rate.
''' </summary>
Public Class ObracunKamata
    'samo ovo je podložno teh varijablama

    'DugovnaLista - ID, DatumOd, DatumDo, Glavnica 
    Public Property KamatnaLista() As DataTable
    Public Property DugovnaLista() As DataTable
    Private ObracunKamateTB As DataTable

    ''' <summary>
    ''' One rate row from KamatnaLista. Oznaka1 and Tip1 keep the raw upper-cased codes for the
    ''' output rows; Oznaka and Tip drive the calculation.
    ''' </summary>
    Private Class Kamata
        Public Datum As DateTime
        Public Stopa As Decimal

        Public Oznaka As eOznaka = eOznaka.GODISNJA
        Public Tip As eTip = eTip.PROPORCIONALNA
        Public Pripis As Boolean = False
        Public Oznaka1 As String
        Public Tip1 As String
    End Class
    Private Enum eTip
        JEDNOSTAVNA
        KOMFORMNA
        PROPORCIONALNA
    End Enum
    Private Enum eOznaka
        GODISNJA
        MJESECNA
        DNEVNA
    End Enum

    Public Sub New()
        ObracunKamateTB = Nothing
    End Sub

    ''' <summary>
    ''' Columns are added only when the table is first created. An existing table only loses its
    ''' rows and keeps its columns.
    ''' </summary>
    Public Function InitializeKamataStructure() As DataTable
        If Not (DugovnaLista Is Nothing) Then
            DugovnaLista.Clear()
            Return DugovnaLista
        Else
            DugovnaLista = New DataTable
        End If
        With DugovnaLista
            .Columns.Add("id")
            .Columns.Add("datum_od", GetType(System.DateTime))
            .Columns.Add("datum_do", GetType(System.DateTime))
            .Columns.Add("glavnica", GetType(System.Decimal))
            .Columns.Add("kamata", GetType(System.Decimal))
            .Columns.Add("opis")
            .Columns.Add("dug_pot", GetType(System.Int16))
        End With
        Return DugovnaLista
    End Function
    Public Function ClearKamataStructure() As DataTable
        If (DugovnaLista Is Nothing) Then
            InitializeKamataStructure()
        End If
        DugovnaLista.Clear()
        Return DugovnaLista
    End Function
    ''' <summary>
    ''' Values are passed in the same order as the columns created in InitializeKamataStructure.
    ''' </summary>
    Public Function AddKamataStructureRow(ByVal ID As String, ByVal DatumOd As DateTime, ByVal DatumDo As DateTime, ByVal Glavnica As Decimal, ByVal Kamata As Decimal, Optional ByVal Opis As String = "", Optional ByVal DugPot As Integer = 0) As DataRow
        If (DugovnaLista Is Nothing) Then
            InitializeKamataStructure()
        End If
        Dim dr As DataRow
        dr = JalnoRo.Functions.Functions.AddDataRow(DugovnaLista, ID, DatumOd, DatumDo, Glavnica, Kamata, Opis, DugPot)
        Return dr
    End Function
    ''' <summary>
    ''' Runs the full calculation again on every call. A missing list or no result rows gives 0.
    ''' </summary>
    Public Function GetKamataSum() As Decimal
        Dim tbKamata As DataTable
        Dim ObrKam As DataRow
        Dim DecSum As Decimal
        tbKamata = GetKamata()
        If tbKamata Is Nothing Then Return 0
        If tbKamata.Rows.Count <= 0 Then Return 0 'nema izračuna
        DecSum = 0
        For Each ObrKam In tbKamata.Rows
            DecSum = DecSum + ObrKam("kamata")
        Next
        Return DecSum
    End Function
    ''' <summary>
    ''' Builds a new result table on every call and replaces the previous one. Returns Nothing until
    ''' both lists are set.
    ''' </summary>
    Public Function GetKamata() As DataTable
        If (KamatnaLista Is Nothing) OrElse (DugovnaLista Is Nothing) Then
            Return Nothing
        End If
        ObracunKamateTB = New DataTable

        Dim kam As Kamata
        Dim kamdatumod As DateTime, kamdatumdo As DateTime
        With ObracunKamateTB.Columns
            .Add("id", GetType(System.Int32))
            .Add("poz", GetType(System.Int32))
            .Add("opis")
            .Add("datum_od", GetType(System.DateTime))
            .Add("datum_do", GetType(System.DateTime))
            .Add("dana", GetType(System.Int32))
            .Add("glavnica", GetType(System.Decimal))
            .Add("kamata", GetType(System.Decimal))
            .Add("oznaka")
            .Add("oznaka1")
            .Add("stopa", GetType(System.Decimal))
            .Add("tip")
            .Add("tip1")
        End With
        Dim GodinaNula As Integer
        Dim brojdana As Integer
        Dim brojdanaGodina As Integer
        Dim brojDanaMjesec As Integer
        Dim brojac As Integer
        Dim KamList As Collection
        Dim kamPomocna As Kamata
        Dim DatumOd As DateTime
        Dim DatumDo As DateTime
        Dim Glavnica As Decimal
        Dim KamSum As Decimal
        Dim KamatSum As Decimal
        GodinaNula = 0
        brojdanaGodina = 0
        brojDanaMjesec = 0
        KamList = Nothing
        DatumOd = Nothing
        DatumDo = Nothing
        Glavnica = Nothing
        KamatSum = Nothing
        brojac = 0
        kamPomocna = Nothing
        KamSum = Nothing
        kamdatumod = Nothing
        kamdatumdo = Nothing
        kam = Nothing
        ' Interval is not reset per debt, so "poz" numbers keep counting across all debts.
        Dim Interval As Integer = 0
        Dim za_opis As String = ""
        Dim za_id As Int32 = 0
        For Each DugRow As DataRow In DugovnaLista.Rows
            'obračunaj kamate za DugovnaLista
            KamatSum = Nothing
            KamSum = Nothing
            za_opis = JalnoRo.Functions.Functions.DBNullStr(DugRow("opis"))
            za_id = DugRow("id")
            ' A debt with zero principal produces no rows.
            If Not (DugRow("glavnica") = 0) Then  'nema glavnice ne treba se obračunavati
                Glavnica = DugRow("glavnica") 'dohvati iznos u valuti
                DatumOd = DugRow("datum_od") 'dug od
                ' The debt is split into calendar years so that yearly rates divide by that year's
                ' length, 365 or 366 days.
                For GodinaNula = Year(DugRow("datum_od")) To Year(DugRow("datum_do"))
                    'datumi u jedoj godini
                    If DateTime.IsLeapYear(GodinaNula) Then
                        brojdanaGodina = 366
                    Else
                        brojdanaGodina = 365
                    End If
                    If Year(DugRow("datum_od")) = GodinaNula Then
                        DatumOd = DugRow("datum_od")
                    Else
                        ' In a later year, DatumDo still holds 31.12 of the previous year, so the
                        ' new piece starts on 1.1.
                        DatumOd = DatumDo.AddDays(1)
                    End If
                    If Year(DugRow("datum_do")) = GodinaNula Then
                        DatumDo = DugRow("datum_do")
                    Else
                        ' DateValue parses "31.12.yyyy" with the current culture, so this needs a
                        ' day-first date format.
                        DatumDo = DateValue("31.12." & GodinaNula)
                    End If
                    KamList = KamateZaRazdoblje(DatumOd, DatumDo)
                    ' With no rate on or before the start date, this year gets no rows. Later years
                    ' and later debts still do.
                    If KamList Is Nothing Then 'nema kamate u razdoblju
                        Continue For
                    End If
                    brojac = 0
                    Dim i As Integer
                    For i = 1 To KamList.Count
                        Interval += 1
                        kam = DirectCast(KamList.Item(i), Kamata)
                        If (i < KamList.Count) Then
                            ' Each rate's segment ends the day before the next rate starts. The
                            ' last segment ends at the debt end or at 31.12.
                            DatumDo = DirectCast(KamList.Item(i + 1), Kamata).Datum.AddDays(-1) 'next after  a day before
                        Else
                            If Year(DugRow("datum_do")) = GodinaNula Then
                                DatumDo = DugRow("datum_do")
                            Else
                                DatumDo = DateValue("31.12." & GodinaNula)
                            End If
                        End If
                        'period u rasponu pojedine kamatne stope
                        Select Case kam.Tip
                            Case eTip.JEDNOSTAVNA
                                Select Case kam.Oznaka
                                    Case eOznaka.GODISNJA
                                        brojdana = DateDiff(DateInterval.Day, DatumOd, DatumDo) + 1
                                        ' Simple yearly interest on the day share of the year. 10%
                                        ' on 1000 for 73 of 365 days gives 0.1 * 0.2 * 1000 =
                                        ' 20.00. Math.Round on Decimal rounds midpoints to even.
                                        KamSum = Math.Round(kam.Stopa / 100 * (brojdana / brojdanaGodina) * Glavnica, 2)
                                        KamatSum += KamSum
                                        AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                    Case eOznaka.MJESECNA
                                        'periodi po mjesecima
                                        For Each SelMjesec As DateTime In GetMjesecList(DatumOd, DatumDo)
                                            brojDanaMjesec = Date.DaysInMonth(SelMjesec.Year, SelMjesec.Month)
                                            If DatumOd.Month = SelMjesec.Month AndAlso DatumOd.Year = SelMjesec.Year Then
                                                'prvi mjesec
                                                brojdana = brojDanaMjesec - DatumOd.Day + 1
                                            Else
                                                If DatumDo.Month = SelMjesec.Month AndAlso DatumDo.Year = SelMjesec.Year Then
                                                    brojdana = DatumDo.Day
                                                Else
                                                    brojdana = brojDanaMjesec
                                                End If
                                            End If
                                            ' A segment inside a single month uses its own day
                                            ' span instead of the first- or last-month counts.
                                            If DatumOd.Year = DatumDo.Year AndAlso DatumOd.Month = DatumDo.Month Then
                                                'isti mjeseci
                                                brojdana = DatumDo.Day - DatumOd.Day + 1
                                            End If
                                            ' 1% monthly on 1000 for 17 of 31 days gives 0.01 *
                                            ' 17/31 * 1000 = 5.48. Each month's row records the
                                            ' segment's dates, not the month's.
                                            KamSum = Math.Round(kam.Stopa / 100 * (brojdana / brojDanaMjesec) * Glavnica, 2)
                                            AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                            KamatSum += KamSum
                                        Next
                                        DatumOd = DatumDo.AddDays(1)
                                    Case eOznaka.DNEVNA 'kamate na dane
                                        brojdana = DateDiff(DateInterval.Day, DatumOd, DatumDo) + 1
                                        ' The daily rate is multiplied by the day count, so 0.1%
                                        ' on 1000 for 30 days gives 30.00.
                                        KamSum = Math.Round((kam.Stopa / 100) * brojdana * Glavnica, 2)
                                        AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                        KamatSum += KamSum
                                        DatumOd = DatumDo.AddDays(1)
                                End Select
                            Case eTip.KOMFORMNA
                                Select Case kam.Oznaka
                                    Case eOznaka.GODISNJA
                                        brojdana = DateDiff(DateInterval.Day, DatumOd, DatumDo) + 1
                                        ' Conformal yearly interest. 10% on 1000 for 365 of 365
                                        ' days gives 100.00; for half the year, 1000 * (1.1^0.5 -
                                        ' 1) = 48.81.
                                        KamSum = Math.Round(((1 + (kam.Stopa / 100)) ^ (brojdana / brojdanaGodina) - 1) * Glavnica, 2)
                                        AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                        KamatSum += KamSum
                                        ' The interest is added to the principal, so later
                                        ' segments and years compound on it.
                                        Glavnica += KamSum
                                    Case eOznaka.MJESECNA
                                        'periodi po mjesecima
                                        For Each SelMjesec As DateTime In GetMjesecList(DatumOd, DatumDo)
                                            brojDanaMjesec = Date.DaysInMonth(SelMjesec.Year, SelMjesec.Month)
                                            If DatumOd.Month = SelMjesec.Month AndAlso DatumOd.Year = SelMjesec.Year Then
                                                'prvi mjesec
                                                brojdana = brojDanaMjesec - DatumOd.Day + 1
                                            Else
                                                If DatumDo.Month = SelMjesec.Month AndAlso DatumDo.Year = SelMjesec.Year Then
                                                    brojdana = DatumDo.Day
                                                Else
                                                    brojdana = brojDanaMjesec
                                                End If
                                            End If
                                            If DatumOd.Year = DatumDo.Year AndAlso DatumOd.Month = DatumDo.Month Then
                                                'isti mjeseci
                                                brojdana = DatumDo.Day - DatumOd.Day + 1
                                            End If
                                            KamSum = Math.Round(kam.Stopa / 100 * (brojdana / brojDanaMjesec) * Glavnica, 2)
                                            AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                            KamatSum += KamSum
                                            ' Each month's interest increases the principal used
                                            ' for the next month.
                                            Glavnica += KamSum
                                        Next
                                        DatumOd = DatumDo.AddDays(1)
                                    Case eOznaka.DNEVNA 'kamate na dane
                                        brojdana = DateDiff(DateInterval.Day, DatumOd, DatumDo) + 1
                                        ' One row per day. Each day's interest is added to the
                                        ' principal before the next day. 0.1% on 1000 gives 1.00,
                                        ' then 1001 * 0.001 rounds to 1.00.
                                        For d As Integer = 1 To brojdana
                                            KamSum = Math.Round(kam.Stopa / 100 * 1 * Glavnica, 2)
                                            AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                            KamatSum += KamSum
                                            Glavnica += KamSum
                                        Next
                                        DatumOd = DatumDo.AddDays(1)
                                End Select
                            Case eTip.PROPORCIONALNA
                                Select Case kam.Oznaka
                                    Case eOznaka.GODISNJA
                                        brojdana = DateDiff(DateInterval.Day, DatumOd, DatumDo) + 1
                                        ' The day share of the yearly rate, as in the simple
                                        ' yearly case. The principal is not increased, so every
                                        ' segment uses the debt's original amount.
                                        KamSum = Math.Round(kam.Stopa / 100 * (brojdana / brojdanaGodina) * Glavnica, 2)
                                        AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                        KamatSum += KamSum
                                    Case eOznaka.MJESECNA
                                        'periodi po mjesecima
                                        For Each SelMjesec As DateTime In GetMjesecList(DatumOd, DatumDo)
                                            brojDanaMjesec = Date.DaysInMonth(SelMjesec.Year, SelMjesec.Month)
                                            If DatumOd.Month = SelMjesec.Month AndAlso DatumOd.Year = SelMjesec.Year Then
                                                'prvi mjesec
                                                brojdana = brojDanaMjesec - DatumOd.Day + 1
                                            Else
                                                If DatumDo.Month = SelMjesec.Month AndAlso DatumDo.Year = SelMjesec.Year Then
                                                    brojdana = DatumDo.Day
                                                Else
                                                    brojdana = brojDanaMjesec
                                                End If
                                            End If
                                            If DatumOd.Year = DatumDo.Year AndAlso DatumOd.Month = DatumDo.Month Then
                                                'isti mjeseci
                                                brojdana = DatumDo.Day - DatumOd.Day + 1
                                            End If
                                            KamSum = Math.Round(kam.Stopa / 100 * (brojdana / brojDanaMjesec) * Glavnica, 2)
                                            AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                            KamatSum += KamSum
                                        Next
                                        DatumOd = DatumDo.AddDays(1)
                                    Case eOznaka.DNEVNA
                                        brojdana = DateDiff(DateInterval.Day, DatumOd, DatumDo) + 1
                                        KamSum = Math.Round(kam.Stopa / 100 * brojdana * Glavnica, 2)
                                        AddObracun(za_id, Interval, za_opis, DatumOd, DatumDo, brojdana, Glavnica, KamSum, kam)
                                        KamatSum += KamSum
                                        DatumOd = DatumDo.AddDays(1)
                                End Select
                        End Select
                        ' Moves the start only between rates. After the last rate, the year loop
                        ' sets the next start.
                        If i < KamList.Count Then
                            DatumOd = DatumDo.AddDays(1)
                        End If
                    Next
                Next
            End If

        Next
        Return ObracunKamateTB
    End Function
    Private Sub AddObracun(ByVal ID As Integer, ByVal Poz As Integer, ByVal Opis As String, ByVal DatumOd As DateTime, ByVal DatumDo As DateTime, ByVal Dana As Integer, ByVal Glavnica As Decimal, ByVal KamataIznos As Decimal, ByVal cKamata As Kamata)
        Dim dr As DataRow = ObracunKamateTB.NewRow
        dr("id") = ID
        dr("poz") = Poz
        dr("opis") = Opis
        dr("datum_od") = DatumOd
        dr("datum_do") = DatumDo
        dr("dana") = Dana
        dr("glavnica") = Glavnica
        dr("kamata") = KamataIznos
        dr("oznaka") = cKamata.Oznaka
        dr("oznaka1") = cKamata.Oznaka1
        dr("stopa") = cKamata.Stopa
        dr("tip") = cKamata.Tip
        dr("tip1") = cKamata.Tip1
        ObracunKamateTB.Rows.Add(dr)
    End Sub
    'strukture kamata u glavne kategorije u razdoblju 
    Private Function KamateZaRazdoblje(ByVal DatumOd As DateTime, ByVal DatumDo As DateTime) As Collection
        Dim KamColl As New Collection
        Dim d As DateTime = DateValue("01.01.1960")
        Dim k As ObracunKamata.Kamata = Nothing
        ' The second loop reads the rows sorted by date, so later rates are added in date order.
        KamatnaLista.DefaultView.Sort = "datum asc"
        For Each row As DataRow In KamatnaLista.Rows
            ' Keeps the latest date on or before DatumOd, whatever the row order. Dates on or
            ' before 1.1.1960 are never picked.
            If row("datum") > d AndAlso row("datum") <= DatumOd Then
                d = row("datum")
                k = PretvoriKamatu(row)
            End If
        Next
        If k Is Nothing Then Return Nothing 'nema kamate
        'prvu dodaj ar
        KamColl.Add(k)
        'pa onda surečem ostale
        For Each row As DataRow In KamatnaLista.Select("", "datum asc")
            ' Only rates dated after the starting rate begin new segments. A rate with the same
            ' date as the starting rate is left out.
            If row("datum") > k.Datum AndAlso row("datum") <= DatumDo Then
                KamColl.Add(PretvoriKamatu(row))
            End If
        Next
        Return KamColl
    End Function
    Private Function PretvoriKamatu(ByRef KamatnaListaRow As DataRow) As ObracunKamata.Kamata
        Dim nk As New ObracunKamata.Kamata
        With nk
            .Datum = KamatnaListaRow("datum")
            .Stopa = KamatnaListaRow("stopa")
            .Pripis = JalnoRo.Functions.Functions.DBNullBool(KamatnaListaRow("pripis"))
            .Oznaka1 = UCase(KamatnaListaRow("oznaka"))
            .Tip1 = UCase(KamatnaListaRow("tip"))
            ' An unknown period code keeps the GODISNJA default.
            Select Case UCase(KamatnaListaRow("oznaka"))
                Case "G" : .Oznaka = eOznaka.GODISNJA
                Case "M" : .Oznaka = eOznaka.MJESECNA
                Case "D" : .Oznaka = eOznaka.DNEVNA
            End Select
            Select Case UCase(KamatnaListaRow("tip"))
                Case "J" : .Tip = eTip.JEDNOSTAVNA
                Case "K" : .Tip = eTip.KOMFORMNA
                ' Any type code other than J or K is treated as proportional.
                Case Else : .Tip = eTip.PROPORCIONALNA
            End Select
        End With
        Return nk
    End Function
    ''' <summary>
    ''' Returns the first day of every month from DatumOd's month to DatumDo's month, inclusive,
    ''' across year boundaries. Returns an empty collection if DatumDo is in an earlier year than
    ''' DatumOd.
    ''' </summary>
    Public Function GetMjesecList(ByVal DatumOd As DateTime, ByVal DatumDo As DateTime) As Collection
        Dim prviMj, drugiMj As Integer
        prviMj = 0
        drugiMj = 0
        GetMjesecList = New Collection
        Dim x As Integer
        For x = DatumOd.Year To DatumDo.Year
            If DatumOd.Year = x Then
                prviMj = DatumOd.Month
            Else
                prviMj = 1
            End If
            If DatumDo.Year = x Then
                drugiMj = DatumDo.Month
            Else
                drugiMj = 12
            End If
            For y As Integer = prviMj To drugiMj
                ' "d.m.yyyy" is parsed with the current culture, so this needs a day-first date
                ' format.
                GetMjesecList.Add(DateValue("1." & y & "." & x))
            Next
        Next
    End Function
End Class
