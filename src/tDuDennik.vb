' Holds one persisted XPO journal entry: a dated, described income or expense amount linked to an
' account, a person, a loan, a category and subcategory, a monthly payment and a balance record.
' Setters go through SetPropertyValue, so XPO tracks each change. OnLoaded copies the amounts,
' date, balance record and loan into the public ...Pred fields. OnSaving passes the entry to
' DatoveGeneracneFunkcie for balance and loan updates unless AutoOperacia is nonzero, and deleting
' zeroes both amounts first. Alias properties derive direction, year, month and period inside
' criteria, and FieldsClass builds typed criteria operands.
Imports DevExpress.Xpo
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Base
Imports DevExpress.Data.Filtering

Public Class tDuDennik
    Inherits XpoDu
    ''' <summary>
    ''' EditForm and GridForm are Shared, so each holds one form type for the whole class rather
    ''' than one per entry.
    ''' </summary>
    <NonPersistent()> _
    Public Shared EditForm As System.Type
    <NonPersistent()> _
    Public Shared GridForm As System.Type
    ''' <summary>
    ''' Per-instance switch read by OnSaving. At its default 0 the save runs the balance and loan
    ''' updates, and any other value skips both. Being NonPersistent it is never stored, so every
    ''' instance, loaded or new, starts at 0 from this initializer.
    ''' </summary>
    <NonPersistent()> _
    Public AutoOperacia As Integer = 0

    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
        ' A new ValidatorDuDennik is registered through ValidatorGlobal.PridajValidator on every
        ' construction, and whatever that call returns is bound to this entry by InitValidator.
        Me.InitValidator(ValidatorGlobal.PridajValidator(New ValidatorDuDennik))
    End Sub

#Region " Properties "
#Region " Properties declarations "
    Dim _datum As DateTime
    Dim _popis As [String]
    Dim _ZaznamZostatok As tDuZostatok
    Dim _Osoba As tDuOsoba
    Dim _pozicka As tDuPozicka
    Dim _hlavnaKategoria As tDuKategoria
    Dim _MesacnaPlatba As tDuMesacnaPlatba
    Dim _preddefinovana As tDuPreddefinovana
    Dim _podKategoria As tDuPodKategoria
    Dim _prijem As Decimal
    Dim _vydaj As Decimal
    Dim _Ucet As tDuUcet
#End Region

#Region " Persistent properties "
    <ShowInGrid(InGrid.Set), DisplayName("Dátum")> _
    Public Property Datum() As DateTime
        Get
            Return _datum
        End Get
        Set(ByVal value As DateTime)
            ' SetPropertyValue writes the backing field and raises XPO's change notification, so
            ' the new value is stored with the next commit; every setter in this class follows the
            ' same pattern.
            MyBase.SetPropertyValue("Datum", _datum, value)
        End Set
    End Property

    <DisplayName("Popis")> _
    <ShowInGrid(InGrid.Set)> _
    Public Property Popis() As [String]
        Get
            Return _popis
        End Get
        Set(ByVal value As [String])
            MyBase.SetPropertyValue(Of [String])("Popis", _popis, value)
        End Set
    End Property

    ''' <summary>
    ''' Rok, Mesiac and Obdobie are all read through this reference, so they depend on it being set.
    ''' </summary>
    <Association("Zostatok-Dennik"), DisplayName("Zostatok")> _
    Public Property ZaznamZostatok() As tDuZostatok
        Get
            Return _ZaznamZostatok
        End Get
        Set(ByVal value As tDuZostatok)
            MyBase.SetPropertyValue(Of tDuZostatok)("ZaznamZostatok", _ZaznamZostatok, value)
        End Set
    End Property

    ''' <summary>
    ''' Builds a new collection on each read, filtered to the object whose Oid equals
    ''' ZaznamZostatok.Oid, so it holds at most the one linked balance record. ZaznamZostatok must
    ''' be set, because its Oid is read while the criteria are built.
    ''' </summary>
    Public ReadOnly Property Zostatky() As XPCollectionSun(Of tDuZostatok)
        Get
            Return New XPCollectionSun(Of tDuZostatok)(Uow, CriteriaOperator.Parse("  Oid = ? ", ZaznamZostatok.Oid))
        End Get
    End Property

    <DisplayName("Osoba"), ShowInGrid(InGrid.Set)> _
    Public Property Osoba() As tDuOsoba
        Get
            Return _Osoba
        End Get
        Set(ByVal value As tDuOsoba)
            MyBase.SetPropertyValue(Of tDuOsoba)("Osoba", _Osoba, value)
        End Set
    End Property

    <DisplayName("Pôžička"), ShowInGrid(InGrid.Set), Association("Pozicky-Dennik")> _
    Public Property Pozicka() As tDuPozicka
        Get
            Return _pozicka
        End Get
        Set(ByVal value As tDuPozicka)
            MyBase.SetPropertyValue(Of tDuPozicka)("Pozicka", _pozicka, value)
        End Set
    End Property

    <ShowInGrid(InGrid.Set), DisplayName("Kategória")> _
    Public Property HlavnaKategoria() As tDuKategoria
        Get
            Return _hlavnaKategoria
        End Get
        Set(ByVal value As tDuKategoria)
            MyBase.SetPropertyValue(Of tDuKategoria)("HlavnaKategoria", _hlavnaKategoria, value)
        End Set
    End Property

    <DisplayName("Mesačná platba"), ShowInGrid(InGrid.[Hide])> _
    Public Property MesacnaPlatba() As tDuMesacnaPlatba
        Get
            Return _MesacnaPlatba
        End Get
        Set(ByVal value As tDuMesacnaPlatba)
            MyBase.SetPropertyValue(Of tDuMesacnaPlatba)("MesacnaPlatba", _MesacnaPlatba, value)
        End Set
    End Property

    ''' <summary>
    ''' NonPersistent, so the value lives only in memory on this instance and is never stored,
    ''' though the setter still raises change notification.
    ''' </summary>
    <NonPersistent()> _
    Public Property Preddefinovana() As tDuPreddefinovana
        Get
            Return _preddefinovana
        End Get
        Set(ByVal value As tDuPreddefinovana)
            MyBase.SetPropertyValue(Of tDuPreddefinovana)("Preddefinovana", _preddefinovana, value)
        End Set
    End Property

    <ShowInGrid(InGrid.Set), DisplayName("Podkategória")> _
Public Property PodKategoria() As tDuPodKategoria
        Get
            Return _podKategoria
        End Get
        Set(ByVal value As tDuPodKategoria)
            MyBase.SetPropertyValue(Of tDuPodKategoria)("PodKategoria", _podKategoria, value)
        End Set
    End Property

    ''' <summary>
    ''' Prijem and Vydaj are separate amounts, and Pohyb looks only at Prijem when it derives the
    ''' direction.
    ''' </summary>
    <DisplayName("Príjem"), ShowInGrid(InGrid.Set)> _
    Public Property Prijem() As Decimal
        Get
            Return _prijem
        End Get
        Set(ByVal value As Decimal)
            MyBase.SetPropertyValue("Prijem", _prijem, value)
        End Set
    End Property

    <DisplayName("Výdavok"), ShowInGrid(InGrid.Set)> _
    Public Property Vydaj() As Decimal
        Get
            Return _vydaj
        End Get
        Set(ByVal value As Decimal)
            MyBase.SetPropertyValue("Vydaj", _vydaj, value)
        End Set
    End Property

    <DisplayName("Účet"), ShowInGrid(InGrid.Set)> _
    Public Property Ucet() As tDuUcet
        Get
            Return _Ucet
        End Get
        Set(ByVal value As tDuUcet)
            MyBase.SetPropertyValue(Of tDuUcet)("Ucet", _Ucet, value)
        End Set
    End Property

    ''' <summary>
    ''' EvaluateAlias computes iif(Prijem=0,-1,1) and the result is cast to eTypPlatby. Prijem 0
    ''' gives -1 whatever Vydaj holds, and Prijem 250 gives 1. An entry with both amounts at zero,
    ''' as after OnDeleting, therefore reads as -1.
    ''' </summary>
    <ShowInGrid(InGrid.Set), DisplayName("Pohyb"), PersistentAlias("iif(Prijem=0,-1,1)")> _
    Public ReadOnly Property Pohyb() As AplikaciaWinDu.eTypPlatby
        Get
            Return DirectCast(EvaluateAlias("Pohyb"), AplikaciaWinDu.eTypPlatby)
        End Get
    End Property

    ''' <summary>
    ''' Rok and Mesiac come from the linked balance record, not from Datum, so an entry's period
    ''' follows ZaznamZostatok even when Datum falls in another month.
    ''' </summary>
    <DisplayName("Rok"), PersistentAlias("ZaznamZostatok.Rok"), ShowInGrid(InGrid.Set)> _
    Public ReadOnly Property Rok() As Integer
        Get
            Return DirectCast(EvaluateAlias("Rok"), Integer)
        End Get
    End Property

    <DisplayName("Mesiac"), ShowInGrid(InGrid.Set), PersistentAlias("ZaznamZostatok.Mesiac")> _
    Public ReadOnly Property Mesiac() As Integer
        Get
            Return DirectCast(EvaluateAlias("Mesiac"), Integer)
        End Get
    End Property

    ''' <summary>
    ''' Joins the year, a slash and the month left-padded to two digits with '0'. Mesiac 3 gives
    ''' R/03 and Mesiac 11 gives R/11, where R is the year text, so periods within one year order
    ''' correctly as text.
    ''' </summary>
    <DisplayName("Obdobie"), ShowInGrid(InGrid.Set), PersistentAlias("Tostr(ZaznamZostatok.Rok)+'/'+Padleft(Tostr(ZaznamZostatok.Mesiac),2,'0')")> _
    Public ReadOnly Property Obdobie() As String
        Get
            Return DirectCast(EvaluateAlias("Obdobie"), String)
        End Get
    End Property

#End Region
#End Region

#Region "Povodne hodnoty"
    ''' <summary>
    ''' Previous values, taken in OnLoaded and public so code outside the class can compare them
    ''' with the current ones. On an object that was never loaded they keep their defaults: zero
    ''' amounts, DateTime.MinValue and Nothing.
    ''' </summary>
    <NonPersistent()> _
    Public _vydajPred As Decimal
    <NonPersistent()> _
    Public _prijemPred As Decimal
    <NonPersistent()> _
    Public _DatumPred As DateTime
    <NonPersistent()> _
    Public _ZaznamZostatokPred As tDuZostatok
    <NonPersistent()> _
    Public _PozickaPred As tDuPozicka
#End Region

    ''' <summary>
    ''' Popis serves as the text logged for this entry.
    ''' </summary>
    Public Overrides ReadOnly Property LogString() As String
        Get
            Return Popis
        End Get
    End Property

    ''' <summary>
    ''' Base handling runs first and the copies follow, so the snapshot holds the state just read
    ''' from storage before any edit.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        _vydajPred = Vydaj
        _prijemPred = Prijem
        _DatumPred = Datum
        _ZaznamZostatokPred = ZaznamZostatok
        _PozickaPred = Pozicka
    End Sub

    ''' <summary>
    ''' ZapisujZostatky receives the unit of work and this entry, and then AktualizujPozicku
    ''' receives the entry. Both run in that order, after MyBase.OnSaving, and only while
    ''' AutoOperacia is 0.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If AutoOperacia = 0 Then
            DatoveGeneracneFunkcie.ZapisujZostatky(Uow, Me)
            DatoveGeneracneFunkcie.AktualizujPozicku(Me)
        End If
    End Sub

    Protected Overrides Sub OnSaved()
    End Sub

    ''' <summary>
    ''' Zeroing goes through the property setters, so the change is tracked like any edit. The
    ''' deleted entry then carries zero income and expense, and Pohyb evaluates to -1.
    ''' </summary>
    Protected Overrides Sub OnDeleting()
        MyBase.OnDeleting()
        Prijem = Decimal.Zero
        Vydaj = Decimal.Zero
    End Sub

#Region " Fields... "
    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Created on the first read and reused for every later call, because _Fields is Shared.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base FieldsClass. The parameterless constructor serves the root Fields instance.
    ''' The string constructor is what other types' FieldsClass call, with a nested name, when they
    ''' reach this type through a reference.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits XpoDu.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Datum() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Datum"))
            End Get
        End Property

        Public ReadOnly Property Popis() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Popis"))
            End Get
        End Property

        ''' <summary>
        ''' Reference members return the target type's FieldsClass built with this member's nested
        ''' name, so operands for the target's own members can be chained from here. Plain members
        ''' return a single new OperandProperty on each read.
        ''' </summary>
        Public ReadOnly Property ZaznamZostatok() As tDuZostatok.FieldsClass
            Get
                Return New tDuZostatok.FieldsClass(GetNestedName("ZaznamZostatok"))
            End Get
        End Property

        Public ReadOnly Property Zostatky() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Zostatky"))
            End Get
        End Property

        Public ReadOnly Property Osoba() As tDuOsoba.FieldsClass
            Get
                Return New tDuOsoba.FieldsClass(GetNestedName("Osoba"))
            End Get
        End Property

        Public ReadOnly Property Pozicka() As tDuPozicka.FieldsClass
            Get
                Return New tDuPozicka.FieldsClass(GetNestedName("Pozicka"))
            End Get
        End Property

        Public ReadOnly Property HlavnaKategoria() As tDuKategoria.FieldsClass
            Get
                Return New tDuKategoria.FieldsClass(GetNestedName("HlavnaKategoria"))
            End Get
        End Property

        Public ReadOnly Property MesacnaPlatba() As tDuMesacnaPlatba.FieldsClass
            Get
                Return New tDuMesacnaPlatba.FieldsClass(GetNestedName("MesacnaPlatba"))
            End Get
        End Property

        Public ReadOnly Property PodKategoria() As tDuPodKategoria.FieldsClass
            Get
                Return New tDuPodKategoria.FieldsClass(GetNestedName("PodKategoria"))
            End Get
        End Property

        Public ReadOnly Property Prijem() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Prijem"))
            End Get
        End Property

        Public ReadOnly Property Vydaj() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Vydaj"))
            End Get
        End Property

        Public ReadOnly Property Ucet() As tDuUcet.FieldsClass
            Get
                Return New tDuUcet.FieldsClass(GetNestedName("Ucet"))
            End Get
        End Property

        Public ReadOnly Property Pohyb() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Pohyb"))
            End Get
        End Property


        Public ReadOnly Property Rok() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Rok"))
            End Get
        End Property

        Public ReadOnly Property Mesiac() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Mesiac"))
            End Get
        End Property

        Public ReadOnly Property Obdobie() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Obdobie"))
            End Get
        End Property

        Public ReadOnly Property LogString() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("LogString"))
            End Get
        End Property
    End Class
#End Region
End Class
