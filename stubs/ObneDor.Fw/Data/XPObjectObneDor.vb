' Part of the replacement for the maker's framework ObneDor.Fw (data side): the base of the program's persistent objects and its collections.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace ObneDor.Fw.Data

    <NonPersistent()>
    Public MustInherit Class XPObjectObneDor
        Inherits XPBaseObject

        Private _validator As ValidatorBase

        Public Sub New(ByVal session As Session)
            MyBase.New(session)
        End Sub

        Public ReadOnly Property Uow As UnitOfWorkSun
            Get
                Return TryCast(Session, UnitOfWorkSun)
            End Get
        End Property

        Public Overridable ReadOnly Property LogString As String
            Get
                Return Oid.ToString()
            End Get
        End Property

        ''' <summary>
        ''' Joins the object to its class's validator; a new object takes the rules' default values.
        ''' </summary>
        Protected Sub InitValidator(ByVal lValidator As ValidatorBase)
            _validator = lValidator
            If IsLoading Then Exit Sub
            For Each lPravidlo As ValidacnePravidlo In lValidator.Pravidla
                If lPravidlo.DefaultPropertyValue IsNot Nothing Then
                    SetMemberValue(lPravidlo.PropertyName.TrimEnd("!"c), lPravidlo.DefaultPropertyValue)
                End If
            Next
        End Sub

        ''' <summary>
        ''' The rules that the object fails now, each with its message and error type.
        ''' </summary>
        Public Function Validuj() As List(Of ValidacnePravidlo)
            If _validator Is Nothing Then Return New List(Of ValidacnePravidlo)
            Return _validator.Validuj(Me)
        End Function

        Protected Overrides Function CreateCollection(ByVal propertyName As String) As XPCollection
            Return New XPCollectionSun(Session, Me, propertyName)
        End Function

        Public Class FieldsClass
            Private ReadOnly _cesta As String

            Public Sub New()
                _cesta = ""
            End Sub

            Public Sub New(ByVal propertyName As String)
                _cesta = propertyName
            End Sub

            ''' <summary>The path of this reference from the class the fields started at.</summary>
            Public ReadOnly Property PropertyName As String
                Get
                    Return _cesta
                End Get
            End Property

            Protected Function GetNestedName(ByVal propertyName As String) As String
                If _cesta = "" Then Return propertyName
                Return _cesta & "." & propertyName
            End Function
        End Class
    End Class

    Public Class XPCollectionSun
        Inherits XPCollection

        Public Sub New(ByVal session As Session, ByVal objType As Type)
            MyBase.New(session, objType)
        End Sub

        Public Sub New(ByVal session As Session, ByVal objType As Type, ByVal criteria As CriteriaOperator)
            MyBase.New(session, objType, criteria)
        End Sub

        Public Sub New(ByVal session As Session, ByVal objType As Type, ByVal criteria As CriteriaOperator, ByVal ParamArray sortProperties() As SortProperty)
            MyBase.New(session, objType, criteria, sortProperties)
        End Sub

        Public Sub New(ByVal session As Session, ByVal theOwner As Object, ByVal collectionPropertyName As String)
            MyBase.New(session, theOwner, collectionPropertyName)
        End Sub
    End Class

    Public Class XPCollectionSun(Of T)
        Inherits XPCollectionSun

        Public Sub New(ByVal session As Session, ByVal criteria As CriteriaOperator)
            MyBase.New(session, GetType(T), criteria)
        End Sub
    End Class

    Public Class XPServerCollectionSourceSun
        Inherits XPServerCollectionSource

        Public Sub New()
        End Sub

        Public Sub New(ByVal session As Session, ByVal objectType As Type)
            MyBase.New(session, objectType)
        End Sub

        ''' <summary>
        ''' The grid's columns, ';'-separated property names or dotted paths.
        ''' </summary>
        Public Property DisplayablePropertiesSun As String
    End Class

    Public Enum InGrid
        [Set]
        Hide
        None
    End Enum

    ''' <summary>
    ''' Marks a property as a grid column: Set shows it, Hide keeps it hidden, None leaves it out.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public Class ShowInGridAttribute
        Inherits Attribute

        Public Sub New(Optional ByVal lInGrid As InGrid = InGrid.Set)
            InGrid = lInGrid
        End Sub

        Public ReadOnly Property InGrid As InGrid
    End Class

End Namespace
