Imports ObneDor.Fw.Win

<Collection("Program")>
Public Class SystemTests

    <Fact>
    Public Sub Skusanie()
        Dim lData = OtvorNovuDatabazu()
        SpustiProgram(Sub(lMdi)
                          Console.WriteLine("HESLO " & String.Join(";", SOknom(Of frmNastavenieHesla)(Sub(f)
                                                           Console.WriteLine("povodne enabled " & f.txtPovodne.Enabled)
                                                           f.txtNove1.Text = "tajne" : f.txtNove2.Text = "tajne"
                                                           f.BeginInvoke(New Action(Sub() Stlac(f, "OK")))
                                                       End Sub, Sub() Klikni(lMdi, "Systém", "Nastavenie hesla"))))
                          Console.WriteLine("ABOUT " & String.Join(";", SOknom(Of frmAbout)(Sub(f)
                                                           Console.WriteLine(f.lblVerzia.Text & " / " & f.lblCopyright.Text)
                                                           f.Close()
                                                       End Sub, Sub() Klikni(lMdi, "Systém", "O aplikácii"))))
                          Console.WriteLine("INFO " & String.Join(";", SOknom(Of Form)(Sub(f)
                                                           If f.Text <> "Systémové informácie" Then Exit Sub
                                                           Console.WriteLine(f.Controls.OfType(Of TextBox).Single().Text)
                                                           f.Close()
                                                       End Sub, Sub() Klikni(lMdi, "Systém", "Systémové informácie"))))
                          Console.WriteLine("VZHLAD " & String.Join(",", lMdi.BarSubItemVzhlad.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)().Select(Function(l) l.Caption)))
                          Klikni(lMdi, "Systém", "Vzhľad", "Dark")
                          Console.WriteLine("farba " & lMdi.MdiChildren(0).BackColor.ToString())
                          Dim lBin = IO.Path.Combine(IO.Path.GetTempPath(), "xdg-" & Guid.NewGuid().ToString("N"))
                          IO.Directory.CreateDirectory(lBin)
                          IO.File.WriteAllText(IO.Path.Combine(lBin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & lBin & "/otvorene""" & vbLf)
                          Process.Start("chmod", "+x " & IO.Path.Combine(lBin, "xdg-open")).WaitForExit()
                          Environment.SetEnvironmentVariable("PATH", lBin & ":" & Environment.GetEnvironmentVariable("PATH"))
                          Try
                              Console.WriteLine("PRIRUCKA " & String.Join(";", Spravy(Sub() Klikni(lMdi, "Pomoc", "Užívateľská príručka"))))
                          Catch ex As Exception
                              Console.WriteLine("PRIRUCKA EX " & ex.ToString())
                          End Try
                          Threading.Thread.Sleep(1000)
                          Console.WriteLine("OTVORENE " & IO.File.ReadAllText(IO.Path.Combine(lBin, "otvorene")))
                          Console.WriteLine("POMOC " & String.Join(";", Spravy(Sub() Klikni(lMdi, "Pomoc", "Vzdialená pomoc"))))
                          Console.WriteLine("AKT " & String.Join(";", SOknom(Of Form)(Sub(f)
                                                           If f.Text <> "Aktualizácia programu" Then Exit Sub
                                                           Console.WriteLine(f.Controls.OfType(Of TextBox).Single().Text)
                                                           f.Close()
                                                       End Sub, Sub() Klikni(lMdi, "Systém", "Kontrola aktualizácií"))))
                      End Sub)
        Console.WriteLine("START2 " & String.Join(";", SOknom(Of frmHeslo)(Sub(f)
                                                                        f.BeginInvoke(New Action(Sub()
                                                                        f.txtHeslo.Text = "zle"
                                                                        Stlac(f, "OK")
                                                                        f.txtHeslo.Text = "tajne"
                                                                        Stlac(f, "OK")
                                                                        End Sub))
                                                                    End Sub, Sub() SpustiProgram(Sub(lMdi) Console.WriteLine("deti " & lMdi.MdiChildren.Length)))))
    End Sub
End Class
