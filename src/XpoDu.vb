' Abstract, non-persistent base for this program's persistent objects, tied to UnitOfWorkDu. The
' constructor accepts only that unit of work, and Uow casts Session back to it. The shared Fields
' property creates a FieldsClass on first access and returns that same instance afterwards, giving
' criteria operands such as Uow.
Imports DevExpress.Xpo

''' <summary>
''' Vytvorenie predka pre nadefinovanie podnikového nastavenia firmy.XPObjectPv
''' </summary>

<NonPersistentAttribute()> _
Public MustInherit Class XpoDu
    Inherits ObneDor.Fw.Data.XPObjectObneDor

    ''' <summary>
    ''' Konštruktor
    ''' </summary>
    ''' <param name="session">Uow to kam patrí</param>
    Public Sub New(ByVal session As UnitOfWorkDu)
        MyBase.New(session)
    End Sub

#Region "Vlastnosti"

    Public Shadows ReadOnly Property Uow() As UnitOfWorkDu
        Get
            ' DirectCast throws if Session is not a UnitOfWorkDu; the constructor accepts only
            ' that type.
            Return DirectCast(Session, UnitOfWorkDu)
        End Get
    End Property

#End Region

#Region "Inicializacia fieldov"

    Private Shared _Fields As FieldsClass
    Public Shared Shadows ReadOnly Property Fields() As FieldsClass
        Get
            ' Created on first access and reused by every later call.
            If FieldsClass.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits ObneDor.Fw.Data.XPObjectObneDor.FieldsClass

        Public Sub New()
        End Sub
        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Uow() As DevExpress.Data.Filtering.OperandProperty
            Get
                ' Builds a filter operand from the name GetNestedName returns for "Uow", so it can
                ' be used in criteria.
                Return New DevExpress.Data.Filtering.OperandProperty(GetNestedName("Uow"))
            End Get
        End Property

    End Class
#End Region

End Class
