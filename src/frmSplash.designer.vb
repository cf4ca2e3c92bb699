Option Strict On
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblVerzia = New ObneDor.Fw.Win.bLabelControl
        Me.timAutoHide = New ObneDor.Fw.Win.bTimer
        Me.SuspendLayout()
        '
        'lblVerzia
        '
        Me.lblVerzia.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lblVerzia.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblVerzia.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblVerzia.Location = New System.Drawing.Point(342, 85)
        Me.lblVerzia.Name = "lblVerzia"
        Me.lblVerzia.Size = New System.Drawing.Size(151, 13)
        Me.lblVerzia.TabIndex = 0
        Me.lblVerzia.Text = "Verzia: 1.000.000"
        '
        'timAutoHide
        '
        Me.timAutoHide.Interval = 2000
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.splash
        Me.ClientSize = New System.Drawing.Size(510, 254)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVerzia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVerzia As ObneDor.Fw.Win.bLabelControl
    Friend WithEvents timAutoHide As ObneDor.Fw.Win.bTimer

End Class
