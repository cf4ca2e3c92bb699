Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class DennikTests

    Private Shared Function Polozky(Of T)(ByVal lEditor As LookUpEditBase) As List(Of T)
        ' Reads the lookup's current items straight from its DataSource. If DataSource is Nothing,
        ' Cast throws, which is why the cleared-category check tests DataSource directly instead
        ' of calling this.
        Return CType(lEditor.Properties.DataSource, IEnumerable).Cast(Of T)().ToList()
    End Function

    ''' <summary>Presses the lookup button with this tooltip ("Nový záznam", "Oprava záznamu").</summary>
    Private Shared Sub StlacVEditore(ByVal lEditor As ButtonEdit, ByVal lTip As String)
        ' First throws InvalidOperationException when no button carries the given tooltip.
        lEditor.PerformClick(lEditor.Properties.Buttons.Cast(Of Controls.EditorButton)().First(Function(b) b.ToolTip = lTip))
    End Sub

    ''' <summary>SOknom whose handler, when an assertion fails, closes the window and lets the failure through afterwards.</summary>
    Friend Shared Function VOkne(Of T As Form)(ByVal lObsluha As Action(Of T), ByVal lAkcia As Action) As List(Of String)
        ' The handler's exception is not allowed to escape. The form is closed so that SOknom can
        ' finish. The captured failure is then rethrown with its original stack trace.
        Dim lChyba As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim lTexty = SOknom(Of T)(Sub(f)
                                      Try
                                          lObsluha(f)
                                      Catch ex As Exception
                                          lChyba = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                          f.Close()
                                      End Try
                                  End Sub, lAkcia)
        ' Rethrows only when the handler failed; otherwise the texts collected by SOknom are
        ' returned.
        lChyba?.Throw()
        Return lTexty
    End Function

    ''' <summary>Clicks the tab of an MDI window.</summary>
    Private Shared Sub Karta(ByVal lMdi As frmMDI, ByVal lText As String)
        ' Single fails unless the MDI window holds exactly one TabControl and exactly one tab with
        ' the given text.
        Dim lTaby = lMdi.Controls.OfType(Of TabControl)().Single()
        lTaby.SelectedTab = lTaby.TabPages.Cast(Of TabPage)().Single(Function(t) t.Text = lText)
    End Sub

    Private Shared Function Dennik(ByVal lMdi As frmMDI) As frmGridDuDennik
        ' Requires exactly one journal window among the MDI children.
        Return lMdi.MdiChildren.OfType(Of frmGridDuDennik)().Single()
    End Function

    ''' <summary>New entry: today's date, the rules refuse an empty text and both amounts, markers, category narrows subcategories.</summary>
    <Fact>
    Public Sub NovyZapisPravidlaZnackyAKategoria()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Dim lPanel = Dennik(lMdi).UPanelGridDuDennik
                          Dim lSpravy = VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  ' The new-entry window opens with today's date.
                                  Assert.Equal(Today, CDate(f.BDateEditDatum.EditValue).Date)
                                  ' The first date button clears the date, which raises the
                                  ' Critical marker. Setting today again removes it.
                                  f.BDateEditDatum.PerformClick(f.BDateEditDatum.Properties.Buttons(0))
                                  Assert.Equal("Critical:Dátum zápisu musí byť zadaný", Znacka(f, f.BDateEditDatum))
                                  f.BDateEditDatum.EditValue = Today
                                  Assert.Equal("", Znacka(f, f.BDateEditDatum))
                                  ' Saving with an empty Popis yields exactly one message, and the
                                  ' text field keeps its Critical marker.
                                  Assert.Contains("Popis musí byť zadaný", Assert.Single(Spravy(Sub() Stlac(f, "Uložiť"))))
                                  Assert.Equal("Critical:Popis musí byť zadaný", Znacka(f, f.BTextEditPopis))
                                  f.BTextEditPopis.EditValue = "Nákup"
                                  f.BCalcEditPrijem.EditValue = 50D
                                  Assert.Equal("User1:Príjem", Znacka(f, f.BCalcEditPrijem))
                                  ' Setting Text rather than EditValue makes the editor reformat
                                  ' the input. The expected text is built with N2 in the current
                                  ' culture, so separators don't matter.
                                  f.BCalcEditVydaj.Text = "20"
                                  Assert.Equal((20D).ToString("N2"), f.BCalcEditVydaj.Text)
                                  Assert.Equal("Critical:Nesmiete zadať súčasne príjem aj výdavok", Znacka(f, f.BCalcEditVydaj))
                                  Assert.Contains("Nesmiete zadať súčasne príjem aj výdavok", Assert.Single(Spravy(Sub() Stlac(f, "Uložiť"))))
                                  ' Zeroing the income removes the clash. Income loses its marker
                                  ' and the expense keeps only User2.
                                  f.BCalcEditPrijem.EditValue = 0D
                                  Assert.Equal("", Znacka(f, f.BCalcEditPrijem))
                                  Assert.Equal("User2:Výdavok", Znacka(f, f.BCalcEditVydaj))

                                  ' Choosing "Investície" leaves an empty subcategory list with
                                  ' nothing selected.
                                  f.BGridLookUpEditHlavnaKategoria.EditValue = Polozky(Of tDuKategoria)(f.BGridLookUpEditHlavnaKategoria).Single(Function(k) k.Nazov = "Investície")
                                  Assert.Empty(Polozky(Of tDuPodKategoria)(f.BLookUpEditPodkategoria))
                                  Assert.Null(f.BLookUpEditPodkategoria.EditValue)
                                  ' Clearing the category removes the subcategory data source
                                  ' entirely, instead of leaving an empty list.
                                  f.BGridLookUpEditHlavnaKategoria.PerformClick(f.BGridLookUpEditHlavnaKategoria.Properties.Buttons(0))
                                  Assert.Null(f.BLookUpEditPodkategoria.Properties.DataSource)
                                  Dim lKategoria = Polozky(Of tDuKategoria)(f.BGridLookUpEditHlavnaKategoria).Single(Function(k) k.Nazov = "Domácnosť")
                                  ' Choosing "Domácnosť" narrows the subcategories to that
                                  ' category's own. The first one is then selected both in the
                                  ' editor and on the bound entry.
                                  f.BGridLookUpEditHlavnaKategoria.EditValue = lKategoria
                                  Dim lPodkategorie = Polozky(Of tDuPodKategoria)(f.BLookUpEditPodkategoria)
                                  Assert.NotEmpty(lPodkategorie)
                                  Assert.All(lPodkategorie, Sub(p) Assert.Same(lKategoria, p.HlavnaKategoria))
                                  Assert.Same(lPodkategorie(0), f.BLookUpEditPodkategoria.EditValue)
                                  Assert.Same(lPodkategorie(0), f.EditObjectDennik.PodKategoria)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          ' No message came up during the whole window session, so the final save
                          ' went through.
                          Assert.Empty(lSpravy)

                          Dim lZapis = Assert.IsType(Of tDuDennik)(Assert.Single(Riadky(lPanel)))
                          ' Row cells are compared as strings in column order. Unset fields give
                          ' empty cells, income gives "0" and expense "20". The subcategory is the
                          ' one picked automatically.
                          Assert.Equal({Today.ToString(), "Nákup", "", "Domácnosť", lZapis.PodKategoria.Nazov, "0", "20", "", ""},
                                       lPanel.GridView.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Select(Function(c) Convert.ToString(lPanel.GridView.GetRowCellValue(0, c.FieldName))))
                          Dim lZostatok = Assert.IsType(Of tDuZostatok)(Assert.Single(Riadky(Dennik(lMdi).UPanelGridZostatky)))
                          ' The balance panel holds a single month: 0 − 20 = −20.
                          Assert.Equal({0D, 20D, -20D}, {lZostatok.Prijem, lZostatok.Vydaj, lZostatok.Zostatok})
                      End Sub)
    End Sub

    ''' <summary>"Pridať do preddefinovaných" makes a template; choosing it fills a new entry; the button then updates it; clearing it empties the entry.</summary>
    <Fact>
    Public Sub PreddefinovanaPlatbaVytvoritVybratAktualizovat()
        Dim lData = OtvorNovuDatabazu()
        Dim lUow As New UnitOfWorkDu(lData)
        ' A received loan created before the program starts is the only loan offered, so
        ' Assert.Single can pick it in the form.
        Dim lLizing As New tDuPozicka(lUow) With {.Nazov = "Lízing", .Typ = AplikaciaWinDu.eTypPozicky.Prijatá}
        lUow.CommitChanges()
        SpustiProgram(Sub(lMdi)
                          Dim lPanel = Dennik(lMdi).UPanelGridDuDennik
                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  f.BTextEditPopis.EditValue = "Tankovanie"
                                  f.BCalcEditVydaj.EditValue = 60D
                                  f.BGridLookUpEditHlavnaKategoria.EditValue = Polozky(Of tDuKategoria)(f.BGridLookUpEditHlavnaKategoria).Single(Function(k) k.Nazov = "Auto")
                                  f.BLookUpEditPodkategoria.EditValue = Polozky(Of tDuPodKategoria)(f.BLookUpEditPodkategoria).Single(Function(k) k.Nazov = "Opravy")
                                  f.BLookUpEditXnoPozicka.EditValue = Assert.Single(Polozky(Of tDuPozicka)(f.BLookUpEditXnoPozicka))
                                  f.BGridLookUpEditRodinnyPrislusnik.EditValue = Polozky(Of tDuOsoba)(f.BGridLookUpEditRodinnyPrislusnik).Single(Function(o) o.Meno = "Otec")
                                  f.BGridLookUpEditTypPlatby.EditValue = Polozky(Of tDuUcet)(f.BGridLookUpEditTypPlatby).Single(Function(u) u.Nazov = "Hotovosť")
                                  ' Saving as a template switches the button to its update label
                                  ' and adds exactly one template, with this Popis.
                                  Stlac(f, "Uložiť do preddefinovaných")
                                  Assert.Equal("Aktualizovať preddefinovanú platbu", f.BSimpleButtonDoPreddef.Text)
                                  Assert.Equal("Tankovanie", Assert.Single(Polozky(Of tDuPreddefinovana)(f.BLookUpEditXnoPreddefinovana)).Popis)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))

                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  ' Picking the template in a fresh entry copies text, amount,
                                  ' category, subcategory, person, account and loan. The
                                  ' subcategory editor holds the very object set on the entry.
                                  f.BLookUpEditXnoPreddefinovana.EditValue = Assert.Single(Polozky(Of tDuPreddefinovana)(f.BLookUpEditXnoPreddefinovana))
                                  Assert.Equal({"Tankovanie", "60", "Auto", "Opravy", "Otec", "Hotovosť", "Lízing"},
                                               {f.BTextEditPopis.EditValue, f.BCalcEditVydaj.EditValue, f.EditObjectDennik.HlavnaKategoria.Nazov, f.EditObjectDennik.PodKategoria.Nazov,
                                                f.EditObjectDennik.Osoba.Meno, f.EditObjectDennik.Ucet.Nazov, f.EditObjectDennik.Pozicka.Nazov}.Select(Function(v) CStr(v)))
                                  Assert.Same(f.EditObjectDennik.PodKategoria, f.BLookUpEditPodkategoria.EditValue)
                                  Assert.Equal("Aktualizovať preddefinovanú platbu", f.BSimpleButtonDoPreddef.Text)
                                  ' After the amount is changed to 65, the update button writes it
                                  ' back to the template, and this second entry is saved as well.
                                  f.BCalcEditVydaj.EditValue = 65D
                                  Stlac(f, "Aktualizovať preddefinovanú platbu")
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))

                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  Dim lPred = Assert.Single(Polozky(Of tDuPreddefinovana)(f.BLookUpEditXnoPreddefinovana))
                                  Assert.Equal(65D, lPred.Vydaj)
                                  ' Selecting the template and then clearing it empties the copied
                                  ' fields and restores the add label. Cancelling means no third
                                  ' entry is stored.
                                  f.BLookUpEditXnoPreddefinovana.EditValue = lPred
                                  f.BLookUpEditXnoPreddefinovana.EditValue = Nothing
                                  Assert.Equal({"", "0", "Pridať do preddefinovaných"}, {CStr(f.BTextEditPopis.EditValue), CStr(f.BCalcEditVydaj.EditValue), f.BSimpleButtonDoPreddef.Text})
                                  Assert.Null(f.EditObjectDennik.HlavnaKategoria)
                                  Stlac(f, "Zrušiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          ' The values are sorted because grid order is not asserted. 60 and 65
                          ' alone confirm that the cancelled entry was not saved.
                          Assert.Equal({60D, 65D}, Riadky(lPanel).Cast(Of tDuDennik)().Select(Function(z) z.Vydaj).OrderBy(Function(v) v))

                          ' Editing an entry: choosing a template changes nothing.
                          lPanel.GridView.FocusedRowHandle = 0
                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  Assert.Equal("Opravy", DirectCast(f.BLookUpEditPodkategoria.EditValue, tDuPodKategoria).Nazov)
                                  f.BTextEditPopis.EditValue = "Iné"
                                  f.BLookUpEditXnoPreddefinovana.EditValue = Polozky(Of tDuPreddefinovana)(f.BLookUpEditXnoPreddefinovana).Single()
                                  Assert.Equal("Iné", f.EditObjectDennik.Popis)
                                  Stlac(f, "Zrušiť")
                              End Sub, Sub() Klikni(lPanel, "Opraviť"))
                      End Sub)
    End Sub

    ''' <summary>
    ''' The loan lookup's "Nový záznam" opens the loan form with the entry's date, text and type (Prijatá for income, else Poskytnutá);
    ''' the saved loan is chosen, its Suma and Zostatok follow the entries; a repaid loan is no longer offered; a cancelled new loan is not kept.
    ''' </summary>
    <Fact>
    Public Sub PozickaZLookupuZapisu()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Dim lPanel = Dennik(lMdi).UPanelGridDuDennik
                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  ' For an income entry, the loan lookup's new button opens the
                                  ' loan form prefilled: name from Popis, type Prijatá, label "Od
                                  ' koho", start date from the entry's date.
                                  f.BDateEditDatum.EditValue = New Date(2026, 10, 5)
                                  f.BTextEditPopis.EditValue = "Od brata"
                                  f.BCalcEditPrijem.EditValue = 500D
                                  VOkne(Of frmEditDuPozicka)(Sub(p)
                                                                 Assert.Equal({"Od brata", "Prijatá", "Od koho"}, {CStr(p.BTextEditNazov.EditValue), p.BLookUpEditTyp.EditValue.ToString(), p.LayoutControlItemKomu.Text})
                                                                 Assert.Equal(New Date(2026, 10, 5), p.BDateEditZaciatok.EditValue)
                                                                 p.BTextEditKomu.EditValue = "Brat"
                                                                 Stlac(p, "Uložiť")
                                                             End Sub, Sub() StlacVEditore(f.BLookUpEditXnoPozicka, "Nový záznam"))
                                  ' After the loan form saves, the new loan is already selected in
                                  ' the entry's lookup.
                                  Assert.Equal("Brat", DirectCast(f.BLookUpEditXnoPozicka.EditValue, tDuPozicka).Komu)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))

                          ' Adds an expense entry repaying the loan whose Komu was set above. It
                          ' returns the loan object taken from the lookup, so its Suma and
                          ' Zostatok can be read after saving.
                          Dim lSplatka = Function(lSuma As Decimal) As tDuPozicka
                                             Dim lPozicka As tDuPozicka = Nothing
                                             VOkne(Of frmEditDuDennik)(Sub(f)
                                                                           f.BTextEditPopis.EditValue = "Splátka"
                                                                           f.BCalcEditVydaj.EditValue = lSuma
                                                                           f.BLookUpEditXnoPozicka.EditValue = Polozky(Of tDuPozicka)(f.BLookUpEditXnoPozicka).Single(Function(p) p.Komu = "Brat")
                                                                           lPozicka = DirectCast(f.BLookUpEditXnoPozicka.EditValue, tDuPozicka)
                                                                           Stlac(f, "Uložiť")
                                                                       End Sub, Sub() Klikni(lPanel, "Nový"))
                                             Return lPozicka
                                         End Function
                          Dim lBrat = lSplatka(200D)
                          ' First repayment: 500 − 200 = 300 still owed.
                          Assert.Equal({500D, 300D}, {lBrat.Suma, lBrat.Zostatok})
                          ' "Oprava záznamu" edits the chosen loan as it is; cancelling gives its values back.
                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).FindIndex(Function(z) CType(z, tDuDennik).Vydaj = 200D)
                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  VOkne(Of frmEditDuPozicka)(Sub(p)
                                                                 Assert.Equal({"Od brata", "Brat"}, {CStr(p.BTextEditNazov.EditValue), CStr(p.BTextEditKomu.EditValue)})
                                                                 p.BTextEditKomu.EditValue = "Sused"
                                                                 Stlac(p, "Zrušiť")
                                                             End Sub, Sub() StlacVEditore(f.BLookUpEditXnoPozicka, "Oprava záznamu"))
                                  Assert.Equal("Brat", DirectCast(f.BLookUpEditXnoPozicka.EditValue, tDuPozicka).Komu)
                                  Stlac(f, "Zrušiť")
                              End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          lBrat = lSplatka(300D)
                          ' Second repayment: 300 − 300 = 0, which marks the loan Ukoncena. CObj
                          ' lets the Boolean sit in the same Object array as the two amounts.
                          Assert.Equal({500D, 0D, True}, {lBrat.Suma, lBrat.Zostatok, CObj(lBrat.Ukoncena)})

                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  ' With the only loan closed, the lookup offers none. A new loan
                                  ' from an expense entry defaults to Poskytnutá with the label
                                  ' "Komu". Cancelling leaves the lookup empty, so the entry is
                                  ' saved unlinked.
                                  Assert.Empty(Polozky(Of tDuPozicka)(f.BLookUpEditXnoPozicka))
                                  f.BTextEditPopis.EditValue = "Pre suseda"
                                  f.BCalcEditVydaj.EditValue = 100D
                                  VOkne(Of frmEditDuPozicka)(Sub(p)
                                                                 Assert.Equal({"Poskytnutá", "Komu"}, {p.BLookUpEditTyp.EditValue.ToString(), p.LayoutControlItemKomu.Text})
                                                                 Stlac(p, "Zrušiť")
                                                             End Sub, Sub() StlacVEditore(f.BLookUpEditXnoPozicka, "Nový záznam"))
                                  Assert.Null(f.BLookUpEditXnoPozicka.EditValue)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          ' Deleting the last repayment reopens the loan.
                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).FindIndex(Function(z) CType(z, tDuDennik).Vydaj = 300D)
                          ' Deleting the 300 repayment goes through Spravy, which collects the
                          ' message the delete raises.
                          Spravy(Sub() Klikni(lPanel, "Zmazať"))
                          Klikni(lMdi, "Evidencia", "Pôžicky")
                          Dim lPozicky = lMdi.MdiChildren.OfType(Of frmGridDuPozicka)().Single()
                          lBrat = Riadky(lPozicky.UPanelGridDuPozicka).Cast(Of tDuPozicka)().Single()
                          ' The loans grid holds a single loan, so the cancelled one was not
                          ' stored. After the delete its balance is back to 500 − 200 = 300.
                          Assert.Equal({"Od brata", "500", "300"}, {lBrat.Nazov, lBrat.Suma.ToString("0"), lBrat.Zostatok.ToString("0")})
                      End Sub)
    End Sub

    ''' <summary>Entries in two months: the balance panel follows the focused entry; editing an amount or the date and deleting keep the running balances.</summary>
    <Fact>
    Public Sub ZostatkyPriUkladaniOpraveAMazani()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Dim lOkno = Dennik(lMdi)
                          Dim lPanel = lOkno.UPanelGridDuDennik
                          ' lNovy creates and saves one entry through the form. lZameraj focuses a
                          ' row by its expense amount. lZostatok reads the balance panel's single
                          ' row.
                          Dim lNovy = Sub(lDatum As Date, lPrijem As Decimal, lVydaj As Decimal)
                                          VOkne(Of frmEditDuDennik)(Sub(f)
                                                                        f.BDateEditDatum.EditValue = lDatum
                                                                        f.BTextEditPopis.EditValue = "zápis"
                                                                        f.BCalcEditPrijem.EditValue = lPrijem
                                                                        f.BCalcEditVydaj.EditValue = lVydaj
                                                                        Stlac(f, "Uložiť")
                                                                    End Sub, Sub() Klikni(lPanel, "Nový"))
                                      End Sub
                          Dim lZameraj = Sub(lVydaj As Decimal) lPanel.GridView.FocusedRowHandle = Riadky(lPanel).FindIndex(Function(z) CType(z, tDuDennik).Vydaj = lVydaj)
                          Dim lZostatok = Function() As Decimal()
                                              Dim z = DirectCast(Assert.Single(Riadky(lOkno.UPanelGridZostatky)), tDuZostatok)
                                              Return {z.Prijem, z.Vydaj, z.Zostatok}
                                          End Function
                          lNovy(New Date(2026, 10, 5), 1000D, 0D)
                          lNovy(New Date(2026, 11, 7), 0D, 300D)
                          ' After the second save the panel shows November: 1000 − 300 = 700.
                          ' Focusing the income row switches it to October.
                          Assert.Equal({0D, 300D, 700D}, lZostatok())
                          lZameraj(0D)
                          Assert.Equal({1000D, 0D, 1000D}, lZostatok())

                          VOkne(Of frmEditDuDennik)(Sub(f)
                                                        ' October income is edited to 1500. Focusing the
                                                        ' November expense then shows 1500 − 300 = 1200.
                                                        f.BCalcEditPrijem.EditValue = 1500D
                                                        Stlac(f, "Uložiť")
                                                    End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          lZameraj(300D)
                          Assert.Equal({0D, 300D, 1200D}, lZostatok())

                          VOkne(Of frmEditDuDennik)(Sub(f)
                                                        ' The expense is moved to October 20. The panel
                                                        ' follows it and shows October: 1500 / 300 / 1200.
                                                        f.BDateEditDatum.EditValue = New Date(2026, 10, 20)
                                                        Stlac(f, "Uložiť")
                                                    End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          Assert.Equal({1500D, 300D, 1200D}, lZostatok())
                          Klikni(lMdi, "Prehľady", "Zostatky")
                          Dim lZostatky = lMdi.MdiChildren.OfType(Of frmGridDuZostatky)().Single().UPanelGridDuZostatky
                          ' The balances overview lists both months at 1200, even though November
                          ' now has no entries.
                          Assert.Equal({"10:1200", "11:1200"}, Riadky(lZostatky).Cast(Of tDuZostatok)().Select(Function(z) z.Mesiac & ":" & z.Zostatok.ToString("0")))

                          ' Switching back by tab must reactivate the same journal window.
                          Karta(lMdi, "Denník")
                          Assert.Same(lOkno, lMdi.ActiveMdiChild)
                          lZameraj(300D)
                          ' The delete yields exactly one message, and October becomes 1500 − 0.
                          ' The overview grid then shows 1500 in both months without being
                          ' reopened.
                          Assert.Single(Spravy(Sub() Klikni(lPanel, "Zmazať")))
                          Assert.Equal({1500D, 0D, 1500D}, lZostatok())
                          Karta(lMdi, "Zostatky")
                          Assert.Equal({"10:1500", "11:1500"}, Riadky(lZostatky).Cast(Of tDuZostatok)().Select(Function(z) z.Mesiac & ":" & z.Zostatok.ToString("0")))
                      End Sub)
    End Sub

    ''' <summary>The journal's hidden bar, shown from the bar area's right-click menu: insert monthly payments, recalculate balances and loans.</summary>
    <Fact>
    Public Sub SkrytyPanelMesacnePlatbyAPrepocty()
        Dim lData = OtvorNovuDatabazu()
        ' The monthly payment starts on the first of the previous month. With day 1 it is due in
        ' the previous and the current month.
        Dim lOd As New Date(Today.AddMonths(-1).Year, Today.AddMonths(-1).Month, 1)
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lPozicka As New tDuPozicka(lUow) With {.Nazov = "Banka", .Typ = AplikaciaWinDu.eTypPozicky.Prijatá}
        Dim lPlatba As New tDuMesacnaPlatba(lUow) With {.Popis = "Nájom", .Suma = 250, .Typ = AplikaciaWinDu.eTypPlatby.Výdavok,
                                                         .PlatnostOd = lOd, .PlatnostDo = Today.AddYears(1), .DenVMesiaci = 1}
        lUow.CommitChanges()
        ' A loan income is dated the third of the previous month, and then the loan's Suma and the
        ' balance rows are corrupted. Only the recalculation buttons used below can restore them.
        Zapis(lData, lOd.AddDays(2), 2000, 0, lPozicka)
        lUow = New UnitOfWorkDu(lData)
        lUow.GetObjectByKey(Of tDuPozicka)(lPozicka.Oid).Suma = 7
        For Each lRiadok As tDuZostatok In New DevExpress.Xpo.XPCollection(lUow, GetType(tDuZostatok))
            lRiadok.Prijem = 5 : lRiadok.Zostatok = 9
        Next
        lUow.CommitChanges()

        SpustiProgram(Sub(lMdi)
                          Dim lOkno = Dennik(lMdi)
                          Dim lPanel = lOkno.UPanelGridDuDennik
                          Dim lPas = lPanel.Bar1
                          ' The bar starts hidden. The "Generuj" item of the top dock area's
                          ' context menu shows it, and the insert button among the visible
                          ' toolstrips confirms this.
                          Assert.False(lPas.Visible)
                          Dim lOblast = lPanel.Controls.OfType(Of DevExpress.XtraBars.BarDockControl)().First(Function(d) d.Dock = DockStyle.Top)
                          lOblast.ContextMenuStrip.Show(lOblast, Drawing.Point.Empty)
                          lOblast.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Generuj").PerformClick()
                          Dim lPasy = lOblast.Controls.OfType(Of ToolStrip)().Where(Function(t) t.Visible).ToList()
                          Assert.Contains("Vložiť mesačné platby", lPasy.SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)()).Select(Function(i) i.Text))

                          ' The first insert adds two rent entries of 250, each linked so the
                          ' grid's nested column shows the payment's Popis. A second insert adds
                          ' none, leaving three rows with the loan entry.
                          Klikni(lPanel, "Vložiť mesačné platby")
                          Dim lNajomy = Riadky(lPanel).Cast(Of tDuDennik)().Where(Function(z) z.Popis = "Nájom").ToList()
                          Assert.Equal(2, lNajomy.Count)
                          Assert.All(lNajomy, Sub(z) Assert.Equal(250D, z.Vydaj))
                          Assert.Equal("Nájom", lPanel.GridView.GetRowCellValue(Riadky(lPanel).IndexOf(lNajomy(0)), "MesacnaPlatba.Popis"))
                          Klikni(lPanel, "Vložiť mesačné platby")
                          Assert.Equal(3, lPanel.GridView.RowCount)

                          ' After recalculating and refreshing, focusing the previous month's
                          ' income row shows that month: 2000 − 250 = 1750.
                          Klikni(lPanel, "Prepočítať zostatky")
                          Klikni(lPanel, "Obnoviť")
                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).FindIndex(Function(z) CType(z, tDuDennik).Prijem = 2000)
                          Dim lZostatok = DirectCast(Assert.Single(Riadky(lOkno.UPanelGridZostatky)), tDuZostatok)
                          Assert.Equal({2000D, 250D, 1750D}, {lZostatok.Prijem, lZostatok.Vydaj, lZostatok.Zostatok})

                          ' Recalculating loans replaces the corrupted 7 with 2000 from the single
                          ' income entry. Zostatok is also 2000, since there is no repayment.
                          Klikni(lPanel, "Prepočítať požičky")
                          Klikni(lMdi, "Evidencia", "Pôžicky")
                          Dim lBanka = Riadky(lMdi.MdiChildren.OfType(Of frmGridDuPozicka)().Single().UPanelGridDuPozicka).Cast(Of tDuPozicka)().Single()
                          Assert.Equal({2000D, 2000D}, {lBanka.Suma, lBanka.Zostatok})
                      End Sub)
    End Sub

    <Fact>
    Public Sub F3VLookupeOtvoriCiselnikOsob()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          VOkne(Of frmEditDuDennik)(
                              Sub(f)
                                  Dim lOsoba = f.BGridLookUpEditRodinnyPrislusnik
                                  ' OnKeyDown is protected, so reflection calls it on the lookup's
                                  ' single inner ComboBox to simulate pressing F3.
                                  Dim lF3 = Sub() GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lOsoba.Controls.OfType(Of ComboBox)().Single(), {New KeyEventArgs(Keys.F3)})
                                  ' F3 opens the persons grid. A person is added through its own
                                  ' edit form, then the grid is closed so the enclosing VOkne can
                                  ' return.
                                  VOkne(Of frmGridDuOsoby)(
                                      Sub(g)
                                          SOknom(Of frmEditDuOsoba)(Sub(o)
                                                                        o.BTextEditMeno.EditValue = "Teta"
                                                                        o.BTextEditPriezvisko.EditValue = "Mária"
                                                                        Stlac(o, "Uložiť")
                                                                    End Sub, Sub() Klikni(g.UPanelGridOsoba, "Nový"))
                                          g.Close()
                                      End Sub, lF3)
                                  ' After the grid closes, the lookup's offer includes the new
                                  ' person's full name, so the list is refreshed from stored data.
                                  Assert.Contains("Teta Mária", CiselnikyTests.Ponuka(lOsoba))
                                  Stlac(f, "Zrušiť")
                              End Sub, Sub() Klikni(Dennik(lMdi).UPanelGridDuDennik, "Nový"))
                      End Sub)
    End Sub

End Class
