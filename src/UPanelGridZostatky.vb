' Grid panel that, on load, inserts BarButtonItemPrepZostatky into the shared BarHlavny bar, and
' handles bar-button clicks by calling DatoveGeneracneFunkcie routines on the panel's
' oAplikaciaData.
Imports ObneDor.Fw
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win
Imports DevExpress.XtraEditors


Partial Public Class UPanelGridZostatky
    Inherits uPanelGrid
    ''' <summary>
    ''' Holds the link created for the inserted button so that its paint style and grouping can be
    ''' set.
    ''' </summary>
    Dim Link As DevExpress.XtraBars.BarItemLink

    ''' <summary>
    ''' Generation changes the data behind the grid, so RefreshGrid runs afterwards to reload it.
    ''' </summary>
    Private Sub BarButtonItemGenOpakUdal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DatoveGeneracneFunkcie.GenerujAutoUdalosti(oAplikaciaData)
        RefreshGrid()
    End Sub


    Private Sub UPanelGridZostatky_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The bars are forced to initialize first so that BarHlavny's links exist before one is
        ' inserted.
        BarManagerGrid.ForceInitialize()


        'Vlozenie polozky do vseobecneho panelu
        Link = BarHlavny.ItemLinks.Insert(4, BarButtonItemPrepZostatky)
        Link.UserPaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ' Starts a new group, so a separator is drawn before the inserted button.
        Link.BeginGroup = True

    End Sub

    Private Sub BarButtonItemPrepZostatky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrepZostatky.ItemClick
        DatoveGeneracneFunkcie.DogenerujZostatky(oAplikaciaData, Nothing, True)
    End Sub

    Private Sub BarButtonItemPrepPozicky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        DatoveGeneracneFunkcie.PrepocitajPozicky(oAplikaciaData)
    End Sub
End Class
