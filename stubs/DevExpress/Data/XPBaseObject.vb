' Stand-in for DevExpress XPO: the base class of persistent objects.
Imports System.ComponentModel
Imports System.Reflection
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo

    ''' <summary>
    ''' A persistent object of one session. Its persistent members are its public read-write
    ''' properties (see XPMetadata); Oid is the key.
    ''' </summary>
    Partial Public Class XPBaseObject
        Implements INotifyPropertyChanged

        Private ReadOnly _session As Session
        Private _oid As Guid
        Private ReadOnly _collections As New Dictionary(Of String, XPCollection)
        Friend _isLoading As Boolean
        Friend _isDeleted As Boolean
        Friend _isNew As Boolean
        ''' <summary>The stored version the object was last loaded from or written to.</summary>
        Friend _storedFrom As StoredObject

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        Public Sub New(ByVal session As Session)
            _session = session
            If session IsNot Nothing AndAlso session.TakeLoadRequest(_oid) Then
                _isLoading = True
                session.RegisterLoaded(Me)
            Else
                _oid = Guid.NewGuid()
                _isNew = True
                If session IsNot Nothing Then session.RegisterNew(Me)
            End If
        End Sub

        Public Property Oid As Guid
            Get
                Return _oid
            End Get
            Set(ByVal value As Guid)
                _oid = value
            End Set
        End Property

        Public ReadOnly Property Session As Session
            Get
                Return _session
            End Get
        End Property

        ''' <summary>True while the session constructs and fills the object from the store (until OnLoaded returned).</summary>
        Public ReadOnly Property IsLoading As Boolean
            Get
                Return _isLoading
            End Get
        End Property

        Public ReadOnly Property IsDeleted As Boolean
            Get
                Return _isDeleted
            End Get
        End Property

        ''' <summary>Sets the holder when the value differs, raises OnChanged and PropertyChanged, marks the object changed.</summary>
        Protected Function SetPropertyValue(Of T)(ByVal propertyName As String, ByRef propertyValueHolder As T, ByVal newValue As T) As Boolean
            If EqualityComparer(Of T).Default.Equals(propertyValueHolder, newValue) Then Return False
            Dim oldValue As T = propertyValueHolder
            propertyValueHolder = newValue
            OnChanged(propertyName, oldValue, newValue)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
            If Not _isLoading AndAlso _session IsNot Nothing Then _session.MarkChanged(Me)
            Return True
        End Function

        ''' <summary>The association collection of the property (one per object and property).</summary>
        Protected Function GetCollection(ByVal propertyName As String) As XPCollection
            Dim c As XPCollection = Nothing
            If Not _collections.TryGetValue(propertyName, c) Then
                c = CreateCollection(propertyName)
                _collections(propertyName) = c
            End If
            Return c
        End Function

        Protected Overridable Function CreateCollection(ByVal propertyName As String) As XPCollection
            Return New XPCollection(Session, Me, propertyName)
        End Function

        ''' <summary>Evaluates the PersistentAlias expression of the property on this object.</summary>
        Protected Function EvaluateAlias(ByVal propertyName As String) As Object
            Dim p As PropertyInfo = XPMetadata.FindProperty(Me.GetType(), propertyName)
            Dim expr As CriteriaOperator = If(p Is Nothing, Nothing, XPMetadata.AliasOf(p))
            If expr Is Nothing Then Throw New InvalidOperationException("No PersistentAlias on " & Me.GetType().Name & "." & propertyName)
            Return New Helpers.ExpressionEvaluator(expr).Evaluate(Me)
        End Function

        Public Function GetMemberValue(ByVal propertyName As String) As Object
            Return CriteriaEvaluator.ReadLive(Me, propertyName)
        End Function

        ''' <summary>Sets a property by name (the value converted to the property type when it is a plain value).</summary>
        Public Sub SetMemberValue(ByVal propertyName As String, ByVal newValue As Object)
            Dim p As PropertyInfo = XPMetadata.FindProperty(Me.GetType(), propertyName)
            If p Is Nothing Then Throw New ArgumentException("No property " & propertyName & " on " & Me.GetType().Name)
            Dim t As Type = p.PropertyType
            If newValue IsNot Nothing AndAlso Not t.IsInstanceOfType(newValue) Then
                newValue = If(t.IsEnum, [Enum].ToObject(t, newValue), Convert.ChangeType(newValue, t, Globalization.CultureInfo.InvariantCulture))
            End If
            p.SetValue(Me, newValue, Nothing)
        End Sub

        Public Sub Save()
            _session.Save(Me)
        End Sub

        Public Sub Delete()
            _session.Delete(Me)
        End Sub

        Friend Sub CallOnLoaded()
            OnLoaded()
        End Sub
        Friend Sub CallOnSaving()
            OnSaving()
        End Sub
        Friend Sub CallOnSaved()
            OnSaved()
        End Sub
        Friend Sub CallOnDeleting()
            OnDeleting()
        End Sub
        Friend Sub CallOnDeleted()
            OnDeleted()
        End Sub

        Protected Overridable Sub OnLoaded()
        End Sub
        Protected Overridable Sub OnSaving()
        End Sub
        Protected Overridable Sub OnSaved()
        End Sub
        Protected Overridable Sub OnDeleting()
        End Sub
        Protected Overridable Sub OnDeleted()
        End Sub
        Protected Overridable Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        End Sub
    End Class

End Namespace
