' Describes a recurring monthly payment stored through XPO: a description, an amount and payment
' type, a validity range from PlatnostOd to PlatnostDo, a day of the month, and links to an
' account, a loan, a person and a category pair. Setters pass through SetPropertyValue, so each
' change is tracked. The constructor attaches a ValidatorDuOpakovanaUdalost to every instance.
' tDuDennik refers to this type through its MesacnaPlatba reference. FieldsClass builds criteria
' operands for the members here and nests into the related types' FieldsClass for references.
Imports DevExpress.Xpo
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Base
Imports DevExpress.Data.Filtering

Public Class tDuMesacnaPlatba
    Inherits XpoDu
    ''' <summary>
    ''' These Shared form types are held once for the whole class, not once per payment.
    ''' </summary>
    <NonPersistent()> _
    Public Shared EditForm As System.Type
    <NonPersistent()> _
    Public Shared GridForm As System.Type

#Region " Properties "
#Region " Properties declarations "
    Dim _popis As String
    Dim _suma As Decimal
    Dim _typ As AplikaciaWinDu.eTypPlatby
    Dim _platnostOd As DateTime
    Dim _platnostDo As DateTime
    Dim _denVMesiaci As Integer
    Dim _Ucet As tDuUcet
    Dim _pozicka As tDuPozicka
    Dim _rodinnyPrislusnik As tDuOsoba
    Dim _hlavnaKategoria As tDuKategoria
    Dim _podKategoria As tDuPodKategoria

#End Region

#Region " Persistent properties "
    <DisplayName("Popis"), ShowInGrid(InGrid.Set)> _
    Public Property Popis() As String
        Get
            Return _popis
        End Get
        Set(ByVal value As String)
            MyBase.SetPropertyValue(Of String)("Popis", _popis, value)
        End Set
    End Property

    ''' <summary>
    ''' Suma and Typ carry no DisplayName or ShowInGrid attribute, unlike most other properties in
    ''' this class.
    ''' </summary>
    Public Property Suma() As Decimal
        Get
            Return _suma
        End Get
        Set(ByVal value As Decimal)
            MyBase.SetPropertyValue("Suma", _suma, value)
        End Set
    End Property

    ''' <summary>
    ''' Typ uses the same eTypPlatby enum that tDuDennik.Pohyb produces from its alias, where Prijem
    ''' 0 maps to -1 and any other Prijem maps to 1.
    ''' </summary>
    Public Property Typ() As AplikaciaWinDu.eTypPlatby
        Get
            Return _typ
        End Get
        Set(ByVal value As AplikaciaWinDu.eTypPlatby)
            MyBase.SetPropertyValue(Of AplikaciaWinDu.eTypPlatby)("Typ", _typ, value)
        End Set
    End Property

    ''' <summary>
    ''' PlatnostOd and PlatnostDo are independent DateTime values. This class does not compare them,
    ''' and one that is never set stays at DateTime.MinValue.
    ''' </summary>
    <DisplayName("Platnosť od"), ShowInGrid(InGrid.Set)> _
    Public Property PlatnostOd() As DateTime
        Get
            Return _platnostOd
        End Get
        Set(ByVal value As DateTime)
            MyBase.SetPropertyValue("PlatnostOd", _platnostOd, value)
        End Set
    End Property

    <DisplayName("Platnosť do"), ShowInGrid(InGrid.Set)> _
    Public Property PlatnostDo() As DateTime
        Get
            Return _platnostDo
        End Get
        Set(ByVal value As DateTime)
            MyBase.SetPropertyValue("PlatnostDo", _platnostDo, value)
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any Integer and nothing in this class limits it, so a value such as 31 is
    ''' stored as given whatever month it is applied to.
    ''' </summary>
    <DisplayName("Deň v mesiaci"), ShowInGrid(InGrid.Set)> _
    Public Property DenVMesiaci() As Integer
        Get
            Return _denVMesiaci
        End Get
        Set(ByVal value As Integer)
            MyBase.SetPropertyValue("DenVMesiaci", _denVMesiaci, value)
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
    ''' Unlike tDuDennik.Pozicka, this reference carries no Association attribute, so XPO stores it
    ''' as a one-way reference with no paired collection.
    ''' </summary>
    <DisplayName("Pôžička"), ShowInGrid(InGrid.Set)> _
    Public Property Pozicka() As tDuPozicka
        Get
            Return _pozicka
        End Get
        Set(ByVal value As tDuPozicka)
            MyBase.SetPropertyValue(Of tDuPozicka)("Pozicka", _pozicka, value)
        End Set
    End Property

    ''' <summary>
    ''' RodinnyPrislusnik points to a tDuOsoba, the same type tDuDennik uses for Osoba.
    ''' </summary>
    <DisplayName("Člen rodiny"), ShowInGrid(InGrid.Set)> _
Public Property RodinnyPrislusnik() As tDuOsoba
        Get
            Return _rodinnyPrislusnik
        End Get
        Set(ByVal value As tDuOsoba)
            MyBase.SetPropertyValue(Of tDuOsoba)("RodinnyPrislusnik", _rodinnyPrislusnik, value)
        End Set
    End Property

    ''' <summary>
    ''' HlavnaKategoria and PodKategoria are set independently, and nothing in this class ties the
    ''' chosen subcategory to the chosen category.
    ''' </summary>
    <ShowInGrid(InGrid.Set), DisplayName("Kategória")> _
       Public Property HlavnaKategoria() As tDuKategoria
        Get
            Return _hlavnaKategoria
        End Get
        Set(ByVal value As tDuKategoria)
            MyBase.SetPropertyValue(Of tDuKategoria)("HlavnaKategoria", _hlavnaKategoria, value)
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

#End Region
#End Region

    ''' <summary>
    ''' Popis is the text logged for a recurring payment.
    ''' </summary>
    Public Overrides ReadOnly Property LogString() As String
        Get
            Return Popis
        End Get
    End Property


    ''' <summary>
    ''' Each construction registers a new ValidatorDuOpakovanaUdalost through
    ''' ValidatorGlobal.PridajValidator and binds the result with InitValidator. tDuDennik does the
    ''' same with its own validator.
    ''' </summary>
    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
        Me.InitValidator(ValidatorGlobal.PridajValidator(New ValidatorDuOpakovanaUdalost))
    End Sub

#Region " Fields... "
    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Created on the first read of Fields and then returned unchanged, because _Fields is Shared
    ''' across all instances.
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
    ''' The string constructor receives a nested name when tDuDennik.FieldsClass.MesacnaPlatba
    ''' reaches this type, and the operands here are then built with GetNestedName against that
    ''' name.
    ''' </summary>
    Public Shadows Class FieldsClass
        Inherits XpoDu.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property EditForm() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("EditForm"))
            End Get
        End Property

        Public ReadOnly Property GridForm() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("GridForm"))
            End Get
        End Property

        Public ReadOnly Property Popis() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Popis"))
            End Get
        End Property

        Public ReadOnly Property Suma() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Suma"))
            End Get
        End Property

        Public ReadOnly Property Typ() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Typ"))
            End Get
        End Property

        Public ReadOnly Property PlatnostOd() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PlatnostOd"))
            End Get
        End Property

        Public ReadOnly Property PlatnostDo() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PlatnostDo"))
            End Get
        End Property

        Public ReadOnly Property DenVMesiaci() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("DenVMesiaci"))
            End Get
        End Property

        ''' <summary>
        ''' Reference members return the target's FieldsClass, so criteria can name members of the
        ''' linked account, loan, person or category.
        ''' </summary>
        Public ReadOnly Property Ucet() As tDuUcet.FieldsClass
            Get
                Return New tDuUcet.FieldsClass(GetNestedName("Ucet"))
            End Get
        End Property

        Public ReadOnly Property Pozicka() As tDuPozicka.FieldsClass
            Get
                Return New tDuPozicka.FieldsClass(GetNestedName("Pozicka"))
            End Get
        End Property

        Public ReadOnly Property RodinnyPrislusnik() As tDuOsoba.FieldsClass
            Get
                Return New tDuOsoba.FieldsClass(GetNestedName("RodinnyPrislusnik"))
            End Get
        End Property

        Public ReadOnly Property HlavnaKategoria() As tDuKategoria.FieldsClass
            Get
                Return New tDuKategoria.FieldsClass(GetNestedName("HlavnaKategoria"))
            End Get
        End Property

        Public ReadOnly Property PodKategoria() As tDuPodKategoria.FieldsClass
            Get
                Return New tDuPodKategoria.FieldsClass(GetNestedName("PodKategoria"))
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
