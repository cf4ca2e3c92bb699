Imports System.Drawing
Imports System.Reflection
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class EvidenciaTests

    ''' <summary>
    ''' Returns the captions of the view's visible columns, in the order of the view's Columns
    ''' collection rather than by visible index; hidden columns are skipped.
    ''' </summary>
    Private Shared Function Stlpce(ByVal lPanel As uPanelGrid) As String()
        Return lPanel.GridView.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(c) c.Visible).Select(Function(c) c.Caption).ToArray()
    End Function

    <Fact>
    Public Sub PozickySoZapismiUpravaAPrepocet()
        Dim lData = OtvorNovuDatabazu()
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lBanka As New tDuPozicka(lUow) With {.Nazov = "Hypotéka", .Komu = "Banka", .Typ = AplikaciaWinDu.eTypPozicky.Prijatá, .DatumZaciatok = New Date(2026, 9, 1)}
        lUow.CommitChanges()
        Zapis(lData, New Date(2026, 9, 2), 2000, 0, lBanka)
        Zapis(lData, New Date(2026, 10, 2), 0, 500, lBanka)
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Evidencia", "Pôžicky")
                          Dim lOkno = lMdi.MdiChildren.OfType(Of frmGridDuPozicka)().Single()
                          Dim lPanel As uPanelGrid = lOkno.UPanelGridDuPozicka
                          ' Take(9) checks only the first nine visible captions, so more columns
                          ' may follow without breaking the test.
                          Assert.Equal({"Názov", "Od koho/Komu", "Suma", "Zostatok", "Dátum", "Splatná", "Druh", "Ukončená", "Splatené"}, Stlpce(lPanel).Take(9))
                          Dim lPozicka = Assert.IsType(Of tDuPozicka)(Assert.Single(Riadky(lPanel)))
                          ' Suma is 2000 and Zostatok is 1500, which is 2000 minus the 500 of the
                          ' second journal entry; that 500 also shows as Splatene.
                          Assert.Equal({2000D, 1500D, 500D}, {lPozicka.Suma, lPozicka.Zostatok, lPozicka.Splatene})
                          ' The journal panel shows only the focused loan's entries, so it shows
                          ' the two entries written for the bank loan.
                          Assert.Equal(2, lOkno.UPanelGridDennik.GridView.RowCount)

                          ' A new loan: the label follows the type; without a start date it is refused.
                          SOknom(Of frmEditDuPozicka)(
                              Sub(f)
                                  ' Suma and Zostatok are read-only in the edit form, because they
                                  ' come from the journal and not from typing.
                                  Assert.True(f.BCalcEditSuma.Properties.ReadOnly And f.BCalcEditZostatok.Properties.ReadOnly)
                                  f.BTextEditNazov.EditValue = "Jano"
                                  f.BTextEditKomu.EditValue = "Ján"
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Poskytnutá")
                                  Assert.Equal("Komu", f.LayoutControlItemKomu.Text)
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Prijatá")
                                  Assert.Equal("Od koho", f.LayoutControlItemKomu.Text)
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Poskytnutá")
                                  f.BDateEditZaciatok.EditValue = Nothing
                                  ' Spravy answers the refusal's message box and returns its text;
                                  ' Assert.Single requires exactly one box, holding the
                                  ' missing-date message.
                                  Assert.Contains("Dátum pôžičky musí byť zadaný", Assert.Single(Spravy(Sub() Stlac(f, "Uložiť"))))
                                  ' After the refusal the form must stay open, so that the date
                                  ' can be filled in and saving tried again.
                                  Assert.True(f.Visible)
                                  f.BDateEditZaciatok.EditValue = New Date(2026, 11, 1)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          ' Reading the grid again shows that the saved loan reached the panel.
                          Dim lJano = Riadky(lPanel).Cast(Of tDuPozicka)().Single(Function(p) p.Nazov = "Jano")
                          Assert.Equal({"Ján", "Poskytnutá", "2026-11-01"}, {lJano.Komu, lJano.Typ.ToString(), lJano.DatumZaciatok.ToString("yyyy-MM-dd")})

                          ' The label is right also when the form opens.
                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).IndexOf(lJano)
                          ' With the new loan focused, the journal panel is empty, because no
                          ' entry refers to that loan.
                          Assert.Equal(0, lOkno.UPanelGridDennik.GridView.RowCount)
                          ' Reopening the saved "Poskytnutá" loan through "Opraviť" must already
                          ' show "Komu", without any change of type.
                          SOknom(Of frmEditDuPozicka)(Sub(f)
                                                          Assert.Equal("Komu", f.LayoutControlItemKomu.Text)
                                                          Stlac(f, "Zrušiť")
                                                      End Sub, Sub() Klikni(lPanel, "Opraviť"))

                          ' "Prepočítať požičky" rebuilds Suma and Zostatok from the journal.
                          Dim lInaUow As New UnitOfWorkDu(lData)
                          ' A separate unit of work zeroes the stored totals, bypassing the open
                          ' window's data.
                          With lInaUow.GetObjectByKey(Of tDuPozicka)(lBanka.Oid)
                              .Suma = 0 : .Zostatok = 0
                          End With
                          lInaUow.CommitChanges()
                          ' The rebuild sums the loan's two journal entries back to Suma 2000 and
                          ' Zostatok 1500.
                          Klikni(lPanel, "Prepočítať požičky")
                          lPozicka = Riadky(lPanel).Cast(Of tDuPozicka)().Single(Function(p) p.Nazov = "Hypotéka")
                          Assert.Equal({2000D, 1500D}, {lPozicka.Suma, lPozicka.Zostatok})
                      End Sub)
    End Sub
    <Fact>
    Public Sub MesacnaPlatbaSaVlozidoDennika()
        Dim lData = OtvorNovuDatabazu()
        ' Starts on the first day of the month two months before now, so the generated entries
        ' span three months up to and including the current one.
        Dim lOd = New Date(Now.Year, Now.Month, 1).AddMonths(-2)
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lHypoteka As New tDuPozicka(lUow) With {.Nazov = "Hypotéka", .Komu = "Banka", .Typ = AplikaciaWinDu.eTypPozicky.Prijatá, .DatumZaciatok = lOd}
        lUow.CommitChanges()
        SpustiProgram(Sub(lMdi)
                          KlikniOdkaz(lMdi.BNavBarControl1, "Mesačné platby")
                          Dim lPanel = lMdi.MdiChildren.OfType(Of frmGridDuMesacnePlatby)().Single().UPanelGridDuDennik
                          Assert.Equal(0, lPanel.GridView.RowCount)
                          Assert.Equal({"Popis", "Suma", "Typ", "Platnosť od", "Platnosť do", "Deň v mesiaci", "Člen rodiny", "Kategória", "Podkategória", "Účet"}, Stlpce(lPanel))
                          DennikTests.VOkne(Of frmEditDuMesacnaPlatba)(
                              Sub(f)
                                  ' Znacka reads the form's error providers and returns
                                  ' "Type:Text". An empty Suma carries a Warning marker.
                                  Assert.Equal("Warning:Suma by mala byť vyplnená", Znacka(f, f.BCalcEditSuma))
                                  f.BTextEditPopis.EditValue = "Nájom"
                                  f.BCalcEditSuma.EditValue = 400D
                                  ' Once Suma holds 400, the marker is gone and Znacka returns "".
                                  Assert.Equal("", Znacka(f, f.BCalcEditSuma))
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Príjem")
                                  ' The Suma marker follows the chosen type: User1 with "Príjem"
                                  ' for income, and User2 with "Výdaj" for an expense.
                                  Assert.Equal("User1:Príjem", Znacka(f, f.BCalcEditSuma))
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Výdavok")
                                  Assert.Equal("User2:Výdaj", Znacka(f, f.BCalcEditSuma))
                                  f.BDateEditPlatnostOd.EditValue = lOd
                                  f.BDateEditPlatnostDo.EditValue = lOd.AddYears(1)
                                  f.BSpinEditDenVMesiaci.EditValue = 1
                                  CiselnikyTests.Vyber(f.BGridLookUpEditRodinnyPrislusnik, "Otec")
                                  CiselnikyTests.Vyber(f.BGridLookUpEditTypPlatby, "Banka")
                                  CiselnikyTests.Vyber(f.BGridLookUpEditHlavnaKategoria, "Auto")
                                  ' Choosing "Auto" and clearing it before the loan category
                                  ' checks that the subcategory offer follows the last choice.
                                  f.BGridLookUpEditHlavnaKategoria.EditValue = Nothing
                                  CiselnikyTests.Vyber(f.BGridLookUpEditHlavnaKategoria, "Pôžičky a hypotéky")
                                  ' Blank entries are ignored, so the loan category must offer
                                  ' exactly one subcategory.
                                  Assert.Equal({"Mesačná splátka"}, CiselnikyTests.Ponuka(f.BGridLookUpEditPodKategoria).Where(Function(t) t <> ""))
                                  CiselnikyTests.Vyber(f.BGridLookUpEditPodKategoria, "Mesačná splátka")
                                  ' The loan lookup's item text only starts with the loan's name,
                                  ' so the item is found by prefix.
                                  CiselnikyTests.Vyber(f.BGridLookUpEditPozicka, CiselnikyTests.Ponuka(f.BGridLookUpEditPozicka).Single(Function(t) t.StartsWith("Hypotéka")))
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          Dim lPlatba = Assert.IsType(Of tDuMesacnaPlatba)(Assert.Single(Riadky(lPanel)))
                          Assert.Equal({"Nájom", "400", "Výdavok", "1", "Otec", "Banka", "Mesačná splátka"},
                                       {lPlatba.Popis, lPlatba.Suma.ToString("0"), lPlatba.Typ.ToString(), lPlatba.DenVMesiaci.ToString(), lPlatba.RodinnyPrislusnik.Meno, lPlatba.Ucet.Nazov, lPlatba.PodKategoria.Nazov})

                          ' The journal's hidden bar, shown from the bar area's menu, inserts one entry a month up to today.
                          Dim lDennik = lMdi.MdiChildren.OfType(Of frmGridDuDennik)().Single().UPanelGridDuDennik
                          ' Plochy returns the first control in depth-first order that has a
                          ' context menu, without searching inside it; that control is the
                          ' journal's bar area.
                          Dim lPlocha = Plochy(lDennik).First()
                          lPlocha.ContextMenuStrip.Show(lPlocha, Point.Empty)
                          lPlocha.ContextMenuStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Generuj").PerformClick()
                          Klikni(lDennik, "Vložiť mesačné platby")
                          Dim lZapisy = Riadky(lDennik).Cast(Of tDuDennik)().OrderBy(Function(z) z.Datum).ToList()
                          ' DenVMesiaci 1 puts each entry on the first of its month. Starting two
                          ' months back, that gives lOd, lOd+1 and lOd+2, three entries.
                          Assert.Equal({lOd, lOd.AddMonths(1), lOd.AddMonths(2)}, lZapisy.Select(Function(z) z.Datum))
                          Assert.All(lZapisy, Sub(z) Assert.Equal({"Nájom", "400", "Mesačná splátka", "Hypotéka"}, {z.MesacnaPlatba.Popis, z.Vydaj.ToString("0"), z.PodKategoria.Nazov, z.Pozicka.Nazov}))
                          ' A second run changes nothing; the loan's balance follows the three repayments.
                          Klikni(lDennik, "Vložiť mesačné platby")
                          ' A second insert run finds the existing entries and adds no duplicate
                          ' rows.
                          Assert.Equal(3, lDennik.GridView.RowCount)
                          ' The loan had no journal entries before these, so its balance is 0
                          ' minus 3 × 400, which is -1200. It is read through a fresh unit of
                          ' work, so the stored value is checked.
                          Assert.Equal(-1200D, New UnitOfWorkDu(lData).GetObjectByKey(Of tDuPozicka)(lHypoteka.Oid).Zostatok)
                      End Sub)
    End Sub

    Private Shared Function Plochy(ByVal lOkno As Control) As IEnumerable(Of Control)
        ' Recurses through child controls depth-first and stops descending at any control that has
        ' a ContextMenuStrip, yielding that control itself.
        Return lOkno.Controls.Cast(Of Control)().SelectMany(Function(c) If(c.ContextMenuStrip IsNot Nothing, {c}, Plochy(c)))
    End Function

    ''' <summary>The marker a grid cell is painted with: its type and text (empty when none).</summary>
    Private Shared Function ZnackaBunky(ByVal lPanel As uPanelGrid, ByVal lRiadok As Integer, ByVal lPole As String) As String
        ' The column index is taken from the single DataGridView found inside the panel. It is
        ' passed with the row handle to ColumnView's non-public CellError, invoked on the panel's
        ' GridView.
        Dim lMriezka = Mriezky(lPanel).Single()
        Dim lChyba = CType(GetType(DevExpress.XtraGrid.Views.Base.ColumnView).GetMethod("CellError", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lPanel.GridView, {lRiadok, lMriezka.Columns(lPole).Index}), DevExpress.XtraGrid.Views.Base.CellErrorEventArgs)
        ' When there is no marker, CellError returns Nothing and the result is "". Otherwise the
        ' result is the error type name, a space and the text, for example "Warning Zostatok v
        ' mínuse".
        Return If(lChyba Is Nothing, "", lChyba.ErrorType.ToString() & " " & lChyba.ErrorText)
    End Function

    Private Shared Function Mriezky(ByVal lOkno As Control) As IEnumerable(Of DataGridView)
        ' Depth-first search of the control tree; it does not look inside a DataGridView it has
        ' found.
        Return lOkno.Controls.Cast(Of Control)().SelectMany(Function(c) If(TypeOf c Is DataGridView, {DirectCast(c, DataGridView)}, Mriezky(c)))
    End Function

    <Fact>
    Public Sub ZostatkyMesiaceGrafFilterAPrepocet()
        Dim lData = OtvorNovuDatabazu()
        Zapis(lData, New Date(2026, 1, 5), 0, 200)
        Zapis(lData, New Date(2025, 10, 5), 500, 0)
        Zapis(lData, New Date(2025, 11, 5), 0, 500)
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Prehľady", "Zostatky")
                          Dim lOkno = lMdi.MdiChildren.OfType(Of frmGridDuZostatky)().Single()
                          Dim lPanel As uPanelGrid = lOkno.UPanelGridDuZostatky
                          Dim lMesiace = Riadky(lPanel).Cast(Of tDuZostatok)().ToList()
                          ' The months run from the first entry to the last, and December 2025 is
                          ' included although it has no entry.
                          Assert.Equal({"2025-10", "2025-11", "2025-12", "2026-01"}, lMesiace.Select(Function(m) m.Datum.ToString("yyyy-MM")))
                          ' The balance runs on: 500 in October, 500 − 500 = 0 in November, still
                          ' 0 in December, and 0 − 200 = -200 in January.
                          Assert.Equal({500D, 0D, 0D, -200D}, lMesiace.Select(Function(m) m.Zostatok))
                          Assert.Equal({500D, 0D, 0D, 0D}, lMesiace.Select(Function(m) m.Prijem))
                          ' ZostatokVydaj accumulates the expenses: 0, then 500, then 500 again,
                          ' then 500 + 200 = 700.
                          Assert.Equal({0D, 500D, 500D, 700D}, lMesiace.Select(Function(m) m.ZostatokVydaj))
                          ' The marker follows the sign of the balance: positive gives User1, zero
                          ' gives Information, and negative gives Warning.
                          Assert.Equal({"User1 Zostatok v pluse", "Information Zostatok nula", "Information Zostatok nula", "Warning Zostatok v mínuse"}, Enumerable.Range(0, 4).Select(Function(i) ZnackaBunky(lPanel, i, "Zostatok")))
                          Assert.Equal("", ZnackaBunky(lPanel, 0, "Prijem"))
                          lPanel.GridView.FocusedRowHandle = 1
                          ' Focusing November, row 1, lists that month's single journal entry, the
                          ' 500 expense.
                          Assert.Equal(500D, Assert.Single(Riadky(lOkno.UPanelGridUdajeZDennika).Cast(Of tDuDennik)()).Vydaj)

                          ' The chart draws the grid's months; a column filter narrows both.
                          Dim lGraf = Function() CType(lOkno.BChartControl1.DataSource, System.ComponentModel.IListSource).GetList().Cast(Of tDuZostatok)().Select(Function(m) m.Datum.ToString("yyyy-MM")).ToList()
                          Assert.Equal(4, lGraf().Count)
                          lPanel.GridView.ActiveFilterString = "[Rok] = 2025"
                          Assert.Equal(3, lPanel.GridView.RowCount)
                          ' The chart's row order is not relied on, so its months are sorted
                          ' before comparing.
                          Assert.Equal({"2025-10", "2025-11", "2025-12"}, lGraf().OrderBy(Function(t) t))

                          ' "Prepočítať zostatky" rebuilds a spoiled balance.
                          lPanel.GridView.ActiveFilterString = ""
                          Dim lUow As New UnitOfWorkDu(lData)
                          ' 202601 is the key of the January 2026 month, the last row, as the
                          ' check after "Obnoviť" shows.
                          lUow.FindObject(Of tDuZostatok)(DevExpress.Data.Filtering.CriteriaOperator.Parse("[IDZostatku] = ?", 202601)).Zostatok = 99
                          lUow.CommitChanges()
                          Klikni(lPanel, "Obnoviť")
                          ' "Obnoviť" only reloads, so the spoiled 99 is visible until the rebuild
                          ' runs.
                          Assert.Equal(99D, Riadky(lPanel).Cast(Of tDuZostatok)().Last().Zostatok)
                          Klikni(lPanel, "Prepočítať zostatky")
                          Klikni(lPanel, "Obnoviť")
                          ' After the rebuild and a reload, the running balances 500, 0, 0 and
                          ' -200 are back.
                          Assert.Equal({500D, 0D, 0D, -200D}, Riadky(lPanel).Cast(Of tDuZostatok)().Select(Function(m) m.Zostatok))
                      End Sub)
    End Sub
    <Fact>
    Public Sub MesacnePlatbyDenZaKoncomMesiacaASkratenaPlatnost()
        Dim lData = OtvorNovuDatabazu()
        ' Starts three months before the current month's first day, so three whole past months are
        ' covered.
        Dim lOd = New Date(Now.Year, Now.Month, 1).AddMonths(-3)
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lPlatba As New tDuMesacnaPlatba(lUow) With {.Popis = "Poistka", .Suma = 30, .Typ = AplikaciaWinDu.eTypPlatby.Výdavok,
                                                         .PlatnostOd = lOd, .PlatnostDo = lOd.AddYears(2), .DenVMesiaci = 31}
        lUow.CommitChanges()
        ' Reads the entries through a fresh unit of work and keeps only dates before the current
        ' month, so the outcome does not depend on today's day.
        Dim lDni = Function() New DevExpress.Xpo.XPCollection(New UnitOfWorkDu(lData), GetType(tDuDennik)).Cast(Of tDuDennik)().Where(Function(z) z.Datum < New Date(Now.Year, Now.Month, 1)).Select(Function(z) z.Datum).OrderBy(Function(d) d).ToList()

        ' Day 31 falls on each month's last day.
        DatoveGeneracneFunkcie.GenerujAutoUdalosti(lData)
        ' For i = 0, 1 and 2, lOd.AddMonths(i+1).AddDays(-1) is the last day of each of the three
        ' months; if lOd is 1 March, that gives 31 March, 30 April and 31 May.
        Assert.Equal(Enumerable.Range(0, 3).Select(Function(i) lOd.AddMonths(i + 1).AddDays(-1)), lDni())

        ' A later start removes the entry that now lies before it.
        lUow = New UnitOfWorkDu(lData)
        ' Moving PlatnostOd one month later makes the first generated entry fall before the
        ' payment's validity.
        lUow.GetObjectByKey(Of tDuMesacnaPlatba)(lPlatba.Oid).PlatnostOd = lOd.AddMonths(1)
        lUow.CommitChanges()
        DatoveGeneracneFunkcie.GenerujAutoUdalosti(lData)
        ' A second generation removes that entry, so only i = 1 and 2 remain.
        Assert.Equal(Enumerable.Range(1, 2).Select(Function(i) lOd.AddMonths(i + 1).AddDays(-1)), lDni())
    End Sub
End Class
