Imports System.Reflection
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraNavBar

<Collection("Program")>
Public Class PrehladyTests

    ''' <summary>
    ''' Writes one journal entry. A given subcategory name is looked up by Nazov and its main
    ''' category is copied onto the entry. Nothing leaves both categories empty and sets Popis to
    ''' "bez kategórie".
    ''' </summary>
    Private Shared Function Zapis(ByVal lData As AplikaciaDataDu, ByVal lDatum As Date, ByVal lPodKategoria As String, ByVal lPrijem As Decimal, ByVal lVydaj As Decimal) As tDuDennik
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lZapis As New tDuDennik(lUow) With {.Datum = lDatum, .Popis = If(lPodKategoria, "bez kategórie"), .Prijem = lPrijem, .Vydaj = lVydaj}
        If lPodKategoria IsNot Nothing Then
            lZapis.PodKategoria = lUow.FindObject(Of tDuPodKategoria)(CriteriaOperator.Parse("[Nazov] = ?", lPodKategoria))
            lZapis.HlavnaKategoria = lZapis.PodKategoria.HlavnaKategoria
        End If
        lUow.CommitChanges()
        Return lZapis
    End Function

    ''' <summary>Clicks the nav-bar link with this caption, as the mouse does.</summary>
    Friend Shared Sub KlikniOdkaz(ByVal lNav As NavBarControl, ByVal lText As String)
        ' Scans x = 40 for y from 0 to 2999 and takes the first point whose hit info is a link
        ' with this caption; First throws when none is found.
        Dim y As Integer = Enumerable.Range(0, 3000).First(Function(i) lNav.CalcHitInfo(New Drawing.Point(40, i)).Link?.Caption = lText)
        ' Unlike the module's KlikniOdkaz, this sends only OnMouseClick. Unqualified KlikniOdkaz
        ' calls inside this class resolve to this member.
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lNav, {New MouseEventArgs(MouseButtons.Left, 1, 40, y, 0)})
    End Sub

    ''' <summary>
    ''' Expects exactly one DataGridView placed directly on the form. It returns the header row
    ''' followed by each row's cell values as strings, and an empty cell becomes "".
    ''' </summary>
    Private Shared Function Bunky(ByVal lOkno As Form) As List(Of String())
        Dim lMriezka = lOkno.Controls.OfType(Of DataGridView)().Single()
        Return lMriezka.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray()) _
            .Prepend(lMriezka.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray()).ToList()
    End Function

    ''' <summary>Runs lAkcia and returns the print preview it opens: its title and its page images.</summary>
    Private Shared Function Nahlad(ByVal lAkcia As Action) As (Titul As String, Strany As List(Of Drawing.Image))
        ' Stays Nothing if no window titled "Náhľad tlače…" opens while lAkcia runs.
        Dim lVysledok As (Titul As String, Strany As List(Of Drawing.Image)) = Nothing
        Assert.Empty(SOknom(Of Form)(Sub(f)
                                         If Not f.Text.StartsWith("Náhľad tlače") Then Exit Sub
                                         ' The page images are cloned before the preview closes,
                                         ' so they remain usable after f.Close().
                                         lVysledok = (f.Text, f.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of PictureBox)().Select(Function(p) CType(p.Image.Clone(), Drawing.Image)).ToList())
                                         f.Close()
                                     End Sub, lAkcia))
        Return lVysledok
    End Function

    <Fact>
    Public Sub PrehladVydavkovAPrijmovPodlaKategoriiAMesiacov()
        Dim lData = OtvorNovuDatabazu()
        Zapis(lData, New Date(2026, 10, 5), "Potraviny", 0, 40.5D)
        Zapis(lData, New Date(2026, 10, 20), "PHM", 0, 60)
        Zapis(lData, New Date(2026, 11, 3), "Potraviny", 0, 25)
        Zapis(lData, New Date(2026, 11, 4), "Drogéria", 0, 10)
        Zapis(lData, New Date(2026, 11, 8), Nothing, 0, 5)
        Zapis(lData, New Date(2026, 11, 10), "Výplata", 1500, 0)
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Prehľady", "Prehľad výdavkov po kategóriách")
                          Dim lVydavky = lMdi.MdiChildren.Single(Function(f) f.Text = "Prehľad výdavkov")
                          ' The entry without a category forms its own "(nezadané)" group.
                          ' Potraviny is 40.50 + 25 = 65.50. The October total is 40.50 + 60 =
                          ' 100.50, November is 5 + 10 + 25 = 40.00, and together 140.50. The 1500
                          ' income is left out.
                          Assert.Equal({
                              "Kategória|Podkategória|2026/10|2026/11|Spolu",
                              "(nezadané)|(nezadané)||5.00|5.00",
                              "(nezadané) spolu|||5.00|5.00",
                              "Auto|PHM|60.00||60.00",
                              "Auto spolu||60.00||60.00",
                              "Domácnosť|Drogéria||10.00|10.00",
                              "Domácnosť|Potraviny|40.50|25.00|65.50",
                              "Domácnosť spolu||40.50|35.00|75.50",
                              "Celkom||100.50|40.00|140.50"}, Bunky(lVydavky).Select(Function(r) String.Join("|", r)))
                          ' The journal's expenses by month are the overview's totals.
                          Dim lDennik = lMdi.MdiChildren.OfType(Of frmGridDuDennik)().Single().UPanelGridDuDennik
                          Dim lZapisy = Enumerable.Range(0, lDennik.GridView.RowCount).Select(Function(i) CType(lDennik.GridView.GetRow(i), tDuDennik)).ToList()
                          ' Summing Vydaj over the journal's grid rows by month gives the same
                          ' three totals as the overview.
                          Assert.Equal({"100.50", "40.00", "140.50"}, {lZapisy.Where(Function(z) z.Datum.Month = 10).Sum(Function(z) z.Vydaj).ToString("N2"),
                                                                      lZapisy.Where(Function(z) z.Datum.Month = 11).Sum(Function(z) z.Vydaj).ToString("N2"), lZapisy.Sum(Function(z) z.Vydaj).ToString("N2")})

                          KlikniOdkaz(lMdi.BNavBarControl1, "Prehľad príjmov")
                          Dim lPrijmy = lMdi.MdiChildren.Single(Function(f) f.Text = "Prehľad príjmov")
                          ' Only the income entry counts here, so just November appears.
                          Assert.Equal({"Kategória|Podkategória|2026/11|Spolu", "Výplaty|Výplata|1,500.00|1,500.00", "Výplaty spolu||1,500.00|1,500.00", "Celkom||1,500.00|1,500.00"},
                                       Bunky(lPrijmy).Select(Function(r) String.Join("|", r)))
                          Assert.Same(lPrijmy, lMdi.ActiveMdiChild)

                          ' Opening one again brings the open window forward.
                          KlikniOdkaz(lMdi.BNavBarControl1, "Prehľad výdavkov")
                          Assert.Same(lVydavky, lMdi.ActiveMdiChild)
                          ' The journal, the expense overview and the income overview: reopening
                          ' did not add a fourth window.
                          Assert.Equal(3, lMdi.MdiChildren.Length)
                      End Sub)
    End Sub

    <Fact>
    Public Sub TlacDennikaPoMesiacoch()
        Dim lData = OtvorNovuDatabazu()
        Zapis(lData, New Date(2026, 10, 5), "Potraviny", 0, 40.5D)
        Zapis(lData, New Date(2026, 11, 10), Nothing, 1500, 0)
        Dim lPrazdny = Zapis(lData, New Date(2026, 9, 1), "PHM", 0, 1)
        ' The September entry is deleted and committed through its own session, so it must not add
        ' to the printout; the two remaining entries fit on a single page.
        lPrazdny.Delete()
        lPrazdny.Session.CommitTransaction()
        SpustiProgram(Sub(lMdi)
                          Dim lDennik = lMdi.MdiChildren.OfType(Of frmGridDuDennik)().Single().UPanelGridDuDennik
                          Dim lStrany = Nahlad(Sub() Klikni(lDennik, "Tlač", "Tlač denníka"))
                          Assert.Equal("Náhľad tlače - Denník", lStrany.Titul)
                          Assert.Single(lStrany.Strany)

                          ' Entries over many months run onto further pages.
                          For i As Integer = 1 To 60
                              ' Sixty weekly entries from 8 January 2024 span 420 days, about
                              ' fourteen months, and are written while the journal window is open.
                              Zapis(lData, New Date(2024, 1, 1).AddDays(i * 7), "Potraviny", 0, i)
                          Next
                          Assert.True(Nahlad(Sub() Klikni(lDennik, "Tlač", "Tlač denníka")).Strany.Count > 2)
                      End Sub)
    End Sub

    <Fact>
    Public Sub KnihaPoziciek()
        Dim lData = OtvorNovuDatabazu()
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lPozicka As New tDuPozicka(lUow) With {.Nazov = "Auto", .Komu = "Banka", .Typ = AplikaciaWinDu.eTypPozicky.Prijatá}
        ' This loan has no start date and no Komu, and the book must still print both loans on one
        ' page.
        Dim lBezDatumov As New tDuPozicka(lUow) With {.Nazov = "Susedovi", .Typ = AplikaciaWinDu.eTypPozicky.Poskytnutá}
        lUow.CommitChanges()
        TestData.Zapis(lData, New Date(2026, 10, 5), 3000, 0, lPozicka)
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Evidencia", "Pôžicky")
                          Dim lPanel = lMdi.MdiChildren.OfType(Of frmGridDuPozicka)().Single().UPanelGridDuPozicka
                          Assert.Equal(2, lPanel.GridView.RowCount)
                          Dim lStrany = Nahlad(Sub() Klikni(lPanel, "Tlač", "Kniha pôžičiek"))
                          Assert.Equal("Náhľad tlače - Kniha pôžičiek", lStrany.Titul)
                          Assert.Single(lStrany.Strany)
                      End Sub)
    End Sub
End Class
