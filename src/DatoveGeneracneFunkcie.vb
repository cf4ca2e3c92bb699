Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class DatoveGeneracneFunkcie

    ''' <summary>
    ''' Links every journal entry to the balance row whose Rok and Mesiac match the year and month
    ''' of its Datum. Changes are committed once per balance row, so an error part way through
    ''' leaves earlier months already linked.
    ''' </summary>
    Public Shared Sub ZapisVazbuNaZostatok(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        Dim UnitWork As New UnitOfWorkDu(lAplikaciaData)

        Dim ZaxZostatky As XPCollection
        Dim ZaxDennik As XPCollection
        ZaxZostatky = New XPCollection(UnitWork, GetType(tDuZostatok))

        For Each item As tDuZostatok In ZaxZostatky
            ZaxDennik = New XPCollection(UnitWork, GetType(tDuDennik), CriteriaOperator.Parse(" GetYear([Datum])= ? and GetMonth([Datum]) = ?", item.Rok, item.Mesiac))
            If Not ZaxDennik Is Nothing Then
                For Each Zaznam As tDuDennik In ZaxDennik
                    Zaznam.ZaznamZostatok = item
                Next
            End If

            UnitWork.CommitChanges()
        Next
    End Sub
    'Generovanie automatickych udalosti u nastaveni opakujucich platieb
    Public Shared Sub GenerujAutoUdalosti(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        Dim UnitWork As New UnitOfWorkDu(lAplikaciaData)

        Dim ZaxUdalosti As XPCollection
        Dim ZaxZostatky As XPCollection
        Dim ZaxSablony As XPCollection
        Dim ZaxNaZmazanie As XPCollection
        ZaxZostatky = New XPCollection(UnitWork, GetType(tDuZostatok))
        ZaxUdalosti = New XPCollection(UnitWork, GetType(tDuDennik))
        ZaxSablony = New XPCollection(UnitWork, GetType(tDuMesacnaPlatba))


        Dim zaznam As tDuDennik = Nothing
        Dim pridatNovu As Boolean = False

        If ZaxSablony.Count > 0 Then
            For Each Sablona As tDuMesacnaPlatba In ZaxSablony


                Dim PocetVygenerovanych As Integer = 0
                ' Only templates whose validity range contains the current moment generate
                ' anything. Otherwise the count stays 0, and out-of-range entries are not cleaned
                ' up either.
                If Date.Compare(Now, Sablona.PlatnostOd) >= 0 And Date.Compare(Now, Sablona.PlatnostDo) <= 0 Then
                    ' Within one year: valid from month 3, now month 6, gives 6 - 3 + 1 = 4 months
                    ' (3, 4, 5, 6).
                    PocetVygenerovanych = Now.Month - Sablona.PlatnostOd.Month + 1 'ukaze ze za osetrly mesiac treba vygenorvat takato cislu [Prihodny mesiac -zaciatok platnosti +1]
                    If Now.Year <> Sablona.PlatnostOd.Year Then
                        ' Across a year boundary the count is larger than the months elapsed.
                        ' Start in month 11 of the previous year and now month 2 gives 2 + 12 =
                        ' 14. The date check below drops the months that fall after now.
                        PocetVygenerovanych = Now.Month + (Now.Year - Sablona.PlatnostOd.Year) * 12
                    End If

                End If


                If PocetVygenerovanych > 0 Then
                    ' The start is anchored to day 1 so that AddMonths never clamps the day while
                    ' stepping.
                    Dim dtPrvyCyklus As Date = New Date(Sablona.PlatnostOd.Year, Sablona.PlatnostOd.Month, 1)
                    Dim dtPlatby As Date
                    Dim dtMesiac As Date
                    Dim denVMesiaci As Integer
                    Dim maxDayInMonth As Integer

                    For i As Integer = 0 To PocetVygenerovanych - 1
                        dtMesiac = dtPrvyCyklus.AddMonths(i)

                        denVMesiaci = 1
                        ' Day 0 in the template means the 1st of the month.
                        If Sablona.DenVMesiaci = 0 Then
                            denVMesiaci = 1
                        Else
                            maxDayInMonth = Date.DaysInMonth(dtMesiac.Year, dtMesiac.Month)
                            ' A day beyond the month end is clamped. Day 31 becomes 30 in April
                            ' and 28 or 29 in February.
                            If maxDayInMonth < Sablona.DenVMesiaci Then
                                denVMesiaci = maxDayInMonth
                            Else
                                denVMesiaci = Sablona.DenVMesiaci
                            End If

                        End If

                        dtPlatby = New Date(dtMesiac.Year, dtMesiac.Month, denVMesiaci)

                        ' Only dates up to now are generated, so a payment day later in the
                        ' current month waits for a later run.
                        If Date.Compare(dtPlatby, Now) <= 0 Then


                            pridatNovu = False
                            ' Entries of this template dated outside its validity range are
                            ' deleted, so shortening the range removes them on the next run.
                            ZaxNaZmazanie = New XPCollection(UnitWork, GetType(tDuDennik), CriteriaOperator.Parse("[MesacnaPlatba] = ? and ( [Datum]< ? or [Datum]> ?)", Sablona, Sablona.PlatnostOd, Sablona.PlatnostDo))
                            UnitWork.Delete(ZaxNaZmazanie)


                            ' At most one entry per template per month. An existing one is
                            ' overwritten with the template values, so manual edits to it are
                            ' replaced.
                            zaznam = UnitWork.FindObject(Of tDuDennik)(CriteriaOperator.Parse("[MesacnaPlatba] = ? and GetYear([Datum])= ? and GetMonth([Datum]) = ?", Sablona, dtPlatby.Year, dtPlatby.Month))
                            If zaznam Is Nothing Then pridatNovu = True

                            If pridatNovu = True Then zaznam = New tDuDennik(UnitWork)
                            ' Only Vydaj or Prijem is written, by template type. The other field
                            ' keeps whatever value the entry already had.
                            If Sablona.Typ = AplikaciaWinDu.eTypPlatby.Výdavok Then
                                zaznam.Vydaj = Sablona.Suma
                            Else
                                zaznam.Prijem = Sablona.Suma
                            End If
                            zaznam.Popis = Sablona.Popis
                            zaznam.HlavnaKategoria = Sablona.HlavnaKategoria
                            zaznam.PodKategoria = Sablona.PodKategoria
                            zaznam.Ucet = Sablona.Ucet
                            zaznam.Osoba = Sablona.RodinnyPrislusnik
                            zaznam.Pozicka = Sablona.Pozicka

                            zaznam.AutoOperacia = 0
                            zaznam.Datum = dtPlatby
                            zaznam.MesacnaPlatba = Sablona


                            If pridatNovu = True Then ZaxUdalosti.Add(zaznam)
                            ' Committed per generated month, so entries created before an error
                            ' stay stored.
                            UnitWork.CommitChanges()

                        End If
                    Next i

                End If

            Next Sablona

        End If
    End Sub

    ''' <summary>
    ''' Grouped view with one row per year and month, ascending, holding Sum of Vydaj and Sum of
    ''' Prijem. With Nothing it covers the whole journal.
    ''' </summary>
    Public Shared Function DajSumCollection(ByVal Uow As UnitOfWorkDu, ByVal AkyZapis As tDuDennik) As XPView

        Dim Sumy As XPView = New XPView(Uow, GetType(tDuDennik))
        Sumy.Properties.AddRange(New ViewProperty() {New ViewProperty("Year", SortDirection.Ascending, "GetYear([Datum])", True, True), _
        New ViewProperty("Month", SortDirection.Ascending, "GetMonth([Datum])", True, True), _
        New ViewProperty("SumVydaj", SortDirection.None, "Sum([Vydaj])", False, True), _
        New ViewProperty("SumPrijem", SortDirection.None, "Sum([Prijem])", False, True)})
        If Not AkyZapis Is Nothing Then
            ' The Datum condition alone would miss the earlier days of the entry's own month. The
            ' first condition adds that whole month.
            Sumy.Criteria = CriteriaOperator.Parse("( GetYear([Datum])=? and GetMonth([Datum]) =? ) OR ( [Datum] >=? )", AkyZapis.Datum.Year, AkyZapis.Datum.Month, AkyZapis.Datum)
        End If


        Return Sumy
    End Function

    'tato funkcia doplna chybajuce kombinacie mesiacov ak uz existuju ale nie su vypnocitane tak ich vypocita
    'ak nema kam pripocitat hodnotu tak prediduci zostatok tak ho doplni a da na vsetky stlpce toz iste cislo
    'potom ide zhora nadol a nacita Deno z tabulek Zostatky a porovna s najdenym zaznamom z denika
    'ak sa rovnaju nie je potreba robit nic
    'ak sa nerovnaju to vie znamelat tie scenare
    'a-udalost sa zmenila datum a ide dnu u jedneho zaznamu prepocitat dole vsetky zostatky
    'b- odstranil sa jeden zaznam a treba znova prepocitat vsetky zostatky 
    'c-pripadil sa dodatocny novy zaznam alebo vypal ake sa zacal pouzivat akontive a treba znova hore prepocitat zostatky
    ' vezme prve prvu hodnotu Prediduci zaznam. Nasle najde ze aky zaznam hodnot jeho ? zmenil(Prijem alebo vydaj) a ak v Danom Denniku
    'zistil ze je tam prijm Alebo Vydaj ktore je Zaznamenane do Zostatkov najde zaznam v tablke zostatkov a porovna
    ' zaznamy vo finale sa presnu hodnota zostatkov nemeni ak sazmeni nejaky zaznam potom treba obnovit cely zoznam do aktuanlu  poziciu
    'ak je chybajuci mesiac Tak z prediducho zaznamu a vypocitaych stlpcov sa vytvoru novy zaznam v tabulky zostatkov

    Public Shared Sub DogenerujZostatky(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData, ByVal AkyObject As tDuDennik, Optional ByVal napocet As Boolean = False)

        Dim UnitWork As New UnitOfWorkDu(lAplikaciaData)
        Dim Max As Date
        Dim Min As Date
        ' With an empty journal these stay at year 1, which the checks below treat as "no value".
        Max = UnitWork.Evaluate(Of tDuDennik)(CriteriaOperator.Parse("Max([Datum])"), Nothing)
        Min = UnitWork.Evaluate(Of tDuDennik)(CriteriaOperator.Parse("Min([Datum])"), Nothing)
        Dim NoDenik As Boolean = False

        '---setnutie aby boli dozgenerorvnae zostatky az po to obdobie vo ktorom sa pohybuejeme viac do buducnosti
        If Not AkyObject Is Nothing Then
            ' The given entry widens the range, so a balance row exists for its month even when it
            ' lies outside the stored dates.
            If Max.Year = 1 Or Not IsDate(Max) Then
                Min = AkyObject.Datum
                Max = AkyObject.Datum
            Else
                If Date.Compare(Max, AkyObject.Datum) < 0 Then Max = AkyObject.Datum
                If Date.Compare(Min, AkyObject.Datum) > 0 Then Min = AkyObject.Datum
            End If
        End If


        'ak v Dennik niesu ziadne Zaznami 
        If Max.Year = 1 Or Not IsDate(Max) Then NoDenik = True
        'ak minimalny vyber zostatok neexistuje 
        If Min.Year = 1 Or Not IsDate(Max) Then Min = Now.AddMonths(-1)

        'prva fixacia - aby obdobie v ktorom generujem zostatky je o jeden miesiac viac nez je to posledny zaznam v denniku
        ' Max becomes the last day of its month. Max in month 5 gives month 5 day 1, plus one
        ' month, minus one day: day 31.
        Max = New Date(Max.Year, Max.Month, 1).AddMonths(1).AddDays(-1)
        'druha fixacia - aby vobdobie bloo vzdy od prveho dna v mesiaci kedze ine nas nezaujma
        Min = New Date(Min.Year, Min.Month, 1)
        Dim AktualnyMesiac As Date = Min

        Dim ZaxCollectionZaznamyZostatky As XPCollection

        Dim sorting As New SortingCollection()
        sorting.Add(New SortProperty("Datum", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ZaxCollectionZaznamyZostatky = New XPCollection(UnitWork, GetType(tDuZostatok))
        ZaxCollectionZaznamyZostatky.Sorting = sorting

        Dim AkyMesiac As Integer
        Dim AkyRok As Integer
        Dim KlucZostatok As Integer
        Dim tmpZostatok As tDuZostatok
        Dim PredchadzajuciZostatok As tDuZostatok = Nothing
        Dim PredchadzajuciNacitany As Boolean = False

        If NoDenik = False Then
            While AktualnyMesiac <= Max
                AkyMesiac = AktualnyMesiac.Month
                AkyRok = AktualnyMesiac.Year
                ' Key is year * 100 + month. Month 3 of year 2000 gives 200003, so keys sort in
                ' time order.
                KlucZostatok = (AkyRok * 100) + AkyMesiac
                tmpZostatok = UnitWork.FindObject(Of tDuZostatok)(CriteriaOperator.Parse("[IDZostatku] = ? ", KlucZostatok))
                If tmpZostatok Is Nothing Then
                    ' The previous month's row is fetched only at the first gap. After that, each
                    ' newly created row is the predecessor of the next one.
                    If PredchadzajuciNacitany = False Then
                        PredchadzajuciNacitany = True
                        PredchadzajuciZostatok = UnitWork.FindObject(Of tDuZostatok)(CriteriaOperator.Parse("[IDZostatku] = ? ", AktualnyMesiac.AddMonths(-1).Year * 100 + AktualnyMesiac.AddMonths(-1).Month))
                    End If
                    'vytvorit novy
                    tmpZostatok = New tDuZostatok(UnitWork)
                    tmpZostatok.Popis = "Zostatok"
                    tmpZostatok.IDZostatku = KlucZostatok
                    tmpZostatok.Mesiac = AkyMesiac
                    tmpZostatok.Rok = AkyRok
                    'vypocita ide o aktualny zostatok a tak do Datumu su zadane Aktualny datum
                    If AkyMesiac = Now.Month And AkyRok = Now.Year Then
                        ' Past months are dated on their last day and the current month on now, so
                        ' sorting by Datum follows month order.
                        tmpZostatok.Datum = Now
                    Else
                        'alebo do zostatkov bude zadaun posledny den v danom mesiaci
                        tmpZostatok.Datum = New Date(AkyRok, AkyMesiac, 1).AddMonths(1).AddDays(-1)
                    End If
                    tmpZostatok.ObdobieNazov = String.Format("{0} - {1}", tmpZostatok.Datum.Year.ToString, ObneDor.Fw.Base.PomocneFunkcie.NazovMesiacaSk(AkyMesiac))
                    'zastaviatlo ze objaev lsa chybejci mesiac
                    If Not PredchadzajuciZostatok Is Nothing Then
                        ' A new row takes the running totals from its predecessor. Without one, it
                        ' starts from its own zero amounts.
                        NapocitajSumy(tmpZostatok, PredchadzajuciZostatok)
                    End If
                    ZaxCollectionZaznamyZostatky.Add(tmpZostatok)

                    PredchadzajuciZostatok = tmpZostatok

                End If

                'nacitat pridatnt mesiac do buduncosti a postupovat od uz nie Currena ale jeden nizsi mesia
                'pridatnt mesiac do buduncosti 
                'prejst cely zoznam zostatkov j epotebne vypocitat od posledne pridaneho zaznamu po posledny zaznam
                AktualnyMesiac = AktualnyMesiac.AddMonths(1)
            End While

        End If '--vyplnany chybajuci
        If napocet Then
            '--spociatok naplnenie sumariduzich datovych pol vo vsetkyh zostatkoch somozneie to prepisat na tabulku a jeden prikaz na vypnacitanie
            '--Pre kriok vsetky poloziek v zostatkoch spocitat v dennniku potom vyplnit 
            'Vynuluje hodnoty z prihod a vydaj a zostatok
            PredchadzajuciZostatok = Nothing
            If ZaxCollectionZaznamyZostatky.Count > 0 Then
                Dim prvyZostatok As tDuZostatok = ZaxCollectionZaznamyZostatky.Object(0)
                ' All rows are zeroed before re-summing, so months without journal entries end at
                ' zero instead of keeping stale sums.
                For Each item As tDuZostatok In ZaxCollectionZaznamyZostatky
                    item.Vydaj = 0
                    item.Prijem = 0
                    item.Zostatok = 0
                    item.ZostatokVydaj = 0
                    item.ZostatokPrijem = 0
                Next

                Dim Sumy As XPView = DajSumCollection(UnitWork, Nothing)
                For Each zaznam As ViewRecord In Sumy
                    AkyMesiac = zaznam("Month")
                    AkyRok = zaznam("Year")
                    KlucZostatok = AkyRok * 100 + AkyMesiac

                    ' Every month returned by the view needs an existing balance row under its
                    ' key.
                    tmpZostatok = UnitWork.FindObject(Of tDuZostatok)(CriteriaOperator.Parse("[IDZostatku] = ? ", KlucZostatok))
                    tmpZostatok.Vydaj = zaznam("SumVydaj")
                    tmpZostatok.Prijem = zaznam("SumPrijem")
                    NapocitajSumy(tmpZostatok, PredchadzajuciZostatok)
                Next

                ' Running totals are rebuilt in date order from the first row onward.
                PreratajZostatky(prvyZostatok)
            Else
                Dim NaZmazanie As XPCollection = New XPCollection(UnitWork, GetType(tDuZostatok), False)
                ' Only the leading run of all-zero rows is collected. The first row with any
                ' amount stops the scan, so later zero months are kept.
                For Each tmpZostatok In ZaxCollectionZaznamyZostatky
                    If tmpZostatok.Prijem = 0 And tmpZostatok.Vydaj = 0 And tmpZostatok.Zostatok = 0 Then
                        NaZmazanie.Add(tmpZostatok)
                    Else
                        Exit For
                    End If


                Next
                UnitWork.Delete(NaZmazanie)

            End If

        End If
        UnitWork.CommitChanges()

    End Sub
    ''' <summary>
    ''' Sets the running totals: this month's net plus the predecessor's totals. Predecessor
    ''' Zostatok 500, Prijem 300, Vydaj 100 gives 700. The predecessor must already be up to date,
    ''' so callers walk rows in date order.
    ''' </summary>
    Private Shared Sub NapocitajSumy(ByVal najdenyZostatok As tDuZostatok, ByVal PredoslyZostatok As tDuZostatok)
        najdenyZostatok.Zostatok = najdenyZostatok.Prijem - najdenyZostatok.Vydaj
        najdenyZostatok.ZostatokVydaj = najdenyZostatok.Vydaj
        najdenyZostatok.ZostatokPrijem = najdenyZostatok.Prijem

        If Not PredoslyZostatok Is Nothing Then
            najdenyZostatok.Zostatok = PredoslyZostatok.Zostatok + najdenyZostatok.Zostatok
            najdenyZostatok.ZostatokVydaj = PredoslyZostatok.ZostatokVydaj + najdenyZostatok.ZostatokVydaj
            najdenyZostatok.ZostatokPrijem = PredoslyZostatok.ZostatokPrijem + najdenyZostatok.ZostatokPrijem
        End If
    End Sub
    ''' <summary>
    ''' Moves one entry's amounts into its month row incrementally. This relies on
    ''' _ZaznamZostatokPred, _vydajPred and _prijemPred holding the state from before the edit.
    ''' </summary>
    Public Shared Sub ZapisujZostatky(ByVal VlastenUow As UnitOfWorkDu, ByVal Polozka As tDuDennik)

        If Not Polozka Is Nothing Then

            Dim iMon As Integer = Polozka.Datum.Month
            Dim iYear As Integer = Polozka.Datum.Year
            Dim Kluc As Integer = (iYear * 100) + iMon
            Dim PredoslyZostatok As tDuZostatok = Polozka._ZaznamZostatokPred
            Dim NajdenyZostatok As tDuZostatok = Nothing
            'uprava preapsany zaznam
            If Not PredoslyZostatok Is Nothing Then
                ' The old contribution is removed first so that a changed amount or month is not
                ' counted twice. Vydaj changed from 50 to 80 in the same month nets +30.
                PredoslyZostatok.Vydaj = PredoslyZostatok.Vydaj - Polozka._vydajPred
                PredoslyZostatok.Prijem = PredoslyZostatok.Prijem - Polozka._prijemPred
            End If
            If (Polozka.ZaznamZostatok Is Nothing) Then
                NajdenyZostatok = VlastenUow.FindObject(Of tDuZostatok)(CriteriaOperator.Parse("[IDZostatku] = ? ", Kluc))
            End If

            ' A missing month row triggers generation over a range widened to this entry's date,
            ' then the lookup is repeated.
            If NajdenyZostatok Is Nothing Then
                DogenerujZostatky(VlastenUow.AplikaciaData, Polozka)
                NajdenyZostatok = VlastenUow.FindObject(Of tDuZostatok)(CriteriaOperator.Parse("[IDZostatku] = ? ", Kluc))
            End If
            If NajdenyZostatok Is Nothing Then Throw New Exception("Nenasiel som zostatok pre dane obdobie")

            Polozka.ZaznamZostatok = NajdenyZostatok
            ' Relinks when the linked row belongs to another month, for example after the entry's
            ' date changed.
            If (Not Polozka.ZaznamZostatok.IDZostatku = Kluc) Then Polozka.ZaznamZostatok = VlastenUow.FindObject(Of tDuZostatok)(CriteriaOperator.Parse("[IDZostatku] = ? ", Kluc))

            Polozka.ZaznamZostatok.Vydaj = Polozka.ZaznamZostatok.Vydaj + Polozka.Vydaj
            Polozka.ZaznamZostatok.Prijem = Polozka.ZaznamZostatok.Prijem + Polozka.Prijem

            If PredoslyZostatok Is Nothing Then
                PreratajZostatky(Polozka.ZaznamZostatok)
            Else
                ' Recalculation starts from the earlier of the old and new month, because every
                ' later running total shifts.
                If Date.Compare(Polozka.ZaznamZostatok.Datum, PredoslyZostatok.Datum) > 0 Then
                    PreratajZostatky(PredoslyZostatok)
                Else
                    PreratajZostatky(Polozka.ZaznamZostatok)
                End If


            End If


        End If
    End Sub
    ''' <summary>
    ''' Recomputes the given row and all rows dated on or after it. The predecessor is looked up by
    ''' the previous month's key, so each row's Datum must lie in its own month.
    ''' </summary>
    Private Shared Sub PreratajZostatky(ByVal lDuZostatok As tDuZostatok)
        Dim ZaxCollectionZaznamyZostatky As XPCollection
        Dim sorting As New SortingCollection()
        Dim PredchadzajuciZostatok As tDuZostatok = Nothing
        sorting.Add(New SortProperty("Datum", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ZaxCollectionZaznamyZostatky = New XPCollection(lDuZostatok.Session, GetType(tDuZostatok), CriteriaOperator.Parse("[Datum] >= ? ", lDuZostatok.Datum))
        ZaxCollectionZaznamyZostatky.Sorting = sorting

        PredchadzajuciZostatok = lDuZostatok.Session.FindObject(Of tDuZostatok)(CriteriaOperator.Parse("[IDZostatku] = ? ", lDuZostatok.Datum.AddMonths(-1).Year * 100 + lDuZostatok.Datum.AddMonths(-1).Month))
        For Each item As tDuZostatok In ZaxCollectionZaznamyZostatky
            NapocitajSumy(item, PredchadzajuciZostatok)
            PredchadzajuciZostatok = item

        Next
    End Sub
    ''' <summary>
    ''' Recomputes every loan from journal sums and commits once at the end.
    ''' </summary>
    Public Shared Sub PrepocitajPozicky(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        Dim UnitWork As New UnitOfWorkDu(lAplikaciaData)

        Dim Pozicky As XPCollection

        Pozicky = New XPCollection(UnitWork, GetType(tDuPozicka))
        For Each Pozicka As tDuPozicka In Pozicky
            PrepocitajAktualnuPozicku(Pozicka, UnitWork)

        Next


        UnitWork.CommitChanges()

    End Sub

    Public Shared Sub PrepocitajAktualnuPozicku(ByVal Zaznam As tDuPozicka, ByVal Uow As UnitOfWorkDu)

        If Zaznam Is Nothing Then
            ' With no loan given, all loans are recomputed in a separate unit of work built from
            ' the same application data.
            PrepocitajPozicky(Uow.AplikaciaData)
        Else

            Dim Prijem As Decimal
            Dim Vydaj As Decimal
            Dim Typ As AplikaciaWinDu.eTypPozicky

            Dim AllPozicky As XPView
            Dim Pozicka As ViewRecord
            AllPozicky = New XPView(Uow, GetType(tDuDennik))


            AllPozicky.Properties.AddRange(New ViewProperty() {New ViewProperty("Pozicka", SortDirection.Ascending, "[Pozicka]", True, True), _
              New ViewProperty("Typ", SortDirection.Ascending, "[Pozicka.Typ]", True, True), _
              New ViewProperty("SumVydaj", SortDirection.None, "Sum([Vydaj])", False, True), _
              New ViewProperty("SumPrijem", SortDirection.None, "Sum([Prijem])", False, True)})

            AllPozicky.Criteria = CriteriaOperator.Parse("[Pozicka]=?", Zaznam.Oid)
            ' With no journal entries for the loan it is treated as lent, and both totals become
            ' 0.
            Typ = AplikaciaWinDu.eTypPozicky.Poskytnutá
            If AllPozicky.Count = 1 Then
                Pozicka = AllPozicky(0)
                Prijem = CDec(Pozicka("SumPrijem"))
                Vydaj = CDec(Pozicka("SumVydaj"))
                Typ = Pozicka("Typ")
            Else
                Prijem = 0
                Vydaj = 0
            End If


            ' Lent: 1000 paid out and 400 received back gives Suma 1000 and Zostatok 600. Borrowed
            ' is the mirror image.
            If Typ = AplikaciaWinDu.eTypPozicky.Poskytnutá Then
                Zaznam.Suma = Vydaj
                Zaznam.Zostatok = Vydaj - Prijem
            Else
                Zaznam.Suma = Prijem
                Zaznam.Zostatok = Prijem - Vydaj
            End If

            ' Only saved into the caller's unit of work. The caller commits.
            Zaznam.Save()
        End If


    End Sub
    ''' <summary>
    ''' Incremental counterpart of the full recompute: undo the previous contribution on the old
    ''' loan, then add the current one. Because undo comes first, keeping the same loan works too.
    ''' </summary>
    Public Shared Sub AktualizujPozicku(ByVal Zaznam As tDuDennik)
        ' Vratit z povodneho minuly stav
        If Not Zaznam._PozickaPred Is Nothing Then
            Dim Suma As Decimal
            ' Suma counts only outflows for a lent loan and only inflows for a borrowed one,
            ' matching the full recompute.
            If Zaznam._PozickaPred.Typ = AplikaciaWinDu.eTypPozicky.Poskytnutá Then
                Suma = Zaznam._vydajPred
            Else
                Suma = Zaznam._prijemPred

            End If
            Zaznam._PozickaPred.Suma = Zaznam._PozickaPred.Suma - Suma
            If Zaznam._PozickaPred.Typ = AplikaciaWinDu.eTypPozicky.Prijatá Then
                Zaznam._PozickaPred.Zostatok = Zaznam._PozickaPred.Zostatok + Zaznam._vydajPred - Zaznam._prijemPred
            Else
                Zaznam._PozickaPred.Zostatok = Zaznam._PozickaPred.Zostatok - Zaznam._vydajPred + Zaznam._prijemPred
            End If

            Zaznam._PozickaPred.Save()


        End If
        If Zaznam.Pozicka Is Nothing Then

        Else
            Dim Suma As Decimal
            If Zaznam.Pozicka.Typ = AplikaciaWinDu.eTypPozicky.Poskytnutá Then
                Suma = Zaznam.Vydaj
            Else
                Suma = Zaznam.Prijem

            End If

            ' Lent loan: Vydaj 200 adds 200 to Suma and 200 to Zostatok. Prijem 50 lowers Zostatok
            ' by 50.
            Zaznam.Pozicka.Suma = Zaznam.Pozicka.Suma + Suma
            If Zaznam.Pozicka.Typ = AplikaciaWinDu.eTypPozicky.Prijatá Then
                Zaznam.Pozicka.Zostatok = Zaznam.Pozicka.Zostatok - Zaznam.Vydaj + Zaznam.Prijem
            Else
                Zaznam.Pozicka.Zostatok = Zaznam.Pozicka.Zostatok + Zaznam.Vydaj - Zaznam.Prijem

            End If
            Zaznam.Pozicka.Save()
        End If


    End Sub


End Class
