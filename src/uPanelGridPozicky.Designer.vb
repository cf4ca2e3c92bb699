<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class uPanelGridPozicky
    Inherits ObneDor.Fw.Win.uPanelGrid

    'Form overrides dispose to clean up the component list.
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
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItemGenOpakUdal = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemPrepZostatky = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemPrepPozicky = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemTlacPoziciek = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItemKnihaPoziciek = New DevExpress.XtraBars.BarButtonItem()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPopupMenuGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridView
        '
        Me.GridView.Appearance.EvenRow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GridView.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView.OptionsBehavior.AllowIncrementalSearch = True
        Me.GridView.OptionsBehavior.Editable = False
        Me.GridView.OptionsSelection.MultiSelect = True
        Me.GridView.OptionsView.ColumnAutoWidth = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        '
        'BarManagerGrid
        '
        Me.BarManagerGrid.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerGrid.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItemGenOpakUdal, Me.BarButtonItem1, Me.BarButtonItemPrepZostatky, Me.BarButtonItemPrepPozicky, Me.BarButtonItemTlacPoziciek, Me.BarButtonItemKnihaPoziciek})
        Me.BarManagerGrid.MaxItemId = 32
        '
        'BarHlavny
        '
        Me.BarHlavny.OptionsBar.DisableClose = True
        Me.BarHlavny.OptionsBar.DrawDragBorder = False
        Me.BarHlavny.OptionsBar.UseWholeRow = True
        '
        'BarStatic
        '
        Me.BarStatic.OptionsBar.AllowQuickCustomization = False
        Me.BarStatic.OptionsBar.DrawDragBorder = False
        Me.BarStatic.OptionsBar.UseWholeRow = True
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(0, 93)
        Me.GridControl.Size = New System.Drawing.Size(494, 297)
        '
        'BarSubItemTlac
        '
        Me.BarSubItemTlac.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemKnihaPoziciek)})
        '
        'Bar1
        '
        Me.Bar1.BarName = "Custom 6"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 2
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(94, 212)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemGenOpakUdal), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemPrepZostatky), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItemPrepPozicky)})
        Me.Bar1.Offset = 1
        Me.Bar1.Text = "Generuj"
        Me.Bar1.Visible = False
        '
        'BarButtonItemGenOpakUdal
        '
        Me.BarButtonItemGenOpakUdal.Caption = "Vložiť mesačné platby"
        Me.BarButtonItemGenOpakUdal.Glyph = My.Resources.Resources.OpakovanePlatby_16x16
        Me.BarButtonItemGenOpakUdal.Id = 26
        Me.BarButtonItemGenOpakUdal.Name = "BarButtonItemGenOpakUdal"
        '
        'BarButtonItemPrepZostatky
        '
        Me.BarButtonItemPrepZostatky.Caption = "Prepočítať zostatky"
        Me.BarButtonItemPrepZostatky.Glyph = My.Resources.Resources.Zostatky_16x16
        Me.BarButtonItemPrepZostatky.Id = 28
        Me.BarButtonItemPrepZostatky.Name = "BarButtonItemPrepZostatky"
        '
        'BarButtonItemPrepPozicky
        '
        Me.BarButtonItemPrepPozicky.Caption = "Prepočítať požičky"
        Me.BarButtonItemPrepPozicky.Glyph = My.Resources.Resources.Pozicky_16x16
        Me.BarButtonItemPrepPozicky.Id = 29
        Me.BarButtonItemPrepPozicky.Name = "BarButtonItemPrepPozicky"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 27
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItemTlacPoziciek
        '
        Me.BarButtonItemTlacPoziciek.Caption = "Tlač knihy pôžičiek"
        Me.BarButtonItemTlacPoziciek.Id = 30
        Me.BarButtonItemTlacPoziciek.Name = "BarButtonItemTlacPoziciek"
        '
        'BarButtonItemKnihaPoziciek
        '
        Me.BarButtonItemKnihaPoziciek.Caption = "Kniha pôžičiek"
        Me.BarButtonItemKnihaPoziciek.Id = 31
        Me.BarButtonItemKnihaPoziciek.Name = "BarButtonItemKnihaPoziciek"
        '
        'uPanelGridPozicky
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "uPanelGridPozicky"
        Me.Size = New System.Drawing.Size(494, 415)
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPopupMenuGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Bar1 As DevExpress.XtraBars.Bar
    Public WithEvents BarButtonItemGenOpakUdal As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemPrepZostatky As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemPrepPozicky As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemTlacPoziciek As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItemKnihaPoziciek As DevExpress.XtraBars.BarButtonItem
End Class
