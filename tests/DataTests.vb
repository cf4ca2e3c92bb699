Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObneDor.Fw.Data

<Collection("Program")>
Public Class DataTests

    ''' <summary>
    ''' Opens a new unit of work on every call and counts the stored objects of type T, so objects
    ''' made in the test's other units of work are counted only after they are committed.
    ''' </summary>
    Private Shared Function Pocet(Of T)(ByVal lData As AplikaciaDataDu) As Integer
        Return New XPCollection(New UnitOfWorkDu(lData), GetType(T)).Count
    End Function

    ''' <summary>
    ''' Returns the counts in a fixed order: persons, accounts, categories, subcategories. The
    ''' assertions compare them with {4, 3, 8, 13} in that same order.
    ''' </summary>
    Private Shared Function PocetCiselnikov(ByVal lData As AplikaciaDataDu) As Integer()
        Return {Pocet(Of tDuOsoba)(lData), Pocet(Of tDuUcet)(lData), Pocet(Of tDuKategoria)(lData), Pocet(Of tDuPodKategoria)(lData)}
    End Function

    <Fact>
    Public Sub PrveOtvorenieVytvoriCiselnikyDruheNepridaNic()
        ' A new database must exist as a file and already hold the seeded code lists. The same
        ' four counts after the reopening at the end show that opening again adds no duplicates.
        Dim lData = OtvorNovuDatabazu()
        Assert.True(IO.File.Exists(lData.AktualneDatoveProstredie.Subor))
        Assert.Equal({4, 3, 8, 13}, PocetCiselnikov(lData))
        Dim lPodkategorie = New XPCollection(New UnitOfWorkDu(lData), GetType(tDuPodKategoria)).Cast(Of tDuPodKategoria)().ToList()
        ' Single throws if a name occurs more than once. So besides checking the parent category,
        ' these two lines also require each of these subcategory names to be unique among the
        ' seeded rows.
        Assert.Equal("Domácnosť", lPodkategorie.Single(Function(p) p.Nazov = "Potraviny").HlavnaKategoria.Nazov)
        Assert.Equal("Poistky", lPodkategorie.Single(Function(p) p.Nazov = "Iné").HlavnaKategoria.Nazov)
        ' A structure update that succeeds is not reported as failed.
        Dim lKonverzie As New KonverzieDu(lData)
        lKonverzie.AktualizujStrukturu()
        Assert.False(lKonverzie.JeChybaPriKonverze)

        ' The salary payment is created complete and linked to the imported code lists.
        DatoveFunkcieDu.VytvorOpakovanuAkciu(lData)
        Dim lVyplata = New UnitOfWorkDu(lData).FindObject(Of tDuMesacnaPlatba)(CriteriaOperator.Parse("[Popis] = ?", "Vyplata"))
        ' All six values are compared as strings, so one assertion covers the amount, the day, and
        ' four linked names. A link left unset becomes Nothing through ?. and fails the comparison
        ' instead of throwing.
        Assert.Equal({"100", "12", "Výplata", "Výplaty", "Otec", "Banka"}, {lVyplata.Suma.ToString("0"), lVyplata.DenVMesiaci.ToString(), lVyplata.PodKategoria?.Nazov, lVyplata.HlavnaKategoria?.Nazov, lVyplata.RodinnyPrislusnik?.Meno, lVyplata.Ucet?.Nazov})
        ' Validity covers the whole calendar year that is current when the test runs, read from
        ' Now.
        Assert.Equal({New Date(Now.Year, 1, 1), New Date(Now.Year, 12, 31)}, {lVyplata.PlatnostOd, lVyplata.PlatnostDo})

        lData = Otvor()
        Assert.Equal({4, 3, 8, 13}, PocetCiselnikov(lData))
    End Sub

    <Fact>
    Public Sub ZapisyVDvochMesiacochVeduZostatky()
        Dim lData = OtvorNovuDatabazu()
        ' October income of 1000 and November expense of 300. October reads 1000 / 0 / 1000 with
        ' cumulative income 1000 and expense 0. November reads 1000 − 300 = 700, cumulative income
        ' still 1000 and cumulative expense 300.
        Dim lPrijem = Zapis(lData, New Date(2026, 10, 5), 1000, 0)
        Dim lVydaj = Zapis(lData, New Date(2026, 11, 7), 0, 300)
        Dim lOkt = Zostatok(lData, 2026, 10), lNov = Zostatok(lData, 2026, 11)
        Assert.Equal({1000D, 0D, 1000D, 1000D, 0D}, {lOkt.Prijem, lOkt.Vydaj, lOkt.Zostatok, lOkt.ZostatokPrijem, lOkt.ZostatokVydaj})
        Assert.Equal({0D, 300D, 700D, 1000D, 300D}, {lNov.Prijem, lNov.Vydaj, lNov.Zostatok, lNov.ZostatokPrijem, lNov.ZostatokVydaj})

        ' Changing an amount moves every later running total.
        Dim lUow As New UnitOfWorkDu(lData)
        ' Raising the October income to 1500 moves November to 1500 − 300 = 1200, although no
        ' November entry changed.
        lUow.GetObjectByKey(Of tDuDennik)(lPrijem.Oid).Prijem = 1500
        lUow.CommitChanges()
        Assert.Equal(1200D, Zostatok(lData, 2026, 11).Zostatok)

        ' Moving the expense to October takes it out of November.
        lUow = New UnitOfWorkDu(lData)
        ' Both entries now fall in October: 1500 − 300 = 1200. November has no entries of its own
        ' but still carries 1200, and its cumulative expense stays 300 because it counts
        ' everything up to that month.
        lUow.GetObjectByKey(Of tDuDennik)(lVydaj.Oid).Datum = New Date(2026, 10, 20)
        lUow.CommitChanges()
        lOkt = Zostatok(lData, 2026, 10) : lNov = Zostatok(lData, 2026, 11)
        Assert.Equal({1500D, 300D, 1200D}, {lOkt.Prijem, lOkt.Vydaj, lOkt.Zostatok})
        Assert.Equal({0D, 0D, 1200D, 300D}, {lNov.Prijem, lNov.Vydaj, lNov.Zostatok, lNov.ZostatokVydaj})

        ' Deleting it takes it out of the balances.
        lUow = New UnitOfWorkDu(lData)
        ' After the delete, October expense is 0, November carries 1500, and exactly one journal
        ' entry is left.
        lUow.Delete(lUow.GetObjectByKey(Of tDuDennik)(lVydaj.Oid))
        lUow.CommitChanges()
        Assert.Equal({0D, 1500D}, {Zostatok(lData, 2026, 10).Vydaj, Zostatok(lData, 2026, 11).Zostatok})
        Assert.Equal(1, Pocet(Of tDuDennik)(lData))
    End Sub

    <Fact>
    Public Sub PozickaSledujeSvojeZapisyAPrepocet()
        Dim lData = OtvorNovuDatabazu()
        Dim lUow As New UnitOfWorkDu(lData)
        ' One lent and one received loan are created. Zapis's last argument links the entry to a
        ' loan.
        Dim lPoskytnuta As New tDuPozicka(lUow) With {.Nazov = "Jano", .Typ = AplikaciaWinDu.eTypPozicky.Poskytnutá}
        Dim lPrijata As New tDuPozicka(lUow) With {.Nazov = "Banka", .Typ = AplikaciaWinDu.eTypPozicky.Prijatá}
        lUow.CommitChanges()

        ' For the lent loan, the 1000 expense sets Suma and the 400 income lowers Zostatok to 600.
        ' For the received loan the roles swap: the 2000 income sets Suma and the 500 expense
        ' leaves 1500.
        Zapis(lData, New Date(2026, 9, 1), 0, 1000, lPoskytnuta)
        Zapis(lData, New Date(2026, 10, 1), 400, 0, lPoskytnuta)
        Zapis(lData, New Date(2026, 9, 2), 2000, 0, lPrijata)
        Dim lSplatka = Zapis(lData, New Date(2026, 10, 2), 0, 500, lPrijata)

        Dim lOcakavane As Decimal() = {1000D, 600D, 2000D, 1500D}
        ' Reads both loans through a new unit of work on every call, so the figures come from what
        ' is stored after each commit.
        Dim lStav = Function()
                        Dim u As New UnitOfWorkDu(lData)
                        Dim p1 = u.GetObjectByKey(Of tDuPozicka)(lPoskytnuta.Oid), p2 = u.GetObjectByKey(Of tDuPozicka)(lPrijata.Oid)
                        Return New Decimal() {p1.Suma, p1.Zostatok, p2.Suma, p2.Zostatok}
                    End Function
        Assert.Equal(lOcakavane, lStav())

        ' Moving the repayment to the other loan undoes it on the first.
        lUow = New UnitOfWorkDu(lData)
        ' Relinking the 500 expense to the lent loan gives it Suma 1000 + 500 = 1500 and Zostatok
        ' 1500 − 400 = 1100. The received loan loses its repayment and falls back to 2000 / 2000.
        lUow.GetObjectByKey(Of tDuDennik)(lSplatka.Oid).Pozicka = lUow.GetObjectByKey(Of tDuPozicka)(lPoskytnuta.Oid)
        lUow.CommitChanges()
        Assert.Equal({1500D, 1100D, 2000D, 2000D}, lStav())

        ' The full recompute gives the same figures from the journal.
        lUow = New UnitOfWorkDu(lData)
        ' Every loan is zeroed first, so the later assertion can pass only if PrepocitajPozicky
        ' rebuilds the figures from the journal.
        For Each lPozicka As tDuPozicka In New XPCollection(lUow, GetType(tDuPozicka))
            lPozicka.Suma = 0 : lPozicka.Zostatok = 0
        Next
        lUow.CommitChanges()
        DatoveGeneracneFunkcie.PrepocitajPozicky(lData)
        Assert.Equal({1500D, 1100D, 2000D, 2000D}, lStav())
    End Sub

    <Fact>
    Public Sub MesacnaPlatbaVlozijedenZapisZaMesiac()
        Dim lData = OtvorNovuDatabazu()
        ' Starts on the first day of the month three months back. With DenVMesiaci = 1 the payment
        ' is due in that month and each month up to the current one, which is four entries.
        Dim lOd As New Date(Today.AddMonths(-3).Year, Today.AddMonths(-3).Month, 1)
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lPlatba As New tDuMesacnaPlatba(lUow) With {.Popis = "Nájom", .Suma = 250, .Typ = AplikaciaWinDu.eTypPlatby.Výdavok,
                                                         .PlatnostOd = lOd, .PlatnostDo = Today.AddYears(1), .DenVMesiaci = 1}
        lUow.CommitChanges()

        ' Called twice. The count of four afterwards shows the second call inserts nothing new.
        DatoveGeneracneFunkcie.GenerujAutoUdalosti(lData)
        DatoveGeneracneFunkcie.GenerujAutoUdalosti(lData)

        Assert.Equal(4, Pocet(Of tDuDennik)(lData))
        For i As Integer = 0 To 3
            Dim lMesiac = lOd.AddMonths(i)
            Dim lZostatok = Zostatok(lData, lMesiac.Year, lMesiac.Month)
            Assert.Equal(250D, lZostatok.Vydaj)
            ' Each month adds another −250 to the running balance, so i = 3 gives −250 × 4 =
            ' −1000.
            Assert.Equal(-250D * (i + 1), lZostatok.Zostatok)
        Next
    End Sub

    <Fact>
    Public Sub PrepocitanieZostatkovObnoviVsetkyMesiace()
        Dim lData = OtvorNovuDatabazu()
        Zapis(lData, New Date(2026, 7, 3), 800, 0)
        Zapis(lData, New Date(2026, 9, 3), 0, 200)
        Dim lUow As New UnitOfWorkDu(lData)
        ' Overwrites every stored monthly row with arbitrary figures, so the assertions pass only
        ' if the recalculation rewrites them.
        For Each lRiadok As tDuZostatok In New XPCollection(lUow, GetType(tDuZostatok))
            lRiadok.Prijem = 5 : lRiadok.Vydaj = 7 : lRiadok.Zostatok = 9
        Next
        lUow.CommitChanges()

        DatoveGeneracneFunkcie.DogenerujZostatky(lData, Nothing, True)

        ' August has no entries yet gets a row carrying July's 800. September reads 800 − 200 =
        ' 600, with cumulative income 800 and cumulative expense 200.
        Dim lAug = Zostatok(lData, 2026, 8), lSep = Zostatok(lData, 2026, 9)
        Assert.Equal({0D, 0D, 800D}, {lAug.Prijem, lAug.Vydaj, lAug.Zostatok})
        Assert.Equal({0D, 200D, 600D, 800D, 200D}, {lSep.Prijem, lSep.Vydaj, lSep.Zostatok, lSep.ZostatokPrijem, lSep.ZostatokVydaj})
    End Sub

    Private Shared Function Chyby(ByVal lObjekt As XPObjectObneDor) As String()
        ' Flattens each validation result to "Property:Type:Message", so a whole result list can
        ' be compared, in order, as one array.
        Return lObjekt.Validuj().Select(Function(p) String.Format("{0}:{1}:{2}", p.PropertyName, p.TypChyby, p.Sprava)).ToArray()
    End Function

    <Fact>
    Public Sub PravidlaZapisuAPozicky()
        Dim lData = OtvorNovuDatabazu()
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lZapis As New tDuDennik(lUow)
        ' A new entry defaults to today's date, so the only problem reported is the missing Popis,
        ' at Critical level.
        Assert.Equal(Today, lZapis.Datum.Date)
        Assert.Equal({"Popis:Critical:Popis musí byť zadaný"}, Chyby(lZapis))

        lZapis.Popis = "x" : lZapis.Prijem = 5
        ' A single amount produces a non-error marker: User1 for income, User2 for expense.
        ' Entering both amounts instead gives a Critical error on each field.
        Assert.Equal({"Prijem:User1:Príjem"}, Chyby(lZapis))
        lZapis.Vydaj = 3
        Assert.Equal({"Prijem:Critical:Nesmiete zadať súčasne príjem aj výdavok", "Vydaj:Critical:Nesmiete zadať súčasne príjem aj výdavok"}, Chyby(lZapis))
        ' Clearing the income and date and linking a monthly payment gives three results: Critical
        ' for the date, User2 for the remaining expense, and User3 under the key "MesacnaPlatba!".
        lZapis.Prijem = 0 : lZapis.Datum = Nothing : lZapis.MesacnaPlatba = New tDuMesacnaPlatba(lUow)
        Assert.Equal({"Datum:Critical:Dátum zápisu musí byť zadaný", "Vydaj:User2:Výdavok", "MesacnaPlatba!:User3:Mesačná platba"}, Chyby(lZapis))

        Dim lPozicka As New tDuPozicka(lUow)
        ' A fresh loan passes validation, so it must start with a date. Clearing that date gives
        ' the only error.
        Assert.Empty(Chyby(lPozicka))
        lPozicka.DatumZaciatok = Nothing
        Assert.Equal({"DatumZaciatok:Critical:Dátum pôžičky musí byť zadaný"}, Chyby(lPozicka))
    End Sub

    <Fact>
    Public Sub PravidlaMesacnejPlatbyAZostatku()
        Dim lData = OtvorNovuDatabazu()
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lPlatba As New tDuMesacnaPlatba(lUow)
        ' A new monthly payment with a zero Suma gets a Warning. Once Suma is set, the payment
        ' type chooses User1 or User2.
        Assert.Equal({"Suma:Warning:Suma by mala byť vyplnená"}, Chyby(lPlatba))
        lPlatba.Suma = 10 : lPlatba.Typ = AplikaciaWinDu.eTypPlatby.Príjem
        Assert.Equal({"Suma:User1:Príjem"}, Chyby(lPlatba))
        lPlatba.Typ = AplikaciaWinDu.eTypPlatby.Výdavok
        Assert.Equal({"Suma:User2:Výdaj"}, Chyby(lPlatba))

        Dim lZostatok As New tDuZostatok(lUow)
        ' The sign of Zostatok chooses the level: zero gives Information, negative gives Warning,
        ' positive gives User1.
        Assert.Equal({"Zostatok:Information:Zostatok nula"}, Chyby(lZostatok))
        lZostatok.Zostatok = -1
        Assert.Equal({"Zostatok:Warning:Zostatok v mínuse"}, Chyby(lZostatok))
        lZostatok.Zostatok = 1
        Assert.Equal({"Zostatok:User1:Zostatok v pluse"}, Chyby(lZostatok))
    End Sub
End Class
