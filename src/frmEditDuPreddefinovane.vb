''' <summary>
''' Edit form for a tDuPreddefinovana record. The parameterised constructor runs the base setup,
''' builds the designer controls, then binds editors to the record's Popis, Prijem and Vydaj fields.
''' It also fills lookup editors from collections read through the form's EditUnitOfWork. Choosing a
''' main category rebuilds the subcategory list from subcategories of that category.
''' </summary>
Public Class frmEditDuPreddefinovane

    Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal EDP As ObneDor.Fw.Win.EditDetailParametre)
        MyBase.new(EDP)

        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
        ' Must come after InitializeComponent, because it binds controls that call creates; the
        ' parameterless constructor skips it, so nothing is bound there.
        InitProperties()
    End Sub

    Public ReadOnly Property EditObjectPreddefinovana() As tDuPreddefinovana
        Get
            ' Throws if EditObject holds an object of another type; Nothing passes through as
            ' Nothing.
            Return CType(Me.EditObject, tDuPreddefinovana)
        End Get
    End Property

    Private Sub InitProperties()
        BindXpoTextEdit(BTextEditPopis, tDuPreddefinovana.Fields.Popis.PropertyName)
        BindXpoTextEdit(BCalcEditPrijem, tDuPreddefinovana.Fields.Prijem.PropertyName)
        BindXpoTextEdit(BCalcEditVydaj, tDuPreddefinovana.Fields.Vydaj.PropertyName)

        BindXpoLookup(Me.BGridLookUpEditRodinnyPrislusnik, "MenoPriezvisko", _
                     New ObneDor.Fw.Data.XPCollectionSun(Me.EditUnitOfWork, GetType(tDuOsoba)), _
                     BindProperty(tDuPreddefinovana.Fields.Osoba), _
                     New String() {"Meno", "Priezvisko"})


        ' Unlike the other lookups, the bound member is given here as a literal string rather than
        ' through BindProperty.
        BindXpoLookup(BGridLookUpEditTypPlatby, "Nazov", _
                     New ObneDor.Fw.Data.XPCollectionSun(Me.EditUnitOfWork, GetType(tDuUcet)), _
                     "Ucet!", _
                     New String() {"Nazov"})

        BindXpoLookup(BGridLookUpEditHlavnaKategoria, "Nazov", _
                     New ObneDor.Fw.Data.XPCollectionSun(Me.EditUnitOfWork, GetType(tDuKategoria)), _
                     BindProperty(tDuPreddefinovana.Fields.HlavnaKategoria), _
                     New String() {"Nazov"})

        ' Starts with every subcategory; the EditValueChanged handler below replaces this source
        ' once a main category is chosen.
        BindXpoLookup(BLookUpEditPodkategoria, "Nazov", _
             New ObneDor.Fw.Data.XPCollectionSun(Me.EditUnitOfWork, GetType(tDuPodKategoria)), _
             BindProperty(tDuPreddefinovana.Fields.PodKategoria), _
             New String() {"Nazov"})

        ' Only tDuPozicka rows whose Ukoncena is False are loaded into this list.
        BindXpoLookup(BLookUpEditXnoPozicka, "Slovom", _
                    New ObneDor.Fw.Data.XPCollectionSun(Me.EditUnitOfWork, GetType(tDuPozicka), _
                                                           DevExpress.Data.Filtering.CriteriaOperator.Parse("[Ukoncena]=?", False)), _
                    BindProperty(tDuPreddefinovana.Fields.Pozicka), _
                    New String() {"Nazov", "Komu", "Suma", "Typ"})

        InitPanels()
    End Sub

    Private Sub BGridLookUpEditHlavnaKategoria_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGridLookUpEditHlavnaKategoria.EditValueChanged
        ' A DBNull value leaves the current subcategory source unchanged, while Nothing clears it
        ' below.
        If Not Me.BGridLookUpEditHlavnaKategoria Is Nothing AndAlso Not IsDBNull(Me.BGridLookUpEditHlavnaKategoria.EditValue) Then
            If Not Me.BGridLookUpEditHlavnaKategoria.EditValue Is Nothing Then
                ' Filters on the selected category's Oid; a category with Oid 5 limits the list to
                ' subcategories whose HlavnaKategoria is 5.
                Me.BLookUpEditPodkategoria.Properties.DataSource = _
                    New ObneDor.Fw.Data.XPCollectionSun(Me.EditUnitOfWork, GetType(tDuPodKategoria), _
                                                        DevExpress.Data.Filtering.CriteriaOperator.Parse("HlavnaKategoria=? ", _
                                                                                                         CType(Me.BGridLookUpEditHlavnaKategoria.EditValue, tDuKategoria).Oid))
            Else
                Me.BLookUpEditPodkategoria.Properties.DataSource = Nothing
            End If
        End If
    End Sub

End Class
