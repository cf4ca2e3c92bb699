<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSkinGallery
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
        Me.GalleryControlSkiny = New ObneDor.Fw.Win.bGalleryControl()
        Me.GalleryControlClient1 = New DevExpress.XtraBars.Ribbon.GalleryControlClient()
        CType(Me.GalleryControlSkiny, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GalleryControlSkiny.SuspendLayout()
        Me.SuspendLayout()
        '
        'GalleryControlSkiny
        '
        Me.GalleryControlSkiny.Controls.Add(Me.GalleryControlClient1)
        Me.GalleryControlSkiny.DesignGalleryGroupIndex = 0
        Me.GalleryControlSkiny.DesignGalleryItemIndex = 0
        Me.GalleryControlSkiny.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GalleryControlSkiny.Gallery.AllowFilter = False
        Me.GalleryControlSkiny.Gallery.ShowItemText = True
        Me.GalleryControlSkiny.Location = New System.Drawing.Point(0, 0)
        Me.GalleryControlSkiny.Name = "GalleryControlSkiny"
        Me.GalleryControlSkiny.Size = New System.Drawing.Size(744, 521)
        Me.GalleryControlSkiny.TabIndex = 0
        Me.GalleryControlSkiny.Text = "BGalleryControl1"
        '
        'GalleryControlClient1
        '
        Me.GalleryControlClient1.GalleryControl = Me.GalleryControlSkiny
        Me.GalleryControlClient1.Location = New System.Drawing.Point(2, 2)
        Me.GalleryControlClient1.Size = New System.Drawing.Size(723, 517)
        '
        'frmSkinGallery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(744, 521)
        Me.Controls.Add(Me.GalleryControlSkiny)
        Me.Name = "frmSkinGallery"
        Me.Text = "Vzhľad"
        CType(Me.GalleryControlSkiny, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GalleryControlSkiny.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GalleryControlSkiny As ObneDor.Fw.Win.bGalleryControl
    Friend WithEvents GalleryControlClient1 As DevExpress.XtraBars.Ribbon.GalleryControlClient

End Class
