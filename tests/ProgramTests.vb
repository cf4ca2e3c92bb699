Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class ProgramTests

    <Fact>
    Public Sub StartOtvoriHlavneOknoSDennikom()
        ' The splash closes itself after its two seconds.
        Dim lSplash = AplikaciaWinDu.SplashScreen()
        ' Four seconds is twice the splash's own lifetime; messages are pumped so its timer can
        ' fire and dispose it, and the deadline makes the assert fail instead of the test hanging.
        Dim lKoniec = Now.AddSeconds(4)
        Do While Not lSplash.IsDisposed AndAlso Now < lKoniec : Application.DoEvents() : Loop
        Assert.True(lSplash.IsDisposed)

        ' One committed entry, so the journal grid opened at start must show exactly one row.
        Dim lData = OtvorNovuDatabazu()
        Zapis(lData, New Date(2026, 11, 3), 120, 0)
        ' Every check runs inside the callback, against the main window of the running program.
        SpustiProgram(Sub(lMdi)
                          Assert.Equal("Verzia: " & AplikaciaWin.Verzia.Projekt(), lMdi.BarStaticItemVerzia.Caption)
                          Assert.Equal("DomaceUctovnictvo", lMdi.BarStaticItemDatabase.Caption)
                          Dim lDennik = Assert.IsType(Of frmGridDuDennik)(Assert.Single(lMdi.MdiChildren))
                          Assert.Equal("Denník", lDennik.Text)
                          Assert.Equal(1, lDennik.UPanelGridDuDennik.GridView.RowCount)
                          ' The captions must match in this exact order, so adding, removing or
                          ' moving a grid column breaks this assert.
                          Assert.Equal({"Dátum", "Popis", "Osoba", "Kategória", "Podkategória", "Príjem", "Výdavok", "Mesačná platba", "Účet"},
                                       lDennik.UPanelGridDuDennik.GridView.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Select(Function(c) c.Caption))
                      End Sub)
    End Sub

    <Fact>
    Public Sub OknoSaOtvaraRazOknaSuVZoznameSkupinaSaZbali()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Dim lNav = lMdi.BNavBarControl1
                          ' The navigation link and the menu item open different windows; titles
                          ' are sorted so the check does not depend on MDI child order, while the
                          ' active child must be the one opened last.
                          KlikniOdkaz(lNav, "Osoby")
                          Klikni(lMdi, "Evidencia", "Denník")
                          Assert.Equal({"Denník", "Osoby"}, lMdi.MdiChildren.Select(Function(f) f.Text).OrderBy(Function(t) t).ToArray())
                          Assert.Equal("Denník", lMdi.ActiveMdiChild.Text)

                          ' The dropdown is opened before its items are read and closed
                          ' afterwards, so the menu does not stay open for the next step.
                          Dim lOkna = DirectCast(Polozka(lMdi, "Okná"), ToolStripMenuItem)
                          lOkna.ShowDropDown()
                          Assert.Equal({"Denník", "Osoby"}, lOkna.DropDownItems.Cast(Of ToolStripItem)().Select(Function(p) p.Text).OrderBy(Function(t) t).ToArray())
                          lOkna.HideDropDown()

                          Dim lSkupina = lNav.Groups(0)
                          ' The point is found by hit test on the group caption, excluding its
                          ' button, so the collapse comes from a real mouse click rather than from
                          ' setting Expanded.
                          KlikniMysou(lNav, BodNavBaru(lNav, Function(h) h.Group Is lSkupina AndAlso h.InGroupCaption AndAlso Not h.InGroupButton))
                          Assert.False(lSkupina.Expanded)
                      End Sub)
    End Sub
End Class
