Imports ObneDor.Fw.Win

''' <summary>
''' Each test opens a fresh database, then drives the running main window through menus, buttons and
''' edit forms. Each test checks the results both in the grids and, in places, through a separate
''' unit of work over the same data.
''' </summary>
<Collection("Program")>
Public Class CiselnikyTests

    <Fact>
    Public Sub OsobyPridatOpravitZmazat()
        ' A person added and then deleted must leave the row count at the starting 4.
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Číselníky", "Osoby")
                          Dim lPanel = lMdi.MdiChildren.OfType(Of frmGridDuOsoby)().Single().UPanelGridOsoba
                          Assert.Equal(4, lPanel.GridView.RowCount)

                          ' The second lambda is the click that brings up the edit form. The first
                          ' works inside that form and saves it.
                          SOknom(Of frmEditDuOsoba)(Sub(f)
                                                        f.BTextEditMeno.EditValue = "Eva"
                                                        f.BTextEditPriezvisko.EditValue = "Nová"
                                                        Stlac(f, "Uložiť")
                                                    End Sub, Sub() Klikni(lPanel, "Nový"))
                          ' Single fails if the save produced no "Eva" row, or more than one.
                          Dim lEva = Riadky(lPanel).Cast(Of tDuOsoba)().Single(Function(o) o.Meno = "Eva")
                          Assert.Equal("Eva Nová", lEva.MenoPriezvisko)

                          ' The row's position in Riadky is used directly as the focused row
                          ' handle, so the grid is assumed to show rows in that list's order.
                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).IndexOf(lEva)
                          SOknom(Of frmEditDuOsoba)(Sub(f)
                                                        Assert.Equal("Eva", f.BTextEditMeno.EditValue)
                                                        f.BTextEditPriezvisko.EditValue = "Stará"
                                                        Stlac(f, "Uložiť")
                                                    End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          Assert.Contains("Eva Stará", Riadky(lPanel).Cast(Of tDuOsoba)().Select(Function(o) o.MenoPriezvisko))

                          ' The row is found again by first name, because the surname changed to
                          ' "Stará" in the edit above.
                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).FindIndex(Function(o) CType(o, tDuOsoba).Meno = "Eva")
                          ' Exactly one item must come back from Spravy while the delete runs. The
                          ' row count then drops back from 5 to 4.
                          Assert.Single(Spravy(Sub() Klikni(lPanel, "Zmazať")))
                          Assert.Equal(4, lPanel.GridView.RowCount)
                      End Sub)
    End Sub
    <Fact>
    Public Sub UctyPridatPremenovatZmazat()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Číselníky", "Účty")
                          Dim lPanel = lMdi.MdiChildren.OfType(Of frmGridDuUcet)().Single().UPanelGridDuTypPlatby
                          ' This is a function rather than a list, so each call reads the grid
                          ' afresh after a save or delete.
                          Dim lNazvy = Function() Riadky(lPanel).Cast(Of tDuUcet)().Select(Function(u) u.Nazov).ToList()
                          ' The names are sorted before comparing, so the test does not depend on
                          ' the grid's row order.
                          Assert.Equal({"Banka", "Hotovosť", "Iné"}, lNazvy().OrderBy(Function(n) n))

                          SOknom(Of frmEditDuUcet)(Sub(f)
                                                       f.BTextEditNazov.EditValue = "Sporenie"
                                                       Stlac(f, "Uložiť")
                                                   End Sub, Sub() Klikni(lPanel, "Nový"))
                          ' The unsorted names follow row order, so their index serves as the row
                          ' handle for "Sporenie".
                          lPanel.GridView.FocusedRowHandle = lNazvy().IndexOf("Sporenie")
                          SOknom(Of frmEditDuUcet)(Sub(f)
                                                       f.BTextEditNazov.EditValue = "Vkladná knižka"
                                                       Stlac(f, "Uložiť")
                                                   End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          Assert.Contains("Vkladná knižka", lNazvy())
                          ' Renaming must replace the name, not add a second account beside it.
                          Assert.DoesNotContain("Sporenie", lNazvy())

                          lPanel.GridView.FocusedRowHandle = lNazvy().IndexOf("Vkladná knižka")
                          Assert.Single(Spravy(Sub() Klikni(lPanel, "Zmazať")))
                          ' Back to the 3 starting accounts: 3 + 1 added − 1 deleted.
                          Assert.Equal(3, lPanel.GridView.RowCount)
                      End Sub)
    End Sub

    <Fact>
    Public Sub KategorieSPodkategoriamiPridatZmazat()
        Dim lData = OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Číselníky", "Kategórie platieb")
                          Dim lOkno = lMdi.MdiChildren.OfType(Of frmGridDuKategoria)().Single()
                          Dim lPanel = lOkno.UPanelGridDuHlavnaKategoria
                          ' This focuses the main category with the given name. FindIndex gives −1
                          ' when no such name is present.
                          Dim lZamer = Sub(lNazov As String) lPanel.GridView.FocusedRowHandle = Riadky(lPanel).FindIndex(Function(k) CType(k, tDuKategoria).Nazov = lNazov)
                          Dim lPodNazvy = Function() Riadky(lOkno.UPanelGridPodKategorie).Cast(Of tDuPodKategoria)().Select(Function(p) p.Nazov).OrderBy(Function(n) n).ToList()
                          Assert.Equal(8, lPanel.GridView.RowCount)
                          lZamer("Auto")
                          Assert.Equal({"Opravy", "PHM"}, lPodNazvy())
                          lZamer("Poistky")
                          Assert.Equal(3, lPodNazvy().Count)

                          ' A new category with two subcategories added and one renamed inside the category form.
                          Dim lPodkategoria = Sub(lVnutri As uPanelGrid, lTlacidlo As String, lNazov As String)
                                                  SOknom(Of frmEditDuPodKategoria)(Sub(p)
                                                                                       p.BTextEditNazov.EditValue = lNazov
                                                                                       Stlac(p, "Uložiť")
                                                                                   End Sub, Sub() Klikni(lVnutri, lTlacidlo))
                                              End Sub
                          ' The subcategories are added inside the category form, before that form
                          ' itself is saved.
                          SOknom(Of frmEditDuHlavnaKategoria)(
                              Sub(f)
                                  f.BTextEditNazov.EditValue = "Záhrada"
                                  lPodkategoria(f.UPanelGridPodkategorie, "Nový", "Semená")
                                  lPodkategoria(f.UPanelGridPodkategorie, "Nový", "Náradie")
                                  ' "Semená" is focused in the inner grid so that "Opraviť"
                                  ' renames it to "Osivo".
                                  f.UPanelGridPodkategorie.GridView.FocusedRowHandle = Riadky(f.UPanelGridPodkategorie).FindIndex(Function(p) CType(p, tDuPodKategoria).Nazov = "Semená")
                                  lPodkategoria(f.UPanelGridPodkategorie, "Opraviť", "Osivo")
                                  ' The rename changed an existing row, so there are still 2 rows,
                                  ' not 3.
                                  Assert.Equal(2, f.UPanelGridPodkategorie.GridView.RowCount)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          lZamer("Záhrada")
                          Assert.Equal({"Náradie", "Osivo"}, lPodNazvy())

                          ' Cancelling the category form drops a subcategory added in it.
                          SOknom(Of frmEditDuHlavnaKategoria)(Sub(f)
                                                                  lPodkategoria(f.UPanelGridPodkategorie, "Nový", "Kvety")
                                                                  Stlac(f, "Zrušiť")
                                                              End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          ' "Kvety" was dropped by "Zrušiť", so "Záhrada" keeps its 2
                          ' subcategories.
                          Assert.Equal(2, lPodNazvy().Count)
                          ' A separate unit of work counts the stored subcategories. That is the
                          ' 13 existing in a new database plus "Náradie" and "Osivo", giving 15.
                          Assert.Equal(15, New DevExpress.Xpo.XPCollection(New UnitOfWorkDu(lData), GetType(tDuPodKategoria)).Count)
                          ' The saved name must appear in the data file itself, not only in
                          ' memory.
                          Assert.Contains("Náradie", IO.File.ReadAllText(lData.AktualneDatoveProstredie.Subor))

                          ' Deleting the category deletes its subcategories.
                          lZamer("Záhrada")
                          Assert.Single(Spravy(Sub() Klikni(lPanel, "Zmazať")))
                          Assert.Equal(8, lPanel.GridView.RowCount)
                          ' The delete takes both subcategories of "Záhrada" with it, bringing the
                          ' count back from 15 to 13.
                          Assert.Equal(13, New DevExpress.Xpo.XPCollection(New UnitOfWorkDu(lData), GetType(tDuPodKategoria)).Count)
                      End Sub)
    End Sub

    ''' <summary>The texts a lookup offers when the user opens its list.</summary>
    Friend Shared Function Ponuka(ByVal lEditor As DevExpress.XtraEditors.LookUpEditBase) As List(Of String)
        ' The items are refreshed first so the list reflects the editor's current filtering, for
        ' example after a main category is chosen.
        lEditor.RefreshItems()
        ' Single throws unless the editor holds exactly one ComboBox. The entries are trimmed, so
        ' padded texts still compare equal to plain strings.
        Return lEditor.Controls.OfType(Of ComboBox)().Single().Items.Cast(Of Object)().Select(Function(o) o.ToString().Trim()).ToList()
    End Function

    ''' <summary>Chooses the entry with this text in a lookup's list, as the user does.</summary>
    Friend Shared Sub Vyber(ByVal lEditor As DevExpress.XtraEditors.LookUpEditBase, ByVal lText As String)
        ' IndexOf gives −1 for text the list does not offer. The assert below then fails and names
        ' that text.
        Dim lIndex = Ponuka(lEditor).IndexOf(lText)
        Assert.True(lIndex >= 0, lText & " not offered")
        ' Setting SelectedIndex picks the entry through the list, in the same way a user would.
        lEditor.Controls.OfType(Of ComboBox)().Single().SelectedIndex = lIndex
    End Sub

    <Fact>
    Public Sub PreddefinovanePridatOpravitZmazat()
        Dim lData = OtvorNovuDatabazu()
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lOtvorena As New tDuPozicka(lUow) With {.Nazov = "Jano", .Suma = 500, .Zostatok = 200}
        Dim lSplatena As New tDuPozicka(lUow) With {.Nazov = "Fero", .Suma = 300, .Zostatok = 0}
        ' Both loans are committed before the program starts, so its lookups can see them.
        lUow.CommitChanges()
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Číselníky", "Preddefinované platby")
                          Dim lPanel = lMdi.MdiChildren.OfType(Of frmGridDuPreddefinovane)().Single().UPanelGridDuDennik
                          SOknom(Of frmEditDuPreddefinovane)(
                              Sub(f)
                                  f.BTextEditPopis.EditValue = "Benzín"
                                  f.BCalcEditVydaj.EditValue = 60D
                                  Vyber(f.BGridLookUpEditRodinnyPrislusnik, "Mama")
                                  Vyber(f.BGridLookUpEditTypPlatby, "Hotovosť")
                                  Vyber(f.BGridLookUpEditHlavnaKategoria, "Auto")
                                  ' Blank entries are filtered out. After "Auto" is chosen, only
                                  ' its two subcategories remain.
                                  Assert.Equal({"Opravy", "PHM"}, Ponuka(f.BLookUpEditPodkategoria).Where(Function(t) t <> "").OrderBy(Function(t) t))
                                  Vyber(f.BLookUpEditPodkategoria, "PHM")
                                  Dim lPozicky = Ponuka(f.BLookUpEditXnoPozicka)
                                  Assert.Contains(lPozicky, Function(t) t.StartsWith("Jano"))
                                  Assert.DoesNotContain(lPozicky, Function(t) t.StartsWith("Fero"))
                                  Vyber(f.BLookUpEditXnoPozicka, lPozicky.First(Function(t) t.StartsWith("Jano")))
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          ' Assert.Single requires the grid to hold exactly the one saved
                          ' template, and IsType checks its type.
                          Dim lVzor = Assert.IsType(Of tDuPreddefinovana)(Assert.Single(Riadky(lPanel)))
                          Assert.Equal({"Benzín", "Mama", "Hotovosť", "Auto", "PHM", "Jano"},
                                       {lVzor.Popis, lVzor.Osoba.Meno, lVzor.Ucet.Nazov, lVzor.HlavnaKategoria.Nazov, lVzor.PodKategoria.Nazov, lVzor.Pozicka.Nazov})
                          ' Only the expense was entered, so the income stays 0.
                          Assert.Equal({0D, 60D}, {lVzor.Prijem, lVzor.Vydaj})

                          lPanel.GridView.FocusedRowHandle = 0
                          SOknom(Of frmEditDuPreddefinovane)(
                              Sub(f)
                                  Assert.Equal("Benzín", f.BTextEditPopis.EditValue)
                                  ' The reopened form offers only the saved category's
                                  ' subcategories, so "Potraviny" is not among them.
                                  Assert.DoesNotContain("Potraviny", Ponuka(f.BLookUpEditPodkategoria))
                                  Vyber(f.BLookUpEditPodkategoria, "Opravy")
                                  f.BCalcEditVydaj.EditValue = 80D
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          lVzor = Riadky(lPanel).Cast(Of tDuPreddefinovana)().Single()
                          ' The amount is formatted with "0" so the check compares the text "80",
                          ' whatever scale the stored decimal keeps.
                          Assert.Equal({"Opravy", "80"}, {lVzor.PodKategoria.Nazov, lVzor.Vydaj.ToString("0")})

                          Assert.Single(Spravy(Sub() Klikni(lPanel, "Zmazať")))
                          Assert.Equal(0, lPanel.GridView.RowCount)
                      End Sub)
        ' After the program closes, a new unit of work must find no stored template, which
        ' confirms the delete reached the database.
        Assert.Empty(New DevExpress.Xpo.XPCollection(New UnitOfWorkDu(lData), GetType(tDuPreddefinovana)))
    End Sub
End Class
