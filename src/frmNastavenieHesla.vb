''' <summary>
''' Lets the current user change or remove their password. On load, the old-password field is
''' disabled when no password is set. OK checks the old password, then requires both new entries to
''' match, then stores the new value, saves the user and commits its session. An empty new password
''' switches password protection off.
''' </summary>
Public Class frmNastavenieHesla
    Inherits ObneDor.Fw.Win.bXtraForm

    Public Sub New(lAplikaciaWin As ObneDor.Fw.Win.AplikaciaWin)
        MyBase.New(lAplikaciaWin)

        InitializeComponent()
    End Sub

    Private Sub frmNastavenieHesla_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        If String.IsNullOrEmpty(AplikaciaWin.AplikaciaData.AktualnyUzivatel.Heslo) Then
            'ak heslo nie je zadane, tak nemusi byt vyplnene
            lblPovodne.Enabled = False
            txtPovodne.Enabled = False
        End If

    End Sub

    Private Sub cmdZrusit_Click(sender As System.Object, e As System.EventArgs) Handles cmdZrusit.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        ' With no password set, the disabled field stays empty, and VB's <> treats Nothing as an
        ' empty string, so this check then passes.
        If txtPovodne.Text <> AplikaciaWin.AplikaciaData.AktualnyUzivatel.Heslo Then
            ObneDor.Fw.Win.Info.Vystraha("Zadané pôvodné heslo nie je správne!")
            txtPovodne.Focus()
            Exit Sub
        End If

        If txtNove1.Text <> txtNove2.Text Then
            ObneDor.Fw.Win.Info.Vystraha("Zadané nové a zopakované heslo nie sú rovnaké!")
            txtNove1.Text = ""
            txtNove2.Text = ""
            txtNove1.Focus()
            Exit Sub
        End If

        AplikaciaWin.AplikaciaData.AktualnyUzivatel.Heslo = txtNove1.Text
        AplikaciaWin.AplikaciaData.AktualnyUzivatel.Save()
        AplikaciaWin.AplikaciaData.AktualnyUzivatel.Session.CommitTransaction()


        ' Both boxes left empty pass the match check, which clears the password.
        If String.IsNullOrEmpty(txtNove1.Text) Then
            ObneDor.Fw.Win.Info.Oznam("Zabezpečenie programu heslom je vypnuté.")
        Else
            ObneDor.Fw.Win.Info.Oznam("Zabezpečenie programu heslom je zapnuté.")
        End If
        Me.Close()
    End Sub


End Class
