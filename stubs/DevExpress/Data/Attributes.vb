' Stand-in for DevExpress XPO: the mapping attributes and the reflection metadata the stand-in reads from them.
Imports System.Reflection
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo

    <AttributeUsage(AttributeTargets.Class Or AttributeTargets.Property Or AttributeTargets.Field, Inherited:=True)>
    Partial Public Class NonPersistentAttribute
        Inherits Attribute
    End Class

    ''' <summary>A read-only property computed from the given criteria expression.</summary>
    <AttributeUsage(AttributeTargets.Property, Inherited:=True)>
    Partial Public Class PersistentAliasAttribute
        Inherits Attribute
        Public Sub New(ByVal aliasExpression As String)
            Me.AliasExpression = aliasExpression
        End Sub
        Public ReadOnly Property AliasExpression As String
    End Class

    ''' <summary>Joins a reference property with the collection property of the other class carrying the same name.</summary>
    <AttributeUsage(AttributeTargets.Property, Inherited:=True)>
    Partial Public Class AssociationAttribute
        Inherits Attribute
        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
        Public Sub New(ByVal name As String, ByVal elementType As Type)
            Me.Name = name
            Me.ElementType = elementType
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property ElementType As Type
    End Class

    ''' <summary>The collection's objects are deleted with their owner.</summary>
    <AttributeUsage(AttributeTargets.Property, Inherited:=True)>
    Partial Public Class AggregatedAttribute
        Inherits Attribute
    End Class

    ''' <summary>The caption of a property (also seen by TypeDescriptor as a System.ComponentModel.DisplayNameAttribute).</summary>
    Partial Public Class DisplayNameAttribute
        Inherits System.ComponentModel.DisplayNameAttribute
        Public Sub New(ByVal displayName As String)
            MyBase.New(displayName)
        End Sub
    End Class

    ''' <summary>Reflection facts about persistent classes, cached per type.</summary>
    Friend Class XPMetadata
        Private Shared ReadOnly _persistent As New Dictionary(Of Type, List(Of PropertyInfo))
        Private Shared ReadOnly _aliases As New Dictionary(Of PropertyInfo, CriteriaOperator)
        Private Shared ReadOnly _types As New Dictionary(Of String, Type)
        ''' <summary>
        ''' Only these eight types, enums and XPBaseObject references count as persistent in this
        ''' stub, so a read-write property of another type such as Single, Short, Byte() or TimeSpan
        ''' is skipped here, while XPO stores those types too.
        ''' </summary>
        Private Shared ReadOnly _storable As Type() = {GetType(String), GetType(Decimal), GetType(Integer), GetType(Long),
            GetType(Double), GetType(Boolean), GetType(DateTime), GetType(Guid)}

        ''' <summary>The public instance property of that name, the most derived one (Shadows-safe).</summary>
        Public Shared Function FindProperty(ByVal t As Type, ByVal name As String) As PropertyInfo
            While t IsNot Nothing
                For Each p As PropertyInfo In t.GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    If p.Name = name AndAlso p.GetIndexParameters().Length = 0 Then Return p
                Next
                t = t.BaseType
            End While
            Return Nothing
        End Function

        Public Shared Function IsReference(ByVal t As Type) As Boolean
            Return GetType(XPBaseObject).IsAssignableFrom(t)
        End Function

        ''' <summary>Public read-write properties of storable types, not NonPersistent, Oid included.</summary>
        Public Shared Function PersistentProperties(ByVal t As Type) As List(Of PropertyInfo)
            SyncLock _persistent
                Dim result As List(Of PropertyInfo) = Nothing
                If _persistent.TryGetValue(t, result) Then Return result
                result = New List(Of PropertyInfo)
                Dim seen As New HashSet(Of String)
                Dim cur As Type = t
                While cur IsNot Nothing AndAlso cur IsNot GetType(Object)
                    For Each p As PropertyInfo In cur.GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                        If Not seen.Add(p.Name) Then Continue For
                        If Not p.CanRead OrElse Not p.CanWrite OrElse p.GetSetMethod() Is Nothing OrElse p.GetIndexParameters().Length > 0 Then Continue For
                        If Attribute.IsDefined(p, GetType(NonPersistentAttribute), True) Then Continue For
                        Dim pt As Type = p.PropertyType
                        If pt.IsEnum OrElse IsReference(pt) OrElse Array.IndexOf(_storable, pt) >= 0 Then result.Add(p)
                    Next
                    cur = cur.BaseType
                End While
                _persistent(t) = result
                Return result
            End SyncLock
        End Function

        Public Shared Function IsPersistent(ByVal t As Type, ByVal p As PropertyInfo) As Boolean
            Return PersistentProperties(t).Contains(p)
        End Function

        ''' <summary>The parsed PersistentAlias expression of the property, or Nothing.</summary>
        Public Shared Function AliasOf(ByVal p As PropertyInfo) As CriteriaOperator
            SyncLock _aliases
                Dim result As CriteriaOperator = Nothing
                If _aliases.TryGetValue(p, result) Then Return result
                Dim a As PersistentAliasAttribute = CType(Attribute.GetCustomAttribute(p, GetType(PersistentAliasAttribute), True), PersistentAliasAttribute)
                If a IsNot Nothing Then result = CriteriaOperator.Parse(a.AliasExpression)
                _aliases(p) = result
                Return result
            End SyncLock
        End Function

        Public Shared Function ResolveType(ByVal fullName As String) As Type
            SyncLock _types
                Dim t As Type = Nothing
                If _types.TryGetValue(fullName, t) Then Return t
                For Each a As Assembly In AppDomain.CurrentDomain.GetAssemblies()
                    t = a.GetType(fullName, False)
                    If t IsNot Nothing Then Exit For
                Next
                If t IsNot Nothing Then _types(fullName) = t
                Return t
            End SyncLock
        End Function

        ''' <summary>A stored raw value as the property type sees it; references become ObjRef.</summary>
        Public Shared Function ConvertStored(ByVal raw As Object, ByVal t As Type) As Object
            If IsReference(t) Then Return If(raw Is Nothing, Nothing, New ObjRef(CType(raw, Guid)))
            If raw Is Nothing Then Return If(t.IsValueType, Activator.CreateInstance(t), Nothing)
            If raw.GetType() Is t Then Return raw
            If t.IsEnum Then Return [Enum].ToObject(t, raw)
            Return Convert.ChangeType(raw, t, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The collection properties of the type marked Aggregated.</summary>
        Public Shared Function AggregatedCollections(ByVal t As Type) As IEnumerable(Of PropertyInfo)
            Return t.GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(
                Function(p) Attribute.IsDefined(p, GetType(AggregatedAttribute), True) AndAlso GetType(IList).IsAssignableFrom(p.PropertyType))
        End Function
    End Class

    ''' <summary>A reference read from the store: the referenced object's Oid.</summary>
    Friend Class ObjRef
        Public ReadOnly Oid As Guid
        Public Sub New(ByVal oid As Guid)
            Me.Oid = oid
        End Sub
    End Class

End Namespace
