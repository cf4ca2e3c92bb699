Imports ObneDor.Fw.Win.AplikaciaWin

Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblCopyright.Text = My.Application.Info.Copyright
        ' Shows the project version next to a date derived from the running executable's path.
        Me.lblVerzia.Text = String.Format("Verzia: {0} z dátumu: {1}", Verzia.Projekt(), ObneDor.Fw.Base.Subory.ProgramVerziaDatum(Application.ExecutablePath))

    End Sub

    Private Sub lnkMail_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkMail.LinkClicked
        ' The visible text becomes the mailto target, so it must be a bare address.
        System.Diagnostics.Process.Start(String.Format("mailto:{0}", Me.lnkMail.Text))
    End Sub

    Private Sub lnkWeb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked
        System.Diagnostics.Process.Start(String.Format("http://{0}", Me.lnkWeb.Text))
    End Sub

    Private Sub PictureEditObneDor_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureEditObneDor.MouseDoubleClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Deliberate test error on right double-click; nothing here catches it.
            Throw New System.Exception("Testovacia chyba!")
        End If
    End Sub
End Class
