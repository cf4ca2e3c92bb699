Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class PrehladyTests

    Private Shared Function Zapis(ByVal lData As AplikaciaDataDu, ByVal lDatum As Date, ByVal lKategoria As String, ByVal lPodKategoria As String, ByVal lPrijem As Decimal, ByVal lVydaj As Decimal) As tDuDennik
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lZapis As New tDuDennik(lUow) With {.Datum = lDatum, .Popis = lPodKategoria, .Prijem = lPrijem, .Vydaj = lVydaj,
            .HlavnaKategoria = lUow.FindObject(Of tDuKategoria)(DevExpress.Data.Filtering.CriteriaOperator.Parse("[Nazov] = ?", lKategoria)),
            .PodKategoria = lUow.FindObject(Of tDuPodKategoria)(DevExpress.Data.Filtering.CriteriaOperator.Parse("[Nazov] = ?", lPodKategoria))}
        lUow.CommitChanges()
        Return lZapis
    End Function

    <Fact>
    Public Sub Skusanie()
        Dim lData = OtvorNovuDatabazu()
        Zapis(lData, New Date(2026, 10, 5), "Domácnosť", "Potraviny", 0, 40.5D)
        Zapis(lData, New Date(2026, 10, 20), "Auto", "PHM", 0, 60)
        Zapis(lData, New Date(2026, 11, 3), "Domácnosť", "Potraviny", 0, 25)
        Zapis(lData, New Date(2026, 11, 10), "Výplaty", "Výplata", 1500, 0)
        SpustiProgram(Sub(lMdi)
                          Klikni(lMdi, "Prehľady", "Prehľad výdavkov po kategóriách")
                          Dim lOkno = lMdi.MdiChildren.Single(Function(f) f.Text = "Prehľad výdavkov")
                          Dim lMriezka = lOkno.Controls.OfType(Of DataGridView)().Single()
                          Console.WriteLine(String.Join(" | ", lMriezka.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText)))
                          For Each r As DataGridViewRow In lMriezka.Rows
                              Console.WriteLine(String.Join(" | ", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value))))
                          Next
                          Dim lTexty = SOknom(Of Form)(Sub(f)
                                                           If Not f.Text.StartsWith("Náhľad") Then Exit Sub
                                                           Console.WriteLine("OKNO " & f.GetType().FullName & " " & f.Text)
                                                           For Each c As Control In f.Controls
                                                               Console.WriteLine("  " & c.GetType().Name & " " & c.Text)
                                                           Next
                                                           Dim i = 0
                                                           For Each pb In f.Controls.OfType(Of FlowLayoutPanel)().Single().Controls.OfType(Of PictureBox)()
                                                               i += 1 : pb.Image.Save("/tmp/wtC/strana" & i & ".png")
                                                           Next
                                                           If f.Text.StartsWith("Náhľad") Then f.Close()
                                                       End Sub, Sub() Klikni(lMdi.MdiChildren.OfType(Of frmGridDuDennik)().Single().UPanelGridDuDennik, "Tlač", "Tlač denníka"))
                          Console.WriteLine("SPRAVY " & String.Join(";", lTexty))
                      End Sub)
    End Sub
End Class
