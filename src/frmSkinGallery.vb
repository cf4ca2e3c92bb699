Imports DevExpress.XtraBars.Helpers

Public Class frmSkinGallery
    Inherits ObneDor.Fw.Win.bXtraForm

    Private Sub frmSkinGallery_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' On load, SkinHelper fills GalleryControlSkiny with available skins for choosing.
        SkinHelper.InitSkinGallery(GalleryControlSkiny, True, True)
    End Sub
End Class
