Imports ObneDor.Fw

''' <summary>
''' Asks for a password and closes with OK when the typed text matches the current user's stored
''' password, or on a right-button double-click of the label with a fixed admin value typed; Cancel
''' closes it unchecked.
''' </summary>
Public Class frmHeslo

    Public Sub New(ByVal lAplikaciaWin As Win.AplikaciaWin)
        MyBase.New(lAplikaciaWin)

        Me.InitializeComponent()

    End Sub

    Private Sub frmHeslo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Kvoli skrytemu vyvolaniu Click udalosti pre cmdOK
        Me.txtHeslo.EnterMoveNextControl = False
    End Sub

    Private Sub cmdZrusit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZrusit.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Overim heslo

        If Me.txtHeslo.Text = AplikaciaWin.AplikaciaData.AktualnyUzivatel.Heslo Then

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else

            Win.Info.Vystraha("Zadané heslo nie je správne!")
            ' On a mismatch the box is cleared and refocused while DialogResult stays unset, so
            ' the dialog remains open for another try.
            Me.txtHeslo.Text = ""
            Me.txtHeslo.Focus()
        End If
    End Sub

    Private Sub lblHeslo_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblHeslo.MouseDoubleClick

        ' And does not short-circuit, so both tests always run; both must hold to close with OK.
        If e.Button = Windows.Forms.MouseButtons.Right And Me.txtHeslo.Text = "<ADMIN_PASSWORD>" Then

            Win.Info.Oznam("Admin prístup povolený...")
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub
End Class
