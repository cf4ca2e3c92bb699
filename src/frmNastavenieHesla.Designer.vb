<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNastavenieHesla
    Inherits ObneDor.Fw.Win.bXtraForm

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
        Me.txtPovodne = New ObneDor.Fw.Win.bTextEdit()
        Me.lblPovodne = New ObneDor.Fw.Win.bLabelControl()
        Me.cmdOK = New ObneDor.Fw.Win.bSimpleButton()
        Me.txtNove1 = New ObneDor.Fw.Win.bTextEdit()
        Me.txtNove2 = New ObneDor.Fw.Win.bTextEdit()
        Me.BLabelControl1 = New ObneDor.Fw.Win.bLabelControl()
        Me.BLabelControl2 = New ObneDor.Fw.Win.bLabelControl()
        Me.cmdZrusit = New ObneDor.Fw.Win.bSimpleButton()
        CType(Me.txtPovodne.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNove1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNove2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPovodne
        '
        Me.txtPovodne.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPovodne.EnterMoveNextControl = True
        Me.txtPovodne.HodnotaAutomatickyPamatat = False
        Me.txtPovodne.Location = New System.Drawing.Point(98, 12)
        Me.txtPovodne.Name = "txtPovodne"
        Me.txtPovodne.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtPovodne.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtPovodne.Properties.UseSystemPasswordChar = True
        Me.txtPovodne.Size = New System.Drawing.Size(180, 20)
        Me.txtPovodne.TabIndex = 0
        '
        'lblPovodne
        '
        Me.lblPovodne.Location = New System.Drawing.Point(12, 15)
        Me.lblPovodne.Name = "lblPovodne"
        Me.lblPovodne.Size = New System.Drawing.Size(70, 13)
        Me.lblPovodne.TabIndex = 1
        Me.lblPovodne.Text = "Pôvodné heslo"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(122, 106)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        '
        'txtNove1
        '
        Me.txtNove1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNove1.EnterMoveNextControl = True
        Me.txtNove1.HodnotaAutomatickyPamatat = False
        Me.txtNove1.Location = New System.Drawing.Point(98, 38)
        Me.txtNove1.Name = "txtNove1"
        Me.txtNove1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtNove1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtNove1.Properties.UseSystemPasswordChar = True
        Me.txtNove1.Size = New System.Drawing.Size(180, 20)
        Me.txtNove1.TabIndex = 1
        '
        'txtNove2
        '
        Me.txtNove2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNove2.EnterMoveNextControl = True
        Me.txtNove2.HodnotaAutomatickyPamatat = False
        Me.txtNove2.Location = New System.Drawing.Point(98, 64)
        Me.txtNove2.Name = "txtNove2"
        Me.txtNove2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtNove2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtNove2.Properties.UseSystemPasswordChar = True
        Me.txtNove2.Size = New System.Drawing.Size(180, 20)
        Me.txtNove2.TabIndex = 2
        '
        'BLabelControl1
        '
        Me.BLabelControl1.Location = New System.Drawing.Point(12, 41)
        Me.BLabelControl1.Name = "BLabelControl1"
        Me.BLabelControl1.Size = New System.Drawing.Size(53, 13)
        Me.BLabelControl1.TabIndex = 5
        Me.BLabelControl1.Text = "Nové heslo"
        '
        'BLabelControl2
        '
        Me.BLabelControl2.Location = New System.Drawing.Point(12, 67)
        Me.BLabelControl2.Name = "BLabelControl2"
        Me.BLabelControl2.Size = New System.Drawing.Size(80, 13)
        Me.BLabelControl2.TabIndex = 6
        Me.BLabelControl2.Text = "Zopakovať heslo"
        '
        'cmdZrusit
        '
        Me.cmdZrusit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZrusit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdZrusit.Location = New System.Drawing.Point(203, 106)
        Me.cmdZrusit.Name = "cmdZrusit"
        Me.cmdZrusit.Size = New System.Drawing.Size(75, 23)
        Me.cmdZrusit.TabIndex = 4
        Me.cmdZrusit.Text = "Zrušiť"
        '
        'frmNastavenieHesla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.cmdZrusit
        Me.ClientSize = New System.Drawing.Size(290, 141)
        Me.Controls.Add(Me.cmdZrusit)
        Me.Controls.Add(Me.BLabelControl2)
        Me.Controls.Add(Me.BLabelControl1)
        Me.Controls.Add(Me.txtNove2)
        Me.Controls.Add(Me.txtNove1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblPovodne)
        Me.Controls.Add(Me.txtPovodne)
        Me.Icon = My.Resources.Resources.NastavenieHesla
        Me.Name = "frmNastavenieHesla"
        Me.Text = "Nastavenie hesla"
        CType(Me.txtPovodne.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNove1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNove2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPovodne As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents lblPovodne As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents cmdOK As ObneDor.Fw.Win.bSimpleButton
    Friend WithEvents txtNove1 As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents txtNove2 As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents BLabelControl1 As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents BLabelControl2 As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents cmdZrusit As ObneDor.Fw.Win.bSimpleButton
End Class
