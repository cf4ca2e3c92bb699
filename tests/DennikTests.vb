Imports System.Reflection
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class DennikTests

    Private Shared Function Riadky(ByVal lPanel As uPanelGrid) As List(Of Object)
        Return Enumerable.Range(0, lPanel.GridView.RowCount).Select(Function(i) lPanel.GridView.GetRow(i)).ToList()
    End Function

    Private Shared Function Polozky(Of T)(ByVal lEditor As LookUpEditBase) As List(Of T)
        Return CType(lEditor.Properties.DataSource, IEnumerable).Cast(Of T)().ToList()
    End Function

    ''' <summary>The marker beside an editor as the user sees it: its type and text ("" when none).</summary>
    Private Shared Function Znacka(ByVal f As _frmEditDetail, ByVal lEditor As Control) As String
        Dim lChyby = DirectCast(GetType(_frmEditDetail).GetField("_chyby", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), IDictionary)
        For Each lProvider As DXErrorProvider In lChyby.Values
            If lProvider.GetError(lEditor) <> "" Then Return lProvider.GetErrorType(lEditor).ToString() & ":" & lProvider.GetError(lEditor)
        Next
        Return ""
    End Function

    ''' <summary>Presses the lookup button with this tooltip ("Nový záznam", "Oprava záznamu").</summary>
    Private Shared Sub StlacVEditore(ByVal lEditor As ButtonEdit, ByVal lTip As String)
        lEditor.PerformClick(lEditor.Properties.Buttons.Cast(Of Controls.EditorButton)().First(Function(b) b.ToolTip = lTip))
    End Sub

    Private Shared Function Dennik(ByVal lMdi As frmMDI) As frmGridDuDennik
        Return lMdi.MdiChildren.OfType(Of frmGridDuDennik)().Single()
    End Function

    ''' <summary>New entry: today's date, the rules refuse an empty text and both amounts, markers, category narrows subcategories.</summary>
    <Fact>
    Public Sub NovyZapisPravidlaZnackyAKategoria()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Dim lPanel = Dennik(lMdi).UPanelGridDuDennik
                          Dim lSpravy = SOknom(Of frmEditDuDennik)(
                              Sub(f)
                                  Assert.Equal(Today, CDate(f.BDateEditDatum.EditValue).Date)
                                  Assert.Contains("Popis musí byť zadaný", Assert.Single(Spravy(Sub() Stlac(f, "Uložiť"))))
                                  Assert.Equal("Critical:Popis musí byť zadaný", Znacka(f, f.BTextEditPopis))
                                  f.BTextEditPopis.EditValue = "Nákup"
                                  f.BCalcEditPrijem.EditValue = 50D
                                  Assert.Equal("User1:Príjem", Znacka(f, f.BCalcEditPrijem))
                                  f.BCalcEditVydaj.EditValue = 20D
                                  Assert.Equal("Critical:Nesmiete zadať súčasne príjem aj výdavok", Znacka(f, f.BCalcEditVydaj))
                                  Assert.Contains("Nesmiete zadať súčasne príjem aj výdavok", Assert.Single(Spravy(Sub() Stlac(f, "Uložiť"))))
                                  f.BCalcEditPrijem.EditValue = 0D
                                  Assert.Equal("", Znacka(f, f.BCalcEditPrijem))
                                  Assert.Equal("User2:Výdavok", Znacka(f, f.BCalcEditVydaj))

                                  Dim lKategoria = Polozky(Of tDuKategoria)(f.BGridLookUpEditHlavnaKategoria).Single(Function(k) k.Nazov = "Domácnosť")
                                  f.BGridLookUpEditHlavnaKategoria.EditValue = lKategoria
                                  Dim lPodkategorie = Polozky(Of tDuPodKategoria)(f.BLookUpEditPodkategoria)
                                  Assert.NotEmpty(lPodkategorie)
                                  Assert.All(lPodkategorie, Sub(p) Assert.Same(lKategoria, p.HlavnaKategoria))
                                  Assert.Same(lPodkategorie(0), f.BLookUpEditPodkategoria.EditValue)
                                  Assert.Same(lPodkategorie(0), f.EditObjectDennik.PodKategoria)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          Assert.Empty(lSpravy)

                          Dim lZapis = Assert.IsType(Of tDuDennik)(Assert.Single(Riadky(lPanel)))
                          Assert.Equal({"Nákup", "Domácnosť"}, {lZapis.Popis, lZapis.HlavnaKategoria.Nazov})
                          Assert.Equal(20D, lZapis.Vydaj)
                          Dim lZostatok = Assert.IsType(Of tDuZostatok)(Assert.Single(Riadky(Dennik(lMdi).UPanelGridZostatky)))
                          Assert.Equal({0D, 20D, -20D}, {lZostatok.Prijem, lZostatok.Vydaj, lZostatok.Zostatok})
                      End Sub)
    End Sub

End Class
