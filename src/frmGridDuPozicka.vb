' Shows tDuPozicka records in a parent grid that opens frmEditDuPozicka, with a linked child grid
' of each record's DennikPolozky entries.
Imports ObneDor.Fw.Base
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win


Public Class frmGridDuPozicka : Inherits ObneDor.Fw.Win.bXtraForm

    Public Sub New(ByVal lAplikaciaWin As ObneDor.Fw.Win.AplikaciaWin, ByVal lGridFormParam As ObneDor.Fw.Win.GridFormParametre)
        MyBase.New(lAplikaciaWin, lGridFormParam)
        InitializeComponent()
    End Sub
    Public Sub New(ByVal lAplikaciaWin As ObneDor.Fw.Win.AplikaciaWin)
        MyBase.New(lAplikaciaWin)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fires each time the form regains focus, so the parent grid is re-read after returning from
    ''' another window.
    ''' </summary>
    Private Sub frmGridDuPozicka_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        UPanelGridDuPozicka.RefreshGrid()
    End Sub

    Private Sub frmGridDuPozicka_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lUow As UnitOfWorkDu
        Dim lSource As XPServerCollectionSourceSun

        ' The server collection source is built on a new unit of work and handed to the parent
        ' panel.
        lUow = New UnitOfWorkDu(AplikaciaData)
        lSource = New XPServerCollectionSourceSun(lUow, GetType(tDuPozicka))
        UPanelGridDuPozicka.InitAsParent(lSource, GetType(frmEditDuPozicka), AplikaciaWin, False)

        ' Both flags are set before InitAsChildPanel, so they are in place when the child panel is
        ' set up.
        UPanelGridDennik.ZakazEdit = True
        UPanelGridDennik.VypniEdit = True
        UPanelGridDennik.InitAsChildPanel(UPanelGridDuPozicka, "DennikPolozky", GetType(frmEditDuDennik), AplikaciaWin, False)
    End Sub
End Class
