<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditDuDennik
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
        Dim LookUpEditFunkcie1 As ObneDor.Fw.Win.LookUpEditFunkcie = New ObneDor.Fw.Win.LookUpEditFunkcie
        Dim LookUpEditFunkcie2 As ObneDor.Fw.Win.LookUpEditFunkcie
        Dim LookUpEditFunkcie3 As ObneDor.Fw.Win.LookUpEditFunkcie
        Dim LookUpEditFunkcie4 As ObneDor.Fw.Win.LookUpEditFunkcie
        Dim LookUpEditFunkcie5 As ObneDor.Fw.Win.LookUpEditFunkcie
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditDuDennik))
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        LookUpEditFunkcie2 = New ObneDor.Fw.Win.LookUpEditFunkcie
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        LookUpEditFunkcie3 = New ObneDor.Fw.Win.LookUpEditFunkcie
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject9 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        LookUpEditFunkcie4 = New ObneDor.Fw.Win.LookUpEditFunkcie
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        LookUpEditFunkcie5 = New ObneDor.Fw.Win.LookUpEditFunkcie
        Dim SerializableAppearanceObject10 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        SerializableAppearanceObject4 = New DevExpress.Utils.SerializableAppearanceObject
        Me.BLayoutControl1 = New ObneDor.Fw.Win.bLayoutControl
        Me.BLookUpEditXnoPreddefinovana = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BLookUpEditPodkategoria = New ObneDor.Fw.Win.bLookUpEdit
        Me.BGridLookUpEditTypPlatby = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BGridLookUpEditRodinnyPrislusnik = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BSimpleButtonDoPreddef = New ObneDor.Fw.Win.bSimpleButton
        Me.BGridLookUpEditHlavnaKategoria = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BLookUpEditXnoPozicka = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BCalcEditVydaj = New ObneDor.Fw.Win.bCalcEdit
        Me.BCalcEditPrijem = New ObneDor.Fw.Win.bCalcEdit
        Me.BTextEditPopis = New ObneDor.Fw.Win.bTextEdit
        Me.BDateEditDatum = New ObneDor.Fw.Win.bDateEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BLayoutControl1.SuspendLayout()
        CType(Me.BLookUpEditXnoPreddefinovana.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLookUpEditPodkategoria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditTypPlatby.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditRodinnyPrislusnik.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditHlavnaKategoria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLookUpEditXnoPozicka.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BCalcEditVydaj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BCalcEditPrijem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTextEditPopis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BDateEditDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BDateEditDatum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarHlavny
        '
        Me.BarHlavny.OptionsBar.DrawDragBorder = False
        Me.BarHlavny.OptionsBar.UseWholeRow = True
        '
        'UcStyriEditTlacitka1
        '
        Me.UcStyriEditTlacitka1.Location = New System.Drawing.Point(0, 327)
        Me.UcStyriEditTlacitka1.Size = New System.Drawing.Size(473, 55)
        '
        'BLayoutControl1
        '
        Me.BLayoutControl1.Controls.Add(Me.BLookUpEditXnoPreddefinovana)
        Me.BLayoutControl1.Controls.Add(Me.BLookUpEditPodkategoria)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditTypPlatby)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditRodinnyPrislusnik)
        Me.BLayoutControl1.Controls.Add(Me.BSimpleButtonDoPreddef)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditHlavnaKategoria)
        Me.BLayoutControl1.Controls.Add(Me.BLookUpEditXnoPozicka)
        Me.BLayoutControl1.Controls.Add(Me.BCalcEditVydaj)
        Me.BLayoutControl1.Controls.Add(Me.BCalcEditPrijem)
        Me.BLayoutControl1.Controls.Add(Me.BTextEditPopis)
        Me.BLayoutControl1.Controls.Add(Me.BDateEditDatum)
        Me.BLayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BLayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.BLayoutControl1.Name = "BLayoutControl1"
        Me.BLayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(663, 89, 250, 350)
        Me.BLayoutControl1.OptionsFocus.AllowFocusGroups = False
        Me.BLayoutControl1.OptionsView.UseSkinIndents = False
        Me.BLayoutControl1.Root = Me.LayoutControlGroup1
        Me.BLayoutControl1.Size = New System.Drawing.Size(473, 296)
        Me.BLayoutControl1.TabIndex = 4
        Me.BLayoutControl1.Text = "BLayoutControl1"
        '
        'BLookUpEditXnoPreddefinovana
        '
        Me.BLookUpEditXnoPreddefinovana.EnterMoveNextControl = True
        Me.BLookUpEditXnoPreddefinovana.Funkcie = LookUpEditFunkcie1
        Me.BLookUpEditXnoPreddefinovana.Location = New System.Drawing.Point(305, 49)
        Me.BLookUpEditXnoPreddefinovana.MenuManager = Me.BarManagerEdit
        Me.BLookUpEditXnoPreddefinovana.Name = "BLookUpEditXnoPreddefinovana"
        Me.BLookUpEditXnoPreddefinovana.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BLookUpEditXnoPreddefinovana.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BLookUpEditXnoPreddefinovana.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BLookUpEditXnoPreddefinovana.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear), New DevExpress.XtraEditors.Controls.EditorButton(), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BLookUpEditXnoPreddefinovana.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BLookUpEditXnoPreddefinovana.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BLookUpEditXnoPreddefinovana.Properties.NullText = "-"
        Me.BLookUpEditXnoPreddefinovana.Size = New System.Drawing.Size(160, 22)
        Me.BLookUpEditXnoPreddefinovana.StyleController = Me.BLayoutControl1
        Me.BLookUpEditXnoPreddefinovana.TabIndex = 18
        Me.BLookUpEditXnoPreddefinovana.ToolTip = "Číselník - F3"
        '
        'BLookUpEditPodkategoria
        '
        Me.BLookUpEditPodkategoria.EnterMoveNextControl = True
        Me.BLookUpEditPodkategoria.Location = New System.Drawing.Point(322, 167)
        Me.BLookUpEditPodkategoria.MenuManager = Me.BarManagerEdit
        Me.BLookUpEditPodkategoria.Name = "BLookUpEditPodkategoria"
        Me.BLookUpEditPodkategoria.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BLookUpEditPodkategoria.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BLookUpEditPodkategoria.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BLookUpEditPodkategoria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.BLookUpEditPodkategoria.Properties.NullText = "-"
        Me.BLookUpEditPodkategoria.Size = New System.Drawing.Size(143, 20)
        Me.BLookUpEditPodkategoria.StyleController = Me.BLayoutControl1
        Me.BLookUpEditPodkategoria.TabIndex = 17
        '
        'BGridLookUpEditTypPlatby
        '
        Me.BGridLookUpEditTypPlatby.EnterMoveNextControl = True
        Me.BGridLookUpEditTypPlatby.Funkcie = LookUpEditFunkcie2
        Me.BGridLookUpEditTypPlatby.Location = New System.Drawing.Point(322, 199)
        Me.BGridLookUpEditTypPlatby.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditTypPlatby.Name = "BGridLookUpEditTypPlatby"
        Me.BGridLookUpEditTypPlatby.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BGridLookUpEditTypPlatby.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditTypPlatby.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditTypPlatby.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear), New DevExpress.XtraEditors.Controls.EditorButton(), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditTypPlatby.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditTypPlatby.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BGridLookUpEditTypPlatby.Properties.NullText = "-"
        Me.BGridLookUpEditTypPlatby.Size = New System.Drawing.Size(143, 22)
        Me.BGridLookUpEditTypPlatby.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditTypPlatby.TabIndex = 16
        Me.BGridLookUpEditTypPlatby.ToolTip = "Číselník - F3"
        '
        'BGridLookUpEditRodinnyPrislusnik
        '
        Me.BGridLookUpEditRodinnyPrislusnik.EnterMoveNextControl = True
        Me.BGridLookUpEditRodinnyPrislusnik.Funkcie = LookUpEditFunkcie3
        Me.BGridLookUpEditRodinnyPrislusnik.Location = New System.Drawing.Point(88, 199)
        Me.BGridLookUpEditRodinnyPrislusnik.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditRodinnyPrislusnik.Name = "BGridLookUpEditRodinnyPrislusnik"
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear), New DevExpress.XtraEditors.Controls.EditorButton(), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditRodinnyPrislusnik.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditRodinnyPrislusnik.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject9, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.NullText = "-"
        Me.BGridLookUpEditRodinnyPrislusnik.Size = New System.Drawing.Size(144, 22)
        Me.BGridLookUpEditRodinnyPrislusnik.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditRodinnyPrislusnik.TabIndex = 15
        Me.BGridLookUpEditRodinnyPrislusnik.ToolTip = "Číselník - F3"
        '
        'BSimpleButtonDoPreddef
        '
        Me.BSimpleButtonDoPreddef.Image = My.Resources.Resources.Action_SingleChoiceAction
        Me.BSimpleButtonDoPreddef.Location = New System.Drawing.Point(8, 265)
        Me.BSimpleButtonDoPreddef.Name = "BSimpleButtonDoPreddef"
        Me.BSimpleButtonDoPreddef.Size = New System.Drawing.Size(191, 22)
        Me.BSimpleButtonDoPreddef.StyleController = Me.BLayoutControl1
        Me.BSimpleButtonDoPreddef.TabIndex = 19
        Me.BSimpleButtonDoPreddef.Text = "Uložiť do preddefinovaných"
        '
        'BGridLookUpEditHlavnaKategoria
        '
        Me.BGridLookUpEditHlavnaKategoria.EnterMoveNextControl = True
        Me.BGridLookUpEditHlavnaKategoria.Funkcie = LookUpEditFunkcie4
        Me.BGridLookUpEditHlavnaKategoria.Location = New System.Drawing.Point(88, 167)
        Me.BGridLookUpEditHlavnaKategoria.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditHlavnaKategoria.Name = "BGridLookUpEditHlavnaKategoria"
        Me.BGridLookUpEditHlavnaKategoria.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BGridLookUpEditHlavnaKategoria.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditHlavnaKategoria.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditHlavnaKategoria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear), New DevExpress.XtraEditors.Controls.EditorButton(), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditHlavnaKategoria.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditHlavnaKategoria.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BGridLookUpEditHlavnaKategoria.Properties.NullText = "-"
        Me.BGridLookUpEditHlavnaKategoria.Size = New System.Drawing.Size(144, 22)
        Me.BGridLookUpEditHlavnaKategoria.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditHlavnaKategoria.TabIndex = 14
        Me.BGridLookUpEditHlavnaKategoria.ToolTip = "Číselník - F3"
        '
        'BLookUpEditXnoPozicka
        '
        Me.BLookUpEditXnoPozicka.EnterMoveNextControl = True
        Me.BLookUpEditXnoPozicka.Funkcie = LookUpEditFunkcie5
        Me.BLookUpEditXnoPozicka.Location = New System.Drawing.Point(88, 231)
        Me.BLookUpEditXnoPozicka.MenuManager = Me.BarManagerEdit
        Me.BLookUpEditXnoPozicka.Name = "BLookUpEditXnoPozicka"
        Me.BLookUpEditXnoPozicka.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BLookUpEditXnoPozicka.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BLookUpEditXnoPozicka.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BLookUpEditXnoPozicka.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear), New DevExpress.XtraEditors.Controls.EditorButton(), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BLookUpEditXnoPozicka.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject10, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BLookUpEditXnoPozicka.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BLookUpEditXnoPozicka.Properties.NullText = "-"
        Me.BLookUpEditXnoPozicka.Size = New System.Drawing.Size(377, 22)
        Me.BLookUpEditXnoPozicka.StyleController = Me.BLayoutControl1
        Me.BLookUpEditXnoPozicka.TabIndex = 13
        Me.BLookUpEditXnoPozicka.ToolTip = "Číselník - F3"
        '
        'BCalcEditVydaj
        '
        Me.BCalcEditVydaj.EnterMoveNextControl = True
        Me.BCalcEditVydaj.Location = New System.Drawing.Point(322, 111)
        Me.BCalcEditVydaj.MenuManager = Me.BarManagerEdit
        Me.BCalcEditVydaj.Name = "BCalcEditVydaj"
        Me.BCalcEditVydaj.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.BCalcEditVydaj.Size = New System.Drawing.Size(103, 20)
        Me.BCalcEditVydaj.StyleController = Me.BLayoutControl1
        Me.BCalcEditVydaj.TabIndex = 11
        '
        'BCalcEditPrijem
        '
        Me.BCalcEditPrijem.EnterMoveNextControl = True
        Me.BCalcEditPrijem.Location = New System.Drawing.Point(88, 111)
        Me.BCalcEditPrijem.MenuManager = Me.BarManagerEdit
        Me.BCalcEditPrijem.Name = "BCalcEditPrijem"
        Me.BCalcEditPrijem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.BCalcEditPrijem.Properties.Mask.EditMask = "F3"
        Me.BCalcEditPrijem.Size = New System.Drawing.Size(102, 20)
        Me.BCalcEditPrijem.StyleController = Me.BLayoutControl1
        Me.BCalcEditPrijem.TabIndex = 10
        '
        'BTextEditPopis
        '
        Me.BTextEditPopis.EnterMoveNextControl = True
        Me.BTextEditPopis.HodnotaAutomatickyPamatat = False
        Me.BTextEditPopis.Location = New System.Drawing.Point(88, 81)
        Me.BTextEditPopis.MenuManager = Me.BarManagerEdit
        Me.BTextEditPopis.Name = "BTextEditPopis"
        Me.BTextEditPopis.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BTextEditPopis.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BTextEditPopis.Size = New System.Drawing.Size(377, 20)
        Me.BTextEditPopis.StyleController = Me.BLayoutControl1
        Me.BTextEditPopis.TabIndex = 5
        '
        'BDateEditDatum
        '
        Me.BDateEditDatum.EditValue = Nothing
        Me.BDateEditDatum.EnterMoveNextControl = True
        Me.BDateEditDatum.HodnotaAutomatickyPamatat = False
        Me.BDateEditDatum.Location = New System.Drawing.Point(88, 49)
        Me.BDateEditDatum.MenuManager = Me.BarManagerEdit
        Me.BDateEditDatum.Name = "BDateEditDatum"
        Me.BDateEditDatum.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[True]
        Me.BDateEditDatum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Clear)})
        Me.BDateEditDatum.Properties.DisplayFormat.FormatString = "ddd dd.MM.yyyy"
        Me.BDateEditDatum.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.BDateEditDatum.Properties.Mask.EditMask = "ddd dd.MM.yyyy"
        Me.BDateEditDatum.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.BDateEditDatum.Properties.NullDate = New Date(CType(0, Long))
        Me.BDateEditDatum.Properties.ShowWeekNumbers = True
        Me.BDateEditDatum.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.BDateEditDatum.Size = New System.Drawing.Size(105, 20)
        Me.BDateEditDatum.StyleController = Me.BLayoutControl1
        Me.BDateEditDatum.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(473, 296)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Podrobnosti platby"
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem6, Me.EmptySpaceItem1, Me.SimpleSeparator1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 139)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(473, 157)
        Me.LayoutControlGroup2.Text = "Podrobnosti platby"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.BGridLookUpEditRodinnyPrislusnik
        Me.LayoutControlItem5.CustomizationFormText = "Člen rodiny"
        Me.LayoutControlItem5.Image = My.Resources.Resources.RodinnyPrislusnici_16x16
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 32)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(234, 32)
        Me.LayoutControlItem5.Text = "Člen rodiny"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(75, 16)
        Me.LayoutControlItem5.TextToControlDistance = 5
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.BGridLookUpEditHlavnaKategoria
        Me.LayoutControlItem10.CustomizationFormText = "Kategória"
        Me.LayoutControlItem10.Image = My.Resources.Resources.KategoriePlatieb_16x16
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(234, 32)
        Me.LayoutControlItem10.Text = "Kategória"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(75, 16)
        Me.LayoutControlItem10.TextToControlDistance = 5
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.BLookUpEditXnoPozicka
        Me.LayoutControlItem11.CustomizationFormText = "Pôžička"
        Me.LayoutControlItem11.Image = My.Resources.Resources.Pozicky_16x16
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 64)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(467, 32)
        Me.LayoutControlItem11.Text = "Pôžička"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(75, 16)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.BLookUpEditPodkategoria
        Me.LayoutControlItem4.CustomizationFormText = "Podkategória"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(234, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(233, 32)
        Me.LayoutControlItem4.Text = "Podkategória"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(75, 13)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.BGridLookUpEditTypPlatby
        Me.LayoutControlItem3.CustomizationFormText = "Typ platby"
        Me.LayoutControlItem3.Image = My.Resources.Resources.TypyPlatieb_16x16
        Me.LayoutControlItem3.Location = New System.Drawing.Point(234, 32)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(233, 32)
        Me.LayoutControlItem3.Text = "Účet"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(75, 16)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.BSimpleButtonDoPreddef
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 98)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(201, 33)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(201, 98)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(266, 33)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 96)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(467, 2)
        Me.SimpleSeparator1.Text = "SimpleSeparator1"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseImage = True
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseTextOptions = True
        Me.LayoutControlGroup3.CaptionImage = My.Resources.Resources.Dennik_32x32
        Me.LayoutControlGroup3.CustomizationFormText = "Záznam v denníku"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem7, Me.EmptySpaceItem2, Me.LayoutControlItem8, Me.EmptySpaceItem4, Me.LayoutControlItem12})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(473, 139)
        Me.LayoutControlGroup3.Text = "Denník (príjem/výdavok)"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.BDateEditDatum
        Me.LayoutControlItem1.CustomizationFormText = "Dátum"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(195, 32)
        Me.LayoutControlItem1.Text = "Dátum"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(75, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.BTextEditPopis
        Me.LayoutControlItem2.CustomizationFormText = "Popis"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 32)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(467, 30)
        Me.LayoutControlItem2.Text = "Popis"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(75, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.BCalcEditPrijem
        Me.LayoutControlItem7.CustomizationFormText = "Príjem"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(140, 30)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(192, 30)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "Príjem"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(75, 13)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(192, 62)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(42, 30)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.BCalcEditVydaj
        Me.LayoutControlItem8.CustomizationFormText = "Výdaj"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(234, 62)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(193, 30)
        Me.LayoutControlItem8.Text = "Výdavok"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(75, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(427, 62)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(40, 30)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.BLookUpEditXnoPreddefinovana
        Me.LayoutControlItem12.CustomizationFormText = "Preddefinovaná"
        Me.LayoutControlItem12.Image = My.Resources.Resources.Action_SingleChoiceAction
        Me.LayoutControlItem12.Location = New System.Drawing.Point(195, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.OptionsToolTip.ToolTip = "Preddefinovaná platba"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(272, 32)
        Me.LayoutControlItem12.Text = "Preddefinovaná"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(97, 16)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'frmEditDuDennik
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(473, 382)
        Me.Controls.Add(Me.BLayoutControl1)
        Me.Icon = My.Resources.Resources.Dennik_ICO
        Me.Name = "frmEditDuDennik"
        Me.Text = "Denník"
        Me.Controls.SetChildIndex(Me.UcStyriEditTlacitka1, 0)
        Me.Controls.SetChildIndex(Me.BLayoutControl1, 0)
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BLayoutControl1.ResumeLayout(False)
        CType(Me.BLookUpEditXnoPreddefinovana.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLookUpEditPodkategoria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditTypPlatby.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditRodinnyPrislusnik.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditHlavnaKategoria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLookUpEditXnoPozicka.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BCalcEditVydaj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BCalcEditPrijem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTextEditPopis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BDateEditDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BDateEditDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BLayoutControl1 As ObneDor.Fw.Win.bLayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BTextEditPopis As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents BDateEditDatum As ObneDor.Fw.Win.bDateEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BCalcEditVydaj As ObneDor.Fw.Win.bCalcEdit
    Friend WithEvents BCalcEditPrijem As ObneDor.Fw.Win.bCalcEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BLookUpEditXnoPozicka As ObneDor.Fw.Win.bLookUpEditXno
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BGridLookUpEditHlavnaKategoria As ObneDor.Fw.Win.bLookUpEditXno
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BGridLookUpEditTypPlatby As ObneDor.Fw.Win.bLookUpEditXno
    Friend WithEvents BGridLookUpEditRodinnyPrislusnik As ObneDor.Fw.Win.bLookUpEditXno
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BLookUpEditXnoPreddefinovana As ObneDor.Fw.Win.bLookUpEditXno
    Friend WithEvents BLookUpEditPodkategoria As ObneDor.Fw.Win.bLookUpEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BSimpleButtonDoPreddef As ObneDor.Fw.Win.bSimpleButton
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
End Class
