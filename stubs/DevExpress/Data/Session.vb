' Stand-in for DevExpress XPO: Session and UnitOfWork (identity map, change tracking, queries over committed data, commit).
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports DevExpress.Data.Filtering

Namespace DevExpress.Xpo

    ''' <summary>
    ''' Holds its own instances of persistent objects (one per Oid) and their changes until
    ''' CommitChanges/CommitTransaction. Queries select from the committed store.
    ''' </summary>
    Partial Public Class Session
        Implements IDisposable

        Private ReadOnly _layer As XmlDataLayer
        Private ReadOnly _disposeOnDisconnect() As IDisposable
        Private ReadOnly _identity As New Dictionary(Of Guid, XPBaseObject)
        Private ReadOnly _dirty As New List(Of XPBaseObject)
        Private ReadOnly _dirtySet As New HashSet(Of XPBaseObject)
        Private _loadRequest As Boolean
        Private _loadOid As Guid
        Private _committing As Boolean

        Public Sub New(ByVal layer As IDataLayer)
            Me.New(layer, New IDisposable() {})
        End Sub

        Public Sub New(ByVal layer As IDataLayer, ByVal ParamArray disposeOnDisconnect() As IDisposable)
            _layer = DirectCast(layer, XmlDataLayer)
            _disposeOnDisconnect = If(disposeOnDisconnect, New IDisposable() {})
        End Sub

        Friend ReadOnly Property Store As XmlDataLayer
            Get
                Return _layer
            End Get
        End Property

#Region "Identity map and loading"

        ''' <summary>Called by the XPBaseObject constructor: True (with the Oid) when the session is constructing it from the store.</summary>
        Friend Function TakeLoadRequest(ByRef oid As Guid) As Boolean
            If Not _loadRequest Then Return False
            _loadRequest = False
            oid = _loadOid
            Return True
        End Function

        Friend Sub RegisterLoaded(ByVal obj As XPBaseObject)
            _identity(obj.Oid) = obj
        End Sub

        Friend Sub RegisterNew(ByVal obj As XPBaseObject)
            _identity(obj.Oid) = obj
            MarkChanged(obj)
        End Sub

        Friend Sub MarkChanged(ByVal obj As XPBaseObject)
            If obj._isNew AndAlso obj._isDeleted Then Return
            If _dirtySet.Add(obj) Then _dirty.Add(obj)
        End Sub

        ''' <summary>The session's instance of a committed object: from the identity map, else constructed and filled from the store.</summary>
        Friend Function GetOrLoad(ByVal so As StoredObject) As XPBaseObject
            Dim obj As XPBaseObject = Nothing
            If _identity.TryGetValue(so.Oid, obj) Then
                ' An unchanged instance whose row another session has committed since is refreshed.
                If obj._storedFrom IsNot so AndAlso Not obj._isNew AndAlso Not _dirtySet.Contains(obj) AndAlso Not obj._isLoading Then
                    obj._isLoading = True
                    Fill(obj, so)
                End If
                Return obj
            End If
            Dim t As Type = XPMetadata.ResolveType(so.TypeName)
            Dim ctor As ConstructorInfo = t.GetConstructors().FirstOrDefault(
                Function(c) c.GetParameters().Length = 1 AndAlso c.GetParameters()(0).ParameterType.IsAssignableFrom(Me.GetType()))
            If ctor Is Nothing Then Throw New InvalidOperationException(t.FullName & " has no constructor taking a " & Me.GetType().Name)
            _loadRequest = True
            _loadOid = so.Oid
            Try
                obj = DirectCast(ctor.Invoke(New Object() {Me}), XPBaseObject)
            Catch ex As TargetInvocationException
                ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Finally
                _loadRequest = False
            End Try
            Fill(obj, so)
            Return obj
        End Function

        ''' <summary>Sets the stored values into the object (IsLoading already True), then OnLoaded.</summary>
        Private Sub Fill(ByVal obj As XPBaseObject, ByVal so As StoredObject)
            Try
                obj._storedFrom = so
                For Each p As PropertyInfo In XPMetadata.PersistentProperties(obj.GetType())
                    If p.Name = "Oid" OrElse Not so.Values.ContainsKey(p.Name) Then Continue For
                    Dim v As Object = XPMetadata.ConvertStored(so.Values(p.Name), p.PropertyType)
                    If TypeOf v Is ObjRef Then v = GetByOid(DirectCast(v, ObjRef).Oid)
                    p.SetValue(obj, v, Nothing)
                Next
                obj.CallOnLoaded()
            Finally
                obj._isLoading = False
            End Try
        End Sub

        ''' <summary>The session's instance with that Oid (loaded from the store when needed), or Nothing.</summary>
        Friend Function GetByOid(ByVal oid As Guid) As XPBaseObject
            Dim obj As XPBaseObject = Nothing
            If _identity.TryGetValue(oid, obj) Then Return obj
            Dim so As StoredObject = Nothing
            If _layer.Objects.TryGetValue(oid, so) Then Return GetOrLoad(so)
            Return Nothing
        End Function

        ''' <summary>A value from a stored row as the caller sees it: references become the session's instances.</summary>
        Friend Function ToInstance(ByVal v As Object) As Object
            If TypeOf v Is ObjRef Then Return GetByOid(DirectCast(v, ObjRef).Oid)
            Return v
        End Function

        ''' <summary>The session's instances of the committed objects of the type that fit the criteria.</summary>
        Friend Function GetObjects(ByVal type As Type, ByVal criteria As CriteriaOperator) As List(Of XPBaseObject)
            Return _layer.SelectRows(Me, type, criteria).Select(Function(r) GetOrLoad(r.Obj)).ToList()
        End Function

        Friend Function DirtyObjects() As List(Of XPBaseObject)
            Return _dirty.ToList()
        End Function

#End Region

#Region "Queries"

        Public Function FindObject(Of T)(ByVal criteria As CriteriaOperator) As T
            Return CType(FindObject(GetType(T), criteria), T)
        End Function

        ''' <summary>The first committed object of the type fitting the criteria (the session's instance), or Nothing.</summary>
        Public Function FindObject(ByVal type As Type, ByVal criteria As CriteriaOperator) As Object
            Dim row As StoreRow = _layer.SelectRows(Me, type, criteria).FirstOrDefault()
            Return If(row Is Nothing, Nothing, GetOrLoad(row.Obj))
        End Function

        Public Function GetObjectByKey(Of T)(ByVal key As Object) As T
            Return CType(GetObjectByKey(GetType(T), key), T)
        End Function

        Public Function GetObjectByKey(ByVal type As Type, ByVal key As Object) As Object
            If key Is Nothing Then Return Nothing
            Dim oid As Guid = If(TypeOf key Is Guid, CType(key, Guid), New Guid(key.ToString()))
            Dim obj As XPBaseObject = GetByOid(oid)
            Return If(obj IsNot Nothing AndAlso type.IsInstanceOfType(obj), obj, Nothing)
        End Function

        Public Function Evaluate(Of T)(ByVal expression As CriteriaOperator, ByVal criteria As CriteriaOperator) As Object
            Return Evaluate(GetType(T), expression, criteria)
        End Function

        ''' <summary>An aggregate (Sum, Max, Min) over the committed objects fitting the criteria; Nothing when there are none.</summary>
        Public Function Evaluate(ByVal objType As Type, ByVal expression As CriteriaOperator, ByVal criteria As CriteriaOperator) As Object
            Dim rows As List(Of StoreRow) = _layer.SelectRows(Me, objType, criteria)
            If TypeOf expression Is AggregateOperand Then
                Return ToInstance(CriteriaEvaluator.EvalAggregate(DirectCast(expression, AggregateOperand), rows))
            End If
            Return If(rows.Count = 0, Nothing, ToInstance(CriteriaEvaluator.Eval(expression, rows(0))))
        End Function

#End Region

#Region "Changes"

        ''' <summary>Marks the object to be written by the next commit.</summary>
        Public Sub Save(ByVal theObject As Object)
            Dim obj As XPBaseObject = DirectCast(theObject, XPBaseObject)
            If Not obj._isDeleted Then MarkChanged(obj)
        End Sub

        ''' <summary>OnDeleting, then its Aggregated collections are deleted, then it is marked deleted.</summary>
        Public Sub Delete(ByVal theObject As Object)
            If TypeOf theObject Is ICollection Then Delete(DirectCast(theObject, ICollection)) : Return
            Dim obj As XPBaseObject = DirectCast(theObject, XPBaseObject)
            If obj._isDeleted Then Return
            obj.CallOnDeleting()
            For Each p As PropertyInfo In XPMetadata.AggregatedCollections(obj.GetType())
                Dim children As IList = TryCast(p.GetValue(obj, Nothing), IList)
                If children IsNot Nothing Then Delete(DirectCast(children, ICollection))
            Next
            obj._isDeleted = True
            If obj._isNew Then
                ' Never committed: it simply disappears from the session.
                _dirtySet.Remove(obj)
                _dirty.Remove(obj)
                _identity.Remove(obj.Oid)
            Else
                MarkChanged(obj)
            End If
        End Sub

        Public Sub Delete(ByVal objects As ICollection)
            For Each o As Object In objects.Cast(Of Object)().ToList()
                Delete(o)
            Next
        End Sub

        Public Sub CommitTransaction()
            DoCommit()
        End Sub

        ''' <summary>
        ''' OnSaving of every new, changed or deleted object (again for objects made dirty meanwhile),
        ''' then all of them written to the store and the file saved once, then OnSaved.
        ''' </summary>
        Protected Sub DoCommit()
            If _committing Then Return
            _committing = True
            Try
                Dim processed As New HashSet(Of XPBaseObject)
                Do
                    Dim pending As List(Of XPBaseObject) = _dirty.Where(Function(o) Not processed.Contains(o)).ToList()
                    If pending.Count = 0 Then Exit Do
                    For Each obj As XPBaseObject In pending
                        processed.Add(obj)
                        obj.CallOnSaving()
                    Next
                Loop
                Dim written As List(Of XPBaseObject) = _dirty.ToList()
                If written.Count = 0 Then Return
                For Each obj As XPBaseObject In written
                    If obj._isDeleted Then
                        _layer.Objects.Remove(obj.Oid)
                    Else
                        obj._storedFrom = _layer.Write(obj)
                    End If
                Next
                _layer.Save()
                _dirty.Clear()
                _dirtySet.Clear()
                For Each obj As XPBaseObject In written
                    obj._isNew = False
                    If obj._isDeleted Then _identity.Remove(obj.Oid)
                Next
                For Each obj As XPBaseObject In written
                    If obj._isDeleted Then obj.CallOnDeleted() Else obj.CallOnSaved()
                Next
            Finally
                _committing = False
            End Try
        End Sub

        ''' <summary>Creates the data file when it is missing.</summary>
        Public Sub UpdateSchema()
            _layer.EnsureFile()
        End Sub

#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            _identity.Clear()
            _dirty.Clear()
            _dirtySet.Clear()
            For Each d As IDisposable In _disposeOnDisconnect
                If d IsNot Nothing AndAlso d IsNot _layer Then d.Dispose()
            Next
        End Sub
    End Class

    ''' <summary>A session whose changes are written by CommitChanges.</summary>
    Partial Public Class UnitOfWork
        Inherits Session

        Public Sub New(ByVal layer As IDataLayer)
            MyBase.New(layer)
        End Sub

        Public Sub New(ByVal layer As IDataLayer, ByVal ParamArray disposeOnDisconnect() As IDisposable)
            MyBase.New(layer, disposeOnDisconnect)
        End Sub

        Public Sub CommitChanges()
            DoCommit()
        End Sub
    End Class

End Namespace
