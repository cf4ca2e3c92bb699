Imports ObneDor.Fw.Win
Imports ObneDor.Fw.Data

Public Class frmGridDuOsoby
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

    Private Sub frmGridDuOsoby_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A new unit of work is created on every load and backs the data source.
        Dim lUow As New UnitOfWorkDu(AplikaciaData)
        Dim lDataSource As New XPServerCollectionSourceSun(lUow, GetType(tDuOsoba))
        ' Semicolon-separated property names; only Meno and Priezvisko show as columns.
        lDataSource.DisplayablePropertiesSun = "Meno;Priezvisko"
        ' A selected row opens frmEditDuOsoba, which edits the same tDuOsoba rows.
        UPanelGridOsoba.InitAsParent(lDataSource, GetType(frmEditDuOsoba), AplikaciaWin, False)
    End Sub

End Class
