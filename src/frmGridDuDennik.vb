' Shows tDuDennik records in a parent grid, with a "Zostatky" child panel tied to it that has
' editing switched off. On load, the form builds a data source over a new unit of work and sets
' which columns are shown. It then initialises the parent panel before the child.
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win

Public Class frmGridDuDennik

#Region "INIT"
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

    End Sub

    Private Sub frmGridDuDennik_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation of the form, so the parent grid is refreshed each time the form
        ' regains focus.
        UPanelGridDuDennik.RefreshGrid()
    End Sub

    Private Sub frmGridDuDennik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lUow As UnitOfWorkDu = New UnitOfWorkDu(AplikaciaData)
        Dim lDataSource As New XPServerCollectionSourceSun(lUow, GetType(tDuDennik))
        ' Property paths separated by semicolons; dotted entries such as Osoba.MenoPriezvisko read
        ' through to a related object.
        lDataSource.DisplayablePropertiesSun = _
"Datum;" & _
"Popis;" & _
"Osoba.MenoPriezvisko;" & _
"HlavnaKategoria;" & _
"PodKategoria;" & _
"Prijem;" & _
"Vydaj;" & _
"MesacnaPlatba.Popis;" & _
"Ucet"

        UPanelGridDuDennik.InitAsParent(lDataSource, GetType(frmEditDuDennik), AplikaciaWin, False)

        UPanelGridZostatky.ZakazEdit = True
        UPanelGridZostatky.VypniEdit = True


        ' The child panel receives the already initialised parent panel, so this call must stay
        ' after InitAsParent.
        UPanelGridZostatky.InitAsChildPanel(UPanelGridDuDennik, "Zostatky", GetType(frmEditDuDennik), AplikaciaWin, False)


    End Sub

    Private Sub frmGridDuDennik_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
    End Sub
#End Region
End Class
