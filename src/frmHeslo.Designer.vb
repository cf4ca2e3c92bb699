<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHeslo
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
        Me.lblHeslo = New ObneDor.Fw.Win.bLabelControl()
        Me.txtHeslo = New ObneDor.Fw.Win.bTextEdit()
        Me.cmdOK = New ObneDor.Fw.Win.bSimpleButton()
        Me.cmdZrusit = New ObneDor.Fw.Win.bSimpleButton()
        Me.BPictureEdit1 = New ObneDor.Fw.Win.bPictureEdit()
        CType(Me.txtHeslo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BPictureEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHeslo
        '
        Me.lblHeslo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHeslo.Location = New System.Drawing.Point(16, 18)
        Me.lblHeslo.Name = "lblHeslo"
        Me.lblHeslo.Size = New System.Drawing.Size(26, 13)
        Me.lblHeslo.TabIndex = 0
        Me.lblHeslo.Text = "Heslo"
        '
        'txtHeslo
        '
        Me.txtHeslo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHeslo.EnterMoveNextControl = True
        Me.txtHeslo.HodnotaAutomatickyPamatat = False
        Me.txtHeslo.Location = New System.Drawing.Point(48, 15)
        Me.txtHeslo.Name = "txtHeslo"
        Me.txtHeslo.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.txtHeslo.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.txtHeslo.Properties.UseSystemPasswordChar = True
        Me.txtHeslo.Size = New System.Drawing.Size(180, 20)
        Me.txtHeslo.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(72, 50)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        '
        'cmdZrusit
        '
        Me.cmdZrusit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdZrusit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdZrusit.Location = New System.Drawing.Point(153, 50)
        Me.cmdZrusit.Name = "cmdZrusit"
        Me.cmdZrusit.Size = New System.Drawing.Size(75, 23)
        Me.cmdZrusit.TabIndex = 2
        Me.cmdZrusit.Text = "Zrušiť"
        '
        'BPictureEdit1
        '
        Me.BPictureEdit1.EditValue = My.Resources.Resources.NastavenieHesla_32x32
        Me.BPictureEdit1.Location = New System.Drawing.Point(12, 41)
        Me.BPictureEdit1.Name = "BPictureEdit1"
        Me.BPictureEdit1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.BPictureEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.BPictureEdit1.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BPictureEdit1.Size = New System.Drawing.Size(32, 32)
        Me.BPictureEdit1.TabIndex = 4
        '
        'frmHeslo
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.cmdZrusit
        Me.ClientSize = New System.Drawing.Size(240, 85)
        Me.Controls.Add(Me.BPictureEdit1)
        Me.Controls.Add(Me.cmdZrusit)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtHeslo)
        Me.Controls.Add(Me.lblHeslo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.LayNewPouzit = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHeslo"
        Me.Text = "Zadajte heslo"
        CType(Me.txtHeslo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BPictureEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHeslo As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents txtHeslo As ObneDor.Fw.Win.bTextEdit
    Friend WithEvents cmdOK As ObneDor.Fw.Win.bSimpleButton
    Friend WithEvents cmdZrusit As ObneDor.Fw.Win.bSimpleButton
    Friend WithEvents BPictureEdit1 As ObneDor.Fw.Win.bPictureEdit
End Class
