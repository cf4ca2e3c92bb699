' Declares five persistent classes, each deriving from XpoDu and created on a UnitOfWorkDu
' session, that store names, amounts, dates and references to one another. tDuPreddefinovana
' points at a loan record, an account, a category and a subcategory, and NaplnZDennika fills it
' from a tDuDennik entry. tDuPozicka and tDuZostatok each expose a collection of tDuDennik entries
' through a named association. Several read-only values are PersistentAlias expressions: XPO can
' use them inside criteria, and EvaluateAlias computes them in memory from the loaded fields.
' Every class repeats one pattern: a backing field with a setter through SetPropertyValue, a
' LogString override, and a lazily created shared FieldsClass that builds typed criteria operands,
' nesting into the FieldsClass of referenced types to form dotted paths.
Imports ObneDor.Fw.Data
Imports DevExpress.Xpo

''' <summary>
''' Persistent subcategory holding a name and a link to its parent tDuKategoria. The link is one end
''' of the "hlavna-pod" association, and XPO pairs it with the member on tDuKategoria that carries
''' the same association name.
''' </summary>
Public Class tDuPodKategoria
    Inherits XpoDu
    ''' <summary>
    ''' The session is passed straight to the base constructor, so every instance is bound to a unit
    ''' of work from the moment it is created.
    ''' </summary>
    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Shared Type slots, so there is one value per class rather than one per object; they sit
    ''' outside the stored columns.
    ''' </summary>
    <NonPersistent()> Public Shared EditForm As Type
    <NonPersistent()> Public Shared GridForm As Type


    Private _nazov As String
    <DisplayName("Názov")> _
    Public Property Nazov() As String
        Get
            Return _nazov
        End Get
        Set(ByVal Value As String)
            ' Assigns through SetPropertyValue with the property name, old field and new value
            ' instead of writing _nazov directly, so the base class sees the change; a direct
            ' field write would bypass it.
            SetPropertyValue("Nazov", _nazov, Value)
        End Set
    End Property

    Private _HlavnaKategoria As tDuKategoria
    <ShowInGrid(), _
       DisplayName("Kategória"), _
       Association("hlavna-pod")> _
    Public Property HlavnaKategoria() As tDuKategoria
        Get
            Return _HlavnaKategoria
        End Get
        Set(ByVal Value As tDuKategoria)
            SetPropertyValue(Of tDuKategoria)("HlavnaKategoria", _HlavnaKategoria, Value)
        End Set
    End Property

    ''' <summary>
    ''' Returns Nazov unchanged, so a subcategory that was never named gives Nothing here, not an
    ''' empty string.
    ''' </summary>
    Public Overrides ReadOnly Property LogString() As String
        Get
            Return Nazov
        End Get
    End Property

    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Built on first read and then reused for every later call. Shadows hides the base class's
    ''' Fields, so code that reads tDuPodKategoria.Fields gets this typed FieldsClass with this
    ''' class's operands.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


    ''' <summary>
    ''' Produces criteria operands by property name. The parameterless constructor is used for the
    ''' root Fields instance; the string constructor carries a path prefix that GetNestedName
    ''' combines with each name, so a FieldsClass reached through a reference yields dotted paths
    ''' rather than bare names.
    ''' </summary>
    Public Class FieldsClass
        Inherits XpoDu.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property EditForm() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("EditForm"))
            End Get
        End Property
        Public ReadOnly Property GridForm() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("GridForm"))
            End Get
        End Property
        Public ReadOnly Property Nazov() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Nazov"))
            End Get
        End Property
        ''' <summary>
        ''' Returns tDuKategoria's FieldsClass instead of a plain operand, so a criterion can
        ''' continue into any operand that class exposes, giving a path that starts with
        ''' HlavnaKategoria.
        ''' </summary>
        Public ReadOnly Property HlavnaKategoria() As tDuKategoria.FieldsClass
            Get
                Return New tDuKategoria.FieldsClass(Me.GetNestedName("HlavnaKategoria"))
            End Get
        End Property
        Public ReadOnly Property LogString() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("LogString"))
            End Get
        End Property
    End Class

End Class


''' <summary>
''' Persistent record with a name, a counterparty text, an original amount (Suma), a remaining
''' amount (Zostatok), start and due dates and a kind. Ukoncena and Splatene are derived only from
''' the two amounts, and tDuDennik entries attach to it through the "Pozicky-Dennik" association.
''' </summary>
Public Class tDuPozicka
    Inherits XpoDu

    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
        ' Each construction builds a new ValidatorDuPozicka, passes it to
        ' ValidatorGlobal.PridajValidator and hands that call's result to InitValidator. It runs
        ' after MyBase.New, so the object is already bound to its session when the validator is
        ' attached.
        Me.InitValidator(ValidatorGlobal.PridajValidator(New ValidatorDuPozicka))
    End Sub

    <NonPersistent()> Public Shared EditForm As Type
    <NonPersistent()> Public Shared GridForm As Type


    Private _nazov As String
    <DisplayName("Názov"), _
     ShowInGrid()> _
    Public Property Nazov() As String
        Get
            Return _nazov
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Nazov", _nazov, Value)
        End Set
    End Property

    Private _komu As String
    <DisplayName("Od koho/Komu"), _
    ShowInGrid()> _
    Public Property Komu() As String
        Get
            Return _komu
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Komu", _komu, Value)
        End Set
    End Property

    ''' <summary>
    ''' Decimal defaults to 0, so a new record starts with Suma 0 until it is set; Ukoncena depends
    ''' on that.
    ''' </summary>
    Private _suma As Decimal
    <ShowInGrid(), _
     DisplayName("Suma")> _
       Public Property Suma() As Decimal
        Get
            Return _suma
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("Suma", _suma, Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored on its own and never recalculated in this class. Ukoncena and Splatene both read it,
    ''' so whatever code changes the amounts must keep this value in step with Suma.
    ''' </summary>
    Private _Zostatok As Decimal
    <ShowInGrid(), _
     DisplayName("Zostatok")> _
       Public Property Zostatok() As Decimal
        Get
            Return _Zostatok
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("Zostatok", _Zostatok, Value)
        End Set
    End Property

    ''' <summary>
    ''' DateTime is a value type, so an unset start date holds DateTime.MinValue rather than
    ''' Nothing. The same holds for DatumKoniec.
    ''' </summary>
    Private _datumZaciatok As DateTime
    <DisplayName("Dátum"), _
     ShowInGrid()> _
       Public Property DatumZaciatok() As DateTime
        Get
            Return _datumZaciatok
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("DatumZaciatok", _datumZaciatok, Value)
        End Set
    End Property

    Private _datumKoniec As DateTime
    <DisplayName("Splatná"), _
     ShowInGrid()> _
       Public Property DatumKoniec() As DateTime
        Get
            Return _datumKoniec
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("DatumKoniec", _datumKoniec, Value)
        End Set
    End Property


    ''' <summary>
    ''' Stored as the enum value; Slovom prints it through String.Format, which shows the member
    ''' name when the value matches a defined member.
    ''' </summary>
    Private _typ As AplikaciaWinDu.eTypPozicky
    <ShowInGrid(), _
    DisplayName("Druh")> _
      Public Property Typ() As AplikaciaWinDu.eTypPozicky
        Get
            Return _typ
        End Get
        Set(ByVal Value As AplikaciaWinDu.eTypPozicky)
            SetPropertyValue(Of AplikaciaWinDu.eTypPozicky)("Typ", _typ, Value)
        End Set
    End Property


    ''' <summary>
    ''' True only when nothing remains and the original amount is nonzero. Example: Suma 500,
    ''' Zostatok 0 gives True; Suma 500, Zostatok 120 gives False; a fresh record with Suma 0 and
    ''' Zostatok 0 gives False, because the Suma&lt;&gt;0 term keeps empty records from counting as
    ''' finished.
    ''' </summary>
    <DisplayName("Ukončená"), _
  ShowInGrid(), _
  PersistentAlias("Zostatok=0 and Suma<>0")> _
    Public ReadOnly Property Ukoncena() As Boolean
        Get
            ' EvaluateAlias computes the alias expression in memory from the loaded field values,
            ' and DirectCast unboxes the result to Boolean.
            Return DirectCast(Me.EvaluateAlias("Ukoncena"), Boolean)
        End Get
    End Property

    ''' <summary>
    ''' Amount already paid off, computed as Suma minus Zostatok. Example: Suma 500, Zostatok 120
    ''' gives 380. If Zostatok exceeds Suma the result is negative; nothing here prevents that.
    ''' </summary>
    <DisplayName("Splatené"), _
    ShowInGrid(), _
    PersistentAlias("Suma-Zostatok")> _
    Public ReadOnly Property Splatene() As Decimal
        Get
            Return DirectCast(Me.EvaluateAlias("Splatene"), Decimal)
        End Get
    End Property

    ''' <summary>
    ''' NonPersistent, so it has no column and is rebuilt on every read. Format: name, kind in
    ''' parentheses, a dash, counterparty, then Zostatok formatted by {3:C} with the current
    ''' culture's currency symbol and decimals. Because it is not an alias, it cannot be evaluated
    ''' inside database criteria the way Ukoncena can.
    ''' </summary>
    <DisplayName("Celý názov"), _
       NonPersistent, ShowInGrid()> _
     Public ReadOnly Property Slovom() As String
        Get
            Return String.Format("{0} ({1}) - {2} {3:C}", Nazov, Typ, Komu, Zostatok)
        End Get
    End Property


    ''' <summary>
    ''' The collection end of "Pozicky-Dennik"; tDuDennik must carry a reference marked with the
    ''' same association name for XPO to fill it. Unlike tDuZostatok.DennikPolozky it has no
    ''' Aggregated attribute.
    ''' </summary>
    <Association("Pozicky-Dennik", GetType(tDuDennik))> _
    Public Overridable ReadOnly Property DennikPolozky() As XPCollectionSun
        Get
            ' GetCollection loads the associated tDuDennik objects by the property name given; the
            ' DirectCast requires the returned collection to be an XPCollectionSun.
            Return DirectCast(GetCollection("DennikPolozky"), XPCollectionSun)
        End Get
    End Property

    Public Overrides ReadOnly Property LogString() As String
        Get
            ' String.Format turns a Nothing Nazov into an empty string, unlike
            ' tDuPodKategoria.LogString, which returns Nothing as is.
            Return String.Format("{0}", Nazov)
        End Get
    End Property


    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Same lazy pattern as the other classes: built once on first read, then shared by all
    ''' callers.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


    ''' <summary>
    ''' Operands for each loan property. Ukoncena and Splatene point at the PersistentAlias members,
    ''' so XPO expands criteria that use them into the Zostatok and Suma expressions; Slovom has no
    ''' operand here.
    ''' </summary>
    Public Class FieldsClass
        Inherits XpoDu.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        
        Public ReadOnly Property Nazov() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Nazov"))
            End Get
        End Property
        Public ReadOnly Property Komu() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Komu"))
            End Get
        End Property
        Public ReadOnly Property Suma() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Suma"))
            End Get
        End Property
        Public ReadOnly Property Zostatok() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Zostatok"))
            End Get
        End Property

        Public ReadOnly Property DatumZaciatok() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("DatumZaciatok"))
            End Get
        End Property

        Public ReadOnly Property DatumKoniec() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("DatumKoniec"))
            End Get
        End Property

        Public ReadOnly Property Typ() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Typ"))
            End Get
        End Property
        Public ReadOnly Property Ukoncena() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Ukoncena"))
            End Get
        End Property
        Public ReadOnly Property Splatene() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Splatene"))
            End Get
        End Property
        ''' <summary>
        ''' Returned as a plain operand rather than a nested FieldsClass, so paths cannot continue
        ''' into tDuDennik members from here.
        ''' </summary>
        Public ReadOnly Property DennikPolozky() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("DennikPolozky"))
            End Get
        End Property
        Public ReadOnly Property LogString() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("LogString"))
            End Get
        End Property

    End Class
End Class

''' <summary>
''' Stored template of an entry: description, income and expense amounts, and references to a
''' person, loan record, category, subcategory and account. NaplnZDennika copies these values from
''' an existing tDuDennik.
''' </summary>
Public Class tDuPreddefinovana
    Inherits XpoDu

    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
    End Sub

    <NonPersistent()> Public Shared EditForm As Type
    <NonPersistent()> Public Shared GridForm As Type

    Private _popis As String
    <ShowInGrid(), _
     DisplayName("Popis")> _
      Public Property Popis() As String
        Get
            Return _popis
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Popis", _popis, Value)
        End Set
    End Property

    Private _Osoba As tDuOsoba
    <DisplayName("Osoba"), _
    ShowInGrid()> _
    Public Property Osoba() As tDuOsoba
        Get
            Return _Osoba
        End Get
        Set(ByVal Value As tDuOsoba)
            SetPropertyValue("Osoba", _Osoba, Value)
        End Set
    End Property

    ''' <summary>
    ''' Plain reference with no Association attribute, so tDuPozicka needs no matching collection
    ''' for it.
    ''' </summary>
    Private _pozicka As tDuPozicka
    <DisplayName("Pôžička"), _
     ShowInGrid()> _
    Public Property Pozicka() As tDuPozicka
        Get
            Return _pozicka
        End Get
        Set(ByVal Value As tDuPozicka)
            SetPropertyValue("Pozicka", _pozicka, Value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike tDuPodKategoria.HlavnaKategoria, this reference carries no Association attribute, so
    ''' tDuKategoria needs no member that pairs with it.
    ''' </summary>
    Private _hlavnaKategoria As tDuKategoria
    <ShowInGrid(), _
     DisplayName("Kategória")> _
    Public Property HlavnaKategoria() As tDuKategoria
        Get
            Return _hlavnaKategoria
        End Get
        Set(ByVal Value As tDuKategoria)
            SetPropertyValue("HlavnaKategoria", _hlavnaKategoria, Value)
        End Set
    End Property

    ''' <summary>
    ''' Set independently of HlavnaKategoria; nothing in this class checks that the subcategory's
    ''' own HlavnaKategoria matches the one stored here.
    ''' </summary>
    Private _podKategoria As tDuPodKategoria
    <ShowInGrid(), _
     DisplayName("Podkategória")> _
    Public Property PodKategoria() As tDuPodKategoria
        Get
            Return _podKategoria
        End Get
        Set(ByVal Value As tDuPodKategoria)
            SetPropertyValue("PodKategoria", _podKategoria, Value)
        End Set
    End Property

    ''' <summary>
    ''' Prijem and Vydaj are separate stored amounts, and nothing here stops both from being nonzero
    ''' at once.
    ''' </summary>
    Private _prijem As Decimal
    <DisplayName("Príjem"), _
     ShowInGrid()> _
    Public Property Prijem() As Decimal
        Get
            Return _prijem
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("Prijem", _prijem, Value)
        End Set
    End Property

    Private _vydaj As Decimal
    <ShowInGrid(), _
     DisplayName("Výdavok")> _
    Public Property Vydaj() As Decimal
        Get
            Return _vydaj
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("Vydaj", _vydaj, Value)
        End Set
    End Property


    Private _Ucet As tDuUcet
    <ShowInGrid(), _
    DisplayName("Účet")> _
    Public Property Ucet() As tDuUcet
        Get
            Return _Ucet
        End Get
        Set(ByVal Value As tDuUcet)
            SetPropertyValue("Ucet", _Ucet, Value)
        End Set
    End Property

    Public Overrides ReadOnly Property LogString() As String
        Get
            Return Popis
        End Get
    End Property

    ''' <summary>
    ''' Copies eight values from a tDuDennik entry onto this template, each through its property
    ''' setter, so every change passes through SetPropertyValue. References are copied, not cloned:
    ''' afterwards the template points at the same person, loan, category, subcategory and account
    ''' objects as the entry. A Nothing argument raises NullReferenceException on the first
    ''' assignment; Nothing values inside the entry are copied as Nothing.
    ''' </summary>
    Public Sub NaplnZDennika(ByVal EditObjectDennik As tDuDennik)
        Popis = EditObjectDennik.Popis
        Prijem = EditObjectDennik.Prijem
        Vydaj = EditObjectDennik.Vydaj
        HlavnaKategoria = EditObjectDennik.HlavnaKategoria
        PodKategoria = EditObjectDennik.PodKategoria
        Osoba = EditObjectDennik.Osoba
        Pozicka = EditObjectDennik.Pozicka
        Ucet = EditObjectDennik.Ucet
    End Sub

    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Lazily built shared FieldsClass, reused after the first read.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


    ''' <summary>
    ''' Reference properties return the referenced type's FieldsClass, so operands chain into dotted
    ''' paths. Example: Fields.Pozicka.Zostatok produces an operand for "Pozicka.Zostatok", letting
    ''' a criterion filter templates by their loan record's remaining amount.
    ''' </summary>
    Public Class FieldsClass
        Inherits XpoDu.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Popis() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Popis"))
            End Get
        End Property
        Public ReadOnly Property Osoba() As tDuOsoba.FieldsClass
            Get
                Return New tDuOsoba.FieldsClass(Me.GetNestedName("Osoba"))
            End Get
        End Property
        ''' <summary>
        ''' Nesting into tDuPozicka.FieldsClass also exposes that class's alias operands, such as
        ''' Ukoncena, under the Pozicka prefix.
        ''' </summary>
        Public ReadOnly Property Pozicka() As tDuPozicka.FieldsClass
            Get
                Return New tDuPozicka.FieldsClass(Me.GetNestedName("Pozicka"))
            End Get
        End Property
        Public ReadOnly Property HlavnaKategoria() As tDuKategoria.FieldsClass
            Get
                Return New tDuKategoria.FieldsClass(Me.GetNestedName("HlavnaKategoria"))
            End Get
        End Property
        Public ReadOnly Property PodKategoria() As tDuPodKategoria.FieldsClass
            Get
                Return New tDuPodKategoria.FieldsClass(Me.GetNestedName("PodKategoria"))
            End Get
        End Property
        Public ReadOnly Property Prijem() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Prijem"))
            End Get
        End Property
        Public ReadOnly Property Vydaj() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Vydaj"))
            End Get
        End Property
        Public ReadOnly Property Ucet() As tDuUcet.FieldsClass
            Get
                Return New tDuUcet.FieldsClass(Me.GetNestedName("Ucet"))
            End Get
        End Property
        Public ReadOnly Property LogString() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("LogString"))
            End Get
        End Property

    End Class
End Class


''' <summary>
''' Persistent account record holding only a name; tDuPreddefinovana.Ucet refers to it.
''' </summary>
Public Class tDuUcet
    Inherits XpoDu

    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
    End Sub

    <NonPersistent()> Public Shared EditForm As Type
    <NonPersistent()> Public Shared GridForm As Type

    Private _nazov As String
    <ShowInGrid(), _
     DisplayName("Názov")> _
    Public Property Nazov() As String
        Get
            Return _nazov
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Nazov", _nazov, Value)
        End Set
    End Property

    ''' <summary>
    ''' Returns Nazov unchanged, so an unnamed account gives Nothing.
    ''' </summary>
    Public Overrides ReadOnly Property LogString() As String
        Get
            Return Nazov
        End Get
    End Property


    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Same lazy, shared FieldsClass pattern as the other classes.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


    Public Class FieldsClass
        Inherits XpoDu.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property EditForm() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("EditForm"))
            End Get
        End Property
        Public ReadOnly Property GridForm() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("GridForm"))
            End Get
        End Property
        Public ReadOnly Property Nazov() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Nazov"))
            End Get
        End Property
        Public ReadOnly Property LogString() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("LogString"))
            End Get
        End Property
    End Class

End Class

''' <summary>
''' Persistent period summary: a date, a description, period totals Prijem and Vydaj, accumulated
''' totals, a stored Zostatok, the period as Rok and Mesiac plus a text name, and an IDZostatku
''' number. Rozdiel and Obdobie are derived, and it owns its tDuDennik entries through an aggregated
''' association.
''' </summary>
Public Class tDuZostatok
    Inherits XpoDu

    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
        ' Same pattern as tDuPozicka: a new ValidatorDuZostatok goes through
        ' ValidatorGlobal.PridajValidator and the result is handed to InitValidator after the
        ' session is bound.
        Me.InitValidator(ValidatorGlobal.PridajValidator(New ValidatorDuZostatok))
    End Sub


    <NonPersistent()> Public Shared EditForm As Type
    <NonPersistent()> Public Shared GridForm As Type

    Private _datum As DateTime
    ''' <summary>
    ''' Passes InGrid.None to ShowInGrid, unlike the parameterless ShowInGrid used on most other
    ''' properties.
    ''' </summary>
    <ShowInGrid(InGrid.None), _
     DisplayName("Dátum")> _
    Public Property Datum() As DateTime
        Get
            Return _datum
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("Datum", _datum, Value)
        End Set
    End Property

    Private _popis As String
    Public Property Popis() As String
        Get
            Return _popis
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Popis", _popis, Value)
        End Set
    End Property


    ''' <summary>
    ''' Aggregated, so XPO treats the tDuDennik entries as parts of this object: deleting the
    ''' summary deletes them too. The loan record's collection lacks this attribute, so a tDuDennik
    ''' can belong to both while only this side owns it.
    ''' </summary>
    <Aggregated(), _
    Association("Zostatok-Dennik", GetType(tDuDennik))> _
    Public Overridable ReadOnly Property DennikPolozky() As XPCollectionSun
        Get
            Return DirectCast(GetCollection("DennikPolozky"), XPCollectionSun)
        End Get
    End Property

    Private _prijem As Decimal
    <DisplayName("Príjmy"), _
     ShowInGrid()> _
    Public Property Prijem() As Decimal
        Get
            Return _prijem
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("Prijem", _prijem, Value)
        End Set
    End Property

    Private _vydaj As Decimal
    <DisplayName("Výdavky"), _
     ShowInGrid()> _
    Public Property Vydaj() As Decimal
        Get
            Return _vydaj
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("Vydaj", _vydaj, Value)
        End Set
    End Property

    ''' <summary>
    ''' Plain stored value; nothing in this class adds Prijem to it, so the code that fills a period
    ''' must supply the accumulated figure. The same holds for ZostatokVydaj.
    ''' </summary>
    Private _zostatokPrijem As Decimal
    <DisplayName("Príjmy narastajúce"), _
         ShowInGrid()> _
    Public Property ZostatokPrijem() As Decimal
        Get
            Return _zostatokPrijem
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("ZostatokPrijem", _zostatokPrijem, Value)
        End Set
    End Property

    Private _zostatokVydaj As Decimal
    <DisplayName("Výdavky narastajúce"), _
     ShowInGrid()> _
    Public Property ZostatokVydaj() As Decimal
        Get
            Return _zostatokVydaj
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("ZostatokVydaj", _zostatokVydaj, Value)
        End Set
    End Property

    ''' <summary>
    ''' Period difference, Prijem minus Vydaj. Example: Prijem 1200, Vydaj 800 gives 400; Vydaj 900
    ''' against Prijem 600 gives -300.
    ''' </summary>
    <DisplayName("Rozdiel"), _
  ShowInGrid(), _
  PersistentAlias("Prijem-Vydaj")> _
    Public ReadOnly Property Rozdiel() As Decimal
        Get
            Return DirectCast(Me.EvaluateAlias("Rozdiel"), Decimal)
        End Get
    End Property

    Private _Zostatok As Decimal
    ''' <summary>
    ''' Stored separately and not computed from Rozdiel or the accumulated totals here; keeping it
    ''' consistent is up to the caller.
    ''' </summary>
    Public Property Zostatok() As Decimal
        Get
            Return _Zostatok
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("Zostatok", _Zostatok, Value)
        End Set
    End Property

    ''' <summary>
    ''' Free text kept next to the computed Obdobie; nothing links the two, so they can disagree.
    ''' </summary>
    Private _ObdobieNazov As String
    <ShowInGrid(), _
     DisplayName("Obdobie slovom")> _
    Public Property ObdobieNazov() As String
        Get
            Return _ObdobieNazov
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("ObdobieNazov", _ObdobieNazov, Value)
        End Set
    End Property

    Private _mesiac As Integer
    ''' <summary>
    ''' No range check here. Obdobie pads it to two digits, so 3 shows as 03 and 0 as 00; PadLeft
    ''' only adds characters, so a larger value is never cut.
    ''' </summary>
    Public Property Mesiac() As Integer
        Get
            Return _mesiac
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("Mesiac", _mesiac, Value)
        End Set
    End Property

    Private _rok As Integer
    Public Property Rok() As Integer
        Get
            Return _rok
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("Rok", _rok, Value)
        End Set
    End Property

    Private _IDZostatku As Integer
    ''' <summary>
    ''' Ordinary stored integer set by whoever fills the record, not generated in this class;
    ''' LogString reports it.
    ''' </summary>
    <ShowInGrid(InGrid.None)> _
    Public Property IDZostatku() As Integer
        Get
            Return _IDZostatku
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("IDZostatku", _IDZostatku, Value)
        End Set
    End Property

    ''' <summary>
    ''' Builds the period text as year, a slash, then the month padded with a leading zero. Example:
    ''' Mesiac 3 gives Rok followed by "/03", and Mesiac 11 gives Rok followed by "/11". Padding
    ''' keeps two-digit months in order when the text is sorted within one year.
    ''' </summary>
    <DisplayName("Obdobie"), _
    ShowInGrid(), _
    PersistentAliasAttribute("Tostr(Rok)+'/'+Padleft(Tostr(Mesiac),2,'0')")> _
    Public ReadOnly Property Obdobie() As String
        Get
            ' Evaluated in memory from the loaded Rok and Mesiac; DirectCast requires the alias
            ' result to be a String.
            Return DirectCast(EvaluateAlias("Obdobie"), String)
        End Get
    End Property

    Public Overrides ReadOnly Property LogString() As String
        Get
            ' Reads the field directly and converts it with CStr, so a record whose IDZostatku was
            ' never set logs "0".
            Return CStr(_IDZostatku)
        End Get
    End Property

    Private Shared _Fields As FieldsClass
    ''' <summary>
    ''' Lazily built shared FieldsClass, reused after the first read.
    ''' </summary>
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property


    ''' <summary>
    ''' Operands for every property, including Rozdiel and Obdobie, which point at their
    ''' PersistentAlias members. A criterion on Obdobie compares the formatted year/month text
    ''' rather than the two integers.
    ''' </summary>
    Public Class FieldsClass
        Inherits XpoDu.FieldsClass
        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Datum() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Datum"))
            End Get
        End Property
        Public ReadOnly Property Popis() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Popis"))
            End Get
        End Property
        ''' <summary>
        ''' Plain operand for the aggregated collection; it does not nest into tDuDennik's fields.
        ''' </summary>
        Public ReadOnly Property DennikPolozky() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("DennikPolozky"))
            End Get
        End Property
        Public ReadOnly Property Prijem() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Prijem"))
            End Get
        End Property
        Public ReadOnly Property Vydaj() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Vydaj"))
            End Get
        End Property
        Public ReadOnly Property ZostatokPrijem() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("ZostatokPrijem"))
            End Get
        End Property

        Public ReadOnly Property ZostatokVydaj() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("ZostatokVydaj"))
            End Get
        End Property

        Public ReadOnly Property Rozdiel() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Rozdiel"))
            End Get
        End Property

        Public ReadOnly Property Zostatok() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Zostatok"))
            End Get
        End Property

        Public ReadOnly Property ObdobieNazov() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("ObdobieNazov"))
            End Get
        End Property

        Public ReadOnly Property Mesiac() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Mesiac"))
            End Get
        End Property

        Public ReadOnly Property Rok() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Rok"))
            End Get
        End Property

        Public ReadOnly Property IDZostatku() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("IDZostatku"))
            End Get
        End Property

        Public ReadOnly Property Obdobie() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("Obdobie"))
            End Get
        End Property

        Public ReadOnly Property LogString() As DevExpress.Data.Filtering.OperandProperty
            Get
                Return New DevExpress.Data.Filtering.OperandProperty(Me.GetNestedName("LogString"))
            End Get
        End Property

    End Class
End Class
