''' <summary>
''' Seeds the household-budget lookup tables through TabulkaCiselnika and creates one sample
''' recurring payment. ImportCiselnikovDu fills family members, payment accounts, main categories
''' and then subcategories. Each subcategory is linked to its main category by matching that
''' category's Nazov text. VytvorOpakovanuAkciu is separate from that sequence. It adds a "Vyplata"
''' monthly payment and links it to rows the other methods create, so those rows need to exist
''' first. The shared constants keep every inserted name identical to the text used later to look it
''' up.
''' </summary>
Friend Class DatoveFunkcieDu
    ''' <summary>
    ''' Each main-category name is both inserted as a row and reused as a link target further down,
    ''' so both uses read the same constant and cannot drift apart in spelling.
    ''' </summary>
    Private Const STR_Domacnost As String = "Domácnosť"
    Private Const STR_Školne As String = "Školné"
    Private Const STR_Hypoteka As String = "Pôžičky a hypotéky"
    Private Const STR_Vyplaty As String = "Výplaty"

    Private Const STR_Drogéria As String = "Drogéria"
    Private Const STR_Potraviny As String = "Potraviny"
    Private Const STR_PlatbaZaŠkolu As String = "Platba za školu"
    Private Const STR_MesačnáSplátka As String = "Mesačná splátka"
    Private Const STR_Výplata As String = "Výplata"
    Private Const STR_HlavnaKategoria As String = "HlavnaKategoria"
    Private Const STR_Nazov As String = "Nazov"
    Private Const STR_Energie As String = "Energie"
    Private Const STR_Investície As String = "Investície"
    Private Const STR_PočiatočnýStav As String = "Počiatočný stav"
    Private Const STR_Nábytok As String = "Nábytok"
    Private Const STR_Elektronika As String = "Elektronika"
    Private Const STR_Auto As String = "Auto"
    Private Const STR_PHM As String = "PHM"
    Private Const STR_Opravy As String = "Opravy"
    Private Const STR_Poistky As String = "Poistky"
    Private Const STR_Životné As String = "Životné"
    Private Const STR_Nehnuteľností As String = "Nehnuteľností"
    Private Const STR_Iné As String = "Iné"


    ''' <summary>
    ''' Subcategories are created last because their links look up main categories by Nazov, so
    ''' VytvorHlavnuKategoriu has to run before VytvorPodKategoria.
    ''' </summary>
    Public Shared Sub ImportCiselnikovDu(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        VytvorRodinnyPrislusnik(lAplikaciaData)
        VytvorTypPlatby(lAplikaciaData)
        VytvorHlavnuKategoriu(lAplikaciaData)
        VytvorPodKategoria(lAplikaciaData)
    End Sub

    Public Shared Sub VytvorRodinnyPrislusnik(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        ' The column array sets the order of the values passed to PridajRiadok, so ("Otec", "")
        ' fills Meno with "Otec" and leaves Priezvisko empty; Meno is the field
        ' VytvorOpakovanuAkciu later matches on.
        Dim vTabulka As New ObneDor.Fw.Data.TabulkaCiselnika(lAplikaciaData, True, {"Meno", "Priezvisko"}, GetType(tDuOsoba), New UnitOfWorkDu(lAplikaciaData))

        With vTabulka
            .PridajRiadok("Otec", "")
            .PridajRiadok("Mama", "")
            .PridajRiadok("Syn", "")
            .PridajRiadok("Dcéra", "")
        End With

    End Sub

    Public Shared Sub VytvorTypPlatby(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        Dim vTabulka As New ObneDor.Fw.Data.TabulkaCiselnika(lAplikaciaData, True, {STR_Nazov}, GetType(tDuUcet), New UnitOfWorkDu(lAplikaciaData))


        With vTabulka
            .PridajRiadok("Banka")
            .PridajRiadok("Hotovosť")
            .PridajRiadok(STR_Iné)
        End With

    End Sub


    Public Shared Sub VytvorHlavnuKategoriu(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        Dim vTabulka As New ObneDor.Fw.Data.TabulkaCiselnika(lAplikaciaData, True, {STR_Nazov}, GetType(tDuKategoria), New UnitOfWorkDu(lAplikaciaData))


        With vTabulka
            .PridajRiadok(STR_Domacnost)
            .PridajRiadok(STR_Školne)
            .PridajRiadok(STR_Hypoteka)
            .PridajRiadok(STR_Investície)
            .PridajRiadok(STR_PočiatočnýStav)
            .PridajRiadok(STR_Auto)
            .PridajRiadok(STR_Vyplaty)
            .PridajRiadok(STR_Poistky)
        End With

    End Sub

    Public Shared Sub VytvorPodKategoria(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        Dim vTabulka As New ObneDor.Fw.Data.TabulkaCiselnika(lAplikaciaData, True, {STR_Nazov}, GetType(tDuPodKategoria), New UnitOfWorkDu(lAplikaciaData))

        With vTabulka
            .PridajRiadok(STR_Drogéria)
            ' Each PridajVazbu call names the row just added, the property HlavnaKategoria, and
            ' the main-category value to find through its Nazov field.
            .PridajVazbu(STR_Drogéria, STR_HlavnaKategoria, STR_Domacnost, STR_Nazov)

            .PridajRiadok(STR_Potraviny)
            .PridajVazbu(STR_Potraviny, STR_HlavnaKategoria, STR_Domacnost, STR_Nazov)

            .PridajRiadok(STR_Energie)
            .PridajVazbu(STR_Energie, STR_HlavnaKategoria, STR_Domacnost, STR_Nazov)

            .PridajRiadok(STR_Elektronika)
            .PridajVazbu(STR_Elektronika, STR_HlavnaKategoria, STR_Domacnost, STR_Nazov)

            .PridajRiadok(STR_Nábytok)
            .PridajVazbu(STR_Nábytok, STR_HlavnaKategoria, STR_Domacnost, STR_Nazov)

            .PridajRiadok(STR_PlatbaZaŠkolu)
            .PridajVazbu(STR_PlatbaZaŠkolu, STR_HlavnaKategoria, STR_Školne, STR_Nazov)

            .PridajRiadok(STR_MesačnáSplátka)
            .PridajVazbu(STR_MesačnáSplátka, STR_HlavnaKategoria, STR_Hypoteka, STR_Nazov)

            .PridajRiadok(STR_Výplata)
            .PridajVazbu(STR_Výplata, STR_HlavnaKategoria, STR_Vyplaty, STR_Nazov)

            .PridajRiadok(STR_PHM)
            .PridajVazbu(STR_PHM, STR_HlavnaKategoria, STR_Auto, STR_Nazov)

            .PridajRiadok(STR_Opravy)
            .PridajVazbu(STR_Opravy, STR_HlavnaKategoria, STR_Auto, STR_Nazov)

            .PridajRiadok(STR_Životné)
            .PridajVazbu(STR_Životné, STR_HlavnaKategoria, STR_Poistky, STR_Nazov)

            .PridajRiadok(STR_Nehnuteľností)
            .PridajVazbu(STR_Nehnuteľností, STR_HlavnaKategoria, STR_Poistky, STR_Nazov)

            ' STR_Iné is also a payment-type name in VytvorTypPlatby, but this is a separate row
            ' in the subcategory table, filed under Poistky.
            .PridajRiadok(STR_Iné)
            .PridajVazbu(STR_Iné, STR_HlavnaKategoria, STR_Poistky, STR_Nazov)


        End With
    End Sub


    ''' <summary>
    ''' Does nothing if a payment described as "Vyplata" already exists, so calling it again adds no
    ''' duplicate; the lookup, the table and the commit all share the one unit of work vUoW.
    ''' </summary>
    Public Shared Sub VytvorOpakovanuAkciu(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        Dim vUoW As New UnitOfWorkDu(lAplikaciaData)

        Dim vLenChybajuce As Boolean = True

        Dim lRiadok As tDuMesacnaPlatba


        lRiadok = vUoW.FindObject(Of tDuMesacnaPlatba)(DevExpress.Data.Filtering.CriteriaOperator.Parse("[Popis] = ? ", "Vyplata"))

        If lRiadok Is Nothing Then
            Dim vTabulka As New ObneDor.Fw.Data.TabulkaCiselnika(lAplikaciaData, vLenChybajuce, {"Popis", "Suma"}, GetType(tDuMesacnaPlatba), vUoW)

            With vTabulka
                .PridajRiadok("Vyplata", "300")
                ' Reads back the row just added through the same unit of work so its remaining
                ' fields can be set; if this lookup returns Nothing, nothing is set or committed.
                lRiadok = vUoW.FindObject(Of tDuMesacnaPlatba)(DevExpress.Data.Filtering.CriteriaOperator.Parse("[Popis] = ? ", "Vyplata"))
                If lRiadok IsNot Nothing Then
                    lRiadok.Suma = 100
                    lRiadok.DenVMesiaci = 12
                    lRiadok.PlatnostDo = New Date(Now.Year, 12, 31)
                    ' PlatnostDo is 31 December of the current year; going back 12 months gives 31
                    ' December of the previous year, and adding one day gives 1 January, so
                    ' validity spans the whole current calendar year.
                    lRiadok.PlatnostOd = lRiadok.PlatnostDo.AddMonths(-12).AddDays(1)

                    vUoW.CommitChanges()
                End If


                ' These links need rows seeded elsewhere: main category Výplaty, subcategory
                ' Výplata (written with the accent, unlike the "Vyplata" description), Otec
                ' matched by Meno, and Banka matched by Nazov. They run even when the read-back
                ' above returned Nothing.
                .PridajVazbu("Vyplata", STR_HlavnaKategoria, STR_Vyplaty, STR_Nazov)
                .PridajVazbu("Vyplata", "PodKategoria", STR_Výplata, STR_Nazov)
                .PridajVazbu("Vyplata", "RodinnyPrislusnik", "Otec", "Meno")
                .PridajVazbu("Vyplata", "Ucet", "Banka", STR_Nazov)
            End With


        End If

    End Sub

End Class
