<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
    Inherits ObneDor.Fw.Win.bMDIMain

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BarManager = New ObneDor.Fw.Win.bBarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.BarSubItemEvidencia = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItemEvidenciaDennik = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemEvidenciaPozicky = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemCiselnikyOpakovaneUdalosti = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItemPrehlady = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItemEvidenciaZostatky = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemPrehladyVydavky = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemPrehladyPrijmy = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItemCiselniky = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItemCiselnikyPreddefinovane = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemCiselnikyKategoriePohybov = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemCiselnikyRodinnyPrislusnici = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemCiselnikyTypyPlatieb = New DevExpress.XtraBars.BarButtonItem
        Me.BarMdiChildrenListItemOkna = New DevExpress.XtraBars.BarMdiChildrenListItem
        Me.BarSubItemSystem = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItemSystemKoniec = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItemVzhlad = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItemNastavenieHesla = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemKontrolaAktualizacii = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemOAplikacii = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemSystemoveInformacie = New DevExpress.XtraBars.BarButtonItem
        Me.BarSubItemPomoc = New DevExpress.XtraBars.BarSubItem
        Me.BarButtonItemHelp = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemVzdialenaPomoc = New DevExpress.XtraBars.BarButtonItem
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.BarStaticItemDatabase = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItemVerzia = New DevExpress.XtraBars.BarStaticItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.BarButtonItemEvidenciaPozickyPrijate = New DevExpress.XtraBars.BarButtonItem
        Me.BarButtonItemEvidenciaPozickyPoskytnute = New DevExpress.XtraBars.BarButtonItem
        Me.BNavBarControl1 = New ObneDor.Fw.Win.bNavBarControl
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarItemDennik = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemPozicky = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemOpakovanePlatby = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarGroup2 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarItemZostatky = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemVydavky = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemPrijmy = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarGroup3 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarItemPreddefinovane = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemKategoriePlatieb = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemRodinnyPrislusnici = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemTypyPlatieb = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarGroup4 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarItemVzhlad = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemNastavenieHesla = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemKontrolaAktualizacii = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemHelp = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemOAplikacii = New DevExpress.XtraNavBar.NavBarItem
        Me.NavBarItemKoniec = New DevExpress.XtraNavBar.NavBarItem
        CType(Me.BXtraTabbedMdiManagerMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BNavBarControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManager
        '
        Me.BarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.BarManager.DockControls.Add(Me.barDockControlTop)
        Me.BarManager.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager.DockControls.Add(Me.barDockControlRight)
        Me.BarManager.Form = Me
        Me.BarManager.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarSubItemEvidencia, Me.BarSubItemPrehlady, Me.BarSubItemSystem, Me.BarButtonItemSystemKoniec, Me.BarButtonItemEvidenciaDennik, Me.BarSubItemCiselniky, Me.BarButtonItemCiselnikyRodinnyPrislusnici, Me.BarButtonItemCiselnikyKategoriePohybov, Me.BarButtonItemCiselnikyTypyPlatieb, Me.BarButtonItemCiselnikyOpakovaneUdalosti, Me.BarButtonItemEvidenciaZostatky, Me.BarButtonItemEvidenciaPozickyPrijate, Me.BarButtonItemEvidenciaPozickyPoskytnute, Me.BarButtonItemEvidenciaPozicky, Me.BarSubItemVzhlad, Me.BarButtonItemOAplikacii, Me.BarButtonItemSystemoveInformacie, Me.BarSubItemPomoc, Me.BarButtonItemVzdialenaPomoc, Me.BarMdiChildrenListItemOkna, Me.BarButtonItemPrehladyPrijmy, Me.BarStaticItemDatabase, Me.BarStaticItemVerzia, Me.BarButtonItemCiselnikyPreddefinovane, Me.BarButtonItemPrehladyVydavky, Me.BarButtonItemKontrolaAktualizacii, Me.BarButtonItemNastavenieHesla, Me.BarButtonItemHelp})
        Me.BarManager.MainMenu = Me.Bar2
        Me.BarManager.MaxItemId = 30
        Me.BarManager.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItemEvidencia), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItemPrehlady), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItemCiselniky), New DevExpress.XtraBars.LinkPersistInfo(Me.BarMdiChildrenListItemOkna), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItemSystem), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItemPomoc)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'BarSubItemEvidencia
        '
        Me.BarSubItemEvidencia.Caption = "Evidencia"
        Me.BarSubItemEvidencia.Id = 0
        Me.BarSubItemEvidencia.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemEvidenciaDennik), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemEvidenciaPozicky), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemCiselnikyOpakovaneUdalosti)})
        Me.BarSubItemEvidencia.Name = "BarSubItemEvidencia"
        '
        'BarButtonItemEvidenciaDennik
        '
        Me.BarButtonItemEvidenciaDennik.Caption = "Denník"
        Me.BarButtonItemEvidenciaDennik.Glyph = My.Resources.Resources.Dennik_16x16
        Me.BarButtonItemEvidenciaDennik.Id = 4
        Me.BarButtonItemEvidenciaDennik.Name = "BarButtonItemEvidenciaDennik"
        '
        'BarButtonItemEvidenciaPozicky
        '
        Me.BarButtonItemEvidenciaPozicky.Caption = "Pôžicky"
        Me.BarButtonItemEvidenciaPozicky.Glyph = My.Resources.Resources.Pozicky_16x16
        Me.BarButtonItemEvidenciaPozicky.Id = 15
        Me.BarButtonItemEvidenciaPozicky.Name = "BarButtonItemEvidenciaPozicky"
        '
        'BarButtonItemCiselnikyOpakovaneUdalosti
        '
        Me.BarButtonItemCiselnikyOpakovaneUdalosti.Caption = "Mesačné platby"
        Me.BarButtonItemCiselnikyOpakovaneUdalosti.Glyph = My.Resources.Resources.OpakovanePlatby_16x16
        Me.BarButtonItemCiselnikyOpakovaneUdalosti.Id = 9
        Me.BarButtonItemCiselnikyOpakovaneUdalosti.Name = "BarButtonItemCiselnikyOpakovaneUdalosti"
        Me.BarButtonItemCiselnikyOpakovaneUdalosti.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'BarSubItemPrehlady
        '
        Me.BarSubItemPrehlady.Caption = "Prehľady"
        Me.BarSubItemPrehlady.Id = 1
        Me.BarSubItemPrehlady.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemEvidenciaZostatky), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemPrehladyVydavky), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemPrehladyPrijmy)})
        Me.BarSubItemPrehlady.Name = "BarSubItemPrehlady"
        '
        'BarButtonItemEvidenciaZostatky
        '
        Me.BarButtonItemEvidenciaZostatky.Caption = "Zostatky"
        Me.BarButtonItemEvidenciaZostatky.Glyph = My.Resources.Resources.Zostatky_16x16
        Me.BarButtonItemEvidenciaZostatky.Id = 10
        Me.BarButtonItemEvidenciaZostatky.Name = "BarButtonItemEvidenciaZostatky"
        '
        'BarButtonItemPrehladyVydavky
        '
        Me.BarButtonItemPrehladyVydavky.Caption = "Prehľad výdavkov po kategóriách"
        Me.BarButtonItemPrehladyVydavky.Glyph = My.Resources.Resources.BO_PivotChart
        Me.BarButtonItemPrehladyVydavky.Id = 26
        Me.BarButtonItemPrehladyVydavky.Name = "BarButtonItemPrehladyVydavky"
        '
        'BarButtonItemPrehladyPrijmy
        '
        Me.BarButtonItemPrehladyPrijmy.Caption = "Prehľad príjmov po kategóriách"
        Me.BarButtonItemPrehladyPrijmy.Glyph = My.Resources.Resources.BO_PivotChart
        Me.BarButtonItemPrehladyPrijmy.Id = 22
        Me.BarButtonItemPrehladyPrijmy.Name = "BarButtonItemPrehladyPrijmy"
        '
        'BarSubItemCiselniky
        '
        Me.BarSubItemCiselniky.Caption = "Číselníky"
        Me.BarSubItemCiselniky.Id = 5
        Me.BarSubItemCiselniky.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemCiselnikyPreddefinovane), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemCiselnikyKategoriePohybov), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemCiselnikyRodinnyPrislusnici), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemCiselnikyTypyPlatieb)})
        Me.BarSubItemCiselniky.Name = "BarSubItemCiselniky"
        '
        'BarButtonItemCiselnikyPreddefinovane
        '
        Me.BarButtonItemCiselnikyPreddefinovane.Caption = "Preddefinované platby"
        Me.BarButtonItemCiselnikyPreddefinovane.Glyph = My.Resources.Resources.Action_SingleChoiceAction
        Me.BarButtonItemCiselnikyPreddefinovane.Id = 25
        Me.BarButtonItemCiselnikyPreddefinovane.Name = "BarButtonItemCiselnikyPreddefinovane"
        '
        'BarButtonItemCiselnikyKategoriePohybov
        '
        Me.BarButtonItemCiselnikyKategoriePohybov.Caption = "Kategórie platieb"
        Me.BarButtonItemCiselnikyKategoriePohybov.Glyph = My.Resources.Resources.KategoriePlatieb_16x16
        Me.BarButtonItemCiselnikyKategoriePohybov.Id = 7
        Me.BarButtonItemCiselnikyKategoriePohybov.Name = "BarButtonItemCiselnikyKategoriePohybov"
        '
        'BarButtonItemCiselnikyRodinnyPrislusnici
        '
        Me.BarButtonItemCiselnikyRodinnyPrislusnici.Caption = "Osoby"
        Me.BarButtonItemCiselnikyRodinnyPrislusnici.Glyph = My.Resources.Resources.RodinnyPrislusnici_16x16
        Me.BarButtonItemCiselnikyRodinnyPrislusnici.Id = 6
        Me.BarButtonItemCiselnikyRodinnyPrislusnici.Name = "BarButtonItemCiselnikyRodinnyPrislusnici"
        '
        'BarButtonItemCiselnikyTypyPlatieb
        '
        Me.BarButtonItemCiselnikyTypyPlatieb.Caption = "Účty"
        Me.BarButtonItemCiselnikyTypyPlatieb.Glyph = My.Resources.Resources.TypyPlatieb_16x16
        Me.BarButtonItemCiselnikyTypyPlatieb.Id = 8
        Me.BarButtonItemCiselnikyTypyPlatieb.Name = "BarButtonItemCiselnikyTypyPlatieb"
        '
        'BarMdiChildrenListItemOkna
        '
        Me.BarMdiChildrenListItemOkna.Caption = "Okná"
        Me.BarMdiChildrenListItemOkna.Id = 21
        Me.BarMdiChildrenListItemOkna.Name = "BarMdiChildrenListItemOkna"
        '
        'BarSubItemSystem
        '
        Me.BarSubItemSystem.Caption = "Systém"
        Me.BarSubItemSystem.Id = 2
        Me.BarSubItemSystem.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemSystemKoniec), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItemVzhlad, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemNastavenieHesla, True), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemKontrolaAktualizacii), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemOAplikacii), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemSystemoveInformacie)})
        Me.BarSubItemSystem.Name = "BarSubItemSystem"
        '
        'BarButtonItemSystemKoniec
        '
        Me.BarButtonItemSystemKoniec.Caption = "Koniec"
        Me.BarButtonItemSystemKoniec.Glyph = My.Resources.Resources.Koniec_16x16
        Me.BarButtonItemSystemKoniec.Id = 3
        Me.BarButtonItemSystemKoniec.Name = "BarButtonItemSystemKoniec"
        '
        'BarSubItemVzhlad
        '
        Me.BarSubItemVzhlad.Caption = "Vzhľad"
        Me.BarSubItemVzhlad.Glyph = My.Resources.Resources.Action_ChooseSkin
        Me.BarSubItemVzhlad.Id = 16
        Me.BarSubItemVzhlad.Name = "BarSubItemVzhlad"
        '
        'BarButtonItemNastavenieHesla
        '
        Me.BarButtonItemNastavenieHesla.Caption = "Nastavenie hesla"
        Me.BarButtonItemNastavenieHesla.Glyph = My.Resources.Resources.NastavenieHesla_16x16
        Me.BarButtonItemNastavenieHesla.Id = 28
        Me.BarButtonItemNastavenieHesla.Name = "BarButtonItemNastavenieHesla"
        '
        'BarButtonItemKontrolaAktualizacii
        '
        Me.BarButtonItemKontrolaAktualizacii.Caption = "Kontrola aktualizácií"
        Me.BarButtonItemKontrolaAktualizacii.Glyph = My.Resources.Resources.State_Validation_Valid
        Me.BarButtonItemKontrolaAktualizacii.Id = 27
        Me.BarButtonItemKontrolaAktualizacii.Name = "BarButtonItemKontrolaAktualizacii"
        '
        'BarButtonItemOAplikacii
        '
        Me.BarButtonItemOAplikacii.Caption = "O aplikácii"
        Me.BarButtonItemOAplikacii.Glyph = My.Resources.Resources.Prasiatko_16x16
        Me.BarButtonItemOAplikacii.Id = 17
        Me.BarButtonItemOAplikacii.Name = "BarButtonItemOAplikacii"
        '
        'BarButtonItemSystemoveInformacie
        '
        Me.BarButtonItemSystemoveInformacie.Caption = "Systémové informácie"
        Me.BarButtonItemSystemoveInformacie.Glyph = My.Resources.Resources.Info
        Me.BarButtonItemSystemoveInformacie.Id = 18
        Me.BarButtonItemSystemoveInformacie.Name = "BarButtonItemSystemoveInformacie"
        '
        'BarSubItemPomoc
        '
        Me.BarSubItemPomoc.Caption = "Pomoc"
        Me.BarSubItemPomoc.Id = 19
        Me.BarSubItemPomoc.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemHelp), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemVzdialenaPomoc)})
        Me.BarSubItemPomoc.Name = "BarSubItemPomoc"
        '
        'BarButtonItemHelp
        '
        Me.BarButtonItemHelp.Caption = "Užívateľská príručka"
        Me.BarButtonItemHelp.Glyph = My.Resources.Resources.Help_2
        Me.BarButtonItemHelp.Id = 29
        Me.BarButtonItemHelp.Name = "BarButtonItemHelp"
        '
        'BarButtonItemVzdialenaPomoc
        '
        Me.BarButtonItemVzdialenaPomoc.Caption = "Vzdialená pomoc"
        Me.BarButtonItemVzdialenaPomoc.Glyph = My.Resources.Resources.tv5m
        Me.BarButtonItemVzdialenaPomoc.Id = 20
        Me.BarButtonItemVzdialenaPomoc.Name = "BarButtonItemVzdialenaPomoc"
        '
        'Bar3
        '
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarStaticItemDatabase, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarStaticItemVerzia, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'BarStaticItemDatabase
        '
        Me.BarStaticItemDatabase.Glyph = My.Resources.Resources.Database
        Me.BarStaticItemDatabase.Id = 23
        Me.BarStaticItemDatabase.Name = "BarStaticItemDatabase"
        Me.BarStaticItemDatabase.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItemVerzia
        '
        Me.BarStaticItemVerzia.Glyph = My.Resources.Resources.Prasiatko_16x16
        Me.BarStaticItemVerzia.Hint = "Verzia"
        Me.BarStaticItemVerzia.Id = 24
        Me.BarStaticItemVerzia.Name = "BarStaticItemVerzia"
        Me.BarStaticItemVerzia.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(784, 22)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 614)
        Me.barDockControlBottom.Size = New System.Drawing.Size(784, 27)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 22)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 592)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(784, 22)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 592)
        '
        'BarButtonItemEvidenciaPozickyPrijate
        '
        Me.BarButtonItemEvidenciaPozickyPrijate.Caption = "Prijaté (záväzky)"
        Me.BarButtonItemEvidenciaPozickyPrijate.Id = 13
        Me.BarButtonItemEvidenciaPozickyPrijate.Name = "BarButtonItemEvidenciaPozickyPrijate"
        '
        'BarButtonItemEvidenciaPozickyPoskytnute
        '
        Me.BarButtonItemEvidenciaPozickyPoskytnute.Caption = "Poskytnuté (pohľadávky)"
        Me.BarButtonItemEvidenciaPozickyPoskytnute.Id = 14
        Me.BarButtonItemEvidenciaPozickyPoskytnute.Name = "BarButtonItemEvidenciaPozickyPoskytnute"
        '
        'BNavBarControl1
        '
        Me.BNavBarControl1.ActiveGroup = Me.NavBarGroup1
        Me.BNavBarControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.BNavBarControl1.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroup1, Me.NavBarGroup2, Me.NavBarGroup3, Me.NavBarGroup4})
        Me.BNavBarControl1.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.NavBarItemDennik, Me.NavBarItemPozicky, Me.NavBarItemZostatky, Me.NavBarItemRodinnyPrislusnici, Me.NavBarItemKategoriePlatieb, Me.NavBarItemTypyPlatieb, Me.NavBarItemOpakovanePlatby, Me.NavBarItemKoniec, Me.NavBarItemVzhlad, Me.NavBarItemOAplikacii, Me.NavBarItemPreddefinovane, Me.NavBarItemKontrolaAktualizacii, Me.NavBarItemVydavky, Me.NavBarItemPrijmy, Me.NavBarItemNastavenieHesla, Me.NavBarItemHelp})
        Me.BNavBarControl1.Location = New System.Drawing.Point(0, 22)
        Me.BNavBarControl1.Name = "BNavBarControl1"
        Me.BNavBarControl1.OptionsNavPane.ExpandedWidth = 134
        Me.BNavBarControl1.Size = New System.Drawing.Size(164, 592)
        Me.BNavBarControl1.TabIndex = 5
        Me.BNavBarControl1.Text = "BNavBarControl1"
        Me.BNavBarControl1.View = New DevExpress.XtraNavBar.ViewInfo.SkinExplorerBarViewInfoRegistrator
        '
        'NavBarGroup1
        '
        Me.NavBarGroup1.Caption = "Evidencia"
        Me.NavBarGroup1.Expanded = True
        Me.NavBarGroup1.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemDennik), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemPozicky), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemOpakovanePlatby)})
        Me.NavBarGroup1.LargeImage = My.Resources.Resources.Evidencia_32x32
        Me.NavBarGroup1.Name = "NavBarGroup1"
        '
        'NavBarItemDennik
        '
        Me.NavBarItemDennik.Caption = "Denník"
        Me.NavBarItemDennik.Name = "NavBarItemDennik"
        Me.NavBarItemDennik.SmallImage = My.Resources.Resources.Dennik_16x16
        '
        'NavBarItemPozicky
        '
        Me.NavBarItemPozicky.Caption = "Pôžičky"
        Me.NavBarItemPozicky.Name = "NavBarItemPozicky"
        Me.NavBarItemPozicky.SmallImage = My.Resources.Resources.Pozicky_16x16
        '
        'NavBarItemOpakovanePlatby
        '
        Me.NavBarItemOpakovanePlatby.Caption = "Mesačné platby"
        Me.NavBarItemOpakovanePlatby.Name = "NavBarItemOpakovanePlatby"
        Me.NavBarItemOpakovanePlatby.SmallImage = My.Resources.Resources.OpakovanePlatby_16x16
        '
        'NavBarGroup2
        '
        Me.NavBarGroup2.Caption = "Prehľady"
        Me.NavBarGroup2.Expanded = True
        Me.NavBarGroup2.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemZostatky), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemVydavky), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemPrijmy)})
        Me.NavBarGroup2.LargeImage = My.Resources.Resources.Prehlady_32x32
        Me.NavBarGroup2.Name = "NavBarGroup2"
        '
        'NavBarItemZostatky
        '
        Me.NavBarItemZostatky.Caption = "Zostatky"
        Me.NavBarItemZostatky.Name = "NavBarItemZostatky"
        Me.NavBarItemZostatky.SmallImage = My.Resources.Resources.Zostatky_16x16
        '
        'NavBarItemVydavky
        '
        Me.NavBarItemVydavky.Caption = "Prehľad výdavkov"
        Me.NavBarItemVydavky.Name = "NavBarItemVydavky"
        Me.NavBarItemVydavky.SmallImage = My.Resources.Resources.BO_PivotChart
        '
        'NavBarItemPrijmy
        '
        Me.NavBarItemPrijmy.Caption = "Prehľad príjmov"
        Me.NavBarItemPrijmy.Name = "NavBarItemPrijmy"
        Me.NavBarItemPrijmy.SmallImage = My.Resources.Resources.BO_PivotChart
        '
        'NavBarGroup3
        '
        Me.NavBarGroup3.Caption = "Číselníky"
        Me.NavBarGroup3.Expanded = True
        Me.NavBarGroup3.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemPreddefinovane), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemKategoriePlatieb), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemRodinnyPrislusnici), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemTypyPlatieb)})
        Me.NavBarGroup3.LargeImage = My.Resources.Resources.Ciselniky_32x32
        Me.NavBarGroup3.Name = "NavBarGroup3"
        '
        'NavBarItemPreddefinovane
        '
        Me.NavBarItemPreddefinovane.Caption = "Preddefinované platby"
        Me.NavBarItemPreddefinovane.Hint = "Preddefinované platby"
        Me.NavBarItemPreddefinovane.Name = "NavBarItemPreddefinovane"
        Me.NavBarItemPreddefinovane.SmallImage = My.Resources.Resources.Action_SingleChoiceAction
        '
        'NavBarItemKategoriePlatieb
        '
        Me.NavBarItemKategoriePlatieb.Caption = "Kategórie platieb"
        Me.NavBarItemKategoriePlatieb.Name = "NavBarItemKategoriePlatieb"
        Me.NavBarItemKategoriePlatieb.SmallImage = My.Resources.Resources.KategoriePlatieb_16x16
        '
        'NavBarItemRodinnyPrislusnici
        '
        Me.NavBarItemRodinnyPrislusnici.Caption = "Osoby"
        Me.NavBarItemRodinnyPrislusnici.Name = "NavBarItemRodinnyPrislusnici"
        Me.NavBarItemRodinnyPrislusnici.SmallImage = My.Resources.Resources.RodinnyPrislusnici_16x16
        '
        'NavBarItemTypyPlatieb
        '
        Me.NavBarItemTypyPlatieb.Caption = "Účty"
        Me.NavBarItemTypyPlatieb.Name = "NavBarItemTypyPlatieb"
        Me.NavBarItemTypyPlatieb.SmallImage = My.Resources.Resources.TypyPlatieb_16x16
        '
        'NavBarGroup4
        '
        Me.NavBarGroup4.Caption = "Systém"
        Me.NavBarGroup4.Expanded = True
        Me.NavBarGroup4.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemVzhlad), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemNastavenieHesla), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemKontrolaAktualizacii), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemHelp), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemOAplikacii), New DevExpress.XtraNavBar.NavBarItemLink(Me.NavBarItemKoniec)})
        Me.NavBarGroup4.LargeImage = My.Resources.Resources.System_32x32
        Me.NavBarGroup4.Name = "NavBarGroup4"
        '
        'NavBarItemVzhlad
        '
        Me.NavBarItemVzhlad.Caption = "Vzhľad"
        Me.NavBarItemVzhlad.Name = "NavBarItemVzhlad"
        Me.NavBarItemVzhlad.SmallImage = My.Resources.Resources.Action_ChooseSkin
        '
        'NavBarItemNastavenieHesla
        '
        Me.NavBarItemNastavenieHesla.Caption = "Nastavenie hesla"
        Me.NavBarItemNastavenieHesla.Name = "NavBarItemNastavenieHesla"
        Me.NavBarItemNastavenieHesla.SmallImage = My.Resources.Resources.NastavenieHesla_16x16
        '
        'NavBarItemKontrolaAktualizacii
        '
        Me.NavBarItemKontrolaAktualizacii.Caption = "Aktualizácie z webu"
        Me.NavBarItemKontrolaAktualizacii.Name = "NavBarItemKontrolaAktualizacii"
        Me.NavBarItemKontrolaAktualizacii.SmallImage = My.Resources.Resources.State_Validation_Valid
        '
        'NavBarItemHelp
        '
        Me.NavBarItemHelp.Caption = "Užívateľská príručka"
        Me.NavBarItemHelp.Name = "NavBarItemHelp"
        Me.NavBarItemHelp.SmallImage = My.Resources.Resources.Help_2
        '
        'NavBarItemOAplikacii
        '
        Me.NavBarItemOAplikacii.Caption = "O aplikácii"
        Me.NavBarItemOAplikacii.Name = "NavBarItemOAplikacii"
        Me.NavBarItemOAplikacii.SmallImage = My.Resources.Resources.Prasiatko_16x16
        '
        'NavBarItemKoniec
        '
        Me.NavBarItemKoniec.Caption = "Koniec"
        Me.NavBarItemKoniec.Name = "NavBarItemKoniec"
        Me.NavBarItemKoniec.SmallImage = My.Resources.Resources.Koniec_16x16
        '
        'frmMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(784, 641)
        Me.Controls.Add(Me.BNavBarControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = My.Resources.Resources.DomaceUctovnictvo_ICO
        Me.Name = "frmMDI"
        Me.Text = "Domáce účtovníctvo ObneDor"
        Me.Controls.SetChildIndex(Me.barDockControlTop, 0)
        Me.Controls.SetChildIndex(Me.barDockControlBottom, 0)
        Me.Controls.SetChildIndex(Me.barDockControlRight, 0)
        Me.Controls.SetChildIndex(Me.barDockControlLeft, 0)
        Me.Controls.SetChildIndex(Me.BNavBarControl1, 0)
        CType(Me.BXtraTabbedMdiManagerMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BNavBarControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BarManager As ObneDor.Fw.Win.bBarManager
    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarSubItemEvidencia As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItemPrehlady As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarSubItemSystem As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItemSystemKoniec As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemEvidenciaDennik As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItemCiselniky As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItemCiselnikyRodinnyPrislusnici As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemCiselnikyKategoriePohybov As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemCiselnikyTypyPlatieb As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemCiselnikyOpakovaneUdalosti As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemEvidenciaZostatky As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemEvidenciaPozickyPrijate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemEvidenciaPozickyPoskytnute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemEvidenciaPozicky As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BNavBarControl1 As ObneDor.Fw.Win.bNavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItemDennik As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemPozicky As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemOpakovanePlatby As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroup2 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItemZostatky As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroup3 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItemRodinnyPrislusnici As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemKategoriePlatieb As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemTypyPlatieb As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarGroup4 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarItemKoniec As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarSubItemVzhlad As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItemOAplikacii As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemSystemoveInformacie As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSubItemPomoc As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButtonItemVzdialenaPomoc As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarMdiChildrenListItemOkna As DevExpress.XtraBars.BarMdiChildrenListItem
    Friend WithEvents BarButtonItemPrehladyPrijmy As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarItemVzhlad As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemOAplikacii As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarStaticItemDatabase As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItemVerzia As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents NavBarItemPreddefinovane As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarButtonItemCiselnikyPreddefinovane As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemPrehladyVydavky As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemKontrolaAktualizacii As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarItemVydavky As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemPrijmy As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemKontrolaAktualizacii As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarButtonItemNastavenieHesla As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents NavBarItemNastavenieHesla As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents NavBarItemHelp As DevExpress.XtraNavBar.NavBarItem
    Friend WithEvents BarButtonItemHelp As DevExpress.XtraBars.BarButtonItem

End Class
