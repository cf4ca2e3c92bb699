' Grid panel that, on load, inserts BarButtonItemPrepPozicky into the shared BarHlavny bar at
' index 4 as the start of a new group. Its bar buttons call DatoveGeneracneFunkcie routines on the
' panel's oAplikaciaData. The generation and PrepocitajPozicky handlers then call RefreshGrid so
' the grid shows the changed data. The book button opens a report preview.
Imports ObneDor.Fw
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win
Imports DevExpress.XtraEditors

Partial Public Class uPanelGridPozicky
    Inherits uPanelGrid

    Dim Link As DevExpress.XtraBars.BarItemLink

    Private Sub BarButtonItemGenOpakUdal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemGenOpakUdal.ItemClick
        DatoveGeneracneFunkcie.GenerujAutoUdalosti(oAplikaciaData)
        RefreshGrid()
    End Sub


    Private Sub uPanelGridPozicky_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bar initialization is forced here because the insert below needs BarHlavny's links to
        ' exist.
        BarManagerGrid.ForceInitialize()

        'Vlozenie polozky do vseobecneho panelu
        Link = BarHlavny.ItemLinks.Insert(4, BarButtonItemPrepPozicky)
        Link.UserPaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        Link.BeginGroup = True
    End Sub

    Private Sub BarButtonItemPrepZostatky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrepZostatky.ItemClick
        ' The grid is not refreshed after this call.
        DatoveGeneracneFunkcie.DogenerujZostatky(oAplikaciaData, Nothing, True)
    End Sub

    Private Sub BarButtonItemPrepPozicky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrepPozicky.ItemClick
        DatoveGeneracneFunkcie.PrepocitajPozicky(oAplikaciaData)
        RefreshGrid()
    End Sub

    Private Sub BarButtonItemKnihaPoziciek_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemKnihaPoziciek.ItemClick
        ' The report gets the template name rptPozicky together with this panel's name and its
        ' parent form's name.
        Dim rep As New ReportPrehladBase(AplikaciaWin.MainForm, Nothing, Me, "rptPozicky", Name, ParentForm.Name)
        rep.ShowPreviewReport()
    End Sub
End Class
