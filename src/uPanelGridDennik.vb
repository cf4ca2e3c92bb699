''' <summary>
''' Toolbar handlers for this grid panel: three buttons pass the panel's oAplikaciaData to a
''' DatoveGeneracneFunkcie routine, and one opens a report preview.
''' </summary>
Public Class uPanelGridDennik

    Private Sub BarButtonItemGenOpakUdal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemGenOpakUdal.ItemClick
        Call DatoveGeneracneFunkcie.GenerujAutoUdalosti(Me.oAplikaciaData)
        ' Only this handler refreshes the grid afterwards, so newly generated events show at once;
        ' the two recalculation buttons leave the grid as it is.
        Me.RefreshGrid()
    End Sub

    Private Sub BarButtonItemPrepZostatky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrepZostatky.ItemClick

        Call DatoveGeneracneFunkcie.DogenerujZostatky(Me.oAplikaciaData, Nothing, True)

    End Sub

    Private Sub BarButtonItemPrepPozicky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrepPozicky.ItemClick
        Call DatoveGeneracneFunkcie.PrepocitajPozicky(Me.oAplikaciaData)
    End Sub

    Private Sub BarButtonItemTlacDennika_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemTlacDennika.ItemClick

        ' Me.ParentForm must not be Nothing here, or reading its Name throws before the preview
        ' opens.
        Dim lReport = New ObneDor.Fw.Win.ReportPrehladBase(ObneDor.Fw.Win.AplikaciaWin.MainForm, Nothing, GetType(DomaceUctovnictvo.tDuZostatok), Me, "rptDennik", Me.Name, Me.ParentForm.Name)
        lReport.ShowPreviewReport()
    End Sub

End Class
