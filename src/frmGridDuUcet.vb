Imports DevExpress.Xpo
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win

Public Class frmGridDuUcet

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
    Private Sub frmGridDuUcet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Uow As New UnitOfWorkDu(AplikaciaData)
        Dim lDataSource As New XPServerCollectionSourceSun(Uow, GetType(tDuUcet))
        ' Semicolon-separated property names of tDuUcet; if a property is renamed, this string
        ' must change too, because the compiler does not check it.
        lDataSource.DisplayablePropertiesSun = "Nazov;Popis"

        ' Rows open frmEditDuUcet for editing.
        UPanelGridDuTypPlatby.InitAsParent(lDataSource, GetType(frmEditDuUcet), AplikaciaWin, False)
    End Sub

End Class
