Imports ObneDor.Fw.Win
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Public Class frmEditDuOsoba
    '- redefinicia konštruktora
    Public Sub New()
        ' This overload skips InitProperties, so Meno and Priezvisko stay unbound to any record.
        MyBase.New()

        'volá Designer
        InitializeComponent()

    End Sub

    '- redefinicia konštruktora
    Public Sub New(ByVal EDP As EditDetailParametre)
        ' InitializeComponent must run first, because InitProperties binds the text edits it
        ' creates.
        MyBase.New(EDP)

        'volá Designer
        InitializeComponent()

        'inicializácia špeciálneho správania
        InitProperties()

    End Sub

    Private Sub InitProperties()

        'bindovanie hodnôt z objektu Xpo do editacných prvkov
        BindXpoTextEdit(BTextEditMeno, "Meno")
        BindXpoTextEdit(BTextEditPriezvisko, "Priezvisko")
        InitPanels()

    End Sub

    Private Sub BTextEditMeno_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTextEditMeno.EditValueChanged

    End Sub

End Class
