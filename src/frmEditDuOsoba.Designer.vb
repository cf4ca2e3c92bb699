<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditDuOsoba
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
        Me.BLayoutControl1 = New ObneDor.Fw.Win.bLayoutControl()
        Me.BTextEditPriezvisko = New ObneDor.Fw.Win.bTextEdit()
        Me.BTextEditMeno = New ObneDor.Fw.Win.bTextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BLayoutControl1.SuspendLayout()
        CType(Me.BTextEditPriezvisko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BTextEditMeno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarHlavny
        '
        Me.BarHlavny.OptionsBar.DrawDragBorder = false
        Me.BarHlavny.OptionsBar.UseWholeRow = true
        '
        'UcStyriEditTlacitka1
        '
        Me.UcStyriEditTlacitka1.Location = New System.Drawing.Point(0, 113)
        Me.UcStyriEditTlacitka1.Size = New System.Drawing.Size(429, 45)
        '
        'BLayoutControl1
        '
        Me.BLayoutControl1.Controls.Add(Me.BTextEditPriezvisko)
        Me.BLayoutControl1.Controls.Add(Me.BTextEditMeno)
        Me.BLayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BLayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.BLayoutControl1.Name = "BLayoutControl1"
        Me.BLayoutControl1.OptionsFocus.AllowFocusGroups = false
        Me.BLayoutControl1.OptionsView.UseSkinIndents = false
        Me.BLayoutControl1.Root = Me.LayoutControlGroup1
        Me.BLayoutControl1.Size = New System.Drawing.Size(429, 82)
        Me.BLayoutControl1.TabIndex = 4
        Me.BLayoutControl1.Text = "BLayoutControl1"
        '
        'BTextEditPriezvisko
        '
        Me.BTextEditPriezvisko.EnterMoveNextControl = true
        Me.BTextEditPriezvisko.HodnotaAutomatickyPamatat = false
        Me.BTextEditPriezvisko.Location = New System.Drawing.Point(238, 49)
        Me.BTextEditPriezvisko.MenuManager = Me.BarManagerEdit
        Me.BTextEditPriezvisko.Name = "BTextEditPriezvisko"
        Me.BTextEditPriezvisko.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BTextEditPriezvisko.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.BTextEditPriezvisko.Size = New System.Drawing.Size(183, 20)
        Me.BTextEditPriezvisko.StyleController = Me.BLayoutControl1
        Me.BTextEditPriezvisko.TabIndex = 5
        '
        'BTextEditMeno
        '
        Me.BTextEditMeno.EnterMoveNextControl = true
        Me.BTextEditMeno.HodnotaAutomatickyPamatat = false
        Me.BTextEditMeno.Location = New System.Drawing.Point(60, 49)
        Me.BTextEditMeno.MenuManager = Me.BarManagerEdit
        Me.BTextEditMeno.Name = "BTextEditMeno"
        Me.BTextEditMeno.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.BTextEditMeno.Properties.AppearanceDisabled.Options.UseForeColor = true
        Me.BTextEditMeno.Size = New System.Drawing.Size(116, 20)
        Me.BTextEditMeno.StyleController = Me.BLayoutControl1
        Me.BTextEditMeno.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutControlGroup1.GroupBordersVisible = false
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(429, 82)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = false
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.BTextEditMeno
        Me.LayoutControlItem1.CustomizationFormText = "Účtovný rok"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(178, 35)
        Me.LayoutControlItem1.Text = "Meno"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(47, 13)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.BTextEditPriezvisko
        Me.LayoutControlItem2.CustomizationFormText = "Popis-názov"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(178, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(245, 35)
        Me.LayoutControlItem2.Text = "Priezvisko"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(47, 13)
        Me.LayoutControlItem2.TextToControlDistance = 5
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238,Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = true
        Me.LayoutControlGroup2.CaptionImage = My.Resources.Resources.RodinnyPrislusnici_32x32
        Me.LayoutControlGroup2.CustomizationFormText = "Osoba (člen rodiny)"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(429, 82)
        Me.LayoutControlGroup2.Text = "Osoba (člen rodiny)"
        '
        'frmEditDuOsoba
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.ClientSize = New System.Drawing.Size(429, 158)
        Me.Controls.Add(Me.BLayoutControl1)
        Me.Icon = My.Resources.Resources.RodinnyPrislusnici_ICO
        Me.Name = "frmEditDuOsoba"
        Me.Text = "Osoba"
        Me.Controls.SetChildIndex(Me.UcStyriEditTlacitka1, 0)
        Me.Controls.SetChildIndex(Me.BLayoutControl1, 0)
        CType(Me.BarManagerEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BLayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BLayoutControl1.ResumeLayout(false)
        CType(Me.BTextEditPriezvisko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BTextEditMeno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents BLayoutControl1 As ObneDor.Fw.Win.bLayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents BTextEditPriezvisko As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents BTextEditMeno As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
End Class
