<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditDuMesacnaPlatba
    Inherits ObneDor.Fw.Win._frmEditDetail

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
        Me.BLayoutControl1 = New ObneDor.Fw.Win.bLayoutControl
        Me.BGridLookUpEditPozicka = New ObneDor.Fw.Win.bGridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.BLookUpEditTyp = New ObneDor.Fw.Win.bLookUpEdit
        Me.BSpinEditDenVMesiaci = New ObneDor.Fw.Win.bSpinEdit
        Me.BDateEditPlatnostDo = New ObneDor.Fw.Win.bDateEdit
        Me.BCalcEditSuma = New ObneDor.Fw.Win.bCalcEdit
        Me.BGridLookUpEditPodKategoria = New ObneDor.Fw.Win.bGridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.BGridLookUpEditHlavnaKategoria = New ObneDor.Fw.Win.bGridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.BGridLookUpEditTypPlatby = New ObneDor.Fw.Win.bGridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.BGridLookUpEditRodinnyPrislusnik = New ObneDor.Fw.Win.bGridLookUpEdit
        Me.BGridLookUpEditPozickaView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.BTextEditPopis = New ObneDor.Fw.Win.bTextEdit
        Me.BDateEditPlatnostOd = New ObneDor.Fw.Win.bDateEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BLayoutControl1.SuspendLayout()
        CType(Me.BGridLookUpEditPozicka.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLookUpEditTyp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BSpinEditDenVMesiaci.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BDateEditPlatnostDo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BDateEditPlatnostDo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BCalcEditSuma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditPodKategoria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditHlavnaKategoria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditTypPlatby.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditRodinnyPrislusnik.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditPozickaView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTextEditPopis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BDateEditPlatnostOd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BDateEditPlatnostOd.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarHlavny
        '
        Me.BarHlavny.OptionsBar.DrawDragBorder = False
        Me.BarHlavny.OptionsBar.UseWholeRow = True
        '
        'UcStyriEditTlacitka1
        '
        Me.UcStyriEditTlacitka1.Location = New System.Drawing.Point(0, 272)
        Me.UcStyriEditTlacitka1.Size = New System.Drawing.Size(411, 34)
        '
        'BLayoutControl1
        '
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditPozicka)
        Me.BLayoutControl1.Controls.Add(Me.BLookUpEditTyp)
        Me.BLayoutControl1.Controls.Add(Me.BSpinEditDenVMesiaci)
        Me.BLayoutControl1.Controls.Add(Me.BDateEditPlatnostDo)
        Me.BLayoutControl1.Controls.Add(Me.BCalcEditSuma)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditPodKategoria)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditHlavnaKategoria)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditTypPlatby)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditRodinnyPrislusnik)
        Me.BLayoutControl1.Controls.Add(Me.BTextEditPopis)
        Me.BLayoutControl1.Controls.Add(Me.BDateEditPlatnostOd)
        Me.BLayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BLayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.BLayoutControl1.Name = "BLayoutControl1"
        Me.BLayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(663, 89, 250, 350)
        Me.BLayoutControl1.OptionsFocus.AllowFocusGroups = False
        Me.BLayoutControl1.OptionsView.UseSkinIndents = False
        Me.BLayoutControl1.Root = Me.LayoutControlGroup1
        Me.BLayoutControl1.Size = New System.Drawing.Size(411, 241)
        Me.BLayoutControl1.TabIndex = 4
        Me.BLayoutControl1.Text = "BLayoutControl1"
        '
        'BGridLookUpEditPozicka
        '
        Me.BGridLookUpEditPozicka.EnterMoveNextControl = True
        Me.BGridLookUpEditPozicka.Location = New System.Drawing.Point(273, 202)
        Me.BGridLookUpEditPozicka.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditPozicka.Name = "BGridLookUpEditPozicka"
        Me.BGridLookUpEditPozicka.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditPozicka.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditPozicka.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditPozicka.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BGridLookUpEditPozicka.Properties.ImmediatePopup = True
        Me.BGridLookUpEditPozicka.Properties.NullText = "-"
        Me.BGridLookUpEditPozicka.Properties.View = Me.GridView4
        Me.BGridLookUpEditPozicka.Size = New System.Drawing.Size(133, 20)
        Me.BGridLookUpEditPozicka.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditPozicka.TabIndex = 15
        Me.BGridLookUpEditPozicka.ToolTip = "Číselník - F3"
        '
        'GridView4
        '
        Me.GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView4.OptionsView.ShowGroupPanel = False
        '
        'BLookUpEditTyp
        '
        Me.BLookUpEditTyp.EnterMoveNextControl = True
        Me.BLookUpEditTyp.Location = New System.Drawing.Point(75, 112)
        Me.BLookUpEditTyp.MenuManager = Me.BarManagerEdit
        Me.BLookUpEditTyp.Name = "BLookUpEditTyp"
        Me.BLookUpEditTyp.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BLookUpEditTyp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BLookUpEditTyp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BLookUpEditTyp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BLookUpEditTyp.Properties.NullText = "-"
        Me.BLookUpEditTyp.Size = New System.Drawing.Size(118, 20)
        Me.BLookUpEditTyp.StyleController = Me.BLayoutControl1
        Me.BLookUpEditTyp.TabIndex = 14
        '
        'BSpinEditDenVMesiaci
        '
        Me.BSpinEditDenVMesiaci.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.BSpinEditDenVMesiaci.EnterMoveNextControl = True
        Me.BSpinEditDenVMesiaci.Location = New System.Drawing.Point(75, 142)
        Me.BSpinEditDenVMesiaci.MenuManager = Me.BarManagerEdit
        Me.BSpinEditDenVMesiaci.Name = "BSpinEditDenVMesiaci"
        Me.BSpinEditDenVMesiaci.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BSpinEditDenVMesiaci.Size = New System.Drawing.Size(118, 20)
        Me.BSpinEditDenVMesiaci.StyleController = Me.BLayoutControl1
        Me.BSpinEditDenVMesiaci.TabIndex = 12
        '
        'BDateEditPlatnostDo
        '
        Me.BDateEditPlatnostDo.EditValue = Nothing
        Me.BDateEditPlatnostDo.EnterMoveNextControl = True
        Me.BDateEditPlatnostDo.HodnotaAutomatickyPamatat = False
        Me.BDateEditPlatnostDo.Location = New System.Drawing.Point(273, 82)
        Me.BDateEditPlatnostDo.MenuManager = Me.BarManagerEdit
        Me.BDateEditPlatnostDo.Name = "BDateEditPlatnostDo"
        Me.BDateEditPlatnostDo.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BDateEditPlatnostDo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BDateEditPlatnostDo.Properties.DisplayFormat.FormatString = "ddd dd.MM.yyyy"
        Me.BDateEditPlatnostDo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BDateEditPlatnostDo.Properties.Mask.EditMask = "ddd dd.MM.yyyy"
        Me.BDateEditPlatnostDo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.BDateEditPlatnostDo.Properties.NullDate = New Date(CType(0, Long))
        Me.BDateEditPlatnostDo.Properties.ShowWeekNumbers = True
        Me.BDateEditPlatnostDo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BDateEditPlatnostDo.Size = New System.Drawing.Size(133, 20)
        Me.BDateEditPlatnostDo.StyleController = Me.BLayoutControl1
        Me.BDateEditPlatnostDo.TabIndex = 11
        '
        'BCalcEditSuma
        '
        Me.BCalcEditSuma.EnterMoveNextControl = True
        Me.BCalcEditSuma.Location = New System.Drawing.Point(273, 112)
        Me.BCalcEditSuma.MenuManager = Me.BarManagerEdit
        Me.BCalcEditSuma.Name = "BCalcEditSuma"
        Me.BCalcEditSuma.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BCalcEditSuma.Size = New System.Drawing.Size(133, 20)
        Me.BCalcEditSuma.StyleController = Me.BLayoutControl1
        Me.BCalcEditSuma.TabIndex = 10
        '
        'BGridLookUpEditPodKategoria
        '
        Me.BGridLookUpEditPodKategoria.EnterMoveNextControl = True
        Me.BGridLookUpEditPodKategoria.Location = New System.Drawing.Point(273, 172)
        Me.BGridLookUpEditPodKategoria.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditPodKategoria.Name = "BGridLookUpEditPodKategoria"
        Me.BGridLookUpEditPodKategoria.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditPodKategoria.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditPodKategoria.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditPodKategoria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BGridLookUpEditPodKategoria.Properties.ImmediatePopup = True
        Me.BGridLookUpEditPodKategoria.Properties.NullText = "-"
        Me.BGridLookUpEditPodKategoria.Properties.View = Me.GridView3
        Me.BGridLookUpEditPodKategoria.Size = New System.Drawing.Size(133, 20)
        Me.BGridLookUpEditPodKategoria.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditPodKategoria.TabIndex = 9
        Me.BGridLookUpEditPodKategoria.ToolTip = "Číselník - F3"
        '
        'GridView3
        '
        Me.GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView3.OptionsView.ShowGroupPanel = False
        '
        'BGridLookUpEditHlavnaKategoria
        '
        Me.BGridLookUpEditHlavnaKategoria.EnterMoveNextControl = True
        Me.BGridLookUpEditHlavnaKategoria.Location = New System.Drawing.Point(75, 172)
        Me.BGridLookUpEditHlavnaKategoria.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditHlavnaKategoria.Name = "BGridLookUpEditHlavnaKategoria"
        Me.BGridLookUpEditHlavnaKategoria.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditHlavnaKategoria.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditHlavnaKategoria.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditHlavnaKategoria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BGridLookUpEditHlavnaKategoria.Properties.ImmediatePopup = True
        Me.BGridLookUpEditHlavnaKategoria.Properties.NullText = "-"
        Me.BGridLookUpEditHlavnaKategoria.Properties.View = Me.GridView2
        Me.BGridLookUpEditHlavnaKategoria.Size = New System.Drawing.Size(118, 20)
        Me.BGridLookUpEditHlavnaKategoria.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditHlavnaKategoria.TabIndex = 8
        Me.BGridLookUpEditHlavnaKategoria.ToolTip = "Číselník - F3"
        '
        'GridView2
        '
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'BGridLookUpEditTypPlatby
        '
        Me.BGridLookUpEditTypPlatby.EnterMoveNextControl = True
        Me.BGridLookUpEditTypPlatby.Location = New System.Drawing.Point(75, 202)
        Me.BGridLookUpEditTypPlatby.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditTypPlatby.Name = "BGridLookUpEditTypPlatby"
        Me.BGridLookUpEditTypPlatby.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditTypPlatby.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditTypPlatby.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditTypPlatby.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BGridLookUpEditTypPlatby.Properties.ImmediatePopup = True
        Me.BGridLookUpEditTypPlatby.Properties.NullText = "-"
        Me.BGridLookUpEditTypPlatby.Properties.View = Me.GridView1
        Me.BGridLookUpEditTypPlatby.Size = New System.Drawing.Size(118, 20)
        Me.BGridLookUpEditTypPlatby.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditTypPlatby.TabIndex = 7
        Me.BGridLookUpEditTypPlatby.ToolTip = "Číselník - F3"
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'BGridLookUpEditRodinnyPrislusnik
        '
        Me.BGridLookUpEditRodinnyPrislusnik.EnterMoveNextControl = True
        Me.BGridLookUpEditRodinnyPrislusnik.Location = New System.Drawing.Point(273, 142)
        Me.BGridLookUpEditRodinnyPrislusnik.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditRodinnyPrislusnik.Name = "BGridLookUpEditRodinnyPrislusnik"
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.ImmediatePopup = True
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.NullText = "-"
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.View = Me.BGridLookUpEditPozickaView
        Me.BGridLookUpEditRodinnyPrislusnik.Size = New System.Drawing.Size(133, 20)
        Me.BGridLookUpEditRodinnyPrislusnik.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditRodinnyPrislusnik.TabIndex = 6
        Me.BGridLookUpEditRodinnyPrislusnik.ToolTip = "Číselník - F3"
        '
        'BGridLookUpEditPozickaView
        '
        Me.BGridLookUpEditPozickaView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.BGridLookUpEditPozickaView.Name = "BGridLookUpEditPozickaView"
        Me.BGridLookUpEditPozickaView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.BGridLookUpEditPozickaView.OptionsView.ShowGroupPanel = False
        '
        'BTextEditPopis
        '
        Me.BTextEditPopis.EnterMoveNextControl = True
        Me.BTextEditPopis.HodnotaAutomatickyPamatat = False
        Me.BTextEditPopis.Location = New System.Drawing.Point(78, 49)
        Me.BTextEditPopis.MenuManager = Me.BarManagerEdit
        Me.BTextEditPopis.Name = "BTextEditPopis"
        Me.BTextEditPopis.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BTextEditPopis.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BTextEditPopis.Size = New System.Drawing.Size(325, 20)
        Me.BTextEditPopis.StyleController = Me.BLayoutControl1
        Me.BTextEditPopis.TabIndex = 5
        '
        'BDateEditPlatnostOd
        '
        Me.BDateEditPlatnostOd.EditValue = Nothing
        Me.BDateEditPlatnostOd.EnterMoveNextControl = True
        Me.BDateEditPlatnostOd.HodnotaAutomatickyPamatat = False
        Me.BDateEditPlatnostOd.Location = New System.Drawing.Point(75, 82)
        Me.BDateEditPlatnostOd.MenuManager = Me.BarManagerEdit
        Me.BDateEditPlatnostOd.Name = "BDateEditPlatnostOd"
        Me.BDateEditPlatnostOd.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BDateEditPlatnostOd.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BDateEditPlatnostOd.Properties.DisplayFormat.FormatString = "ddd dd.MM.yyyy"
        Me.BDateEditPlatnostOd.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BDateEditPlatnostOd.Properties.Mask.EditMask = "ddd dd.MM.yyyy"
        Me.BDateEditPlatnostOd.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.BDateEditPlatnostOd.Properties.NullDate = New Date(CType(0, Long))
        Me.BDateEditPlatnostOd.Properties.ShowWeekNumbers = True
        Me.BDateEditPlatnostOd.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BDateEditPlatnostOd.Size = New System.Drawing.Size(118, 20)
        Me.BDateEditPlatnostOd.StyleController = Me.BLayoutControl1
        Me.BDateEditPlatnostOd.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.SimpleSeparator1, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlGroup2, Me.LayoutControlItem11, Me.LayoutControlItem7, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem10})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(411, 241)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.BDateEditPlatnostOd
        Me.LayoutControlItem1.CustomizationFormText = "Dátum"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 77)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(198, 30)
        Me.LayoutControlItem1.Text = "Dátum od"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.BGridLookUpEditRodinnyPrislusnik
        Me.LayoutControlItem3.CustomizationFormText = "Kto"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(198, 137)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(213, 30)
        Me.LayoutControlItem3.Text = "Osoba"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 229)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(411, 12)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 227)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(411, 2)
        Me.SimpleSeparator1.Text = "SimpleSeparator1"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.BDateEditPlatnostDo
        Me.LayoutControlItem8.CustomizationFormText = "Dátum do"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(198, 77)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(213, 30)
        Me.LayoutControlItem8.Text = "Dátum do"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.BSpinEditDenVMesiaci
        Me.LayoutControlItem9.CustomizationFormText = "Deň v mesiaci"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 137)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(198, 30)
        Me.LayoutControlItem9.Text = "Deň v mesiaci"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem9.TextToControlDistance = 5
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CaptionImage = My.Resources.Resources.OpakovanePlatby_32x32
        Me.LayoutControlGroup2.CustomizationFormText = "Mesačná platba"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(411, 77)
        Me.LayoutControlGroup2.Text = "Mesačná platba"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.BTextEditPopis
        Me.LayoutControlItem2.CustomizationFormText = "Popis"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(405, 30)
        Me.LayoutControlItem2.Text = "Popis"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.BLookUpEditTyp
        Me.LayoutControlItem11.CustomizationFormText = "Typ udalosti"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 107)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(198, 30)
        Me.LayoutControlItem11.Text = "Typ platby"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.BCalcEditSuma
        Me.LayoutControlItem7.CustomizationFormText = "Príjem"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(198, 107)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(213, 30)
        Me.LayoutControlItem7.Text = "Suma"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.BGridLookUpEditHlavnaKategoria
        Me.LayoutControlItem5.CustomizationFormText = "Kategória"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 167)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(198, 30)
        Me.LayoutControlItem5.Text = "Kategória"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.BGridLookUpEditPodKategoria
        Me.LayoutControlItem6.CustomizationFormText = "Podkategória"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(198, 167)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(213, 30)
        Me.LayoutControlItem6.Text = "Podkategória"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.BGridLookUpEditTypPlatby
        Me.LayoutControlItem4.CustomizationFormText = "Účet"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 197)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(198, 30)
        Me.LayoutControlItem4.Text = "Účet"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.BGridLookUpEditPozicka
        Me.LayoutControlItem10.CustomizationFormText = "Pozicka"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(198, 197)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(213, 30)
        Me.LayoutControlItem10.Text = "Pôžicka"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(65, 13)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'frmEditDuMesacnaPlatba
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(411, 306)
        Me.Controls.Add(Me.BLayoutControl1)
        Me.Icon = My.Resources.Resources.OpakovanePlatby_ICO
        Me.Name = "frmEditDuMesacnaPlatba"
        Me.Text = "Mesačná platba"
        Me.Controls.SetChildIndex(Me.UcStyriEditTlacitka1, 0)
        Me.Controls.SetChildIndex(Me.BLayoutControl1, 0)
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BLayoutControl1.ResumeLayout(False)
        CType(Me.BGridLookUpEditPozicka.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLookUpEditTyp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BSpinEditDenVMesiaci.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BDateEditPlatnostDo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BDateEditPlatnostDo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BCalcEditSuma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditPodKategoria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditHlavnaKategoria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditTypPlatby.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditRodinnyPrislusnik.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditPozickaView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTextEditPopis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BDateEditPlatnostOd.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BDateEditPlatnostOd.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BLayoutControl1 As ObneDor.Fw.Win.bLayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BTextEditPopis As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents BDateEditPlatnostOd As ObneDor.Fw.Win.bDateEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BCalcEditSuma As ObneDor.Fw.Win.bCalcEdit
    Friend WithEvents BGridLookUpEditPodKategoria As ObneDor.Fw.Win.bGridLookUpEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BGridLookUpEditHlavnaKategoria As ObneDor.Fw.Win.bGridLookUpEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BGridLookUpEditTypPlatby As ObneDor.Fw.Win.bGridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BGridLookUpEditRodinnyPrislusnik As ObneDor.Fw.Win.bGridLookUpEdit
    Friend WithEvents BGridLookUpEditPozickaView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents BDateEditPlatnostDo As ObneDor.Fw.Win.bDateEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BSpinEditDenVMesiaci As ObneDor.Fw.Win.bSpinEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BLookUpEditTyp As ObneDor.Fw.Win.bLookUpEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BGridLookUpEditPozicka As ObneDor.Fw.Win.bGridLookUpEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
End Class
