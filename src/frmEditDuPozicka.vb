' Edit form that binds each loan field to its editor control and relabels the "Komu" field
' according to the selected loan type. The parameterized constructor sets up the bindings, and the
' label is refreshed on load and on every type change.
Imports ObneDor.Fw.Win
Public Class frmEditDuPozicka
    '--------------------------------------------------------------------------------------------------
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    '--------------------------------------------------------------------------------------------------
    Public Sub New(ByVal EDP As EditDetailParametre)

        ' The base form receives the edit parameters before the designer creates any controls.
        MyBase.New(EDP)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Bindings must come after InitializeComponent so the editor controls already exist. The
        ' parameterless constructor skips this, so it leaves the editors unbound.
        InitProperties()

    End Sub
    '--------------------------------------------------------------------------------------------------
    Private Sub InitProperties()
        BindXpoTextEdit(BTextEditNazov, tDuPozicka.Fields.Nazov.PropertyName)
        BindXpoTextEdit(BTextEditKomu, tDuPozicka.Fields.Komu.PropertyName)
        BindXpoTextEdit(BDateEditZaciatok, tDuPozicka.Fields.DatumZaciatok.PropertyName)
        BindXpoTextEdit(BDateEditKoniec, tDuPozicka.Fields.DatumKoniec.PropertyName)
        ' The type is bound through an enum lookup, and its value drives the label text in
        ' NastavTexty.
        BindEnumLookup(BLookUpEditTyp, GetType(AplikaciaWinDu.eTypPozicky), tDuPozicka.Fields.Typ.PropertyName)
        BindXpoTextEdit(BCalcEditSuma, tDuPozicka.Fields.Suma.PropertyName)
        BindXpoTextEdit(BCalcEditZostatok, tDuPozicka.Fields.Zostatok.PropertyName)

        ' Panels are initialized only after all fields are bound.
        InitPanels()
    End Sub
    '--------------------------------------------------------------------------------------------------
    Private Sub BLookUpEditTyp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BLookUpEditTyp.EditValueChanged
        NastavTexty()
    End Sub
    '--------------------------------------------------------------------------------------------------
    Public Overrides Sub FormLoad()
        MyBase.FormLoad()

        ' This runs after the base load, so the label matches the type shown initially, not only
        ' after a user change.
        NastavTexty()
    End Sub
    '--------------------------------------------------------------------------------------------------
    Private Sub NastavTexty()
        ' Any type value other than Poskytnutá gets the "Od koho" label.
        If BLookUpEditTyp.EditValue = AplikaciaWinDu.eTypPozicky.Poskytnutá Then
            LayoutControlItemKomu.Text = "Komu"
        Else
            LayoutControlItemKomu.Text = "Od koho"
        End If
    End Sub
    '--------------------------------------------------------------------------------------------------
End Class
