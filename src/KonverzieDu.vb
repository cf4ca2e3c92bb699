Imports ObneDor.Fw.Data

''' <summary>
''' Upgrades the household data store to version INT_VerziaDat and seeds its initial data.
''' </summary>
Public Class KonverzieDu
    Inherits Konverzie

    Const INT_VerziaDat As Integer = 3    ' tu bude toj konštanta pre verziu ulozisk a zaroven pocet konverzii

    Public Sub New(ByVal lAplikaciaData As AplikaciaData, ByVal PotrebnaVerzia As Integer)
        MyBase.New(lAplikaciaData, INT_VerziaDat)
    End Sub

    Public Sub New(ByVal lAplikaciaData As AplikaciaData)
        MyBase.New(lAplikaciaData, INT_VerziaDat)
    End Sub

    Public Overrides Sub CoVytvorPoradie()
        MyBase.CoVytvorPoradie()

        ' incializace DAT. =======================================================================================
        InicializaciaDu.VytvorData(oAplikaciaData)

    End Sub
    Public Overrides Sub InicializaciaDat()
        MyBase.InicializaciaDat()

        InicializaciaDu.VytvorData(oAplikaciaData)

    End Sub
    ''' <summary>
    ''' Only number 1 maps to a conversion; any other number returns Nothing.
    ''' </summary>
    Public Overrides Function RozhodniVerziuKonverzie(ByVal akeCislo As Integer) As KonverzBase
        MyBase.RozhodniVerziuKonverzie(akeCislo)

        Dim lKonverzia As KonverziaV1 = Nothing

        Select Case akeCislo
            Case 1
                lKonverzia = New KonverziaV1(Me.oAplikaciaData)
        End Select

        Return lKonverzia
    End Function

    Public Overrides Sub AktualizujStrukturu()
        ' automaticka aktualizacia struktury databazy
        Dim lUnitOfWork As New UnitOfWorkDu(oAplikaciaData)

        ' Runs when no data version exists yet or the stored one is below the required one.
        If AktualnaVerziaDat < 1 Or AktualnaVerziaDat < PotrebnaVerzia Then
            Try
                'this restructures the existing database, and creates it if it is empty
                lUnitOfWork.UpdateSchema()
            Catch exp As System.Exception
                JeChybaPriKonverze = True
                Throw exp
            End Try
            ' Reached only when UpdateSchema succeeds, because its exception is rethrown.
            lUnitOfWork.CommitChanges()
        End If
    End Sub

End Class
