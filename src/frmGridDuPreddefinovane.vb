Imports DevExpress.Xpo
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win

Public Class frmGridDuPreddefinovane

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
    Private Sub frmGridDuPreddefinovane_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each load creates a new unit of work for this grid, so its data session is not shared
        ' with other open forms.
        Dim Uow As New UnitOfWorkDu(AplikaciaData)
        Dim lDataSource As New XPServerCollectionSourceSun(Uow, GetType(tDuPreddefinovana))

        ' Rows open frmEditDuPreddefinovane; unlike the accounts grid, no displayable properties
        ' are set.
        UPanelGridDuDennik.InitAsParent(lDataSource, GetType(frmEditDuPreddefinovane), AplikaciaWin, False)
    End Sub
End Class
