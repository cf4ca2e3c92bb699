<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditDuPreddefinovane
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditDuPreddefinovane))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.BLayoutControl1 = New ObneDor.Fw.Win.bLayoutControl
        Me.BGridLookUpEditTypPlatby = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BGridLookUpEditRodinnyPrislusnik = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BGridLookUpEditHlavnaKategoria = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BLookUpEditXnoPozicka = New ObneDor.Fw.Win.bLookUpEditXno
        Me.BCalcEditVydaj = New ObneDor.Fw.Win.bCalcEdit
        Me.BCalcEditPrijem = New ObneDor.Fw.Win.bCalcEdit
        Me.BTextEditPopis = New ObneDor.Fw.Win.bTextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.BLookUpEditPodkategoria = New ObneDor.Fw.Win.bLookUpEdit
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BLayoutControl1.SuspendLayout()
        CType(Me.BGridLookUpEditTypPlatby.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditRodinnyPrislusnik.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BGridLookUpEditHlavnaKategoria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLookUpEditXnoPozicka.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BCalcEditVydaj.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BCalcEditPrijem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTextEditPopis.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLookUpEditPodkategoria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarHlavny
        '
        Me.BarHlavny.OptionsBar.DrawDragBorder = False
        Me.BarHlavny.OptionsBar.UseWholeRow = True
        '
        'UcStyriEditTlacitka1
        '
        Me.UcStyriEditTlacitka1.Location = New System.Drawing.Point(0, 263)
        Me.UcStyriEditTlacitka1.Size = New System.Drawing.Size(473, 55)
        '
        'BLayoutControl1
        '
        Me.BLayoutControl1.Controls.Add(Me.BLookUpEditPodkategoria)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditTypPlatby)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditRodinnyPrislusnik)
        Me.BLayoutControl1.Controls.Add(Me.BGridLookUpEditHlavnaKategoria)
        Me.BLayoutControl1.Controls.Add(Me.BLookUpEditXnoPozicka)
        Me.BLayoutControl1.Controls.Add(Me.BCalcEditVydaj)
        Me.BLayoutControl1.Controls.Add(Me.BCalcEditPrijem)
        Me.BLayoutControl1.Controls.Add(Me.BTextEditPopis)
        Me.BLayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BLayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.BLayoutControl1.Name = "BLayoutControl1"
        Me.BLayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(663, 89, 250, 350)
        Me.BLayoutControl1.OptionsFocus.AllowFocusGroups = False
        Me.BLayoutControl1.OptionsView.UseSkinIndents = False
        Me.BLayoutControl1.Root = Me.LayoutControlGroup1
        Me.BLayoutControl1.Size = New System.Drawing.Size(473, 232)
        Me.BLayoutControl1.TabIndex = 4
        Me.BLayoutControl1.Text = "BLayoutControl1"
        '
        'BGridLookUpEditTypPlatby
        '
        Me.BGridLookUpEditTypPlatby.EnterMoveNextControl = True
        Me.BGridLookUpEditTypPlatby.Location = New System.Drawing.Point(322, 167)
        Me.BGridLookUpEditTypPlatby.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditTypPlatby.Name = "BGridLookUpEditTypPlatby"
        Me.BGridLookUpEditTypPlatby.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditTypPlatby.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditTypPlatby.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditTypPlatby.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditTypPlatby.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditTypPlatby.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BGridLookUpEditTypPlatby.Properties.NullText = "-"
        Me.BGridLookUpEditTypPlatby.Size = New System.Drawing.Size(143, 22)
        Me.BGridLookUpEditTypPlatby.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditTypPlatby.TabIndex = 16
        Me.BGridLookUpEditTypPlatby.ToolTip = "Číselník - F3"
        '
        'BGridLookUpEditRodinnyPrislusnik
        '
        Me.BGridLookUpEditRodinnyPrislusnik.EnterMoveNextControl = True
        Me.BGridLookUpEditRodinnyPrislusnik.Location = New System.Drawing.Point(88, 167)
        Me.BGridLookUpEditRodinnyPrislusnik.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditRodinnyPrislusnik.Name = "BGridLookUpEditRodinnyPrislusnik"
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditRodinnyPrislusnik.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditRodinnyPrislusnik.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BGridLookUpEditRodinnyPrislusnik.Properties.NullText = "-"
        Me.BGridLookUpEditRodinnyPrislusnik.Size = New System.Drawing.Size(144, 22)
        Me.BGridLookUpEditRodinnyPrislusnik.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditRodinnyPrislusnik.TabIndex = 15
        Me.BGridLookUpEditRodinnyPrislusnik.ToolTip = "Číselník - F3"
        '
        'BGridLookUpEditHlavnaKategoria
        '
        Me.BGridLookUpEditHlavnaKategoria.EnterMoveNextControl = True
        Me.BGridLookUpEditHlavnaKategoria.Location = New System.Drawing.Point(88, 135)
        Me.BGridLookUpEditHlavnaKategoria.MenuManager = Me.BarManagerEdit
        Me.BGridLookUpEditHlavnaKategoria.Name = "BGridLookUpEditHlavnaKategoria"
        Me.BGridLookUpEditHlavnaKategoria.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BGridLookUpEditHlavnaKategoria.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BGridLookUpEditHlavnaKategoria.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BGridLookUpEditHlavnaKategoria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditHlavnaKategoria.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BGridLookUpEditHlavnaKategoria.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BGridLookUpEditHlavnaKategoria.Properties.NullText = "-"
        Me.BGridLookUpEditHlavnaKategoria.Size = New System.Drawing.Size(144, 22)
        Me.BGridLookUpEditHlavnaKategoria.StyleController = Me.BLayoutControl1
        Me.BGridLookUpEditHlavnaKategoria.TabIndex = 14
        Me.BGridLookUpEditHlavnaKategoria.ToolTip = "Číselník - F3"
        '
        'BLookUpEditXnoPozicka
        '
        Me.BLookUpEditXnoPozicka.EnterMoveNextControl = True
        Me.BLookUpEditXnoPozicka.Location = New System.Drawing.Point(88, 199)
        Me.BLookUpEditXnoPozicka.MenuManager = Me.BarManagerEdit
        Me.BLookUpEditXnoPozicka.Name = "BLookUpEditXnoPozicka"
        Me.BLookUpEditXnoPozicka.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BLookUpEditXnoPozicka.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BLookUpEditXnoPozicka.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BLookUpEditXnoPozicka.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton, New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BLookUpEditXnoPozicka.Properties.Buttons"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, "Nový záznam", ObneDor.Fw.Win.EditMod.NovyZaznam, Nothing, True), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, CType(resources.GetObject("BLookUpEditXnoPozicka.Properties.Buttons1"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, "Oprava záznamu", ObneDor.Fw.Win.EditMod.OpravaZaznamu, Nothing, True)})
        Me.BLookUpEditXnoPozicka.Properties.NullText = "-"
        Me.BLookUpEditXnoPozicka.Size = New System.Drawing.Size(377, 22)
        Me.BLookUpEditXnoPozicka.StyleController = Me.BLayoutControl1
        Me.BLookUpEditXnoPozicka.TabIndex = 13
        Me.BLookUpEditXnoPozicka.ToolTip = "Číselník - F3"
        '
        'BCalcEditVydaj
        '
        Me.BCalcEditVydaj.EnterMoveNextControl = True
        Me.BCalcEditVydaj.Location = New System.Drawing.Point(324, 79)
        Me.BCalcEditVydaj.MenuManager = Me.BarManagerEdit
        Me.BCalcEditVydaj.Name = "BCalcEditVydaj"
        Me.BCalcEditVydaj.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BCalcEditVydaj.Properties.DisplayFormat.FormatString = "C"
        Me.BCalcEditVydaj.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BCalcEditVydaj.Size = New System.Drawing.Size(101, 20)
        Me.BCalcEditVydaj.StyleController = Me.BLayoutControl1
        Me.BCalcEditVydaj.TabIndex = 11
        '
        'BCalcEditPrijem
        '
        Me.BCalcEditPrijem.EnterMoveNextControl = True
        Me.BCalcEditPrijem.Location = New System.Drawing.Point(88, 79)
        Me.BCalcEditPrijem.MenuManager = Me.BarManagerEdit
        Me.BCalcEditPrijem.Name = "BCalcEditPrijem"
        Me.BCalcEditPrijem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BCalcEditPrijem.Properties.DisplayFormat.FormatString = "C"
        Me.BCalcEditPrijem.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.BCalcEditPrijem.Size = New System.Drawing.Size(102, 20)
        Me.BCalcEditPrijem.StyleController = Me.BLayoutControl1
        Me.BCalcEditPrijem.TabIndex = 10
        '
        'BTextEditPopis
        '
        Me.BTextEditPopis.EnterMoveNextControl = True
        Me.BTextEditPopis.HodnotaAutomatickyPamatat = False
        Me.BTextEditPopis.Location = New System.Drawing.Point(88, 49)
        Me.BTextEditPopis.MenuManager = Me.BarManagerEdit
        Me.BTextEditPopis.Name = "BTextEditPopis"
        Me.BTextEditPopis.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BTextEditPopis.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BTextEditPopis.Size = New System.Drawing.Size(377, 20)
        Me.BTextEditPopis.StyleController = Me.BLayoutControl1
        Me.BTextEditPopis.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(473, 232)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Podrobnosti platby"
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem3, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 107)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(473, 125)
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
        Me.LayoutControlItem11.Size = New System.Drawing.Size(467, 35)
        Me.LayoutControlItem11.Text = "Pôžička"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(75, 16)
        Me.LayoutControlItem11.TextToControlDistance = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseImage = True
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseTextOptions = True
        Me.LayoutControlGroup3.CaptionImage = My.Resources.Resources.Action_SingleChoiceAction_32x32
        Me.LayoutControlGroup3.CustomizationFormText = "Záznam v denníku"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem7, Me.EmptySpaceItem2, Me.LayoutControlItem8, Me.EmptySpaceItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(473, 107)
        Me.LayoutControlGroup3.Text = "Preddefinovaná platba"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.BTextEditPopis
        Me.LayoutControlItem2.CustomizationFormText = "Popis"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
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
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 30)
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
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(192, 30)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(44, 30)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.BCalcEditVydaj
        Me.LayoutControlItem8.CustomizationFormText = "Výdaj"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(236, 30)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(191, 30)
        Me.LayoutControlItem8.Text = "Výdavok"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(75, 13)
        Me.LayoutControlItem8.TextToControlDistance = 5
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(427, 30)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(40, 30)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'BLookUpEditPodkategoria
        '
        Me.BLookUpEditPodkategoria.EnterMoveNextControl = True
        Me.BLookUpEditPodkategoria.Location = New System.Drawing.Point(322, 135)
        Me.BLookUpEditPodkategoria.MenuManager = Me.BarManagerEdit
        Me.BLookUpEditPodkategoria.Name = "BLookUpEditPodkategoria"
        Me.BLookUpEditPodkategoria.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.BLookUpEditPodkategoria.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BLookUpEditPodkategoria.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.BLookUpEditPodkategoria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.BLookUpEditPodkategoria.Properties.NullText = "-"
        Me.BLookUpEditPodkategoria.Size = New System.Drawing.Size(143, 20)
        Me.BLookUpEditPodkategoria.StyleController = Me.BLayoutControl1
        Me.BLookUpEditPodkategoria.TabIndex = 17
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.BLookUpEditPodkategoria
        Me.LayoutControlItem1.CustomizationFormText = "Podkategoria"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(234, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(233, 32)
        Me.LayoutControlItem1.Text = "Podkategoria"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(75, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'frmEditDuPreddefinovane
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(473, 318)
        Me.Controls.Add(Me.BLayoutControl1)
        Me.Icon = My.Resources.Resources.Dennik_ICO
        Me.Name = "frmEditDuPreddefinovane"
        Me.Text = "Preddefinovaná platba"
        Me.Controls.SetChildIndex(Me.UcStyriEditTlacitka1, 0)
        Me.Controls.SetChildIndex(Me.BLayoutControl1, 0)
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BLayoutControl1.ResumeLayout(False)
        CType(Me.BGridLookUpEditTypPlatby.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditRodinnyPrislusnik.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BGridLookUpEditHlavnaKategoria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLookUpEditXnoPozicka.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BCalcEditVydaj.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BCalcEditPrijem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTextEditPopis.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLookUpEditPodkategoria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BLayoutControl1 As ObneDor.Fw.Win.bLayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BTextEditPopis As ObneDor.Fw.Win.bTextEdit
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
    Friend WithEvents BLookUpEditPodkategoria As ObneDor.Fw.Win.bLookUpEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
End Class
