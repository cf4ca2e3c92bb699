' Stand-in for DevExpress XPO: XPCollection (query results and association collections) and its sorting.
Imports System.ComponentModel
Imports System.Reflection
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo

    Partial Public Class SortProperty
        Public Sub New(ByVal propertyName As String, ByVal direction As DB.SortingDirection)
            Me.PropertyName = propertyName
            Me.Direction = direction
        End Sub
        Public Property PropertyName As String
        Public Property Direction As DB.SortingDirection
    End Class

    Partial Public Class SortingCollection
        Inherits List(Of SortProperty)
        Public Sub New()
        End Sub
        Public Sub New(ByVal ParamArray sortProperties() As SortProperty)
            MyBase.New(sortProperties)
        End Sub
    End Class

    ''' <summary>
    ''' Objects of a class selected from the committed data (Criteria, Sorting), loaded lazily on first
    ''' access; or the association collection of an owner's collection property.
    ''' </summary>
    Partial Public Class XPCollection
        Implements IList, ITypedList

        Private _criteria As CriteriaOperator
        Private _sorting As New SortingCollection()
        Private _list As New List(Of Object)
        Private _loaded As Boolean
        Private ReadOnly _owner As XPBaseObject
        Private ReadOnly _reference As PropertyInfo

        Public Sub New(ByVal session As Session, ByVal objType As Type)
            Me.New(session, objType, CType(Nothing, CriteriaOperator))
        End Sub

        Public Sub New(ByVal session As Session, ByVal objType As Type, ByVal criteria As CriteriaOperator)
            Me.Session = session
            Me.ObjectType = objType
            _criteria = criteria
        End Sub

        Public Sub New(ByVal session As Session, ByVal objType As Type, ByVal criteria As CriteriaOperator, ByVal ParamArray sortProperties() As SortProperty)
            Me.New(session, objType, criteria)
            If sortProperties IsNot Nothing Then _sorting.AddRange(sortProperties)
        End Sub

        ''' <summary>A collection that does not load: it starts empty and holds what is added.</summary>
        Public Sub New(ByVal session As Session, ByVal objType As Type, ByVal loadingEnabled As Boolean)
            Me.New(session, objType, CType(Nothing, CriteriaOperator))
            Me.LoadingEnabled = loadingEnabled
            _loaded = Not loadingEnabled
        End Sub

        ''' <summary>The objects whose reference named by the collection property's Association points at the owner.</summary>
        Public Sub New(ByVal session As Session, ByVal theOwner As Object, ByVal collectionPropertyName As String)
            Me.Session = session
            _owner = DirectCast(theOwner, XPBaseObject)
            Dim cp As PropertyInfo = XPMetadata.FindProperty(theOwner.GetType(), collectionPropertyName)
            Dim assoc As AssociationAttribute = CType(Attribute.GetCustomAttribute(cp, GetType(AssociationAttribute), True), AssociationAttribute)
            If assoc Is Nothing Then Throw New InvalidOperationException("No Association on " & theOwner.GetType().Name & "." & collectionPropertyName)
            ObjectType = assoc.ElementType
            _reference = ObjectType.GetProperties().FirstOrDefault(Function(p)
                                                                        Dim a As AssociationAttribute = CType(Attribute.GetCustomAttribute(p, GetType(AssociationAttribute), True), AssociationAttribute)
                                                                        Return a IsNot Nothing AndAlso a.Name = assoc.Name AndAlso p.PropertyType.IsAssignableFrom(theOwner.GetType())
                                                                    End Function)
            If _reference Is Nothing Then Throw New InvalidOperationException("No reference of association " & assoc.Name & " on " & ObjectType.Name)
        End Sub

        Public ReadOnly Property Session As Session
        Public ReadOnly Property ObjectType As Type
        Public ReadOnly Property LoadingEnabled As Boolean = True

        Public Property Criteria As CriteriaOperator
            Get
                Return _criteria
            End Get
            Set(ByVal value As CriteriaOperator)
                _criteria = value
                Reload()
            End Set
        End Property

        Public Property Sorting As SortingCollection
            Get
                Return _sorting
            End Get
            Set(ByVal value As SortingCollection)
                _sorting = If(value, New SortingCollection())
                If _loaded Then SortList()
            End Set
        End Property

        ''' <summary>Queries again on the next access.</summary>
        Public Sub Reload()
            If Not LoadingEnabled Then Return
            _loaded = False
            _list = New List(Of Object)
        End Sub

        Private Sub EnsureLoaded()
            If _loaded Then Return
            _loaded = True
            If Session Is Nothing OrElse ObjectType Is Nothing Then Return
            If _owner Is Nothing Then
                _list = Session.GetObjects(ObjectType, _criteria).Cast(Of Object)().ToList()
            Else
                Dim found As New List(Of XPBaseObject)
                If Not _owner._isNew Then found.AddRange(Session.GetObjects(ObjectType, New BinaryOperator(_reference.Name, _owner)))
                For Each o As XPBaseObject In Session.DirtyObjects()
                    If ObjectType.IsInstanceOfType(o) AndAlso Not found.Contains(o) Then found.Add(o)
                Next
                _list = found.Where(Function(o) Not o.IsDeleted AndAlso _reference.GetValue(o, Nothing) Is _owner).Cast(Of Object)().ToList()
            End If
            SortList()
        End Sub

        Private Sub SortList()
            If _sorting.Count = 0 Then Return
            Dim ordered As IOrderedEnumerable(Of Object) = Nothing
            For Each sp As SortProperty In _sorting
                Dim name As String = sp.PropertyName
                Dim keySel As Func(Of Object, Object) = Function(o) CriteriaEvaluator.ReadLive(o, name)
                Dim cmp As IComparer(Of Object) = Comparer(Of Object).Create(AddressOf CriteriaEvaluator.Compare)
                If ordered Is Nothing Then
                    ordered = If(sp.Direction = DB.SortingDirection.Ascending, _list.OrderBy(keySel, cmp), _list.OrderByDescending(keySel, cmp))
                Else
                    ordered = If(sp.Direction = DB.SortingDirection.Ascending, ordered.ThenBy(keySel, cmp), ordered.ThenByDescending(keySel, cmp))
                End If
            Next
            _list = ordered.ToList()
        End Sub

        Public ReadOnly Property Count As Integer Implements ICollection.Count
            Get
                EnsureLoaded()
                Return _list.Count
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Object Implements IList.Item
            Get
                EnsureLoaded()
                Return _list(index)
            End Get
            Set(ByVal value As Object)
                EnsureLoaded()
                _list(index) = value
            End Set
        End Property

        Public Function [Object](ByVal index As Integer) As Object
            Return Item(index)
        End Function

        ''' <summary>Appends the object; in an association collection its reference is set to the owner.</summary>
        Public Function Add(ByVal newObject As Object) As Integer Implements IList.Add
            EnsureLoaded()
            If _reference IsNot Nothing AndAlso _reference.GetValue(newObject, Nothing) IsNot _owner Then _reference.SetValue(newObject, _owner, Nothing)
            Dim i As Integer = _list.IndexOf(newObject)
            If i >= 0 Then Return i
            _list.Add(newObject)
            Return _list.Count - 1
        End Function

        ''' <summary>Removes the object; in an association collection its reference is cleared.</summary>
        Public Sub Remove(ByVal theObject As Object) Implements IList.Remove
            EnsureLoaded()
            If _reference IsNot Nothing AndAlso _reference.GetValue(theObject, Nothing) Is _owner Then _reference.SetValue(theObject, Nothing, Nothing)
            _list.Remove(theObject)
        End Sub

        Public Function Contains(ByVal value As Object) As Boolean Implements IList.Contains
            EnsureLoaded()
            Return _list.Contains(value)
        End Function

        Public Function IndexOf(ByVal value As Object) As Integer Implements IList.IndexOf
            EnsureLoaded()
            Return _list.IndexOf(value)
        End Function

        Private Sub Insert(ByVal index As Integer, ByVal value As Object) Implements IList.Insert
            Add(value)
        End Sub

        Private Sub RemoveAt(ByVal index As Integer) Implements IList.RemoveAt
            Remove(Item(index))
        End Sub

        Private Sub Clear() Implements IList.Clear
            For Each o As Object In _list.ToList()
                Remove(o)
            Next
        End Sub

        Private ReadOnly Property IsReadOnly As Boolean Implements IList.IsReadOnly
            Get
                Return False
            End Get
        End Property

        Private ReadOnly Property IsFixedSize As Boolean Implements IList.IsFixedSize
            Get
                Return False
            End Get
        End Property

        Private Sub CopyTo(ByVal array As Array, ByVal index As Integer) Implements ICollection.CopyTo
            EnsureLoaded()
            DirectCast(_list, ICollection).CopyTo(array, index)
        End Sub

        Private ReadOnly Property SyncRoot As Object Implements ICollection.SyncRoot
            Get
                Return Me
            End Get
        End Property

        Private ReadOnly Property IsSynchronized As Boolean Implements ICollection.IsSynchronized
            Get
                Return False
            End Get
        End Property

        ''' <summary>Enumerates a snapshot, so the loop may change the objects or the collection.</summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            EnsureLoaded()
            Return _list.ToArray().GetEnumerator()
        End Function

        Public Function GetItemProperties(ByVal listAccessors() As PropertyDescriptor) As PropertyDescriptorCollection Implements ITypedList.GetItemProperties
            If ObjectType Is Nothing Then Return New PropertyDescriptorCollection(New PropertyDescriptor() {})
            ' listAccessors is ignored and the plain TypeDescriptor properties of ObjectType are
            ' returned, whereas the DevExpress XPCollection builds its descriptors from XPO
            ' metadata and its DisplayableProperties setting, which can add paths through
            ' referenced objects.
            Return TypeDescriptor.GetProperties(ObjectType)
        End Function

        Public Function GetListName(ByVal listAccessors() As PropertyDescriptor) As String Implements ITypedList.GetListName
            Return If(ObjectType Is Nothing, "", ObjectType.Name)
        End Function
    End Class

End Namespace
