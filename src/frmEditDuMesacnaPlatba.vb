' Edit form for a monthly payment record that connects designer-created editors to the fields of
' tDuMesacnaPlatba. The parameterized constructor runs InitializeComponent, then InitProperties,
' which wires text, enum and grid lookups and finally panels. The grid lookups draw their rows
' through EditUnitOfWork. Choosing a main category replaces the subcategory list with one filtered
' to that category.
Imports DomaceUctovnictvo.AplikaciaWinDu

Public Class frmEditDuMesacnaPlatba

    ''' <summary>
    ''' Sets up only the designer controls; InitProperties is never called here, so no field
    ''' bindings exist.
    ''' </summary>
    Public Sub New()

        ' Toto volanie je vyžadované dizajnérom.
        InitializeComponent()

        ' Pridať akýkoľvek iný inicializačný kód po InitializeComponent().
    End Sub
    ''' <summary>
    ''' InitProperties must follow InitializeComponent, because it reads the editor controls that
    ''' InitializeComponent creates.
    ''' </summary>
    Public Sub New(ByVal EDP As ObneDor.Fw.Win.EditDetailParametre)
        MyBase.New(EDP)
        ' Toto volanie je vyžadované dizajnérom.
        InitializeComponent()
        Call InitProperties()
        ' Pridať akýkoľvek iný inicializačný kód po InitializeComponent().
    End Sub

    Private Sub InitProperties()
        'Field bindings
        Call BindXpoTextEdit(Me.BDateEditPlatnostOd, tDuMesacnaPlatba.Fields.PlatnostOd.PropertyName)
        Call BindXpoTextEdit(Me.BDateEditPlatnostDo, tDuMesacnaPlatba.Fields.PlatnostDo.PropertyName)
        Call BindXpoTextEdit(Me.BTextEditPopis, tDuMesacnaPlatba.Fields.Popis.PropertyName)
        Call BindXpoTextEdit(Me.BCalcEditSuma, tDuMesacnaPlatba.Fields.Suma.PropertyName)
        Call BindXpoTextEdit(Me.BSpinEditDenVMesiaci, tDuMesacnaPlatba.Fields.DenVMesiaci.PropertyName)

        'Enum lookup
        Call BindEnumLookup(BLookUpEditTyp, GetType(eTypPlatby), tDuMesacnaPlatba.Fields.Typ.PropertyName)

        'GridLookUp
        Me.BindXpoGridLookup(Me.BGridLookUpEditRodinnyPrislusnik, "MenoPriezvisko", New ObneDor.Fw.Data.XPServerCollectionSourceSun(EditUnitOfWork, GetType(tDuOsoba)), BindProperty(tDuMesacnaPlatba.Fields.RodinnyPrislusnik), New String() {"Meno", "Priezvisko"})
        ' Despite the editor's name, this lookup lists tDuUcet records and writes to the Ucet
        ' field.
        Me.BindXpoGridLookup(Me.BGridLookUpEditTypPlatby, "Nazov", New ObneDor.Fw.Data.XPServerCollectionSourceSun(EditUnitOfWork, GetType(tDuUcet)), BindProperty(tDuMesacnaPlatba.Fields.Ucet), New String() {"Nazov"})
        Me.BindXpoGridLookup(Me.BGridLookUpEditHlavnaKategoria, "Nazov", New ObneDor.Fw.Data.XPServerCollectionSourceSun(EditUnitOfWork, GetType(tDuKategoria)), BindProperty(tDuMesacnaPlatba.Fields.HlavnaKategoria), New String() {"Nazov"})
        ' Starts with every tDuPodKategoria; the main-category handler below narrows this list
        ' later.
        Me.BindXpoGridLookup(Me.BGridLookUpEditPodKategoria, "Nazov", New ObneDor.Fw.Data.XPServerCollectionSourceSun(EditUnitOfWork, GetType(tDuPodKategoria)), BindProperty(tDuMesacnaPlatba.Fields.PodKategoria), New String() {"Nazov"})
        ' The displayed member is Slovom, while the four listed names are passed as a separate
        ' string array.
        Me.BindXpoGridLookup(Me.BGridLookUpEditPozicka, "Slovom", New ObneDor.Fw.Data.XPServerCollectionSourceSun(EditUnitOfWork, GetType(tDuPozicka)), BindProperty(tDuMesacnaPlatba.Fields.Pozicka), New String() {"Nazov", "Komu", "Suma", "Typ"})

        'Panels
        Call InitPanels()
    End Sub

    Private Sub BGridLookUpEditHlavnaKategoria_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles BGridLookUpEditHlavnaKategoria.EditValueChanged
        ' A DBNull or Nothing value leaves the previous subcategory list in place.
        If Not BGridLookUpEditHlavnaKategoria.EditValue Is Nothing AndAlso (Not IsDBNull(BGridLookUpEditHlavnaKategoria.EditValue)) Then
            ' EditValue must hold a tDuKategoria for CType to succeed; for a category whose Oid is
            ' 7, the parameter makes the filter HlavnaKategoria=7.
            Me.BGridLookUpEditPodKategoria.Properties.DataSource = New ObneDor.Fw.Data.XPCollectionSun(EditUnitOfWork, GetType(tDuPodKategoria), DevExpress.Data.Filtering.CriteriaOperator.Parse("HlavnaKategoria=? ", CType(BGridLookUpEditHlavnaKategoria.EditValue, tDuKategoria).Oid))
        End If
    End Sub
End Class
