Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class ProgramTests

    <Fact>
    Public Sub StartOtvoriHlavneOknoSDennikom()
        Dim lData = OtvorNovuDatabazu()
        Zapis(lData, New Date(2026, 11, 3), 120, 0)
        SpustiProgram(Sub(lMdi)
                          Assert.Equal("Verzia: " & AplikaciaWin.Verzia.Projekt(), lMdi.BarStaticItemVerzia.Caption)
                          Assert.Equal("DomaceUctovnictvo", lMdi.BarStaticItemDatabase.Caption)
                          Dim lDennik = Assert.IsType(Of frmGridDuDennik)(Assert.Single(lMdi.MdiChildren))
                          Assert.Equal("Denník", lDennik.Text)
                          Assert.Equal(1, lDennik.UPanelGridDuDennik.GridView.RowCount)
                          Assert.Equal({"Dátum", "Popis", "Osoba", "Kategória", "Podkategória", "Príjem", "Výdavok", "Mesačná platba", "Účet"},
                                       lDennik.UPanelGridDuDennik.GridView.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Select(Function(c) c.Caption))
                      End Sub)
    End Sub
End Class
