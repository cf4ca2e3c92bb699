''' <summary>
''' Passes the application type to the framework base, then sets this program's name, abbreviation,
''' setup file, history and upgrade XML names and download address.
''' </summary>
Public Class AplikaciaDataDu
    Inherits ObneDor.Fw.Data.AplikaciaData

    Public Sub New(ByVal lTyp As ObneDor.Fw.Base.eAplikaciaTyp)
        MyBase.New(lTyp)

        NazovAplikacie = "Domáce účtovníctvo"
        SkratkaAplikacie = "ObneDor.DU"
        SetupFile = "SETUP_DU_FULL.exe"
        HistoriaXml = "hist_du_full.xml"
        UpgradeXml = "du_full.xml"
        WwwDownload = "http://www.vendor.example/download"

    End Sub
End Class
