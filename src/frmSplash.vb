Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports ObneDor.Fw.Win

Public NotInheritable Class frmSplash

    Private Sub ShowWithoutActivate()
        ' Form.Show in place of the native user32 ShowWindow, which Mono does not have.
        Me.Show()
    End Sub

    Private Sub timAutoHide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timAutoHide.Tick
        Me.Close()
    End Sub

    Public Sub Zobraz()
        lblVerzia.Text = String.Format("Verzia {0}", AplikaciaWin.Verzia.Projekt)
        ShowWithoutActivate()
        timAutoHide.Start()
        ' Lets the splash paint before control returns to the caller.
        Application.DoEvents()
    End Sub

End Class
