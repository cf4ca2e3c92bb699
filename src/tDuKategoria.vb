' Holds a persisted XPO category with a name and an aggregated collection of its subcategories,
' together with a FieldsClass that builds criteria operands for those members.
Imports DevExpress.Xpo
Imports ObneDor.Fw.Data
Imports ObneDor.Fw.Base
Imports DevExpress.Data.Filtering

Public Class tDuKategoria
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
    Dim _nazov As String
#End Region

#Region " Persistent properties "
    <DisplayName("Názov")> _
    Public Property Nazov() As String
        Get
            Return _nazov
        End Get
        Set(ByVal value As String)
            MyBase.SetPropertyValue(Of String)("Nazov", _nazov, value)
        End Set
    End Property

    ''' <summary>
    ''' Aggregated makes XPO treat the tDuPodKategoria items as owned by this category, so they are
    ''' deleted along with it. The items come from GetCollection under the hlavna-pod association
    ''' and are cast to XPCollectionSun.
    ''' </summary>
    <Aggregated(), Association("hlavna-pod", GetType(tDuPodKategoria))> _
    Public Overridable ReadOnly Property PodKategorie() As XPCollectionSun
        Get
            Return CType(GetCollection("PodKategorie"), XPCollectionSun)
        End Get
    End Property

#End Region
#End Region


    ''' <summary>
    ''' Nazov is the text logged for a category.
    ''' </summary>
    Public Overrides ReadOnly Property LogString() As String
        Get
            Return Nazov
        End Get
    End Property

#Region " Fields... "
    Private Shared _Fields As FieldsClass

    ''' <summary>
    ''' Created once on the first read and then shared by all callers through the Shared field.
    ''' </summary>
    Public Shared ReadOnly Property Fields() As FieldsClass
        Get
            If Object.ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If
            Return _Fields
        End Get
    End Property

    Public Shadows Class FieldsClass
        Inherits XpoDu.FieldsClass

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property Nazov() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("Nazov"))
            End Get
        End Property

        ''' <summary>
        ''' The collection gets a plain OperandProperty rather than a nested FieldsClass, so
        ''' criteria name the collection as a whole.
        ''' </summary>
        Public ReadOnly Property PodKategorie() As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("PodKategorie"))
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
