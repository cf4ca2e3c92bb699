Imports System.IO
Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class SystemTests

    ''' <summary>
    ''' Four levels up from the folder the test assembly runs in; the stub program folders are
    ''' resolved under it.
    ''' </summary>
    Private Shared ReadOnly Korene As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))

    ''' <summary>Fills the password form and presses OK, after the timer that hands it over has returned (its message boxes need that timer).</summary>
    Private Shared Sub Heslo(ByVal f As frmNastavenieHesla, ByVal ParamArray lPokusy()() As String)
        Potom(f, Sub()
                     ' All attempts run in one queued action, so a rejected attempt must leave the
                     ' form open for the next one; each attempt fills all three boxes before OK.
                     For Each lPokus In lPokusy
                         f.txtPovodne.Text = lPokus(0) : f.txtNove1.Text = lPokus(1) : f.txtNove2.Text = lPokus(2)
                         Stlac(f, "OK")
                     Next
                 End Sub)
    End Sub

    ''' <summary>Runs lAkcia on the form's thread once the timer that handed the form over has returned.</summary>
    Private Shared Sub Potom(ByVal f As Form, ByVal lAkcia As Action)
        ' BeginInvoke needs a window handle, so without one the call waits for HandleCreated;
        ' queuing also makes the action run only after the current message has returned.
        If f.IsHandleCreated Then
            f.BeginInvoke(lAkcia)
        Else
            AddHandler f.HandleCreated, Sub() f.BeginInvoke(lAkcia)
        End If
    End Sub

    ''' <summary>
    ''' Starts the program answering the start password prompt with these passwords, then with Zrušiť, and runs
    ''' lAkcia in it; True when the main window came up. lSpravy gets the texts of all message boxes (in no set order: two handlers answer them).
    ''' </summary>
    Private Shared Function Start(ByVal lSpravy As List(Of String), ByVal lAkcia As Action(Of frmMDI), ByVal ParamArray lHesla() As String) As Boolean
        ' Captured by the callback, it stays False when the main window never comes up, e.g. when
        ' the prompt is cancelled.
        Dim lOtvorene As Boolean = False
        lSpravy.AddRange(SOknom(Of frmHeslo)(Sub(f) Potom(f, Sub()
                                                                 ' Passwords are tried in order, so "zle" then
                                                                 ' "tajne" produces one wrong-password message before
                                                                 ' the second one opens the program.
                                                                 For Each lHeslo In lHesla
                                                                     f.txtHeslo.Text = lHeslo
                                                                     Stlac(f, "OK")
                                                                 Next
                                                                 ' DialogResult None means no password closed the
                                                                 ' prompt; Zrušiť is then pressed so the prompt never
                                                                 ' blocks, and with no passwords this is the only
                                                                 ' click.
                                                                 If f.DialogResult = DialogResult.None Then Stlac(f, "Zrušiť")
                                                             End Sub),
                                             Sub() SpustiProgram(Sub(lMdi)
                                                                     ' Opening counts as successful only when the journal
                                                                     ' window is among the MDI children.
                                                                     lOtvorene = lMdi.MdiChildren.OfType(Of frmGridDuDennik)().Any()
                                                                     ' The null-conditional call lets callers pass
                                                                     ' Nothing when they only need the start result.
                                                                     lAkcia?.Invoke(lMdi)
                                                                 End Sub)))
        Return lOtvorene
    End Function

    <Fact>
    Public Sub HesloNastavitZmenitZrusitAVyzvaPriStarte()
        OtvorNovuDatabazu()
        Dim lSpravy As New List(Of String)
        Assert.True(Start(lSpravy, Sub(lMdi)
                                       lSpravy.AddRange(SOknom(Of frmNastavenieHesla)(Sub(f)
                                                                                          ' With no password set yet, the original-password
                                                                                          ' box is disabled.
                                                                                          Assert.False(f.txtPovodne.Enabled)
                                                                                          ' The first attempt repeats the new password
                                                                                          ' differently and must be refused; the second
                                                                                          ' matches and switches protection on.
                                                                                          Heslo(f, {"", "tajne", "tajnee"}, {"", "tajne", "tajne"})
                                                                                      End Sub, Sub() Klikni(lMdi, "Systém", "Nastavenie hesla")))
                                   End Sub))
        ' Ordinal sorting gives a fixed order, since the two handlers collect messages in no set
        ' order.
        Assert.Equal({"Zabezpečenie programu heslom je zapnuté.", "Zadané nové a zopakované heslo nie sú rovnaké!"}, lSpravy.OrderBy(Function(t) t, StringComparer.Ordinal))
        lSpravy.Clear()
        ' Protection is now on and no password is given, so the prompt is cancelled, the main
        ' window does not open, and no message appears.
        Assert.False(Start(lSpravy, Nothing))
        Assert.Empty(lSpravy)
        ' A wrong password followed by the right one yields exactly one error message and still
        ' opens the program.
        Assert.True(Start(lSpravy, Nothing, "zle", "tajne"))
        Assert.Equal({"Zadané heslo nie je správne!"}, lSpravy)

        lSpravy.Clear()
        Assert.True(Start(lSpravy, Sub(lMdi)
                                       lSpravy.AddRange(SOknom(Of frmNastavenieHesla)(Sub(f)
                                                                                          ' Once a password exists, the original password must
                                                                                          ' be entered, so its box is enabled.
                                                                                          Assert.True(f.txtPovodne.Enabled)
                                                                                          ' A wrong original is refused; the correct original
                                                                                          ' with both new boxes empty switches protection off.
                                                                                          Heslo(f, {"zle", "", ""}, {"tajne", "", ""})
                                                                                      End Sub, Sub() PrehladyTests.KlikniOdkaz(lMdi.BNavBarControl1, "Nastavenie hesla")))
                                   End Sub, "tajne"))
        Assert.Equal({"Zabezpečenie programu heslom je vypnuté.", "Zadané pôvodné heslo nie je správne!"}, lSpravy.OrderBy(Function(t) t, StringComparer.Ordinal))
        ' With protection off the program starts without any password being entered.
        Assert.True(Start(lSpravy, Nothing))
    End Sub

    <Fact>
    Public Sub VzhladZPonukyAZGalerie()
        OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Dim lDennik = lMdi.MdiChildren.Single()
                          ' Exactly these five skins, in this order, are offered in the menu.
                          Assert.Equal({"Classic", "Blue", "Green", "Sand", "Dark"}, lMdi.BarSubItemVzhlad.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().Select(Function(l) l.Caption))
                          Klikni(lMdi, "Systém", "Vzhľad", "Dark")
                          ' Both the journal window and the navigation bar must take the Dark skin
                          ' colours.
                          Assert.Equal(Drawing.Color.FromArgb(62, 64, 68), lDennik.BackColor)
                          Assert.Equal(Drawing.Color.FromArgb(62, 64, 68), lMdi.BNavBarControl1.BackColor)

                          SOknom(Of frmSkinGallery)(Sub(f)
                                                        ' Pressing Green applies the skin; the gallery is
                                                        ' then closed so the callback returns.
                                                        Stlac(f, "Green")
                                                        f.Close()
                                                    End Sub, Sub() PrehladyTests.KlikniOdkaz(lMdi.BNavBarControl1, "Vzhľad"))
                          ' The Green skin is checked on the journal background and on the
                          ' navigation bar foreground.
                          Assert.Equal(Drawing.Color.FromArgb(221, 236, 214), lDennik.BackColor)
                          Assert.Equal(Drawing.Color.FromArgb(32, 80, 32), lMdi.BNavBarControl1.ForeColor)
                      End Sub)
    End Sub

    <Fact>
    Public Sub OAplikaciiSystemoveInformacieAPrirucka()
        Dim lData = OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          SOknom(Of frmAbout)(Sub(f)
                                                  ' The version line must hold the version followed by
                                                  ' a date of one- or two-digit day and month and a
                                                  ' four-digit year, with nothing after it.
                                                  Assert.Matches("^Verzia: 1\.0\.0 z dátumu: \d{1,2}\.\d{1,2}\.\d{4}$", f.lblVerzia.Text)
                                                  Assert.Equal(GetType(frmMDI).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyCopyrightAttribute), False).Cast(Of Reflection.AssemblyCopyrightAttribute)().Single().Copyright, f.lblCopyright.Text)
                                                  Stlac(f, "OK")
                                              End Sub, Sub() PrehladyTests.KlikniOdkaz(lMdi.BNavBarControl1, "O aplikácii"))
                          Dim lText As String = Nothing
                          ' Every form passes through this handler, so forms with another title
                          ' are skipped.
                          SOknom(Of Form)(Sub(f)
                                              If f.Text <> "Systémové informácie" Then Exit Sub
                                              lText = f.Controls.OfType(Of TextBox)().Single().Text
                                              Stlac(f, "Zavrieť")
                                          End Sub, Sub() Klikni(lMdi, "Systém", "Systémové informácie"))
                          For Each lRiadok In {"Program:            Domáce účtovníctvo", "Verzia:             1.0.0", "Databáza:           DomaceUctovnictvo",
                                               "Adresár programu:   " & lData.Cesty.Adresar, "Dátový súbor:       " & lData.AktualneDatoveProstredie.Subor}
                              ' The trailing CRLF requires each expected line, including its label
                              ' padding, to end exactly there; paths come from the data opened for
                              ' this test.
                              Assert.Contains(lRiadok & vbCrLf, lText)
                          Next
                          ' The user manual that Pomoc → Užívateľská príručka hands to the system's viewer lies beside the program.
                          Assert.StartsWith("%PDF-", File.ReadAllText(Path.Combine(lData.Cesty.Adresar, "Doc", "Príručka Domáce účtovníctvo.pdf")))
                      End Sub)
    End Sub

    <Fact>
    Public Sub VzdialenaPomocSpustiProgramPodpory()
        OtvorNovuDatabazu()
        ' The stub program appends one line per launch, so counting lines before and after detects
        ' a single start.
        Dim lLog As String = Path.Combine(Korene, "stubs", "VzdialenaPomoc", "bin", "Debug", "net48", "spustenia.log")
        ' A missing log counts as zero launches.
        Dim lPred As Integer = If(File.Exists(lLog), File.ReadAllLines(lLog).Length, 0)
        ' No message box may appear when the support program is started.
        SpustiProgram(Sub(lMdi) Assert.Empty(Spravy(Sub() Klikni(lMdi, "Pomoc", "Vzdialená pomoc"))))
        Dim lDo As Date = Now.AddSeconds(10)
        ' The launch is not awaited, so the log is polled every 100 ms for up to ten seconds.
        While (Not File.Exists(lLog) OrElse File.ReadAllLines(lLog).Length = lPred) AndAlso Now < lDo
            Threading.Thread.Sleep(100)
        End While
        ' Exactly one new line, so a single click starts the program once.
        Assert.Equal(lPred + 1, File.ReadAllLines(lLog).Length)
    End Sub

    ''' <summary>Serves the folder at http://127.0.0.1:8765/ as the README says, runs lAkcia, then stops the server.</summary>
    Private Shared Sub SoServerom(ByVal lPriecinok As String, ByVal lAkcia As Action)
        ' python3 must be reachable on the path; its output is redirected so it does not mix with
        ' the test output.
        Using lServer = Process.Start(New ProcessStartInfo("python3", "-m http.server 8765 --bind 127.0.0.1 --directory """ & lPriecinok & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Try
                ' Connections are retried until the port accepts; after ten seconds the exception
                ' filter stops matching and the SocketException fails the test.
                Dim lDo As Date = Now.AddSeconds(10)
                Do
                    Try
                        Using New Net.Sockets.TcpClient("127.0.0.1", 8765)
                        End Using
                        Exit Do
                    Catch ex As Net.Sockets.SocketException When Now < lDo
                        Threading.Thread.Sleep(100)
                    End Try
                Loop
                lAkcia()
            Finally
                ' The server is stopped even when lAkcia throws; waiting for exit keeps the port
                ' free for the next call, which binds the same port.
                lServer.Kill()
                lServer.WaitForExit()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub KontrolaAktualizacii()
        OtvorNovuDatabazu()
        ' A unique temp folder whose update file names version 1.0.0, the same version the program
        ' reports.
        Dim lRovnaka As String = Path.Combine(Path.GetTempPath(), "du-aktualizacia-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(lRovnaka)
        File.WriteAllText(Path.Combine(lRovnaka, "du_full.xml"), "<Aktualizacia><Verzia>1.0.0</Verzia><Subor>SETUP_DU_FULL.exe</Subor></Aktualizacia>")
        SpustiProgram(Sub(lMdi)
                          SoServerom(Path.Combine(Korene, "stubs", "Aktualizacia"),
                                     Sub()
                                         Dim lText As String = Nothing
                                         ' The newer-version notice appears in a form with a text
                                         ' box, not in a message box, so no messages are expected.
                                         Assert.Empty(SOknom(Of Form)(Sub(f)
                                                                          If f.Text <> "Aktualizácia programu" Then Exit Sub
                                                                          lText = f.Controls.OfType(Of TextBox)().Single().Text
                                                                          f.Close()
                                                                      End Sub, Sub() Klikni(lMdi, "Systém", "Kontrola aktualizácií")))
                                         ' The stub folder offers 1.1.0, and the download link is
                                         ' built from the server root plus the file name in Subor.
                                         Assert.Contains("nová verzia programu Domáce účtovníctvo: 1.1.0", lText)
                                         Assert.Contains("http://127.0.0.1:8765/SETUP_DU_FULL.exe", lText)
                                     End Sub)
                          ' A file with the program's own version must yield only the up-to-date
                          ' message.
                          SoServerom(lRovnaka, Sub() Assert.Equal({"Máte aktuálnu verziu programu (1.0.0)."}, Spravy(Sub() PrehladyTests.KlikniOdkaz(lMdi.BNavBarControl1, "Aktualizácie z webu"))))
                          ' Both servers are stopped by now, so the check must fail and report a
                          ' single message naming the file it requested.
                          Dim lChyba = Assert.Single(Spravy(Sub() Klikni(lMdi, "Systém", "Kontrola aktualizácií")))
                          Assert.StartsWith("Informácie o aktualizácii sa nepodarilo načítať z http://127.0.0.1:8765/du_full.xml.", lChyba)
                      End Sub)
    End Sub
End Class
