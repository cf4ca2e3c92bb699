''' <summary>
''' Shows balance records in a master grid, a linked child grid of journal items, and a chart bound
''' to the same collection. On load it builds a date-sorted server-mode collection over tDuZostatok,
''' initialises the parent panel and then the child panel, and listens for column filter changes on
''' the master grid. Each filter change is copied into the collection's fixed criteria so the chart
''' shows the same rows as the grid.
''' </summary>
Public Class frmGridDuZostatky

    Private DuColZostatky As ObneDor.Fw.Data.XPServerCollectionSourceSun

    Sub New(ByVal lAplikaciaWin As ObneDor.Fw.Win.AplikaciaWin, ByVal lGridFormParam As ObneDor.Fw.Win.GridFormParametre)
        MyBase.New(lAplikaciaWin, lGridFormParam)
        InitializeComponent()
    End Sub

    Sub New(ByVal lAplikaciaWin As ObneDor.Fw.Win.AplikaciaWin)
        MyBase.New(lAplikaciaWin)
        InitializeComponent()
    End Sub

    Private Sub frmGridDuZostatky_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Me.UPanelGridDuZostatky.RefreshGrid()

    End Sub

    Private Sub frmGridDuZostatky_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler Me.UPanelGridDuZostatky.GridView.ColumnFilterChanged, AddressOf view_ColumnFilterChanged

        Dim uow As New UnitOfWorkDu(AplikaciaData)
        Me.DuColZostatky = New ObneDor.Fw.Data.XPServerCollectionSourceSun(uow, GetType(tDuZostatok))
        Me.DuColZostatky.DefaultSorting = "Datum"
        ' Semicolon-separated list of the properties the grid and chart can display.
        Me.DuColZostatky.DisplayablePropertiesSun = "Popis;ObdobieNazov;Zostatok;ZostatokPrijem;Prijem;ZostatokVydaj;Vydaj;Mesiac;Rok"

        Me.UPanelGridDuZostatky.ZakazEdit = True
        Me.UPanelGridDuZostatky.VypniEdit = True
        Me.UPanelGridDuZostatky.InitAsParent(Me.DuColZostatky, Nothing, Me.AplikaciaWin, False)

        Me.UPanelGridUdajeZDennika.ZakazEdit = True
        Me.UPanelGridUdajeZDennika.VypniEdit = True
        ' Binds the child panel to the parent's DennikPolozky items, so it must follow
        ' InitAsParent.
        Me.UPanelGridUdajeZDennika.InitAsChildPanel(Me.UPanelGridDuZostatky, "DennikPolozky", GetType(frmEditDuDennik), Me.AplikaciaWin, False)

        Me.BChartControl1.DataSource = Me.DuColZostatky

    End Sub

    Private Sub view_ColumnFilterChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' An empty filter string parses to no criteria, which removes the fixed filter again.
        Me.DuColZostatky.FixedFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse(Me.UPanelGridDuZostatky.GridView.ActiveFilterString)
        Me.BChartControl1.RefreshData()

    End Sub

End Class
