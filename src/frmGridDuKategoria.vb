Imports ObneDor.Fw.Win
Imports ObneDor.Fw.Base
Imports ObneDor.Fw.Data
Imports DevExpress.Xpo

Public Class frmGridDuKategoria

    Public Sub New(ByVal lAplikaciaWin As AplikaciaWin, ByVal lGridFormParam As GridFormParametre)
        MyBase.New(lAplikaciaWin, lGridFormParam)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Public Sub New(ByVal lAplikaciaWin As AplikaciaWin)
        MyBase.New(lAplikaciaWin)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub


    ''' <summary>
    ''' Both grids read through this one unit of work.
    ''' </summary>
    Private Sub frmGridDuKategoria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim uow As UnitOfWorkDu = New UnitOfWorkDu(AplikaciaData)
        Dim lDataSource As XPServerCollectionSourceSun = New XPServerCollectionSourceSun(uow, GetType(tDuKategoria))

        ' Only the Nazov and Popis columns are shown in the category grid.
        lDataSource.DisplayablePropertiesSun = "Nazov;Popis"

        UPanelGridDuHlavnaKategoria.InitAsParent(lDataSource, GetType(frmEditDuHlavnaKategoria), AplikaciaWin, False)
        ' Lists the selected category's subcategories through its PodKategorie property, so this
        ' runs after the parent panel is set up.
        UPanelGridPodKategorie.InitAsChildPanel(UPanelGridDuHlavnaKategoria, "PodKategorie", GetType(frmEditDuPodKategoria), AplikaciaWin, False)

    End Sub
End Class
