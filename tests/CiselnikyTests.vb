Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class CiselnikyTests

    Private Shared Function Riadky(ByVal lPanel As uPanelGrid) As List(Of Object)
        Return Enumerable.Range(0, lPanel.GridView.RowCount).Select(Function(i) lPanel.GridView.GetRow(i)).ToList()
    End Function

    <Fact>
    Public Sub OsobyPridatOpravitZmazat()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Číselníky", "Osoby")
                          Dim lPanel = lMdi.MdiChildren.OfType(Of frmGridDuOsoby)().Single().UPanelGridOsoba
                          Assert.Equal(4, lPanel.GridView.RowCount)

                          SOknom(Of frmEditDuOsoba)(Sub(f)
                                                        f.BTextEditMeno.EditValue = "Eva"
                                                        f.BTextEditPriezvisko.EditValue = "Nová"
                                                        Stlac(f, "Uložiť")
                                                    End Sub, Sub() Klikni(lPanel, "Nový"))
                          Dim lEva = Riadky(lPanel).Cast(Of tDuOsoba)().Single(Function(o) o.Meno = "Eva")
                          Assert.Equal("Eva Nová", lEva.MenoPriezvisko)

                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).IndexOf(lEva)
                          SOknom(Of frmEditDuOsoba)(Sub(f)
                                                        Assert.Equal("Eva", f.BTextEditMeno.EditValue)
                                                        f.BTextEditPriezvisko.EditValue = "Stará"
                                                        Stlac(f, "Uložiť")
                                                    End Sub, Sub() Klikni(lPanel, "Opraviť"))
                          Assert.Contains("Eva Stará", Riadky(lPanel).Cast(Of tDuOsoba)().Select(Function(o) o.MenoPriezvisko))

                          lPanel.GridView.FocusedRowHandle = Riadky(lPanel).FindIndex(Function(o) CType(o, tDuOsoba).Meno = "Eva")
                          Assert.Single(Spravy(Sub() Klikni(lPanel, "Zmazať")))
                          Assert.Equal(4, lPanel.GridView.RowCount)
                      End Sub)
    End Sub
End Class
