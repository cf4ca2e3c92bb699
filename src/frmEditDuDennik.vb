' Edits one tDuDennik record. The constructor binds the form's text, date and calc editors and its
' lookups to the record's fields, and each lookup list is drawn from EditUnitOfWork. Choosing a
' HlavnaKategoria reloads the PodKategoria list. Choosing a tDuPreddefinovana on a new record
' copies its values into the record, and the button writes the record back into a
' tDuPreddefinovana. A new tDuPozicka opened from the loan lookup is prefilled from the record.
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Win
Imports ObneDor.Fw.Win.SpolFun
Imports DomaceUctovnictvo.AplikaciaWinDu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Public Class frmEditDuDennik

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' InitProperties must run after InitializeComponent, because it binds controls that
    ''' InitializeComponent creates. The parameterless constructor leaves the controls unbound.
    ''' </summary>
    Public Sub New(ByVal EDP As EditDetailParametre)
        MyBase.New(EDP)
        InitializeComponent()
        InitProperties()
    End Sub

    ''' <summary>
    ''' Casts the base form's EditObject. Nothing passes through as Nothing, and an object of
    ''' another type makes CType throw.
    ''' </summary>
    Public ReadOnly Property EditObjectDennik() As tDuDennik
        Get
            Return CType(EditObject, tDuDennik)
        End Get
    End Property

    Private Sub InitProperties()

        BindXpoTextEdit(BDateEditDatum, tDuDennik.Fields.Datum.PropertyName)
        BindXpoTextEdit(BTextEditPopis, tDuDennik.Fields.Popis.PropertyName)
        BindXpoTextEdit(BCalcEditPrijem, tDuDennik.Fields.Prijem.PropertyName)
        BindXpoTextEdit(BCalcEditVydaj, tDuDennik.Fields.Vydaj.PropertyName)

        ' Each lookup list is built on EditUnitOfWork, so a picked object belongs to the same
        ' session as the edited record. The string array names the columns shown in the dropdown.
        BindXpoLookup(BGridLookUpEditRodinnyPrislusnik, _
                      "MenoPriezvisko", _
                      New XPCollectionSun(EditUnitOfWork, GetType(tDuOsoba)), _
                      BindProperty(tDuDennik.Fields.Osoba), _
                      New String() {"Meno", "Priezvisko"})

        BindXpoLookup(BGridLookUpEditTypPlatby, _
                        "Nazov", _
                        New XPCollectionSun(EditUnitOfWork, GetType(tDuUcet)), _
                        "Ucet!", _
                        New String() {"Nazov"})

        BindXpoLookup(BGridLookUpEditHlavnaKategoria, _
                      "Nazov", _
                      New XPCollectionSun(EditUnitOfWork, GetType(tDuKategoria)), _
                      BindProperty(tDuDennik.Fields.HlavnaKategoria), _
                      New String() {"Nazov"})

        BindXpoLookup(BLookUpEditPodkategoria, _
                     "Nazov", _
                     New XPCollectionSun(EditUnitOfWork, GetType(tDuPodKategoria)), _
                     BindProperty(tDuDennik.Fields.PodKategoria), _
                     New String() {"Nazov"})

        ' Only loans whose Ukoncena is False are offered. The empty SortProperty array leaves the
        ' order to the collection.
        BindXpoLookup(BLookUpEditXnoPozicka, _
                       "Slovom", _
                       New XPCollectionSun(EditUnitOfWork, GetType(tDuPozicka), CriteriaOperator.Parse("[Ukoncena]=?", False), New SortProperty() {}), _
                       BindProperty(tDuDennik.Fields.Pozicka), _
                       New String() {"Nazov", "Komu", "Suma", "Typ"})

        BindXpoLookup(BLookUpEditXnoPreddefinovana, _
                      "Popis", _
                      New XPCollectionSun(EditUnitOfWork, GetType(tDuPreddefinovana)), _
                      "Preddefinovana!", _
                      New String() {"Popis", "Prijem", "Vydaj", "HlavnaKategoria.Nazov"})


        ' TrebaRefreshGridu is set only in OpravaZaznamu mode; for other modes it keeps its value
        ' from the base form.
        If EditMod = EditMod.OpravaZaznamu Then
            TrebaRefreshGridu = True
        End If

        InitPanels()

        ' Both calc editors get the same format string, built from NastavFormatCisla(2).
        Dim Format As String = NastavFormatCisla(2)
        nastavFormat(BCalcEditPrijem, Format, DevExpress.Utils.FormatType.Numeric)
        nastavFormat(BCalcEditVydaj, Format, DevExpress.Utils.FormatType.Numeric)
    End Sub

    ''' <summary>
    ''' When the value is DBNull, the subcategory list is left untouched. When it is Nothing, the
    ''' list and the value are both emptied. Otherwise subcategories are filtered by the chosen
    ''' category's Oid and the first one is selected, so a category with no subcategories leaves
    ''' PodKategoria empty.
    ''' </summary>
    Private Sub BGridLookUpEditHlavnaKategoria_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BGridLookUpEditHlavnaKategoria.EditValueChanged
        Dim PodKategorie As XPCollectionSun
        If Not BGridLookUpEditHlavnaKategoria Is Nothing AndAlso Not IsDBNull(BGridLookUpEditHlavnaKategoria.EditValue) Then

            If Not BGridLookUpEditHlavnaKategoria.EditValue Is Nothing Then
                PodKategorie = New XPCollectionSun(EditUnitOfWork, GetType(tDuPodKategoria), CriteriaOperator.Parse("HlavnaKategoria=? ", CType(BGridLookUpEditHlavnaKategoria.EditValue, tDuKategoria).Oid), New SortProperty() {})
                BLookUpEditPodkategoria.Properties.DataSource = PodKategorie
                If PodKategorie.Count > 0 Then
                    BLookUpEditPodkategoria.EditValue = PodKategorie(0)
                Else
                    BLookUpEditPodkategoria.EditValue = Nothing
                End If
            Else
                BLookUpEditPodkategoria.Properties.DataSource = Nothing
                BLookUpEditPodkategoria.EditValue = Nothing
            End If


        End If
    End Sub

    Public Overrides Sub FormLoad()
        MyBase.FormLoad()
    End Sub

    ''' <summary>
    ''' In OpravaZaznamu mode this returns at once, so picking a template never overwrites an
    ''' existing record. DBNull and Nothing are treated alike: every field is cleared and the
    ''' caption returns to the add text. Otherwise the template's nine values, including the
    ''' template link itself, are copied into the record.
    ''' </summary>
    Private Sub BLookUpEditXnoPreddefinovana_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BLookUpEditXnoPreddefinovana.EditValueChanged
        Dim Pred As tDuPreddefinovana
        If EditMod = EditMod.OpravaZaznamu Then Exit Sub
        If IsDBNull(BLookUpEditXnoPreddefinovana.EditValue) Then
            DennikClear()
            BSimpleButtonDoPreddef.Text = "Pridať do preddefinovaných"
        Else
            If BLookUpEditXnoPreddefinovana.EditValue Is Nothing Then
                DennikClear()
                BSimpleButtonDoPreddef.Text = "Pridať do preddefinovaných"
            Else
                Pred = CType(BLookUpEditXnoPreddefinovana.EditValue, tDuPreddefinovana)
                EditObjectDennik.Preddefinovana = Pred
                EditObjectDennik.Popis = Pred.Popis
                EditObjectDennik.Prijem = Pred.Prijem
                EditObjectDennik.Vydaj = Pred.Vydaj
                EditObjectDennik.HlavnaKategoria = Pred.HlavnaKategoria
                EditObjectDennik.PodKategoria = Pred.PodKategoria
                EditObjectDennik.Osoba = Pred.Osoba
                EditObjectDennik.Pozicka = Pred.Pozicka
                EditObjectDennik.Ucet = Pred.Ucet
                BSimpleButtonDoPreddef.Text = "Aktualizovať preddefinovanú platbu"
            End If
        End If
    End Sub

    ''' <summary>
    ''' A record that is already linked refills its template. Otherwise a new template is created in
    ''' the same unit of work, which must be a UnitOfWorkDu or CType throws. The new template is
    ''' added to the lookup's collection so it becomes selectable, and then it is linked.
    ''' </summary>
    Private Sub BSimpleButtonDoPreddef_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BSimpleButtonDoPreddef.Click
        Dim Pred As tDuPreddefinovana
        If Not EditObjectDennik.Preddefinovana Is Nothing Then
            Pred = EditObjectDennik.Preddefinovana
            Pred.NaplnZDennika(EditObjectDennik)
        Else
            Pred = New tDuPreddefinovana(CType(EditUnitOfWork, UnitOfWorkDu))
            Pred.NaplnZDennika(EditObjectDennik)
            CType(BLookUpEditXnoPreddefinovana.Properties.DataSource, XPCollectionSun).Add(Pred)
            EditObjectDennik.Preddefinovana = Pred
        End If
        ' Commits the pending binding edit on EditCollection's currency manager after the template
        ' has been filled.
        BindingContext.Item(EditCollection).EndCurrentEdit()
        BSimpleButtonDoPreddef.Text = "Aktualizovať preddefinovanú platbu"
    End Sub

    ''' <summary>
    ''' Resets the record to an empty Popis, zero amounts and no references, including the template
    ''' link.
    ''' </summary>
    Private Sub DennikClear()
        EditObjectDennik.Preddefinovana = Nothing
        EditObjectDennik.Popis = ""
        EditObjectDennik.Prijem = 0
        EditObjectDennik.Vydaj = 0
        EditObjectDennik.HlavnaKategoria = Nothing
        EditObjectDennik.PodKategoria = Nothing
        EditObjectDennik.Osoba = Nothing
        EditObjectDennik.Pozicka = Nothing
        EditObjectDennik.Ucet = Nothing
    End Sub

    ''' <summary>
    ''' Applies only when the loan form opens for a new loan, and that form must be a
    ''' frmEditDuPozicka. The loan takes its start date and name from this record. A nonzero Prijem
    ''' gives Prijatá; otherwise it is Poskytnutá, so Prijem 0 with Vydaj 50 and Prijem 0 with Vydaj
    ''' 0 both give Poskytnutá.
    ''' </summary>
    Private Sub BLookUpEditXnoPozicka_BeforeEditFormShowDialog(ByRef EditForm As _frmEditDetail) Handles BLookUpEditXnoPozicka.BeforeEditFormShowDialog
        If EditForm.EditMod = EditMod.NovyZaznam Then
            Dim EditFormEx As frmEditDuPozicka = CType(EditForm, frmEditDuPozicka)
            Dim Pozicka As tDuPozicka = CType(EditFormEx.EditObject, tDuPozicka)
            Pozicka.DatumZaciatok = EditObjectDennik.Datum
            Pozicka.Nazov = EditObjectDennik.Popis
            If EditObjectDennik.Prijem <> 0 Then
                Pozicka.Typ = eTypPozicky.Prijatá
            Else
                Pozicka.Typ = eTypPozicky.Poskytnutá
            End If
        End If
    End Sub
End Class
