' Stores a person through XPO as the strings Meno and Priezvisko. A criteria alias joins the two
' for grid display, and LogString formats the same two parts in .NET code. FieldsClass builds
' criteria operands for each member. tDuDennik and tDuMesacnaPlatba both hold references to this
' type.
Imports DevExpress.Xpo
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Base
Imports DevExpress.Data.Filtering

Public Class tDuOsoba
    Inherits XpoDu
    <NonPersistent()> _
    Public Shared EditForm As System.Type
    <NonPersistent()> _
    Public Shared GridForm As System.Type

    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
    End Sub

#Region " Properties "
#Region " Properties declarations "
    Dim _meno As String
    Dim _priezvisko As String

#End Region

#Region " Persistent properties "
    Public Property Meno() As String
        Get
            Return _meno
        End Get
        Set(ByVal value As String)
            MyBase.SetPropertyValue(Of String)("Meno", _meno, value)
        End Set
    End Property

    Public Property Priezvisko() As String
        Get
            Return _priezvisko
        End Get
        Set(ByVal value As String)
            MyBase.SetPropertyValue(Of String)("Priezvisko", _priezvisko, value)
        End Set
    End Property

    ''' <summary>
    ''' EvaluateAlias computes Meno+' '+Priezvisko, and because it is an alias the joined text can
    ''' also be used inside criteria. Meno A and Priezvisko B give A B.
    ''' </summary>
    <ShowInGrid(InGrid.Set), DisplayName("Meno a priezvisko"), PersistentAlias("Meno+' '+Priezvisko")> _
    Public ReadOnly Property MenoPriezvisko() As String
        Get
            Return DirectCast(EvaluateAlias("MenoPriezvisko"), String)
        End Get
    End Property

#End Region
#End Region

    ''' <summary>
    ''' String.Format turns a Nothing part into an empty string, so Meno A with no Priezvisko logs
    ''' as A followed by a space instead of failing.
    ''' </summary>
    Public Overrides ReadOnly Property LogString() As String
        Get
            Return String.Format("{0} {1}", Meno, Priezvisko)
        End Get
    End Property

#Region " Fields... "
    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Created once on the first read, and the Shared field keeps that single instance for all
    ''' later calls.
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
    ''' Shadows the base FieldsClass. The string constructor is called from
    ''' tDuDennik.FieldsClass.Osoba and from tDuMesacnaPlatba.FieldsClass.RodinnyPrislusnik, each
    ''' passing its nested name.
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

        Public ReadOnly Property Meno() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Meno"))
            End Get
        End Property

        Public ReadOnly Property Priezvisko() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Priezvisko"))
            End Get
        End Property

        Public ReadOnly Property MenoPriezvisko() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("MenoPriezvisko"))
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
