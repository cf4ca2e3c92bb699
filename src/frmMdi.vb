' Main MDI window of the application: ribbon bar buttons and navigation bar links route to private
' Spust methods that open grid forms, overviews, dialogs and tools. Grid forms are opened as MDI
' children, usually after a check for an open window with the same caption. Window identity rests
' on caption text alone: AktivujExistujuceOkno finds children by their Text, and PageAdded picks
' each tab's icon from that same text, so the captions here, in the child forms and in PageAdded
' must match exactly. Startup runs the constructor, then Load, then Shown: the form stays fully
' transparent while Load fills the status bar and asks for the password, and it becomes visible
' only after Shown closes the splash. Canceling the password prompt exits the application instead
' of opening the journal.
Imports ObneDor.Fw.Data
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports ObneDor.Fw.Win
Imports ObneDor.Fw.Base
Imports DevExpress.XtraTabbedMdi
Public Class frmMDI

    ''' <summary>
    ''' Scans every MDI child and activates each one whose caption equals Nazov exactly, diacritics
    ''' and case included, and returns True if at least one matched. With no match nothing changes
    ''' and the caller creates a new form. The loop does not stop at the first hit, so if two
    ''' children share a caption, both are activated and the last one activated ends up in front.
    ''' </summary>
    Private Function AktivujExistujuceOkno(ByVal Nazov As String) As Boolean

        Dim tVysledok As Boolean = False
        Dim tDlg As bXtraForm

        For Each tDlg In Me.MdiChildren

            If tDlg.Text = Nazov Then
                tDlg.Activate()
                tVysledok = True
            End If

        Next

        Return tVysledok
    End Function

    Private Sub SpustDennik()

        ' The caption passed here must equal the Text that the new form shows; if it does not, the
        ' lookup never matches and every click opens another copy.
        If Not AktivujExistujuceOkno("Denník") Then
            Dim tfrmDennik As New frmGridDuDennik(Me.AplikaciaWin)

            ' MdiParent is set before Show so the form opens inside this window, where the tabbed
            ' MDI manager gives it a tab, rather than as a separate top-level window.
            tfrmDennik.MdiParent = Me
            tfrmDennik.Show()
        End If
    End Sub


    Private Sub SpustPozicky()

        If Not AktivujExistujuceOkno("Pôžičky") Then
            Dim tfrmFrmPozicka As New frmGridDuPozicka(Me.AplikaciaWin)

            tfrmFrmPozicka.MdiParent = Me
            tfrmFrmPozicka.Show()
        End If
    End Sub

    Private Sub SpustMesacne()

        Dim tFrmMesacnePlatby As New frmGridDuMesacnePlatby(Me.AplikaciaWin)

        tFrmMesacnePlatby.MdiParent = Me
        tFrmMesacnePlatby.Show()
    End Sub


    Private Sub SpustZostatky()

        If Not AktivujExistujuceOkno("Zostatky") Then
            Dim tfrmZostatky As New frmGridDuZostatky(Me.AplikaciaWin)

            tfrmZostatky.MdiParent = Me
            tfrmZostatky.Show()
        End If
    End Sub

    Private Sub SpustOsoby()

        If Not AktivujExistujuceOkno("Osoby") Then
            Dim tfrmOsoby As New frmGridDuOsoby(Me.AplikaciaWin)

            tfrmOsoby.MdiParent = Me
            tfrmOsoby.Show()
        End If
    End Sub

    Private Sub SpustKategoriePlatieb()

        If Not AktivujExistujuceOkno("Kategórie platieb") Then
            Dim tfrmKategorie As New frmGridDuKategoria(Me.AplikaciaWin)

            tfrmKategorie.MdiParent = Me
            tfrmKategorie.Show()
        End If
    End Sub

    Private Sub SpustUcty()

        If Not AktivujExistujuceOkno("Účty") Then
            Dim tfrmUcty As New frmGridDuUcet(Me.AplikaciaWin)

            tfrmUcty.MdiParent = Me
            tfrmUcty.Show()
        End If
    End Sub

    Private Sub SpustPreddefinovanePlatby()

        If Not AktivujExistujuceOkno("Preddefinované platby") Then
            Dim tfrmPreddefinovane As New frmGridDuPreddefinovane(Me.AplikaciaWin)

            tfrmPreddefinovane.MdiParent = Me
            tfrmPreddefinovane.Show()
        End If
    End Sub

    Private Sub SpustVzdialenaPomoc()

        ' Works from AplikaciaData, not AplikaciaWin, and opens no child window here; what starts
        ' is chosen by the enum value passed to Spust.
        Dim tVzdialenaPomoc As New VzdialenaPomoc(AplikaciaData)
        tVzdialenaPomoc.Spust(eVzdialenaPomoc.TeamViewer)

    End Sub

    Private Sub SpustSystemoveInformacie()

        ' The information text is built from AplikaciaData first and then shown in a text window
        ' under the given title.
        Info.ZobrazitText("Systémové informácie", SystemoveInfo.Vrat(AplikaciaData))

    End Sub

    Private Sub SpustNastavenieHesla()

        Dim tHeslo As New frmNastavenieHesla(AplikaciaWin)
        ' Modal: ShowDialog blocks the main window until this dialog closes, and the dialog is not
        ' an MDI child, so it never gets a tab.
        tHeslo.ShowDialog()

    End Sub

    ''' <summary>
    ''' Returns True at once, showing nothing, when the current user's password is Nothing or empty.
    ''' Otherwise it shows the password dialog and returns False only for Cancel; any other result,
    ''' OK included, counts as a pass, so whether a wrong password is turned away depends on how
    ''' frmHeslo sets its DialogResult.
    ''' </summary>
    Private Function SpustZadajHeslo() As Boolean

        Dim tVysledok As Boolean = True

        If Not String.IsNullOrEmpty(AplikaciaWin.AplikaciaData.AktualnyUzivatel.Heslo) Then
            Dim tHeslo As New frmHeslo(AplikaciaWin)

            If tHeslo.ShowDialog() = DialogResult.Cancel Then
                tVysledok = False
            End If

        End If

        Return tVysledok
    End Function


    Private Sub SpustOAplikacii()

        ' Uses the same modal pattern as the password dialog, so no caption check is needed: the
        ' open modal window blocks a second click on the same item.
        Dim tOAplikacii As New frmAbout
        tOAplikacii.ShowDialog()

    End Sub


    Private Sub SpustVzhlad()

        Dim tVzhlad As New frmSkinGallery
        tVzhlad.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shared because it uses no instance state. Application.Exit closes all open forms and ends
    ''' the message loop; Load also takes this path when the password prompt is canceled.
    ''' </summary>
    Private Shared Sub SpustKoniec()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Ribbon buttons and navigation bar links are paired onto the same Spust methods, so a change
    ''' in behavior belongs in those methods, not in these handlers.
    ''' </summary>
    Private Sub BarButtonItemSystemKoniec_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSystemKoniec.ItemClick
        Call SpustKoniec()
    End Sub

    Private Sub BarButtonItemEvidenciaDennik_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemEvidenciaDennik.ItemClick
        Call Me.SpustDennik()
    End Sub


    Private Sub BarButtonItemCiselnikyRodinnyPrislusnici_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCiselnikyRodinnyPrislusnici.ItemClick
        Call Me.SpustOsoby()
    End Sub

    Private Sub BarButtonItemCiselnikyKategoriePohybov_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCiselnikyKategoriePohybov.ItemClick
        Call Me.SpustKategoriePlatieb()
    End Sub

    Private Sub BarButtonItemCiselnikyTypyPlatieb_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCiselnikyTypyPlatieb.ItemClick
        Call Me.SpustUcty()
    End Sub

    Private Sub BarButtonItemCiselnikyOpakovaneUdalosti_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCiselnikyOpakovaneUdalosti.ItemClick
        Call Me.SpustMesacne()
    End Sub

    Private Sub BarButtonItemEvidenciaZostatky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemEvidenciaZostatky.ItemClick
        Call Me.SpustZostatky()
    End Sub

    Private Sub BarButtonItemEvidenciaPozicky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemEvidenciaPozicky.ItemClick
        Call Me.SpustPozicky()
    End Sub


    Private Sub SpustKontrolaVerziezWebu()
        ' The wait cursor stays on for the whole check because both calls run synchronously on the
        ' UI thread; Using disposes the checker once both have returned.
        Cursor = Cursors.WaitCursor

        Using tKontrola As New AktualizaciaZWebu(AplikaciaWin)
            tKontrola.KontrolaAktualizacie(True)
            tKontrola.ZobrazFormAktualizacie(True)
        End Using

        Cursor = Cursors.Default
    End Sub

    Private Sub NavBarItemDennik_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemDennik.LinkClicked
        Call Me.SpustDennik()
    End Sub

    Private Sub NavBarItemPozicky_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemPozicky.LinkClicked
        Call Me.SpustPozicky()
    End Sub

    Private Sub NavBarItemOpakovanePlatby_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemOpakovanePlatby.LinkClicked
        Call Me.SpustMesacne()
    End Sub


    Private Sub NavBarItemZostatky_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemZostatky.LinkClicked
        Call Me.SpustZostatky()
    End Sub

    Private Sub NavBarItemRodinnyPrislusnici_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemRodinnyPrislusnici.LinkClicked
        Call Me.SpustOsoby()
    End Sub

    Private Sub NavBarItemKategoriePlatieb_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemKategoriePlatieb.LinkClicked
        Call Me.SpustKategoriePlatieb()
    End Sub

    Private Sub NavBarItemTypyPlatieb_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemTypyPlatieb.LinkClicked
        Call Me.SpustUcty()
    End Sub

    Private Sub NavBarItemKoniec_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemKoniec.LinkClicked
        Call SpustKoniec()
    End Sub

    ''' <summary>
    ''' Runs whenever a link is added to the appearance menu. If the added link is itself a submenu,
    ''' the click handler is attached to each item already in it, one level down only; any other
    ''' link gets the handler on its own item.
    ''' </summary>
    Private Sub BarSubItemVzhlad_LinkAdded(ByVal sender As Object, ByVal e As DevExpress.XtraBars.LinkEventArgs) Handles BarSubItemVzhlad.LinkAdded

        If TypeOf (e.Link) Is BarSubItemLink Then
            Dim tPodpolozka As BarSubItem = DirectCast(e.Link.Item, BarSubItem)

            For Each tSkin As BarItemLink In tPodpolozka.ItemLinks
                AddHandler tSkin.Item.ItemClick, AddressOf BarSubItemVzhlad_Click

            Next

        Else

            AddHandler e.Link.Item.ItemClick, AddressOf BarSubItemVzhlad_Click
        End If

    End Sub


    Private Sub BarSubItemVzhlad_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Only writes the caption of the clicked item to the debug output, for example "Zvolený
        ' skin: " followed by that caption.
        Debug.Print(String.Format("Zvolený skin: {0}", e.Link.Caption))
    End Sub

    Private Sub BarButtonItemVzdialenaPomoc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemVzdialenaPomoc.ItemClick
        Call Me.SpustVzdialenaPomoc()
    End Sub

    Private Sub BarButtonItemSystemoveInformacie_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemSystemoveInformacie.ItemClick
        Call Me.SpustSystemoveInformacie()
    End Sub

    Private Sub BarButtonItemOAplikacii_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemOAplikacii.ItemClick
        Call Me.SpustOAplikacii()
    End Sub

    ''' <summary>
    ''' Lets a left click anywhere on a group caption toggle the group, so a collapsed group expands
    ''' and a second click collapses it. Clicks on the group's own expand button are left out
    ''' because the nav bar already toggles on those, and a second toggle here would undo the first.
    ''' </summary>
    Private Sub BNavBarControl1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BNavBarControl1.MouseDown

        Dim hitInfo As NavBarHitInfo = BNavBarControl1.CalcHitInfo(New Point(e.X, e.Y))

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If hitInfo.InGroupCaption And Not hitInfo.InGroupButton Then hitInfo.Group.Expanded = Not hitInfo.Group.Expanded
        End If
    End Sub


    Private Sub BXtraTabbedMdiManagerMain_PageAdded(ByVal sender As Object, ByVal e As DevExpress.XtraTabbedMdi.MdiTabPageEventArgs) Handles BXtraTabbedMdiManagerMain.PageAdded

        ' The tab icon is picked by the page caption alone. A caption not listed below, for
        ' example one that differs from these strings by a single diacritic, leaves the tab
        ' without an icon and raises no error.
        Dim tNazov As String = e.Page.Text

        Select Case tNazov
            Case "Denník"
                e.Page.Image = My.Resources.Dennik_16x16
            Case "Pôžičky"
                e.Page.Image = My.Resources.Pozicky_16x16
            Case "Mesačné platby"
                e.Page.Image = My.Resources.OpakovanePlatby_16x16
            Case "Zostatky"
                e.Page.Image = My.Resources.Zostatky_16x16
            Case "Osoby"
                e.Page.Image = My.Resources.RodinnyPrislusnici_16x16
            Case "Kategórie platieb"
                e.Page.Image = My.Resources.KategoriePlatieb_16x16
            Case "Účty"
                e.Page.Image = My.Resources.TypyPlatieb_16x16
            Case "Preddefinované platby"
                e.Page.Image = My.Resources.Action_SingleChoiceAction
            Case "Analýza dát"
                e.Page.Image = My.Resources.BO_PivotChart

        End Select


    End Sub


    Private Sub frmMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The design-mode branch is empty so the designer can load the form without touching the
        ' application objects or showing the password dialog.
        If ObneDor.Fw.Base.Systemove.IsDesignMode Then
        Else

            'Vyplnime polia v Bare so stavom
            BarStaticItemVerzia.Caption = "Verzia: " + AplikaciaWin.Verzia.Projekt()
            ' The status bar shows the project version and the database of the current data
            ' environment before anything else happens.
            BarStaticItemDatabase.Caption = AplikaciaData.AktualneDatoveProstredie.Databaza

            ' Hidden before the password prompt so the main window does not show behind it.
            Me.Hide()

            'Pre zvolené skiny inicializujeme položky ponuky vzhľadu
            DevExpress.XtraBars.Helpers.SkinHelper.InitSkinPopupMenu(BarSubItemVzhlad)

            ' After a successful login the journal opens as the first window; a canceled prompt
            ' ends the application instead.
            If Me.SpustZadajHeslo() Then
                SpustDennik()
            Else
                Call SpustKoniec()
            End If
        End If

    End Sub

    Private Sub frmMDI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Refresh and DoEvents let the still transparent form paint fully before the splash
        ' closes, so the switch from splash to main window shows no half-drawn frame.
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()
        Splash.Close()

        ' This undoes the 0 set in the constructor.
        Me.Opacity = 1
    End Sub

    Public Sub New()

        InitializeComponent()

        ' Starts fully transparent so the window cannot flash on screen during Load and the
        ' password prompt; Shown makes it visible.
        Me.Opacity = 0
    End Sub

    Private Sub NavBarItemPreddefinovane_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemPreddefinovane.LinkClicked
        Call Me.SpustPreddefinovanePlatby()
    End Sub

    Private Sub BarButtonItemCiselnikyPreddefinovane_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemCiselnikyPreddefinovane.ItemClick
        Call Me.SpustPreddefinovanePlatby()
    End Sub

    Private Sub NavBarItemOAplikacii_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemOAplikacii.LinkClicked
        Call Me.SpustOAplikacii()
    End Sub


    Private Sub BarButtonItemPrehladyVydavky_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrehladyVydavky.ItemClick
        Call Me.SpustPrehladVydavkov()
    End Sub

    Private Sub BarButtonItemPrehladyPrijmy_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemPrehladyPrijmy.ItemClick
        Call Me.SpustPrehladPrijmov()
    End Sub

    ''' <summary>
    ''' The last constructor argument must equal the caption checked just above, or the check never
    ''' finds an overview that is already open. The expenses and income overviews differ only in
    ''' their two strings and the caption, and each call creates a new unit of work for its
    ''' overview.
    ''' </summary>
    Private Sub SpustPrehladVydavkov()

        If Not AktivujExistujuceOkno("Prehľad výdavkov") Then
            Dim tPrehladDennika As New PivotPrehladDennik(Me, New UnitOfWorkDu(AplikaciaWin.AplikaciaData), "PrehladVydavkov", "02", "Prehľad výdavkov")
            tPrehladDennika.ShowPivot()
        End If
    End Sub


    Private Sub SpustPrehladPrijmov()

        If Not AktivujExistujuceOkno("Prehľad príjmov") Then
            Dim tPrehladDennika As New PivotPrehladDennik(Me, New UnitOfWorkDu(AplikaciaWin.AplikaciaData), "PrehladPrijmov", "01", "Prehľad príjmov")
            tPrehladDennika.ShowPivot()
        End If
    End Sub

    Private Sub NavBarItemVydavky_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemVydavky.LinkClicked
        Call Me.SpustPrehladVydavkov()
    End Sub

    Private Sub NavBarItemPrijmy_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemPrijmy.LinkClicked
        Call Me.SpustPrehladPrijmov()
    End Sub

    Private Sub NavBarItemKontrolaAktualizacii_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemKontrolaAktualizacii.LinkClicked
        Call Me.SpustKontrolaVerziezWebu()
    End Sub

    Private Sub BarButtonItemKontrolaAktualizacii_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemKontrolaAktualizacii.ItemClick
        Call Me.SpustKontrolaVerziezWebu()
    End Sub

    Private Sub NavBarItemVzhlad_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemVzhlad.LinkClicked
        Call Me.SpustVzhlad()
    End Sub

    Private Sub BarButtonItemNastavenieHesla_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemNastavenieHesla.ItemClick
        Call Me.SpustNastavenieHesla()
    End Sub

    Private Sub NavBarItemNastavenieHesla_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemNastavenieHesla.LinkClicked
        Call Me.SpustNastavenieHesla()
    End Sub


    Private Sub BarButtonItemHelp_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItemHelp.ItemClick
        Call Me.SpustPrirucku()
    End Sub

    Private Sub NavBarItemHelp_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarItemHelp.LinkClicked
        Call Me.SpustPrirucku()
    End Sub

    ''' <summary>
    ''' The path is wrapped in literal quote characters, since """" yields one quote, so the spaces
    ''' in the file name reach xdg-open as a single argument. For example, an Adresar of /a gives
    ''' the quoted argument /a/Doc/Príručka Domáce účtovníctvo.pdf.
    ''' </summary>
    Private Sub SpustPrirucku()

        ' Opens the PDF with the system's viewer through xdg-open; Mono's shell execute of a document
        ' calls kernel32, which is not here.
        Process.Start("xdg-open", """" & AplikaciaData.Cesty.Adresar & "/Doc/Príručka Domáce účtovníctvo.pdf""")

    End Sub
End Class
