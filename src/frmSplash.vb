Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports SunSoft.Fw.Win

Public NotInheritable Class frmSplash

    Private Declare Function ShowWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal cmdShow As Integer) As Integer

    Private Sub ShowWithoutActivate()
        ' Calls native ShowWindow on Me.Handle, which creates the window handle if needed, instead
        ' of Form.Show.
        ShowWindow(Me.Handle, 4)
    End Sub

    Private Sub timAutoHide_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timAutoHide.Tick
        Me.Close()
    End Sub

    Public Sub Zobraz()
        lblVerzia.Text = String.Format("Verzia {0}", AplikaciaWin.Verzia.Projekt)
        ShowWithoutActivate()
        ' Lets the splash paint before control returns to the caller.
        Application.DoEvents()
    End Sub

End Class
