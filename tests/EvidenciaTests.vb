Imports DevExpress.XtraEditors.DXErrorProvider
Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class EvidenciaTests

    Private Shared Function Riadky(ByVal lPanel As uPanelGrid) As List(Of Object)
        Return Enumerable.Range(0, lPanel.GridView.RowCount).Select(Function(i) lPanel.GridView.GetRow(i)).ToList()
    End Function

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
                          Assert.Equal({"Názov", "Od koho/Komu", "Suma", "Zostatok", "Dátum", "Splatná", "Druh", "Ukončená", "Splatené"}, Stlpce(lPanel).Take(9))
                          Dim lPozicka = Assert.IsType(Of tDuPozicka)(Assert.Single(Riadky(lPanel)))
                          Assert.Equal({2000D, 1500D, 500D}, {lPozicka.Suma, lPozicka.Zostatok, lPozicka.Splatene})
                          Assert.Equal(2, lOkno.UPanelGridDennik.GridView.RowCount)

                          ' A new loan: the label follows the type; without a start date it is refused.
                          SOknom(Of frmEditDuPozicka)(
                              Sub(f)
                                  Assert.True(f.BCalcEditSuma.Properties.ReadOnly And f.BCalcEditZostatok.Properties.ReadOnly)
                                  f.BTextEditNazov.EditValue = "Jano"
                                  f.BTextEditKomu.EditValue = "Ján"
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Poskytnutá")
                                  Assert.Equal("Komu", f.LayoutControlItem2.Text)
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Prijatá")
                                  Assert.Equal("Od koho", f.LayoutControlItem2.Text)
                                  CiselnikyTests.Vyber(f.BLookUpEditTyp, "Poskytnutá")
                                  f.BDateEditZaciatok.EditValue = Nothing
                                  Assert.Contains("Dátum pôžičky musí byť zadaný", Assert.Single(Spravy(Sub() Stlac(f, "Uložiť"))))
                                  Assert.True(f.Visible)
                                  f.BDateEditZaciatok.EditValue = New Date(2026, 11, 1)
                                  Stlac(f, "Uložiť")
                              End Sub, Sub() Klikni(lPanel, "Nový"))
                          Dim lJano = Riadky(lPanel).Cast(Of tDuPozicka)().Single(Function(p) p.Nazov = "Jano")
                          Assert.Equal({"Ján", "Poskytnutá", "2026-11-01"}, {lJano.Komu, lJano.Typ.ToString(), lJano.DatumZaciatok.ToString("yyyy-MM-dd")})

                          ' The label is right also when the form opens.
                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).IndexOf(lJano)
                          Assert.Equal(0, lOkno.UPanelGridDennik.GridView.RowCount)
                          SOknom(Of frmEditDuPozicka)(Sub(f)
                                                          Assert.Equal("Komu", f.LayoutControlItem2.Text)
                                                          Stlac(f, "Zrušiť")
                                                      End Sub, Sub() Klikni(lPanel, "Opraviť"))

                          ' "Prepočítať požičky" rebuilds Suma and Zostatok from the journal.
                          Dim lInaUow As New UnitOfWorkDu(lData)
                          With lInaUow.GetObjectByKey(Of tDuPozicka)(lBanka.Oid)
                              .Suma = 0 : .Zostatok = 0
                          End With
                          lInaUow.CommitChanges()
                          Klikni(lPanel, "Prepočítať požičky")
                          lPozicka = Riadky(lPanel).Cast(Of tDuPozicka)().Single(Function(p) p.Nazov = "Hypotéka")
                          Assert.Equal({2000D, 1500D}, {lPozicka.Suma, lPozicka.Zostatok})
                      End Sub)
    End Sub
End Class
