<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Me.PictureEditPrasiatko = New ObneDor.Fw.Win.bPictureEdit
        Me.lblNazov = New ObneDor.Fw.Win.bLabelControl
        Me.cmdOK = New ObneDor.Fw.Win.bSimpleButton
        Me.lblCopyright = New ObneDor.Fw.Win.bLabelControl
        Me.lblVerzia = New ObneDor.Fw.Win.bLabelControl
        Me.lblTelefon = New ObneDor.Fw.Win.bLabelControl
        Me.lnkMail = New System.Windows.Forms.LinkLabel
        Me.lnkWeb = New System.Windows.Forms.LinkLabel
        Me.lblTelefon1 = New ObneDor.Fw.Win.bLabelControl
        Me.lblMail1 = New ObneDor.Fw.Win.bLabelControl
        Me.lblWeb1 = New ObneDor.Fw.Win.bLabelControl
        Me.PictureEditObneDor = New ObneDor.Fw.Win.bPictureEdit
        CType(Me.PictureEditPrasiatko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEditObneDor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureEditPrasiatko
        '
        Me.PictureEditPrasiatko.EditValue = My.Resources.Resources.Prasiatko_256x256
        Me.PictureEditPrasiatko.Location = New System.Drawing.Point(12, 12)
        Me.PictureEditPrasiatko.Name = "PictureEditPrasiatko"
        Me.PictureEditPrasiatko.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEditPrasiatko.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEditPrasiatko.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEditPrasiatko.Properties.ReadOnly = True
        Me.PictureEditPrasiatko.Properties.ShowMenu = False
        Me.PictureEditPrasiatko.Size = New System.Drawing.Size(256, 256)
        Me.PictureEditPrasiatko.TabIndex = 0
        '
        'lblNazov
        '
        Me.lblNazov.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblNazov.Location = New System.Drawing.Point(274, 41)
        Me.lblNazov.Name = "lblNazov"
        Me.lblNazov.Size = New System.Drawing.Size(194, 23)
        Me.lblNazov.TabIndex = 1
        Me.lblNazov.Text = "Domáce účtovníctvo"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(427, 245)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "OK"
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(274, 89)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(47, 13)
        Me.lblCopyright.TabIndex = 3
        Me.lblCopyright.Text = "Copyright"
        '
        'lblVerzia
        '
        Me.lblVerzia.Location = New System.Drawing.Point(274, 70)
        Me.lblVerzia.Name = "lblVerzia"
        Me.lblVerzia.Size = New System.Drawing.Size(29, 13)
        Me.lblVerzia.TabIndex = 4
        Me.lblVerzia.Text = "Verzia"
        '
        'lblTelefon
        '
        Me.lblTelefon.Location = New System.Drawing.Point(310, 188)
        Me.lblTelefon.Name = "lblTelefon"
        Me.lblTelefon.Size = New System.Drawing.Size(63, 13)
        Me.lblTelefon.TabIndex = 6
        Me.lblTelefon.Text = "000 0000000"
        '
        'lnkMail
        '
        Me.lnkMail.AutoSize = True
        Me.lnkMail.Location = New System.Drawing.Point(307, 204)
        Me.lnkMail.Name = "lnkMail"
        Me.lnkMail.Size = New System.Drawing.Size(160, 13)
        Me.lnkMail.TabIndex = 8
        Me.lnkMail.TabStop = True
        Me.lnkMail.Text = "podpora@mail.example"
        '
        'lnkWeb
        '
        Me.lnkWeb.AutoSize = True
        Me.lnkWeb.Location = New System.Drawing.Point(307, 217)
        Me.lnkWeb.Name = "lnkWeb"
        Me.lnkWeb.Size = New System.Drawing.Size(142, 13)
        Me.lnkWeb.TabIndex = 9
        Me.lnkWeb.TabStop = True
        Me.lnkWeb.Text = "www.app.example"
        '
        'lblTelefon1
        '
        Me.lblTelefon1.Location = New System.Drawing.Point(274, 188)
        Me.lblTelefon1.Name = "lblTelefon1"
        Me.lblTelefon1.Size = New System.Drawing.Size(20, 13)
        Me.lblTelefon1.TabIndex = 10
        Me.lblTelefon1.Text = "tel.:"
        '
        'lblMail1
        '
        Me.lblMail1.Location = New System.Drawing.Point(274, 204)
        Me.lblMail1.Name = "lblMail1"
        Me.lblMail1.Size = New System.Drawing.Size(32, 13)
        Me.lblMail1.TabIndex = 11
        Me.lblMail1.Text = "e-mail:"
        '
        'lblWeb1
        '
        Me.lblWeb1.Location = New System.Drawing.Point(274, 217)
        Me.lblWeb1.Name = "lblWeb1"
        Me.lblWeb1.Size = New System.Drawing.Size(24, 13)
        Me.lblWeb1.TabIndex = 12
        Me.lblWeb1.Text = "web:"
        '
        'PictureEditObneDor
        '
        Me.PictureEditObneDor.EditValue = My.Resources.Resources.ObneDor_Logo_120x19
        Me.PictureEditObneDor.Location = New System.Drawing.Point(274, 163)
        Me.PictureEditObneDor.Name = "PictureEditObneDor"
        Me.PictureEditObneDor.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEditObneDor.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEditObneDor.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEditObneDor.Properties.ReadOnly = True
        Me.PictureEditObneDor.Properties.ShowMenu = False
        Me.PictureEditObneDor.Size = New System.Drawing.Size(120, 19)
        Me.PictureEditObneDor.TabIndex = 13
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(514, 280)
        Me.Controls.Add(Me.PictureEditObneDor)
        Me.Controls.Add(Me.lblWeb1)
        Me.Controls.Add(Me.lblMail1)
        Me.Controls.Add(Me.lblTelefon1)
        Me.Controls.Add(Me.lnkWeb)
        Me.Controls.Add(Me.lnkMail)
        Me.Controls.Add(Me.lblTelefon)
        Me.Controls.Add(Me.lblVerzia)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblNazov)
        Me.Controls.Add(Me.PictureEditPrasiatko)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.DomaceUctovnictvo_ICO
        Me.LayNewPouzit = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.Text = "O aplikácii"
        CType(Me.PictureEditPrasiatko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEditObneDor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureEditPrasiatko As ObneDor.Fw.Win.bPictureEdit
    Friend WithEvents lblNazov As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents cmdOK As ObneDor.Fw.Win.bSimpleButton
    Friend WithEvents lblCopyright As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents lblVerzia As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents lblTelefon As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents lnkMail As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTelefon1 As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents lblMail1 As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents lblWeb1 As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents PictureEditObneDor As ObneDor.Fw.Win.bPictureEdit
End Class
