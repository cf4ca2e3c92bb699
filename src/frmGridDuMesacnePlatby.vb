Imports ObneDor.Fw.Win
Imports ObneDor.Fw.Data

Public Class frmGridDuMesacnePlatby
    Inherits bXtraForm

    Public Sub New(ByVal lAplikaciaWin As ObneDor.Fw.Win.AplikaciaWin, _
                    ByVal lGridFormParam As GridFormParametre)
        MyBase.New(lAplikaciaWin, lGridFormParam)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal lAplikaciaWin As ObneDor.Fw.Win.AplikaciaWin)
        MyBase.New(lAplikaciaWin)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmGridDuMesacnePlatby_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new unit of work is created on every load and backs the data source.
        Dim lUow As New UnitOfWorkDu(AplikaciaData)
        Dim lDataSource As New XPServerCollectionSourceSun(lUow, GetType(tDuMesacnaPlatba))
        ' Semicolon-separated property names; the dotted entry reads MenoPriezvisko through the
        ' related RodinnyPrislusnik.
        lDataSource.DisplayablePropertiesSun = "Popis;Suma;Typ;PlatnostOd;PlatnostDo;" & _
                                                "DenVMesiaci;RodinnyPrislusnik.MenoPriezvisko;" & _
                                                "HlavnaKategoria;PodKategoria;Ucet"
        ' A selected row opens frmEditDuMesacnaPlatba, which edits the same tDuMesacnaPlatba rows.
        UPanelGridDuDennik.InitAsParent(lDataSource, GetType(frmEditDuMesacnaPlatba), AplikaciaWin, False)
    End Sub

End Class
