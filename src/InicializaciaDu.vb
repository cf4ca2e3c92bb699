''' <summary>
''' Fills initial application data by delegating the code-list import to
''' DatoveFunkcieDu.ImportCiselnikovDu.
''' </summary>
Public Class InicializaciaDu
    Public Shared Sub VytvorData(ByVal lAplikaciaData As ObneDor.Fw.Data.AplikaciaData)
        'ciselníky
        DatoveFunkcieDu.ImportCiselnikovDu(lAplikaciaData)
    End Sub
End Class
