Imports ObneDor.Fw.Base
Imports ObneDor.Fw.Data

''' <summary>
''' Opens the program's database as Start and AplikaciaWinDu do, in a data folder of the test's own.
''' </summary>
Public Module TestData
    Public Function OtvorNovuDatabazu() As AplikaciaDataDu
        ' A new GUID folder on every call; the folder is not created here.
        Dim lPriecinok As String = IO.Path.Combine(IO.Path.GetTempPath(), "du-test-" & Guid.NewGuid().ToString("N"))
        ' The variable is process-wide, so it remains until the next call, and Otvor reopens the
        ' same folder.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", lPriecinok)
        Return Otvor()
    End Function

    ''' <summary>Opens the database of the current data folder again.</summary>
    Public Function Otvor() As AplikaciaDataDu
        Dim lData As New AplikaciaDataDu(eAplikaciaTyp.DomaceUctovnictvo)
        lData.AutoDatabaseStart = New DatabaseAutoStart("DomaceUctovnictvo", "DomaceUctovnictvo")
        lData.OtvorDatabazu()
        ' InicializujData runs through a separate AplikaciaWinDu wrapping the same data, and only
        ' the data is returned.
        Dim lApp As New AplikaciaWinDu(lData)
        lApp.InicializujData()
        Return lData
    End Function

    Public Function Zapis(ByVal lData As AplikaciaDataDu, ByVal lDatum As Date, ByVal lPrijem As Decimal, ByVal lVydaj As Decimal, Optional ByVal lPozicka As tDuPozicka = Nothing) As tDuDennik
        Dim lUow As New UnitOfWorkDu(lData)
        Dim lZapis As New tDuDennik(lUow) With {.Datum = lDatum, .Popis = "zápis", .Prijem = lPrijem, .Vydaj = lVydaj}
        ' The loan is fetched again by Oid in this unit of work, so the entry refers to an object
        ' of its own session.
        If lPozicka IsNot Nothing Then lZapis.Pozicka = lUow.GetObjectByKey(Of tDuPozicka)(lPozicka.Oid)
        lUow.CommitChanges()
        Return lZapis
    End Function

    Public Function Zostatok(ByVal lData As AplikaciaDataDu, ByVal lRok As Integer, ByVal lMesiac As Integer) As tDuZostatok
        ' IDZostatku keeps the month in the last two digits (year 1, month 12 gives 112);
        ' FindObject gives Nothing when no row matches.
        Return New UnitOfWorkDu(lData).FindObject(Of tDuZostatok)(DevExpress.Data.Filtering.CriteriaOperator.Parse("[IDZostatku] = ?", lRok * 100 + lMesiac))
    End Function
End Module
